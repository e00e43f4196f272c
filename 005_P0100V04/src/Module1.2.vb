' Resets the shared bau record, which holds one valve sizing job, to default values at one of
' three depths chosen by the caller's text argument. A full reset re-initializes the structure,
' stamps it with program and user identity, restores input defaults and unit codes from the
' Einheiten tables, and reloads material and accessory presets from the registry, each group
' before its StringsAufbereiten routine. It then falls through into the same reset of valve
' selection, geometry, final design and result fields that the "NURBERECHNETEWERTE" mode runs on
' its own. The "SPEZIALVENTIL" mode clears only the special valve part and returns. Throughout,
' numbers not yet entered or computed are set to MDEF, texts to empty strings and flags to 0, and
' a few shared Global_ pressure values are set as well.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Partial Public Module Module1

    ''' <summary>
    ''' Chooses the reset depth from woher after upper-casing it, so the match ignores case.
    ''' "SPEZIALVENTIL" only calls BauBlank_SpezialVentil and exits. "NURBERECHNETEWERTE" skips all
    ''' input defaults and runs only the tail that starts at BlattzahlAusdruck. Any other text,
    ''' including an empty string, gets the full reset followed by that same tail. For example,
    ''' "nurBerechneteWerte" becomes "NURBERECHNETEWERTE" and keeps customer data, medium inputs,
    ''' units and registry presets untouched.
    ''' </summary>
    Public Sub BauBlank(ByVal woher As String)

        'Setzt alle Variablen der Bauteile auf den Defaultwert; Modulacros und Datei

        Dim i As Integer
        Dim s As String = ""

        ' Writes the routine tag into the shared Utility_ErrPos before any other work, so that
        ' code reading it while this routine runs sees this position.
        Utility_ErrPos = "01:BauBlank"

        ' woher is passed ByVal, so upper-casing it changes only the local copy and never the
        ' caller's string.
        woher = UCase(woher)

        ' Everything up to the matching End If belongs to the full reset. Only the computed-only
        ' mode skips this block and jumps to the tail below.
        If woher <> "NURBERECHNETEWERTE" Then

            ' This test sits inside the full-reset branch, but it returns before bau.Initialize
            ' runs. In this mode nothing in bau outside the special valve part changes.
            If woher = "SPEZIALVENTIL" Then

                BauBlank_SpezialVentil()    'leeren

                Exit Sub

            End If

            '--------------------------------------------------

            bau.Initialize() 'Strukture der Datenablage (struct bautyp) richtig codieren

            ' Copies program and user identity from the Utility globals into the freshly
            ' initialized record, so a blanked job carries the current program's values. Benutzer
            ' takes only element 0 of Utility_Benutzer.
            bau.ProgName = Utility_ProgName
            bau.ModulVersion = Utility_ModulVersion
            bau.ModulVersionIntern = Utility_ModulVersionIntern
            bau.DatenDateiEndung = Utility_DatenDateiEndung
            bau.Benutzer = Utility_Benutzer(0)

            ' Both branches build the same pipe-separated text and differ only in the SN flag.
            ' With Utility_WelvenorNetz True the text starts "|SN=True|NWUser=" followed by the
            ' network user name. The three UTILITY_Register_ values are appended one after another
            ' with no separator between them, and a final "|" closes the text.
            If Utility_WelvenorNetz = True Then
                bau.LokalerPC = "|SN=True|NWUser=" & Utility_NWUserName & "|User=" & Utility_UserName & "|Domain=" & Utility_UserDomainName & "|" & UTILITY_Register_Datum & UTILITY_Register_AnzahlTage & UTILITY_Register_LNr & "|"
            Else
                bau.LokalerPC = "|SN=False|NWUser=" & Utility_NWUserName & "|User=" & Utility_UserName & "|Domain=" & Utility_UserDomainName & "|" & UTILITY_Register_Datum & UTILITY_Register_AnzahlTage & UTILITY_Register_LNr & "|"
            End If

            ' The calculation status starts at 0 and an empty text. ModulBezeichnungAlle is
            ' pre-filled with 1600 spaces rather than an empty string, which gives it a
            ' fixed-width blank content.
            bau.Berechnet = 0
            bau.BerechnetOK = ""
            bau.ModulBezeichnung = ""
            bau.ModulBezeichnungAlle = Space(1600)
            bau.spez1_MitSpezbz = 0

            ' Called after bau.Initialize, so the fields it sets are not overwritten by the
            ' initialization. The argument "BAUBLANK" tells it which caller it is serving.
            BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy("BAUBLANK")

            ' Copies the output unit codes starting at index 1, so element 0 of bau.AusgabeUnit is
            ' not set by this loop. bau.AusgabeUnit must have at least as many elements as
            ' Einheiten.EinheitAusgabe.
            For i = 1 To UBound(Einheiten.EinheitAusgabe)
                bau.AusgabeUnit(i) = Einheiten.EinheitAusgabe(i)
            Next i

            ' Sortiment and connection selections start at 1, and every form1 OK flag starts at 0.
            bau.form1_iSortiment = 1
            bau.form1_iAnschluss = 1
            bau.form1_iZeta_OK = 0
            bau.form1_iHubblock_OK = 0
            bau.form1_iQuerschnittBerechnet_OK = 0
            bau.form1_iMedium1_OK = 0
            bau.form1_iMedium2_OK = 0
            bau.form1_iMedium3_OK = 0
            bau.form1_iMedium4_OK = 0
            bau.form1_iMedium5_OK = 0
            bau.form1_iMedium6_OK = 0

            ' The eight remark lines and the project header texts start empty in a new job.
            bau.form1_Bemerkung1 = ""
            bau.form1_Bemerkung2 = ""
            bau.form1_Bemerkung3 = ""
            bau.form1_Bemerkung4 = ""
            bau.form1_Bemerkung5 = ""
            bau.form1_Bemerkung6 = ""
            bau.form1_Bemerkung7 = ""
            bau.form1_Bemerkung8 = ""


            bau.form1_Kunde = ""
            bau.form1_AnlageProjekt = ""
            bau.form1_AngebotKommission = ""
            bau.form1_AnfrageBestellNr = ""
            bau.form1_Abnahme = ""
            bau.form1_Auslieferungstermin = ""
            bau.form1_KomponentenNr = ""
            bau.form1_ProjektDummy2 = ""
            bau.form1_ProjektDummy3 = ""
            bau.form1_ProjektDummy4 = ""
            bau.form1_ProjektDummy5 = ""

            ' These are the defaults for the standard variant. The "[SEP]" block further down
            ' replaces regelwerk, medium, the overpressure and the sound norm flags.
            bau.form2_AusErrorWirdWarnung = 0
            bau.form2_BereichSpezial = 0

            bau.form2_iregelwerk = 3
            bau.form2_imedium = 1

            ' The overpressure starts at 10, with ueberdruckbar at 1 / 10, which is 0.1 as a
            ' Double. Its unit comes from input unit slot 17.
            bau.form2_ueberdruck = 10
            bau.form2_ueberdruckbar = 1 / 10
            bau.form2_u_ueberdruckbar = Einheiten.EinheitEingabe(17)

            bau.form2_uvstamp = 0
            bau.form2_vstamp = 0

            ' In Visual Basic, -1 is the integer value of True. So the sound calculation and
            ' schallnorm start switched on, while schallnorm1 to 3 start at 0.
            bau.form2_SchallAktiviert = -1

            bau.form2_schallnorm = -1
            bau.form2_schallnorm1 = 0
            bau.form2_schallnorm2 = 0
            bau.form2_schallnorm3 = 0

            bau.form2_ZetaAktiviert = 0
            bau.form2_HubblockAktiviert = 0

            ' Every process input starts at MDEF, meaning not yet entered. The one exception is
            ' MolaresNormvolumen, which gets 22.4 as a Single literal (the ! suffix).
            bau.form2_pansprech = MDEF
            bau.form2_pgegen_kon = MDEF
            bau.form2_pgegen_var = MDEF
            bau.form2_pberechnen = MDEF
            bau.form2_peigengegendruck = MDEF
            bau.form2_temp = MDEF
            bau.form2_massenstrom = MDEF
            bau.form2_volumenstrom = MDEF
            bau.form2_molmasse = MDEF
            bau.form2_MolaresNormvolumen = 22.4!
            bau.form2_rho_fluess = MDEF
            bau.form2_bez_rho_gas = MDEF
            bau.form2_isex = MDEF
            bau.form2_RealGasFaktor = MDEF
            bau.form2_dampfueberdruck = MDEF
            bau.form2_bez_rho_fluess = MDEF
            bau.form2_visco = MDEF

            bau.form2_ADruckEintritt = MDEF
            bau.form2_ATempEintritt = MDEF
            bau.form2_ADruckAustritt = MDEF
            bau.form2_ATempAustritt = MDEF

            ' The cross-section alpha value starts at MDEF, and its type and make texts start
            ' empty.
            bau.form2_QSAlphawert = MDEF
            bau.form2_QSTypBezeichnung = ""
            bau.form2_QSFabrikat = ""

            ' Each unit field takes an entry from Einheiten.EinheitEingabe. Slot 1 goes to every
            ' pressure-named field (pansprech, pgegen, pberechnen, dampfueberdruck, ADruck). Slot
            ' 2 goes to every temperature-named field, 7 to massenstrom, 8 to volumenstrom, 14 to
            ' rho_fluess and 15 to visco.
            bau.form2_u_pansprech = Einheiten.EinheitEingabe(1)
            bau.form2_u_pgegen_kon = Einheiten.EinheitEingabe(1)
            bau.form2_u_pgegen_var = Einheiten.EinheitEingabe(1)
            bau.form2_u_pberechnen = Einheiten.EinheitEingabe(1)
            bau.form2_u_peigengegendruck = Einheiten.EinheitEingabe(1)
            bau.form2_u_temp = Einheiten.EinheitEingabe(2)
            bau.form2_u_massenstrom = Einheiten.EinheitEingabe(7)
            bau.form2_u_volumenstrom = Einheiten.EinheitEingabe(8)
            bau.form2_u_rho_fluess = Einheiten.EinheitEingabe(14)
            bau.form2_u_dampfueberdruck = Einheiten.EinheitEingabe(1)
            bau.form2_u_visco = Einheiten.EinheitEingabe(15)

            bau.form2_u_ADruckEintritt = Einheiten.EinheitEingabe(1)
            bau.form2_u_ATempEintritt = Einheiten.EinheitEingabe(2)
            bau.form2_u_ADruckAustritt = Einheiten.EinheitEingabe(1)
            bau.form2_u_ATempAustritt = Einheiten.EinheitEingabe(2)

            'Form3

            bau.form3_Medium = ""

            ' form3 has unit slots 0 to 15. Slots 6 to 9 are set to 0 instead of a table entry,
            ' and slots 10 to 15 repeat the alternating pattern 1, 2, 1, 2, 1, 1 that the form4,
            ' form5, form6 and form28 blocks also use.
            bau.form3_unit(0) = Einheiten.EinheitEingabe(1)
            bau.form3_unit(1) = Einheiten.EinheitEingabe(1)
            bau.form3_unit(2) = Einheiten.EinheitEingabe(1)
            bau.form3_unit(3) = Einheiten.EinheitEingabe(2)
            bau.form3_unit(4) = Einheiten.EinheitEingabe(16)
            bau.form3_unit(5) = Einheiten.EinheitEingabe(8)
            bau.form3_unit(6) = 0
            bau.form3_unit(7) = 0
            bau.form3_unit(8) = 0
            bau.form3_unit(9) = 0
            bau.form3_unit(10) = Einheiten.EinheitEingabe(1)
            bau.form3_unit(11) = Einheiten.EinheitEingabe(2)
            bau.form3_unit(12) = Einheiten.EinheitEingabe(1)
            bau.form3_unit(13) = Einheiten.EinheitEingabe(2)
            bau.form3_unit(14) = Einheiten.EinheitEingabe(1)
            bau.form3_unit(15) = Einheiten.EinheitEingabe(1)

            ' The loop runs to UBound of the array, so every element is set to MDEF whatever size
            ' form3_werte1 is declared with. The later werte1 loops work the same way.
            For i = 0 To UBound(bau.form3_werte1)
                bau.form3_werte1(i) = MDEF
            Next i

            'Form4

            bau.form4_unit(0) = Einheiten.EinheitEingabe(1)
            ' form4 unit slots 4 to 9 are not assigned here and keep whatever bau.Initialize left
            ' in them.
            bau.form4_unit(1) = Einheiten.EinheitEingabe(1)
            bau.form4_unit(2) = Einheiten.EinheitEingabe(1)
            bau.form4_unit(3) = Einheiten.EinheitEingabe(7)

            bau.form4_unit(10) = Einheiten.EinheitEingabe(1)
            bau.form4_unit(11) = Einheiten.EinheitEingabe(2)
            bau.form4_unit(12) = Einheiten.EinheitEingabe(1)
            bau.form4_unit(13) = Einheiten.EinheitEingabe(2)
            bau.form4_unit(14) = Einheiten.EinheitEingabe(1)
            bau.form4_unit(15) = Einheiten.EinheitEingabe(1)

            For i = 0 To UBound(bau.form4_werte1)
                bau.form4_werte1(i) = MDEF
            Next i

            'Form5

            bau.form5_unit(0) = Einheiten.EinheitEingabe(1)
            ' form5 assigns slots 0 to 4 and 10 to 15. Slots 5 to 9 are not assigned here.
            bau.form5_unit(1) = Einheiten.EinheitEingabe(1)
            bau.form5_unit(2) = Einheiten.EinheitEingabe(1)
            bau.form5_unit(3) = Einheiten.EinheitEingabe(2)
            bau.form5_unit(4) = Einheiten.EinheitEingabe(7)

            bau.form5_unit(10) = Einheiten.EinheitEingabe(1)
            bau.form5_unit(11) = Einheiten.EinheitEingabe(2)
            bau.form5_unit(12) = Einheiten.EinheitEingabe(1)
            bau.form5_unit(13) = Einheiten.EinheitEingabe(2)
            bau.form5_unit(14) = Einheiten.EinheitEingabe(1)
            bau.form5_unit(15) = Einheiten.EinheitEingabe(1)

            For i = 0 To UBound(bau.form5_werte1)
                bau.form5_werte1(i) = MDEF
            Next i

            'Form6

            bau.form6_Medium = ""

            ' form6 sets slots 0 to 6 and 8 to 15, with slot 8 taking input slot 15. Slot 7 is not
            ' assigned here.
            bau.form6_unit(0) = Einheiten.EinheitEingabe(1)
            bau.form6_unit(1) = Einheiten.EinheitEingabe(1)
            bau.form6_unit(2) = Einheiten.EinheitEingabe(1)
            bau.form6_unit(3) = Einheiten.EinheitEingabe(2)
            bau.form6_unit(4) = Einheiten.EinheitEingabe(7)
            bau.form6_unit(5) = Einheiten.EinheitEingabe(8)
            bau.form6_unit(6) = Einheiten.EinheitEingabe(14)
            bau.form6_unit(8) = Einheiten.EinheitEingabe(15)
            bau.form6_unit(9) = Einheiten.EinheitEingabe(1)
            bau.form6_unit(10) = Einheiten.EinheitEingabe(1)
            bau.form6_unit(11) = Einheiten.EinheitEingabe(2)
            bau.form6_unit(12) = Einheiten.EinheitEingabe(1)
            bau.form6_unit(13) = Einheiten.EinheitEingabe(2)
            bau.form6_unit(14) = Einheiten.EinheitEingabe(1)
            bau.form6_unit(15) = Einheiten.EinheitEingabe(1)

            For i = 0 To UBound(bau.form6_werte1)
                bau.form6_werte1(i) = MDEF
            Next i


            'Endauslegung anwählen

            bau.EndAus_s_mat_code = ""
            ' Each preset field is cleared before its registry read. A field therefore holds an
            ' empty string unless the read writes a value into it.
            bau.EndAus_s_mat_code_text = ""
            bau.EndAus_s_mat_body = ""
            bau.EndAus_s_mat_bonnet = ""
            bau.EndAus_s_mat_nozzle = ""
            bau.EndAus_s_mat_disc = ""
            bau.EndAus_s_mat_bellows = ""
            bau.EndAus_s_mat_spring = ""

            ' Reads the eight material keys of registry section "P0100_S_MAT", each with "" as the
            ' default, into the matching EndAus_s_mat fields.
            UTILITYLeseVBREG("", "P0100_S_MAT", "Code", "", bau.EndAus_s_mat_code)
            UTILITYLeseVBREG("", "P0100_S_MAT", "CodeText", "", bau.EndAus_s_mat_code_text)
            UTILITYLeseVBREG("", "P0100_S_MAT", "Body", "", bau.EndAus_s_mat_body)
            UTILITYLeseVBREG("", "P0100_S_MAT", "Bonnet", "", bau.EndAus_s_mat_bonnet)
            UTILITYLeseVBREG("", "P0100_S_MAT", "Nozzle", "", bau.EndAus_s_mat_nozzle)
            UTILITYLeseVBREG("", "P0100_S_MAT", "Disc", "", bau.EndAus_s_mat_disc)
            UTILITYLeseVBREG("", "P0100_S_MAT", "Bellows", "", bau.EndAus_s_mat_bellows)
            UTILITYLeseVBREG("", "P0100_S_MAT", "Spring", "", bau.EndAus_s_mat_spring)

            ' Runs only after all eight reads of the group have finished, so it works on the
            ' values just loaded. Each later group repeats this order of clear, read, then
            ' StringsAufbereiten.
            S_MAT_StringsAufbereiten()

            bau.EndAus_s_Sonderheit1 = ""
            bau.EndAus_s_Sonderheit2 = ""
            bau.EndAus_s_Sonderheit3 = ""
            bau.EndAus_s_Sonderheit4 = ""
            bau.EndAus_s_Sonderheit5 = ""
            bau.EndAus_s_Sonderheit6 = ""
            bau.EndAus_s_Sonderheit7 = ""
            bau.EndAus_s_Sonderheit8 = ""

            ' Registry keys "01" to "08" of "P0100_S_ZUBE" map one-to-one onto Sonderheit1 to
            ' Sonderheit8.
            UTILITYLeseVBREG("", "P0100_S_ZUBE", "01", "", bau.EndAus_s_Sonderheit1)
            UTILITYLeseVBREG("", "P0100_S_ZUBE", "02", "", bau.EndAus_s_Sonderheit2)
            UTILITYLeseVBREG("", "P0100_S_ZUBE", "03", "", bau.EndAus_s_Sonderheit3)
            UTILITYLeseVBREG("", "P0100_S_ZUBE", "04", "", bau.EndAus_s_Sonderheit4)
            UTILITYLeseVBREG("", "P0100_S_ZUBE", "05", "", bau.EndAus_s_Sonderheit5)
            UTILITYLeseVBREG("", "P0100_S_ZUBE", "06", "", bau.EndAus_s_Sonderheit6)
            UTILITYLeseVBREG("", "P0100_S_ZUBE", "07", "", bau.EndAus_s_Sonderheit7)
            UTILITYLeseVBREG("", "P0100_S_ZUBE", "08", "", bau.EndAus_s_Sonderheit8)

            S_ZUBE_StringsAufbereiten()

            bau.EndAus_sdin_mat_code = ""
            bau.EndAus_sdin_mat_code_text = ""
            bau.EndAus_sdin_mat_body = ""
            bau.EndAus_sdin_mat_bonnet = ""
            bau.EndAus_sdin_mat_nozzle = ""
            bau.EndAus_sdin_mat_disc = ""
            bau.EndAus_sdin_mat_bellows = ""
            bau.EndAus_sdin_mat_spring = ""

            ' The SDIN group uses the same eight material key names as the S group, read from its
            ' own section "P0100_SDIN_MAT".
            UTILITYLeseVBREG("", "P0100_SDIN_MAT", "Code", "", bau.EndAus_sdin_mat_code)
            UTILITYLeseVBREG("", "P0100_SDIN_MAT", "CodeText", "", bau.EndAus_sdin_mat_code_text)
            UTILITYLeseVBREG("", "P0100_SDIN_MAT", "Body", "", bau.EndAus_sdin_mat_body)
            UTILITYLeseVBREG("", "P0100_SDIN_MAT", "Bonnet", "", bau.EndAus_sdin_mat_bonnet)
            UTILITYLeseVBREG("", "P0100_SDIN_MAT", "Nozzle", "", bau.EndAus_sdin_mat_nozzle)
            UTILITYLeseVBREG("", "P0100_SDIN_MAT", "Disc", "", bau.EndAus_sdin_mat_disc)
            UTILITYLeseVBREG("", "P0100_SDIN_MAT", "Bellows", "", bau.EndAus_sdin_mat_bellows)
            UTILITYLeseVBREG("", "P0100_SDIN_MAT", "Spring", "", bau.EndAus_sdin_mat_spring)

            SDIN_MAT_StringsAufbereiten()

            bau.EndAus_sdin_Sonderheit1 = ""
            bau.EndAus_sdin_Sonderheit2 = ""
            bau.EndAus_sdin_Sonderheit3 = ""
            bau.EndAus_sdin_Sonderheit4 = ""
            bau.EndAus_sdin_Sonderheit5 = ""
            bau.EndAus_sdin_Sonderheit6 = ""
            bau.EndAus_sdin_Sonderheit7 = ""
            bau.EndAus_sdin_Sonderheit8 = ""

            ' SDIN accessories are read from keys "01" to "08" of "P0100_SDIN_ZUBE" into the sdin
            ' Sonderheit fields.
            UTILITYLeseVBREG("", "P0100_SDIN_ZUBE", "01", "", bau.EndAus_sdin_Sonderheit1)
            UTILITYLeseVBREG("", "P0100_SDIN_ZUBE", "02", "", bau.EndAus_sdin_Sonderheit2)
            UTILITYLeseVBREG("", "P0100_SDIN_ZUBE", "03", "", bau.EndAus_sdin_Sonderheit3)
            UTILITYLeseVBREG("", "P0100_SDIN_ZUBE", "04", "", bau.EndAus_sdin_Sonderheit4)
            UTILITYLeseVBREG("", "P0100_SDIN_ZUBE", "05", "", bau.EndAus_sdin_Sonderheit5)
            UTILITYLeseVBREG("", "P0100_SDIN_ZUBE", "06", "", bau.EndAus_sdin_Sonderheit6)
            UTILITYLeseVBREG("", "P0100_SDIN_ZUBE", "07", "", bau.EndAus_sdin_Sonderheit7)
            UTILITYLeseVBREG("", "P0100_SDIN_ZUBE", "08", "", bau.EndAus_sdin_Sonderheit8)

            SDIN_ZUBE_StringsAufbereiten()

            bau.EndAus_sm_mat_code = ""
            bau.EndAus_sm_mat_code_text = ""
            bau.EndAus_sm_mat_body = ""
            bau.EndAus_sm_mat_bonnet = ""
            bau.EndAus_sm_mat_nozzle = ""
            bau.EndAus_sm_mat_disc = ""
            bau.EndAus_sm_mat_bellows = ""
            bau.EndAus_sm_mat_spring = ""
            bau.EndAus_sm_mat_eflange = ""
            bau.EndAus_sm_mat_egew = ""
            bau.EndAus_sm_mat_aflange = ""
            bau.EndAus_sm_mat_agew = ""
            bau.EndAus_sm_mat_hubhilfe = ""

            ' The SM group reads thirteen keys. These are the eight common material keys plus
            ' EFlange, EGew, AFlange, AGew and Hubhilfe, each cleared above before it is read.
            UTILITYLeseVBREG("", "P0100_SM_MAT", "Code", "", bau.EndAus_sm_mat_code)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "CodeText", "", bau.EndAus_sm_mat_code_text)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "Body", "", bau.EndAus_sm_mat_body)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "Bonnet", "", bau.EndAus_sm_mat_bonnet)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "Nozzle", "", bau.EndAus_sm_mat_nozzle)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "Disc", "", bau.EndAus_sm_mat_disc)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "Bellows", "", bau.EndAus_sm_mat_bellows)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "Spring", "", bau.EndAus_sm_mat_spring)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "EFlange", "", bau.EndAus_sm_mat_eflange)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "EGew", "", bau.EndAus_sm_mat_egew)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "AFlange", "", bau.EndAus_sm_mat_aflange)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "AGew", "", bau.EndAus_sm_mat_agew)
            UTILITYLeseVBREG("", "P0100_SM_MAT", "Hubhilfe", "", bau.EndAus_sm_mat_hubhilfe)

            SM_MAT_StringsAufbereiten()

            bau.EndAus_sm_Sonderheit1 = ""
            bau.EndAus_sm_Sonderheit2 = ""
            bau.EndAus_sm_Sonderheit3 = ""
            bau.EndAus_sm_Sonderheit4 = ""
            bau.EndAus_sm_Sonderheit5 = ""
            bau.EndAus_sm_Sonderheit6 = ""
            bau.EndAus_sm_Sonderheit7 = ""
            bau.EndAus_sm_Sonderheit8 = ""

            ' SM accessories are read from keys "01" to "08" of "P0100_SM_ZUBE" into the sm
            ' Sonderheit fields.
            UTILITYLeseVBREG("", "P0100_SM_ZUBE", "01", "", bau.EndAus_sm_Sonderheit1)
            UTILITYLeseVBREG("", "P0100_SM_ZUBE", "02", "", bau.EndAus_sm_Sonderheit2)
            UTILITYLeseVBREG("", "P0100_SM_ZUBE", "03", "", bau.EndAus_sm_Sonderheit3)
            UTILITYLeseVBREG("", "P0100_SM_ZUBE", "04", "", bau.EndAus_sm_Sonderheit4)
            UTILITYLeseVBREG("", "P0100_SM_ZUBE", "05", "", bau.EndAus_sm_Sonderheit5)
            UTILITYLeseVBREG("", "P0100_SM_ZUBE", "06", "", bau.EndAus_sm_Sonderheit6)
            UTILITYLeseVBREG("", "P0100_SM_ZUBE", "07", "", bau.EndAus_sm_Sonderheit7)
            UTILITYLeseVBREG("", "P0100_SM_ZUBE", "08", "", bau.EndAus_sm_Sonderheit8)

            SM_ZUBE_StringsAufbereiten()

            ' v_123_124 is reset here, between the SM and VSE groups, and no registry read
            ' involves it.
            bau.v_123_124 = 0

            bau.EndAus_vse_mat_code = ""
            bau.EndAus_vse_mat_code_text = ""
            bau.EndAus_vse_mat_body = ""
            bau.EndAus_vse_mat_bonnet = ""
            bau.EndAus_vse_mat_nozzle = ""
            bau.EndAus_vse_mat_disc = ""
            bau.EndAus_vse_mat_bellows = ""
            bau.EndAus_vse_mat_spring = ""
            bau.EndAus_vse_mat_eflange = ""
            bau.EndAus_vse_mat_egew = ""
            bau.EndAus_vse_mat_aflange = ""
            bau.EndAus_vse_mat_agew = ""

            ' The VSE group reads twelve keys: the eight common material keys plus the four flange
            ' and thread keys. Unlike SM, it has no Hubhilfe key.
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "Code", "", bau.EndAus_vse_mat_code)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "CodeText", "", bau.EndAus_vse_mat_code_text)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "Body", "", bau.EndAus_vse_mat_body)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "Bonnet", "", bau.EndAus_vse_mat_bonnet)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "Nozzle", "", bau.EndAus_vse_mat_nozzle)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "Disc", "", bau.EndAus_vse_mat_disc)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "Bellows", "", bau.EndAus_vse_mat_bellows)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "Spring", "", bau.EndAus_vse_mat_spring)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "EFlange", "", bau.EndAus_vse_mat_eflange)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "EGew", "", bau.EndAus_vse_mat_egew)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "AFlange", "", bau.EndAus_vse_mat_aflange)
            UTILITYLeseVBREG("", "P0100_VSE_MAT", "AGew", "", bau.EndAus_vse_mat_agew)

            VSE_MAT_StringsAufbereiten()

            bau.EndAus_vse_Sonderheit1 = ""
            bau.EndAus_vse_Sonderheit2 = ""
            bau.EndAus_vse_Sonderheit3 = ""
            bau.EndAus_vse_Sonderheit4 = ""
            bau.EndAus_vse_Sonderheit5 = ""
            bau.EndAus_vse_Sonderheit6 = ""
            bau.EndAus_vse_Sonderheit7 = ""
            bau.EndAus_vse_Sonderheit8 = ""

            ' VSE accessories are read from keys "01" to "08" of "P0100_VSE_ZUBE".
            UTILITYLeseVBREG("", "P0100_VSE_ZUBE", "01", "", bau.EndAus_vse_Sonderheit1)
            UTILITYLeseVBREG("", "P0100_VSE_ZUBE", "02", "", bau.EndAus_vse_Sonderheit2)
            UTILITYLeseVBREG("", "P0100_VSE_ZUBE", "03", "", bau.EndAus_vse_Sonderheit3)
            UTILITYLeseVBREG("", "P0100_VSE_ZUBE", "04", "", bau.EndAus_vse_Sonderheit4)
            UTILITYLeseVBREG("", "P0100_VSE_ZUBE", "05", "", bau.EndAus_vse_Sonderheit5)
            UTILITYLeseVBREG("", "P0100_VSE_ZUBE", "06", "", bau.EndAus_vse_Sonderheit6)
            UTILITYLeseVBREG("", "P0100_VSE_ZUBE", "07", "", bau.EndAus_vse_Sonderheit7)
            UTILITYLeseVBREG("", "P0100_VSE_ZUBE", "08", "", bau.EndAus_vse_Sonderheit8)

            VSE_ZUBE_StringsAufbereiten()

            bau.EndAus_sep_mat_code = ""
            bau.EndAus_sep_mat_code_text = ""
            bau.EndAus_sep_mat_body = ""
            bau.EndAus_sep_mat_bonnet = ""
            bau.EndAus_sep_mat_nozzle = ""
            bau.EndAus_sep_mat_disc = ""
            bau.EndAus_sep_mat_bellows = ""
            bau.EndAus_sep_mat_spring = ""

            ' The SEP group uses the eight common material keys from section "P0100_SEP_MAT".
            UTILITYLeseVBREG("", "P0100_SEP_MAT", "Code", "", bau.EndAus_sep_mat_code)
            UTILITYLeseVBREG("", "P0100_SEP_MAT", "CodeText", "", bau.EndAus_sep_mat_code_text)
            UTILITYLeseVBREG("", "P0100_SEP_MAT", "Body", "", bau.EndAus_sep_mat_body)
            UTILITYLeseVBREG("", "P0100_SEP_MAT", "Bonnet", "", bau.EndAus_sep_mat_bonnet)
            UTILITYLeseVBREG("", "P0100_SEP_MAT", "Nozzle", "", bau.EndAus_sep_mat_nozzle)
            UTILITYLeseVBREG("", "P0100_SEP_MAT", "Disc", "", bau.EndAus_sep_mat_disc)
            UTILITYLeseVBREG("", "P0100_SEP_MAT", "Bellows", "", bau.EndAus_sep_mat_bellows)
            UTILITYLeseVBREG("", "P0100_SEP_MAT", "Spring", "", bau.EndAus_sep_mat_spring)

            SEP_MAT_StringsAufbereiten()

            bau.EndAus_sep_Sonderheit1 = ""
            bau.EndAus_sep_Sonderheit2 = ""
            bau.EndAus_sep_Sonderheit3 = ""
            bau.EndAus_sep_Sonderheit4 = ""
            bau.EndAus_sep_Sonderheit5 = ""
            bau.EndAus_sep_Sonderheit6 = ""
            bau.EndAus_sep_Sonderheit7 = ""
            bau.EndAus_sep_Sonderheit8 = ""

            ' SEP accessories are read from keys "01" to "08" of "P0100_SEP_ZUBE". This completes
            ' the five registry-backed preset groups.
            UTILITYLeseVBREG("", "P0100_SEP_ZUBE", "01", "", bau.EndAus_sep_Sonderheit1)
            UTILITYLeseVBREG("", "P0100_SEP_ZUBE", "02", "", bau.EndAus_sep_Sonderheit2)
            UTILITYLeseVBREG("", "P0100_SEP_ZUBE", "03", "", bau.EndAus_sep_Sonderheit3)
            UTILITYLeseVBREG("", "P0100_SEP_ZUBE", "04", "", bau.EndAus_sep_Sonderheit4)
            UTILITYLeseVBREG("", "P0100_SEP_ZUBE", "05", "", bau.EndAus_sep_Sonderheit5)
            UTILITYLeseVBREG("", "P0100_SEP_ZUBE", "06", "", bau.EndAus_sep_Sonderheit6)
            UTILITYLeseVBREG("", "P0100_SEP_ZUBE", "07", "", bau.EndAus_sep_Sonderheit7)
            UTILITYLeseVBREG("", "P0100_SEP_ZUBE", "08", "", bau.EndAus_sep_Sonderheit8)

            SEP_ZUBE_StringsAufbereiten()

            ' den Rest von druopt mit 0 initialisieren (PrintOptionen.Init() kommt nicht infrage, da er frmPrintOptionen.vb verwendet, die  
            ' in V01 nicht verfügbar ist)

            bau.druopt_ausgabeversion = 0
            ' The remaining print options all start at 0.
            bau.druopt_sonderdruck0 = 0
            bau.druopt_sonderdruck1 = 0
            bau.druopt_AusgabeStroemungsquerschnitt = 0

            ' All four form21 unit slots use input unit slot 3, and the inlet nozzle selection
            ' starts at 0.
            bau.form21_unit(0) = Einheiten.EinheitEingabe(3)
            bau.form21_unit(1) = Einheiten.EinheitEingabe(3)
            bau.form21_unit(2) = Einheiten.EinheitEingabe(3)
            bau.form21_unit(3) = Einheiten.EinheitEingabe(3)
            bau.form21_stutzeneintritt = 0

            For i = 0 To UBound(bau.form21_werte1)
                bau.form21_werte1(i) = MDEF
            Next i

            bau.form27_qm_oder_hub = 1 '0 = Hub, 1=qm 
            ' m_oder_v starts at 0, and the whole form27_werte1 array is then set to MDEF.
            bau.form27_m_oder_v = 0

            For i = 0 To UBound(bau.form27_werte1)
                bau.form27_werte1(i) = MDEF
            Next i

            'Berechnungsform28

            bau.form28_bmethode = 3
            ' Calculation form 28 starts with method 3 and sub-choice 0. Its unit slots 0 to 5 and
            ' 10 to 15 match the form6 layout up to slot 5, and slots 6 to 9 are left unassigned.
            bau.form28_bmethodewas = 0

            bau.form28_unit(0) = Einheiten.EinheitEingabe(1)
            bau.form28_unit(1) = Einheiten.EinheitEingabe(1)
            bau.form28_unit(2) = Einheiten.EinheitEingabe(1)
            bau.form28_unit(3) = Einheiten.EinheitEingabe(2)
            bau.form28_unit(4) = Einheiten.EinheitEingabe(7)
            bau.form28_unit(5) = Einheiten.EinheitEingabe(8)
            bau.form28_unit(10) = Einheiten.EinheitEingabe(1)
            bau.form28_unit(11) = Einheiten.EinheitEingabe(2)
            bau.form28_unit(12) = Einheiten.EinheitEingabe(1)
            bau.form28_unit(13) = Einheiten.EinheitEingabe(2)
            bau.form28_unit(14) = Einheiten.EinheitEingabe(1)
            bau.form28_unit(15) = Einheiten.EinheitEingabe(1)

            ' Initialisierung der Werte
            For i = 0 To UBound(bau.form28_werte1)
                bau.form28_werte1(i) = MDEF
            Next i

            ' Berechnungsform 24
            bau.form24_unit(0) = Einheiten.EinheitEingabe(1)
            ' Slot 1 of form24 gets the literal 21 directly, not an entry from
            ' Einheiten.EinheitEingabe.
            bau.form24_unit(1) = 21

            For i = 0 To UBound(bau.form24_werte1)
                bau.form24_werte1(i) = MDEF
            Next i

            ' This test compares Utility_Diverses to "[SEP]" exactly, with case counting, unlike
            ' the woher test. It overrides the standard defaults set above: Sortiment 1 becomes
            ' 16, regelwerk 3 becomes 8, medium 1 becomes 3 and overpressure 10 becomes 3. The
            ' sound flags swap, so schallnorm goes from -1 to 0 and schallnorm1 from 0 to -1.
            ' ueberdruckbar is assigned the same 0.1 again.
            If Utility_Diverses = "[SEP]" Then
                bau.form1_iSortiment = 16
                bau.form1_iAnschluss = 1
                bau.form2_iregelwerk = 8
                bau.form2_imedium = 3
                bau.form2_schallnorm = 0
                bau.form2_schallnorm1 = -1
                bau.form2_schallnorm2 = 0
                bau.form2_schallnorm3 = 0
                bau.form2_ueberdruck = 3
                bau.form2_ueberdruckbar = 1 / 10
                ' Global_DruckverlustAmEintritt is assigned only in the "[SEP]" case. In every
                ' other case this routine leaves it at its previous value.
                Global_DruckverlustAmEintritt = 50
            End If

            ' The eight pressure-drop percentages, ansi and din for each of the four groups, are
            ' all set to 15. They are set after the "[SEP]" block, so that variant gets 15 as
            ' well. The computed-only mode does not reach these lines, so changed percentages
            ' survive it.
            Global_Druckabfall_prozent_ansi_SAPI = 15
            Global_Druckabfall_prozent_din_SAPI = 15

            Global_Druckabfall_prozent_ansi_SDIN = 15
            Global_Druckabfall_prozent_din_SDIN = 15

            Global_Druckabfall_prozent_ansi_SM = 15
            Global_Druckabfall_prozent_din_SM = 15

            Global_Druckabfall_prozent_ansi_SEP = 15
            Global_Druckabfall_prozent_din_SEP = 15

        End If

        ' From here on the code runs for both the full reset and "NURBERECHNETEWERTE". It clears
        ' the chosen valve and everything derived from it, but leaves the input data alone.
        bau.BlattzahlAusdruck = 2 ' == Standardwert == Aus + Ein
        bau.BeginnBlattNummerierung = 0
        ' form1_iHubblock_OK is also cleared in the full block. It is cleared again here so that
        ' the computed-only mode resets it too.
        bau.form1_iVentilGewaehlt_OK = 0
        bau.form1_iEndauslegung_OK = 0
        bau.form1_iHubblock_OK = 0
        bau.form1_VentilPos = 0
        bau.form1_VentilMenge = 0
        bau.form1_VentilOptimal = 0
        bau.form1_VentilBezEndauslegung = ""

        ' The chosen valve's descriptive fields all become empty texts and its selection indices
        ' become 0.
        bau.form1_VentilBez = ""
        bau.form1_Ventiliwahl = 0
        bau.form1_Ventilifeld = 0
        bau.form1_VentilBaureihe = ""
        bau.form1_VentilDS = ""
        bau.form1_VentilSKB = ""
        bau.form1_VentilDNE = ""
        bau.form1_VentilDNA = ""
        bau.form1_VentilHaube = ""
        bau.form1_VentilAusfuehrung = ""
        bau.form1_VentilSerieIntern = ""
        bau.form1_VentilSerie = ""
        bau.form1_VentilStatus = ""
        bau.form1_VentilStatus1 = ""
        bau.form1_VentilClass_E = ""
        bau.form1_VentilClass_A = ""
        bau.form1_VentilStellring = ""
        bau.form1_VentilMatCode = ""
        bau.form1_VentilMatcodeEinsetzbar = ""
        bau.form1_VentilSchweissende = ""
        ' Ventild0ist is the only numeric field of the chosen valve, and it goes to MDEF.
        bau.form1_Ventild0ist = MDEF

        ' Both the cold differential overpressure and its _save copy are cleared, and the
        ' supercritical-steam flag goes to 0.
        bau.form2_cold_diffUeberdruck = MDEF
        bau.form2_cold_diffUeberdruck_save = MDEF

        bau.form2_Ueberkritisch_Dampf_ASME = 0

        ' The geometry fields come in pairs: the _z text fields become empty strings, while the _m
        ' and other numeric fields become MDEF.
        bau.Geometrie_dn_eintritt_z = ""
        bau.Geometrie_dn_austritt_z = ""
        bau.Geometrie_baumass_a_z = ""
        bau.Geometrie_baumass_as_z = ""
        bau.Geometrie_baumass_b_z = ""
        bau.Geometrie_baumass_c_z = ""
        bau.Geometrie_baumass_s_z = ""
        bau.Geometrie_dn_eintritt_m = MDEF
        bau.Geometrie_dn_austritt_m = MDEF
        bau.Geometrie_baumass_a_m = MDEF
        bau.Geometrie_baumass_as_m = MDEF
        bau.Geometrie_baumass_b_m = MDEF
        bau.Geometrie_baumass_c_m = MDEF
        bau.Geometrie_baumass_s_m = MDEF
        bau.Geometrie_masse_lbs = MDEF
        bau.Geometrie_masse_kg = MDEF
        bau.Geometrie_iclass_e = MDEF
        bau.Geometrie_iclass_a = MDEF
        bau.Geometrie_baumass_bs_m = MDEF
        bau.Geometrie_baumass_h1_m = MDEF
        bau.Geometrie_v_bild = ""
        bau.Geometrie_v_masse_kg = MDEF
        bau.Geometrie_v_H = MDEF
        bau.Geometrie_v_kh = MDEF
        bau.Geometrie_v_x = MDEF
        bau.Geometrie_v_PN = MDEF
        bau.Geometrie_v_0 = MDEF  'V-Stammumfang
        bau.Geometrie_v_1 = MDEF  'V-Fortumfang
        bau.Geometrie_v_2 = MDEF  'V-Eckahöhe
        bau.Geometrie_v_3 = MDEF
        bau.Geometrie_v_4 = MDEF  'V-Stutzendurchmesser
        bau.Geometrie_v_5 = MDEF  'V-Übertstufenlänge
        bau.Geometrie_v_6 = MDEF  'V-Stegöffnung


        ' Clears the final design data. Numeric pneumatic and pressure values go to MDEF and texts
        ' become empty, with WieBerechnet, MatcodeEingabe and MatcodeMark at 0.
        bau.EndAus_pa_berechnet = MDEF
        bau.EndAus_te_berechnet = MDEF
        bau.EndAus_Seat = ""
        bau.EndAus_Cap = ""
        bau.EndAus_FailSafeStatus = ""
        bau.EndAus_Pneumatik = ""
        bau.EndAus_Pneumatik_H1_mm = ""
        bau.EndAus_Pneumatik_G_kg = ""
        bau.EndAus_PneumatikDruckProzent = MDEF
        bau.EndAus_PneumatikDruck = MDEF
        bau.EndAus_Pneumatik_DK_mm = MDEF
        bau.EndAus_Pneumatik_DKBerechnet_mm = MDEF
        bau.EndAus_Pneumatik_DiffDruck_barg = MDEF
        bau.EndAus_Pneumatik_WieBerechnet = 0
        bau.EndAus_FlangeE = ""
        bau.EndAus_FlangeA = ""
        bau.EndAus_MatCode = ""
        bau.EndAus_Stellring = ""
        bau.EndAus_StellringGewaehlt = ""
        bau.EndAus_ZubehoerNummer1 = ""
        bau.EndAus_ZubehoerNummer2 = ""
        bau.EndAus_ZubehoerNummer3 = ""
        bau.EndAus_ZubehoerNummer4 = ""
        bau.EndAus_ZubehoerNummer5 = ""
        bau.EndAus_ZubehoerNummer6 = ""
        bau.EndAus_ZubehoerNummer7 = ""
        bau.EndAus_ZubehoerNummer8 = ""
        bau.EndAus_MatcodeEingabe = 0
        bau.EndAus_MatcodeMark = 0
        ' PneumatikMark starts at -1, which is True in Visual Basic, while the other final design
        ' marks start at 0.
        bau.EndAus_PneumatikMark = -1
        bau.EndAus_blowdown = MDEF

        ' Clears the three special valve flags before BauBlank_SpezialVentil runs. The
        ' "SPEZIALVENTIL" mode calls that routine alone and does not touch these three flags.
        bau.EndAus_SpezialVentilAktiviert = 0
        bau.EndAus_SpezialVentilMatZube = 0
        bau.EndAus_MatcodeMeld = 0

        BauBlank_SpezialVentil()

        ' Only the numeric Sonderheit selections and the faltenbalg flags of each group are
        ' cleared here. The Sonderheit texts loaded from the registry stay as they are in the
        ' computed-only mode.
        bau.EndAus_s_iSonderheit1 = 0
        bau.EndAus_s_iSonderheit2 = 0
        bau.EndAus_s_iSonderheit3 = 0
        bau.EndAus_s_iSonderheit4 = 0
        bau.EndAus_s_iSonderheit5 = 0
        bau.EndAus_s_iSonderheit6 = 0
        bau.EndAus_s_iSonderheit7 = 0
        bau.EndAus_s_iSonderheit8 = 0
        bau.EndAus_s_special_faltenbalg = 0

        bau.EndAus_sdin_iSonderheit1 = 0
        bau.EndAus_sdin_iSonderheit2 = 0
        bau.EndAus_sdin_iSonderheit3 = 0
        bau.EndAus_sdin_iSonderheit4 = 0
        bau.EndAus_sdin_iSonderheit5 = 0
        bau.EndAus_sdin_iSonderheit6 = 0
        bau.EndAus_sdin_iSonderheit7 = 0
        bau.EndAus_sdin_iSonderheit8 = 0
        bau.EndAus_sdin_special_faltenbalg = 0

        bau.EndAus_sep_iSonderheit1 = 0
        bau.EndAus_sep_iSonderheit2 = 0
        bau.EndAus_sep_iSonderheit3 = 0
        bau.EndAus_sep_iSonderheit4 = 0
        bau.EndAus_sep_iSonderheit5 = 0
        bau.EndAus_sep_iSonderheit6 = 0
        bau.EndAus_sep_iSonderheit7 = 0
        bau.EndAus_sep_iSonderheit8 = 0
        bau.EndAus_sep_special_faltenbalg = 0

        bau.EndAus_sm_iSonderheit1 = 0
        bau.EndAus_sm_iSonderheit2 = 0
        bau.EndAus_sm_iSonderheit3 = 0
        bau.EndAus_sm_iSonderheit4 = 0
        bau.EndAus_sm_iSonderheit5 = 0
        bau.EndAus_sm_iSonderheit6 = 0
        bau.EndAus_sm_iSonderheit7 = 0
        bau.EndAus_sm_iSonderheit8 = 0
        bau.EndAus_sm_special_faltenbalg = 0

        bau.EndAus_vse_iSonderheit1 = 0
        bau.EndAus_vse_iSonderheit2 = 0
        bau.EndAus_vse_iSonderheit3 = 0
        bau.EndAus_vse_iSonderheit4 = 0
        bau.EndAus_vse_iSonderheit5 = 0
        bau.EndAus_vse_iSonderheit6 = 0
        bau.EndAus_vse_iSonderheit7 = 0
        bau.EndAus_vse_iSonderheit8 = 0
        bau.EndAus_vse_special_faltenbalg = 0

        ' Of the VSE group, only the special bellows material text also goes back to an empty
        ' string.
        bau.EndAus_vse_special_mat_faltenbalg = ""

        ' The form9 results all go to MDEF. VentilDurchFlaechenvergleich is the only form9 field
        ' set to 0.
        bau.form9_rechn_massenstrom_norm = MDEF
        bau.form9_rechn_volumenstrom_norm = MDEF
        bau.form9_vorh_querschnitt = MDEF
        bau.form9_vorh_querschnitt_a0api_zoll = MDEF
        bau.form9_vorh_querschnitt_a0ist_zoll = MDEF
        bau.form9_erf_querschnitt = MDEF
        bau.form9_VentilDurchFlaechenvergleich = 0
        bau.form9_rechn_massenstrom = MDEF    ' bereits in Frm1
        bau.form9_rechn_volumenstrom = MDEF
        bau.form9_rechn_alphawert = MDEF
        bau.form9_wirkl_massenstrom = MDEF
        bau.form9_wirkl_volumenstrom = MDEF
        bau.form9_wirkl_alphawert = MDEF
        bau.form9_ueberdruck_eintritt = MDEF
        bau.form9_max_zeta_eintritt = MDEF
        bau.form9_max_le_de_eintritt = MDEF
        bau.form9_max_le_eintritt = MDEF
        bau.form9_drohr_eintritt = MDEF
        bau.form9_drohr_austritt = MDEF
        bau.form9_ueberdruck_austritt = MDEF
        bau.form9_pamax_b_20 = MDEF
        bau.form9_pfabanormal = MDEF
        bau.form9_pfabaverstaerkt = MDEF
        bau.form9_reaktionsk_eintritt = MDEF
        bau.form9_reaktionsk_austritt = MDEF

        ' The sound level results go to MDEF, including every field suffixed 500 to 8000 and the
        ' lp30 and lp1 values.
        bau.form9_lwaa = MDEF
        bau.form9_lpaa = MDEF
        bau.form9_lwi = MDEF
        bau.form9_lwi500 = MDEF
        bau.form9_lwi1000 = MDEF
        bau.form9_lwi2000 = MDEF
        bau.form9_lwi4000 = MDEF
        bau.form9_lwi8000 = MDEF
        bau.form9_lwa500 = MDEF
        bau.form9_lwa1000 = MDEF
        bau.form9_lwa2000 = MDEF
        bau.form9_lwa4000 = MDEF
        bau.form9_lwa8000 = MDEF
        bau.form9_lwaa500 = MDEF
        bau.form9_lwaa1000 = MDEF
        bau.form9_lwaa2000 = MDEF
        bau.form9_lwaa4000 = MDEF
        bau.form9_lwaa8000 = MDEF
        bau.form9_lp30 = MDEF
        bau.form9_lp1 = MDEF
        bau.form9_lp30At = MDEF
        bau.form9_lp1At = MDEF
        bau.form9_pwl = MDEF
        bau.form9_pslr = MDEF
        bau.form9_druckverl_eintritt_b = MDEF
        bau.form9_druckverl_eintritt_p = MDEF
        bau.form9_teintritt_sattdampf = MDEF
        bau.form9_zeta_eintritt = MDEF
        bau.form9_zeta_austritt = MDEF
        bau.form9_ta = MDEF

        ' The formula and the twenty f01 to f20 intermediate values go to MDEF. The two f650
        ' fields are texts and become empty.
        bau.form9_formel = MDEF
        bau.form9_f01 = MDEF
        bau.form9_f02 = MDEF
        bau.form9_f03 = MDEF
        bau.form9_f04 = MDEF
        bau.form9_f05 = MDEF
        bau.form9_f06 = MDEF
        bau.form9_f07 = MDEF
        bau.form9_f08 = MDEF
        bau.form9_f09 = MDEF
        bau.form9_f10 = MDEF
        bau.form9_f11 = MDEF
        bau.form9_f12 = MDEF
        bau.form9_f13 = MDEF
        bau.form9_f14 = MDEF
        bau.form9_f15 = MDEF
        bau.form9_f16 = MDEF
        bau.form9_f17 = MDEF
        bau.form9_f18 = MDEF
        bau.form9_f19 = MDEF
        bau.form9_f20 = MDEF
        bau.form9_f650_bereich = ""   ' nicht gerechnet
        bau.form9_f650_formel89 = ""   ' nicht gerechnet

        ' Hubblock Variable
        bau.form27_werte1(0) = MDEF      ' Aufteilung Ventilköpfe pneumatische Versorgung           PMax Hubblock über den Antrieb 
        bau.form27_werte1(1) = MDEF      ' Aufteilung Ventilköpfe pneumatische Quersteifigkeit      PMax Hubblock über den Antrieb 
        bau.form27_werte1(2) = MDEF      ' Aufteilung Ventilköpfe pneumatische Versorgung           PMax Hubblock gegen den Sitz
        bau.form27_werte1(3) = MDEF      ' Aufteilung Ventilköpfe pneumatische Quersteifigkeit      PMax Hubblock gegen den Sitz 

        ' In the computed-only mode, the four form27_werte1 entries just above are the only
        ' elements of that array cleared. In a full reset the loop further up had already set the
        ' whole array to MDEF.
        bau.form27_qmerfblock = MDEF
        bau.form27_qverfblock = MDEF
        bau.form27_HubblockInMM = MDEF
        bau.form27_HubblockInMM_Min = MDEF
        bau.form27_HubblockInMM_Max = MDEF
        bau.form27_Hubblock30ProzentinMM = MDEF


        ' This form27 result block mirrors the form9 block field for field and resets each field
        ' the same way.
        bau.form27_rechn_massenstrom_norm = MDEF
        bau.form27_rechn_volumenstrom_norm = MDEF
        bau.form27_vorh_querschnitt = MDEF
        bau.form27_vorh_querschnitt_a0api_zoll = MDEF
        bau.form27_vorh_querschnitt_a0ist_zoll = MDEF
        bau.form27_erf_querschnitt = MDEF
        bau.form27_rechn_massenstrom = MDEF    ' bereits in Frm1
        bau.form27_rechn_volumenstrom = MDEF
        bau.form27_rechn_alphawert = MDEF
        bau.form27_wirkl_massenstrom = MDEF
        bau.form27_wirkl_volumenstrom = MDEF
        bau.form27_wirkl_alphawert = MDEF
        bau.form27_ueberdruck_eintritt = MDEF
        bau.form27_max_zeta_eintritt = MDEF
        bau.form27_max_le_de_eintritt = MDEF
        bau.form27_max_le_eintritt = MDEF
        bau.form27_drohr_eintritt = MDEF
        bau.form27_drohr_austritt = MDEF
        bau.form27_ueberdruck_austritt = MDEF
        bau.form27_pamax_b_20 = MDEF
        bau.form27_pfabanormal = MDEF
        bau.form27_pfabaverstaerkt = MDEF
        bau.form27_reaktionsk_eintritt = MDEF
        bau.form27_reaktionsk_austritt = MDEF

        bau.form27_lwaa = MDEF
        bau.form27_lpaa = MDEF
        bau.form27_lwi = MDEF
        bau.form27_lwi500 = MDEF
        bau.form27_lwi1000 = MDEF
        bau.form27_lwi2000 = MDEF
        bau.form27_lwi4000 = MDEF
        bau.form27_lwi8000 = MDEF
        bau.form27_lwa500 = MDEF
        bau.form27_lwa1000 = MDEF
        bau.form27_lwa2000 = MDEF
        bau.form27_lwa4000 = MDEF
        bau.form27_lwa8000 = MDEF
        bau.form27_lwaa500 = MDEF
        bau.form27_lwaa1000 = MDEF
        bau.form27_lwaa2000 = MDEF
        bau.form27_lwaa4000 = MDEF
        bau.form27_lwaa8000 = MDEF
        bau.form27_lp30 = MDEF
        bau.form27_lp1 = MDEF
        bau.form27_lp30At = MDEF
        bau.form27_lp1At = MDEF
        bau.form27_pwl = MDEF
        bau.form27_pslr = MDEF
        bau.form27_druckverl_eintritt_b = MDEF
        bau.form27_druckverl_eintritt_p = MDEF
        bau.form27_teintritt_sattdampf = MDEF
        bau.form27_zeta_eintritt = MDEF
        bau.form27_zeta_austritt = MDEF
        bau.form27_ta = MDEF

        bau.form27_formel = MDEF
        bau.form27_f01 = MDEF
        bau.form27_f02 = MDEF
        bau.form27_f03 = MDEF
        bau.form27_f04 = MDEF
        bau.form27_f05 = MDEF
        bau.form27_f06 = MDEF
        bau.form27_f07 = MDEF
        bau.form27_f08 = MDEF
        bau.form27_f09 = MDEF
        bau.form27_f10 = MDEF
        bau.form27_f11 = MDEF
        bau.form27_f12 = MDEF
        bau.form27_f13 = MDEF
        bau.form27_f14 = MDEF
        bau.form27_f15 = MDEF
        bau.form27_f16 = MDEF
        bau.form27_f17 = MDEF
        bau.form27_f18 = MDEF
        bau.form27_f19 = MDEF
        bau.form27_f20 = MDEF
        bau.form27_f650_bereich = ""  ' nicht gerechnet
        bau.form27_f650_formel89 = ""  ' nicht gerechnet

        ' Ergebnisvariable
        bau.Ergebnis_formel = MDEF
        ' The shared Ergebnis fields get the same treatment as the form9 and form27 blocks:
        ' numbers go to MDEF and the two f650 texts become empty.
        bau.Ergebnis_f01 = MDEF
        bau.Ergebnis_f02 = MDEF
        bau.Ergebnis_f03 = MDEF
        bau.Ergebnis_f04 = MDEF
        bau.Ergebnis_f05 = MDEF
        bau.Ergebnis_f06 = MDEF
        bau.Ergebnis_f07 = MDEF
        bau.Ergebnis_f08 = MDEF
        bau.Ergebnis_f09 = MDEF
        bau.Ergebnis_f10 = MDEF
        bau.Ergebnis_f11 = MDEF
        bau.Ergebnis_f12 = MDEF
        bau.Ergebnis_f13 = MDEF
        bau.Ergebnis_f14 = MDEF
        bau.Ergebnis_f15 = MDEF
        bau.Ergebnis_f16 = MDEF
        bau.Ergebnis_f17 = MDEF
        bau.Ergebnis_f18 = MDEF
        bau.Ergebnis_f19 = MDEF
        bau.Ergebnis_f20 = MDEF
        bau.Ergebnis_f650_bereich = ""   ' nicht gerechnet
        bau.Ergebnis_f650_formel89 = ""   ' nicht gerechnet

        ' Cross-section, flow, pressure and reaction force results go to MDEF.
        bau.Ergebnis_vorh_querschnitt = MDEF
        bau.Ergebnis_vorh_querschnitt_a0api_zoll = MDEF
        bau.Ergebnis_vorh_querschnitt_a0ist_zoll = MDEF
        bau.Ergebnis_erf_querschnitt = MDEF
        bau.Ergebnis_rechn_alphawert = MDEF
        bau.Ergebnis_rechn_massenstrom = MDEF
        bau.Ergebnis_rechn_volumenstrom = MDEF
        bau.Ergebnis_wirkl_alphawert = MDEF
        bau.Ergebnis_wirkl_massenstrom = MDEF
        bau.Ergebnis_wirkl_volumenstrom = MDEF
        bau.Ergebnis_ueberdruck_eintritt = MDEF
        bau.Ergebnis_max_zeta_eintritt = MDEF
        bau.Ergebnis_max_le_de_eintritt = MDEF
        bau.Ergebnis_max_le_eintritt = MDEF
        bau.Ergebnis_ueberdruck_austritt = MDEF
        bau.Ergebnis_drohr_eintritt = MDEF
        bau.Ergebnis_drohr_austritt = MDEF
        bau.Ergebnis_zeta_eintritt = MDEF
        bau.Ergebnis_zeta_austritt = MDEF
        bau.Ergebnis_reaktionsk_eintritt = MDEF
        bau.Ergebnis_reaktionsk_austritt = MDEF

        ' The last group covers the inlet pressure loss, standard flows, sound levels and
        ' temperatures of the Ergebnis fields. After it, every result field in this routine holds
        ' MDEF or an empty text.
        bau.Ergebnis_druckverl_eintritt_b = MDEF
        bau.Ergebnis_druckverl_eintritt_p = MDEF
        bau.Ergebnis_rechn_massenstrom_norm = MDEF
        bau.Ergebnis_rechn_volumenstrom_norm = MDEF
        bau.Ergebnis_lwaa = MDEF
        bau.Ergebnis_lpaa = MDEF
        bau.Ergebnis_lwi = MDEF
        bau.Ergebnis_lwi500 = MDEF
        bau.Ergebnis_lwi1000 = MDEF
        bau.Ergebnis_lwi2000 = MDEF
        bau.Ergebnis_lwi4000 = MDEF
        bau.Ergebnis_lwi8000 = MDEF
        bau.Ergebnis_lwa500 = MDEF
        bau.Ergebnis_lwa1000 = MDEF
        bau.Ergebnis_lwa2000 = MDEF
        bau.Ergebnis_lwa4000 = MDEF
        bau.Ergebnis_lwa8000 = MDEF
        bau.Ergebnis_lwaa500 = MDEF
        bau.Ergebnis_lwaa1000 = MDEF
        bau.Ergebnis_lwaa2000 = MDEF
        bau.Ergebnis_lwaa4000 = MDEF
        bau.Ergebnis_lwaa8000 = MDEF
        bau.Ergebnis_lp30 = MDEF
        bau.Ergebnis_lp1 = MDEF
        bau.Ergebnis_lp30At = MDEF
        bau.Ergebnis_lp1At = MDEF
        bau.Ergebnis_teintritt_sattdampf = MDEF
        bau.Ergebnis_ta = MDEF


    End Sub
End Module
