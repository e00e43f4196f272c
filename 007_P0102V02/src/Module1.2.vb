' Resets the shared `bau` record, and a few module-level class and ASME text fields, to their
' starting values before a new data set is built. `BauBlank` has two paths, chosen by the `woher`
' tag. Any tag other than "NURBERECHNETEWERTE" calls `bau.Initialize()` and then sets program
' identity, print selection, form 2, form 7 and form 23 defaults, unit codes and cleared texts.
' The special tag skips all of that and keeps the entered data. Both paths finish by resetting the
' two printout page-numbering fields.
Partial Public Module Module1

    ''' <summary>
    ''' `woher` is only tested against one tag, so callers pass their own label and get the full
    ''' reset unless they ask for the special case.
    ''' </summary>
    Public Sub BauBlank(ByVal woher As String)
        Dim i As Integer
        Dim woher1 As String

        Utility_ErrPos = "01:BauBlank"

        ' Upper-casing makes the test case-insensitive, so "nurBerechneteWerte" also keeps the
        ' data. Any other text, including an empty string, takes the full reset.
        woher1 = UCase(woher)
        If woher1 = "NURBERECHNETEWERTE" Then
            'Sonderfall: nur berechnete Werte, Daten bleiben erhalten
        Else

            ' `Initialize` runs before any field is assigned, so every value set below overwrites
            ' whatever it leaves behind.
            bau.Initialize()
            'Programm- Dateiformat-  und Benutzerdaten
            bau.ProgName = Utility_ProgName
            bau.ModulVersion = Utility_ModulVersion
            bau.ModulVersionIntern = Utility_ModulVersionIntern
            bau.DatenDateiEndung = Utility_DatenDateiEndung
            bau.Benutzer = Utility_Benutzer(0)
            ' The two branches build the same string and differ only in the SN flag, giving
            ' "|SN=True|NWUser=…|User=…|Domain=…|" or the same with False. The three
            ' `UTILITY_Register` values are appended after that with no separators between them,
            ' followed by a closing "|".
            If Utility_WelvenorNetz = True Then
                bau.LokalerPC = "|SN=" & CStr(True) & "|NWUser=" & Utility_NWUserName & "|User=" & Utility_UserName & "|Domain=" & Utility_UserDomainName & "|" + Utility.UTILITY_Register_Datum + Utility.UTILITY_Register_AnzahlTage + Utility.UTILITY_Register_LNr + "|"
            Else
                bau.LokalerPC = "|SN=" & CStr(False) & "|NWUser=" & Utility_NWUserName & "|User=" & Utility_UserName & "|Domain=" & Utility_UserDomainName & "|" + Utility.UTILITY_Register_Datum + Utility.UTILITY_Register_AnzahlTage + Utility.UTILITY_Register_LNr + "|"
            End If

            bau.Berechnet = 0
            bau.BerechnetOK = ""
            bau.ModulBezeichnung = ""
            ' This field is filled with 1600 spaces rather than emptied like `ModulBezeichnung`
            ' above it. Code that reads it gets a string of that length.
            bau.ModulBezeichnungAlle = Space(1600)

            'für welche Prüfer wird welches Dokument bezeichnet
            bau.spez1_MitSpezbz = 0


            'welches Teilblatt soll ausgedruckt werden
            bau.TeilBerechnet_0 = 1 'Mindestmerkmale
            bau.TeilBerechnet_1 = 1 'Modul
            bau.TeilBerechnet_3 = 1 'Stückliste
            bau.TeilBerechnet_4 = 1 'Datenblatt


            'Die Löschung des Wst-Nummernkreises und diverse Informationen
            BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy("BAUBLANK")
            'Einheiten und rechenbaren Einheiten
            Dim il As Integer
            ' Copying starts at index 1, so entry 0 of `EinheitAusgabe` is never copied. If the
            ' upper bound is 20, entries 1 to 20 are copied. `bau.AusgabeUnit` must reach at least
            ' that upper bound, or the loop throws an index error.
            il = UBound(EinheitAusgabe)
            With bau
                For i = 1 To il
                    .AusgabeUnit(i) = EinheitAusgabe(i)
                Next i
            End With

            'Bemerkungen
            bau.form1_Bemerkung1 = ""
            bau.form1_Bemerkung2 = ""
            bau.form1_Bemerkung3 = ""
            bau.form1_Bemerkung4 = ""
            bau.form1_Bemerkung5 = ""
            bau.form1_Bemerkung6 = ""
            bau.form1_Bemerkung7 = ""
            bau.form1_Bemerkung8 = ""

            'Form 2
            bau.form2_iwstnrnorm(0) = -1
            bau.form2_iwstnrnorm(1) = 0
            bau.form2_iwstnr(0) = 0
            bau.form2_iwstnr(1) = 0
            bau.form2_wstnr(0) = ""
            bau.form2_wstnr(1) = ""

            bau.form2_Norm = "DIN"
            bau.form2_NormENL = ""
            bau.form2_NormENR = ""

            bau.form2_spezbz = ""
            bau.form2_100000std = 0
            bau.form2_itabtyp = 0
            bau.form2_ids_druckstufe = 0
            bau.form2_ids_class = 0
            ' Single-valued quantities throughout this routine start at 3.0E+33. Integer selectors
            ' and positions start at 0 instead.
            bau.form2_ds_druckstufe = 3.0E+33F
            bau.form2_ds_class = 3.0E+33F
            bau.form2_iausleg(0) = -1
            bau.form2_iausleg(1) = 0
            bau.form2_bertabname = ""
            bau.form2_ikonstruktion = 0
            ' Several text fields start as fixed runs of spaces rather than empty strings: 4 here,
            ' 12 for `erganschlusskon`, and 2 for the form 7 `hubrohr` fields.
            bau.form2_druckstufe_ber = Space(4)
            bau.form2_vmax = 3.0E+33F

            bau.form2_armaturgewaehlt = ""
            bau.form2_armaturintern = ""
            bau.form2_armaturanschluss = ""
            bau.form2_armaturdn = ""
            bau.form2_armaturds = ""
            bau.form2_armaturwelvenords = ""
            bau.form2_armatursitz = 3.0E+33F
            bau.form2_armaturpaprozent = 3.0E+33F
            bau.form2_armaturpa = 3.0E+33F
            bau.form2_armaturvmaxprozent = 3.0E+33F
            bau.form2_armaturvmax = 3.0E+33F
            bau.form2_armaturvsprozent = 3.0E+33F
            bau.form2_armaturvs = 3.0E+33F
            bau.form2_armaturpvs = 3.0E+33F
            bau.form2_armaturzetaA = 3.0E+33F
            bau.form2_armaturCV = 3.0E+33F
            bau.form2_armaturvaL = 3.0E+33F
            bau.form2_armaturvaR = 3.0E+33F
            bau.form2_armaturvaLprozent = 3.0E+33F
            bau.form2_armaturvaRprozent = 3.0E+33F
            bau.form2_ergzylseL = 3.0E+33F
            bau.form2_ergzylseR = 3.0E+33F
            bau.form2_erganschlusskon = Space(12)
            bau.form2_zetasitz = 3.0E+33F
            bau.form2_kanal = 3.0E+33F
            bau.form2_kanalL = 3.0E+33F
            bau.form2_kanalR = 3.0E+33F

            bau.form2_daMML = 3.0E+33F
            bau.form2_diMML = 3.0E+33F
            bau.form2_daINL = 3.0E+33F
            bau.form2_diINL = 3.0E+33F
            bau.form2_daMMR = 3.0E+33F
            bau.form2_diMMR = 3.0E+33F
            bau.form2_daINR = 3.0E+33F
            bau.form2_diINr = 3.0E+33F
            bau.form2_vdatenpos = 0
            bau.form2_dhandrad = 3.0E+33F
            bau.form2_armaturwahl = 0

            ' Unit fields take their codes from `EinheitEingabe` by fixed index. Index 2 is used
            ' for both temperatures, 1 for both pressures, 3 for every diameter and wall
            ' thickness, 14 for density and 7 for mass flow.
            bau.form2_utemp = EinheitEingabe(2)
            bau.form2_udruck = EinheitEingabe(1)
            bau.form2_temp = 3.0E+33F
            bau.form2_druck = 3.0E+33F
            bau.form2_uDichte = EinheitEingabe(14)
            bau.form2_Dichte = 3.0E+33F
            bau.form2_uMassenstrom = EinheitEingabe(7)
            bau.form2_Massenstrom = 3.0E+33F
            bau.form2_uBetriebstemp = EinheitEingabe(2)
            bau.form2_Betriebstemp = 3.0E+33F
            bau.form2_uBetriebsdruck = EinheitEingabe(1)
            bau.form2_Betriebsdruck = 3.0E+33F
            bau.form2_imedium = 0
            bau.form2_mediumtext = ""
            bau.form2_uEAussenD = EinheitEingabe(3)
            bau.form2_uEInnenD = EinheitEingabe(3)
            bau.form2_uEWandst = EinheitEingabe(3)
            bau.form2_EAussenD = 3.0E+33F
            bau.form2_EInnenD = 3.0E+33F
            bau.form2_EWandst = 3.0E+33F
            bau.form2_uAAussenD = EinheitEingabe(3)
            bau.form2_uAInnenD = EinheitEingabe(3)
            bau.form2_uAWandst = EinheitEingabe(3)
            bau.form2_AAussenD = 3.0E+33F
            bau.form2_AInnenD = 3.0E+33F
            bau.form2_AWandst = 3.0E+33F
            ' Only index 0 gets -1 on the left side, but index 6 gets it on the right side.
            ' `ianschlussR` therefore needs at least seven elements and `ianschlussL` at least
            ' six.
            bau.form2_ianschlussL(0) = -1
            bau.form2_ianschlussL(1) = 0
            bau.form2_ianschlussL(2) = 0
            bau.form2_ianschlussL(3) = 0
            bau.form2_ianschlussL(4) = 0
            bau.form2_ianschlussL(5) = 0
            bau.form2_anschlusstextL = ""
            bau.form2_ianschlussR(0) = 0
            bau.form2_ianschlussR(1) = 0
            bau.form2_ianschlussR(2) = 0
            bau.form2_ianschlussR(3) = 0
            bau.form2_ianschlussR(4) = 0
            bau.form2_ianschlussR(5) = 0
            bau.form2_ianschlussR(6) = -1
            bau.form2_anschlusstextR = ""

            ' DIN flange and socket selectors start at 25 and 7. Every ANSI selector and every
            ' end-norm and nominal-width selector starts at 0.
            bau.form2_din_iflanschL = 25
            bau.form2_din_iflanschR = 25
            bau.form2_ansi_iflanschL = 0
            bau.form2_ansi_iflanschR = 0
            bau.form2_din_isendenormL = 0
            bau.form2_din_isendenormR = 0
            bau.form2_ansi_isendenormL = 0
            bau.form2_ansi_isendenormR = 0
            bau.form2_din_inennweiteL = 0
            bau.form2_din_inennweiteR = 0
            bau.form2_ansi_inennweiteL = 0
            bau.form2_ansi_inennweiteR = 0
            bau.form2_din_imuffeL = 7
            bau.form2_din_imuffeR = 7
            bau.form2_ansi_imuffeL = 0
            bau.form2_ansi_imuffeR = 0

            bau.SingleDummy(0) = 3.0E+33F
            bau.SingleDummy(1) = 3.0E+33F

            ' These module-level fields sit outside `bau` but are cleared only on the full-reset
            ' path. With "NURBERECHNETEWERTE" they keep their previous text.
            ASME_Druckstufe_SE_Eintritt = ""
            ASME_Druckstufe_SE_Austritt = ""
            ASMEbertabname = ""

            Aklasse_vorher = "" 'Text einer evt. mehrfachen Tabellenklasse
            Aklasse_interpoliert = ""
            Aklasse = ""
            Bklasse_vorher = ""
            Bklasse_interpoliert = ""
            Bklasse = ""
            Cklasse_vorher = ""
            Cklasse_interpoliert = ""
            Cklasse = ""

            bau.form6_zubehoer = ""

            ' The fixed 0–9 loop needs `form7_meldungsnummer` to hold at least ten elements.
            For i = 0 To 9
                bau.form7_meldungsnummer(i) = 0
            Next i

            ' Form 7 units use `EinheitEingabe` index 2 once, index 1 three times, index 17 twice
            ' and index 10 once. Slots 6 and 7 get a literal 0 instead of a table entry.
            bau.form7_unit_0 = EinheitEingabe(2)
            bau.form7_unit_1 = EinheitEingabe(1)
            bau.form7_unit_2 = EinheitEingabe(1)
            bau.form7_unit_3 = EinheitEingabe(1)
            bau.form7_unit_4 = EinheitEingabe(17)
            bau.form7_unit_5 = EinheitEingabe(17)
            bau.form7_unit_6 = 0
            bau.form7_unit_7 = 0
            bau.form7_unit_8 = EinheitEingabe(10)

            bau.form7_werte1_0 = 3.0E+33F
            bau.form7_werte1_1 = 3.0E+33F
            bau.form7_werte1_2 = 3.0E+33F
            bau.form7_werte1_3 = 3.0E+33F
            bau.form7_werte1_4 = 3.0E+33F
            bau.form7_werte1_5 = 3.0E+33F
            bau.form7_werte1_6 = 3.0E+33F
            bau.form7_werte1_7 = 3.0E+33F
            bau.form7_werte1_8 = 3.0E+33F

            bau.form7_Agew = 0
            bau.form7_AKgew = ""
            ' `form7_Ggew` and, further down, `form7_imedium` start at 2 rather than 0.
            bau.form7_Ggew = 2

            bau.form7_gopt2 = 0

            bau.form7_gopt1 = 0
            bau.form7_aopt1 = 0

            bau.form7_imedium = 2
            bau.form7_mediumtext = ""
            bau.form7_antriebstext = ""
            bau.form7_antriebopt1text = ""
            bau.form7_getriebetext = ""
            bau.form7_getriebeoption1text = ""
            bau.form7_getriebeoption2text = ""
            bau.form7_antrieb = ""
            bau.form7_antriebintern = ""
            bau.form7_getriebe = ""
            bau.form7_getriebeintern = ""
            bau.form7_getriebehubrohr = Space(2)
            bau.form7_antriebhubrohr = Space(2)
            bau.form7_getriebevorhanden = 0
            bau.form7_antriebvorhanden = 0
            bau.form7_antriebsonderheit = ""
            bau.form7_getriebesonderheit = ""
            bau.form7_dhandrad = 3.0E+33F
            bau.form7_fhzul = 3.0E+33F
            bau.form7_fhvorh = 3.0E+33F
            bau.form7_drehzahl50Hz = 3.0E+33F

            bau.form7_drehzahl = 3.0E+33F
            bau.form7_tsvorh = 3.0E+33F
            bau.form7_msein = 3.0E+33F
            bau.form7_moein = 3.0E+33F
            bau.form7_UHub = 3.0E+33F
            bau.form7_uebersetzung = 3.0E+33F
            bau.form7_anschlussarmatur = ""
            bau.form7_anschlussantrieb = ""
            bau.form7_dllversion = ""
            bau.form7_dllname = ""

            bau.form7_Hub = 3.0E+33F

            bau.form7_fserf = 3.0E+33F
            bau.form7_foerf = 3.0E+33F
            bau.form7_gewinde = ""
            ' The default text is padded with two trailing spaces to ten characters. Comparisons
            ' against it must include the padding.
            bau.form7_spannungfrequenz = "D_400/50  "
            ' The drive index is stored as the text "1", not as a number.
            bau.form7_LBAntriebIndex = "1"


            bau.form7_dm = 3.0E+33F
            bau.form7_mserf = 3.0E+33F
            bau.form7_moerf = 3.0E+33F
            bau.form7_msmax = 3.0E+33F
            bau.form7_momax = 3.0E+33F
            bau.form7_myg = 3.0E+33F

            bau.form7_antriebspos = 0
            bau.form7_getriebepos = 0

            ' The first two `ventil` entries start at -1 and the remaining eight at 0, so the
            ' array needs at least ten elements.
            bau.form23_ventil(0) = -1
            bau.form23_ventil(1) = -1
            bau.form23_ventil(2) = 0
            bau.form23_ventil(3) = 0
            bau.form23_ventil(4) = 0
            bau.form23_ventil(5) = 0
            bau.form23_ventil(6) = 0
            bau.form23_ventil(7) = 0
            bau.form23_ventil(8) = 0
            bau.form23_ventil(9) = 0

            'Kontennachschlag
            bau.form23_konmaxVG = 80
            bau.form23_konmaxVF = 6
            bau.form23_vonDruck = 0
            bau.form23_bisDruck = 101
            bau.form23_konzetasitz = 3.0E+33F

            bau.form23_vonVG = 0
            bau.form23_bisVG = 80
            bau.form23_vonVF = 0
            bau.form23_bisVF = 6
            bau.form23_modify = 0
        End If

        ' These two assignments sit outside the If, so they run on both paths. With
        ' "NURBERECHNETEWERTE" they are the only `bau` fields this routine changes.
        bau.BlattzahlAusdruck = 1
        bau.BeginnBlattNummerierung = 0 'Default-Werte 4 Dokument: Seite: n von x
    End Sub
End Module
