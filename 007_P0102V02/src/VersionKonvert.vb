' Converts a saved Bauteilbuffer file from an older on-disk version into the in-memory buffer
' `bau` that the program works with. The public function reads a two-digit version number from the
' file's extension and compares it with the number taken from Utility_DatenDateiEndung. It refuses
' newer files and hands version-1 files to the private converter. The converter reads the whole
' file with one binary FileGet into a V1 structure, then copies its members one by one into `bau`.
' Both functions record their stage in Utility_ErrPos and show the wait cursor while working, and
' they report errors through message boxes and a False result rather than by throwing.
Imports P0102V02.Utility
Imports System.IO

Module VersionKonvert

    ''' <summary>
    ''' Bauteilbuffer konvertieren
    ''' </summary>
    Public Function BauteilbufferKonvert(ByVal woher As String, ByVal Datei As String) As Boolean

        ' Utility_ErrPos holds "stage:function" checkpoint text that is shared through Utility.
        ' The converter shows it in its error dialog title, so the stage labels matter for
        ' diagnosis.
        Utility_ErrPos = "01:BauteilbufferKonvert"
        Cursor.Current = Cursors.WaitCursor

        ' True is the default result. It turns False only when the file version is too new or when
        ' the version-1 conversion reports failure.
        BauteilbufferKonvert = True
        Dim quelldatei As String
        Dim version As String

        woher = Trim(UCase(woher))
        ' Trimming keeps stray blanks out of both the extension parsed below and the path passed
        ' on to the converter.
        quelldatei = Trim(UCase(Datei))

        ' Path.GetExtension returns the extension including its leading dot, and the character
        ' positions used below count that dot as position 1.
        version = Path.GetExtension(quelldatei)
        ' Mid is 1-based and takes characters 8 and 9 of the extension. For ".ABCDEF01" it yields
        ' "01" and Val gives 1. An extension shorter than eight characters yields "", and Val
        ' returns 0.
        Dim vs As Integer = Val(Mid(version, 8, 2))
        Utility_ErrPos = "02:BauteilbufferKonvert"
        ' The program's own version number is read from characters 7 and 8, one position earlier
        ' than at the file extension. That offset suits an ending stored without the dot that
        ' GetExtension includes.
        Dim vza As Integer = Val(Mid(Utility_DatenDateiEndung, 7, 2))
        ' A file newer than this program is refused with a message and the function returns
        ' False. Equal or older versions fall through.
        If vs > vza Then
            BauteilbufferKonvert = False
            ' UDIALOG and MDIALOG supply the title and message text by index. The answer stored in
            ' Utility_Antwort is not examined here.
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(1, 74)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            ' Jumping to Ende skips the version dispatch, and the cursor is still restored there.
            GoTo Ende
        End If
        Utility_ErrPos = "03:BauteilbufferKonvert"
        ' Only version 1 is converted. Any other version that is not newer, including 0 from a
        ' short or non-numeric extension and the current version itself, returns True with `bau`
        ' untouched.
        If vs = 1 Then BauteilbufferKonvert = BauteilbufferKonvert_V1_auf_Aktuell("", quelldatei)

Ende:
        Utility_ErrPos = "99:BauteilbufferKonvert"

        ' Reached on both the refused and the normal path, so the wait cursor never outlives the
        ' call.
        Cursor.Current = Cursors.Default

    End Function

    ''' <summary>
    ''' Bauteilbuffer konvertieren V1-> Aktuell
    ''' </summary>
    Private Function BauteilbufferKonvert_V1_auf_Aktuell(ByVal woher As String, ByVal DatenDatei As String) As Boolean

        ' Utility_ErrPos stays at stage 02 through both the file read and the member copy. An
        ' error dialog therefore shows "02" for either failure, and "99" only once cleanup has
        ' started.
        Utility_ErrPos = "01:BauteilbufferKonvert_V1_auf_Aktuell"
        Cursor.Current = Cursors.WaitCursor

        ' True unless one of the two Catch blocks below runs.
        BauteilbufferKonvert_V1_auf_Aktuell = True

        Dim ix As Integer
        Dim iy As Integer

        ' FileGet fills this structure member by member in declaration order. Its declared layout
        ' therefore fixes how many bytes are read from the file and how they are interpreted.
        Dim bauv1 As New GlobalBufferV1.gurkeV1

        woher = Trim(UCase(woher))
        DatenDatei = Trim(UCase(DatenDatei))

        'Neuer Bauteilbuffer einlesen
        Utility_ErrPos = "02:BauteilbufferKonvert_V1_auf_Aktuell"
        Try
            ' FreeFile returns a file number not currently in use by the FileOpen family, so this
            ' read cannot collide with other files opened that way.
            iy = FreeFile()
            ' Binary mode with no record number makes the following FileGet read from the start of
            ' the file.
            FileOpen(iy, DatenDatei, OpenMode.Binary, , OpenShare.Default, )
            FileGet(iy, bauv1)  'Buffer einlesen
            ' The file is closed straight after the read, so it is not held open during the long
            ' copy below.
            Call FileClose(iy)
        Catch ex As Exception
            ' The file number is closed on failure as well, so an exception thrown by FileGet does
            ' not leave it open.
            Call FileClose(iy)
            BauteilbufferKonvert_V1_auf_Aktuell = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 14) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & DatenDatei & Utility_NL
            ' Inside a Catch the VB Err object carries the number of the caught exception.
            ' ErrorToString gives the runtime's text for that number, and ex.Message is appended
            ' after it.
            Utility_Meldung = Utility_Meldung & LTrim(Str$(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' Leaving the Catch with GoTo skips the whole copy block, so after a read failure
            ' `bau` keeps all of its previous contents.
            GoTo Ende
        End Try

        'Buffer konvertieren
        Try
            ' Members are assigned one at a time with no rollback. If an assignment throws
            ' partway, the members copied so far are already overwritten in `bau`, later ones keep
            ' their old values, and the result is False.
            bau.ModulBezeichnung = bauv1.ModulBezeichnung
            bau.ModulBezeichnungUnicode = bauv1.ModulBezeichnungUnicode
            bau.ModulBezeichnungAlle = bauv1.ModulBezeichnungAlle
            bau.ModulBezeichnungAlleUnicode = bauv1.ModulBezeichnungAlleUnicode
            ' The loop bound comes from the source array, so the destination array must have at
            ' least as many elements. For example, a source upper bound of 9 against a destination
            ' bound of 7 throws at index 8, which is caught below. Copying element by element
            ' keeps `bau`'s own array instances and leaves any extra elements beyond the source
            ' bound unchanged.
            For ix = 0 To UBound(bauv1.SingleDummy)
                bau.SingleDummy(ix) = bauv1.SingleDummy(ix)
            Next ix
            For ix = 0 To UBound(bauv1.IntegerDummy)
                bau.IntegerDummy(ix) = bauv1.IntegerDummy(ix)
            Next ix
            For ix = 0 To UBound(bauv1.StringDummy)
                bau.StringDummy(ix) = bauv1.StringDummy(ix)
            Next ix

            ' Scalar members are assigned directly. Any member of `bau` not named in this block
            ' keeps whatever value it held before the call.
            bau.wstnr1_MitVgwst = bauv1.wstnr1_MitVgwst
            bau.wstnr1_Vgwst = bauv1.wstnr1_Vgwst
            bau.wstnr1_Wstnr = bauv1.wstnr1_Wstnr
            bau.wstnr1_WstnrDatei = bauv1.wstnr1_WstnrDatei
            bau.wstnr1_WstnrTyp = bauv1.wstnr1_WstnrTyp
            bau.wstnr1_weart = bauv1.wstnr1_weart
            bau.spez1_MitSpezbz = bauv1.spez1_MitSpezbz
            bau.spez1_Spezbz = bauv1.spez1_Spezbz
            bau.spez1_SpezbzTyp = bauv1.spez1_SpezbzTyp
            bau.spez1_SpezbzBArt = bauv1.spez1_SpezbzBArt
            bau.dicbez1_dicbez = bauv1.dicbez1_dicbez
            bau.dicbez1_da = bauv1.dicbez1_da
            bau.dicbez1_di = bauv1.dicbez1_di
            bau.dicbez1_dicart = bauv1.dicbez1_dicart

            ' The bound here is fixed rather than taken from UBound, so both AusgabeUnit arrays
            ' must hold at least 52 elements (indices 0 to 51).
            For ix = 0 To 51
                bau.AusgabeUnit(ix) = bauv1.AusgabeUnit(ix)
            Next ix

            bau.form1_Bemerkung1 = bauv1.form1_Bemerkung1
            bau.form1_Bemerkung2 = bauv1.form1_Bemerkung2
            bau.form1_Bemerkung3 = bauv1.form1_Bemerkung3
            bau.form1_Bemerkung4 = bauv1.form1_Bemerkung4
            bau.form1_Bemerkung1_Unicode = bauv1.form1_Bemerkung1_Unicode
            bau.form1_Bemerkung2_Unicode = bauv1.form1_Bemerkung2_Unicode
            bau.form1_Bemerkung3_Unicode = bauv1.form1_Bemerkung3_Unicode
            bau.form1_Bemerkung4_Unicode = bauv1.form1_Bemerkung4_Unicode
            bau.form1_Bemerkung5 = bauv1.form1_Bemerkung5
            bau.form1_Bemerkung6 = bauv1.form1_Bemerkung6
            bau.form1_Bemerkung7 = bauv1.form1_Bemerkung7
            bau.form1_Bemerkung8 = bauv1.form1_Bemerkung8
            bau.form1_Bemerkung5_Unicode = bauv1.form1_Bemerkung5_Unicode
            bau.form1_Bemerkung6_Unicode = bauv1.form1_Bemerkung6_Unicode
            bau.form1_Bemerkung7_Unicode = bauv1.form1_Bemerkung7_Unicode
            bau.form1_Bemerkung8_Unicode = bauv1.form1_Bemerkung8_Unicode
            bau.form1_Bemerkung9 = bauv1.form1_Bemerkung9
            bau.form1_Bemerkung10 = bauv1.form1_Bemerkung10
            bau.form1_Bemerkung11 = bauv1.form1_Bemerkung11
            bau.form1_Bemerkung12 = bauv1.form1_Bemerkung12
            bau.form1_Bemerkung9_Unicode = bauv1.form1_Bemerkung9_Unicode
            bau.form1_Bemerkung10_Unicode = bauv1.form1_Bemerkung10_Unicode
            bau.form1_Bemerkung11_Unicode = bauv1.form1_Bemerkung11_Unicode
            bau.form1_Bemerkung12_Unicode = bauv1.form1_Bemerkung12_Unicode
            ' These two-element pairs are copied index by index, indices 0 and 1 only, as are
            ' form2_iwstnr, form2_wstnr and form2_iausleg below.
            bau.form2_iwstnrnorm(0) = bauv1.form2_iwstnrnorm(0)
            bau.form2_iwstnrnorm(1) = bauv1.form2_iwstnrnorm(1)
            bau.form2_Norm = bauv1.form2_Norm
            bau.form2_NormENL = bauv1.form2_NormENL
            bau.form2_NormENR = bauv1.form2_NormENR
            bau.form2_iwstnr(0) = bauv1.form2_iwstnr(0)
            bau.form2_iwstnr(1) = bauv1.form2_iwstnr(1)
            bau.form2_wstnr(0) = bauv1.form2_wstnr(0)
            bau.form2_wstnr(1) = bauv1.form2_wstnr(1)
            bau.form2_spezbz = bauv1.form2_spezbz
            bau.form2_100000std = bauv1.form2_100000std
            bau.form2_itabtyp = bauv1.form2_itabtyp
            bau.form2_ids_druckstufe = bauv1.form2_ids_druckstufe
            bau.form2_ids_class = bauv1.form2_ids_class
            bau.form2_ds_druckstufe = bauv1.form2_ds_druckstufe
            bau.form2_ds_class = bauv1.form2_ds_class
            bau.form2_iausleg(0) = bauv1.form2_iausleg(0)
            bau.form2_iausleg(1) = bauv1.form2_iausleg(1)
            bau.form2_utemp = bauv1.form2_utemp
            bau.form2_udruck = bauv1.form2_udruck
            bau.form2_temp = bauv1.form2_temp
            bau.form2_druck = bauv1.form2_druck
            bau.form2_uEAussenD = bauv1.form2_uEAussenD
            bau.form2_EAussenD = bauv1.form2_EAussenD
            bau.form2_uEInnenD = bauv1.form2_uEInnenD
            bau.form2_EInnenD = bauv1.form2_EInnenD
            bau.form2_uEWandst = bauv1.form2_uEWandst
            bau.form2_EWandst = bauv1.form2_EWandst
            bau.form2_uAAussenD = bauv1.form2_uAAussenD
            bau.form2_AAussenD = bauv1.form2_AAussenD
            bau.form2_uAInnenD = bauv1.form2_uAInnenD
            bau.form2_AInnenD = bauv1.form2_AInnenD
            bau.form2_uAWandst = bauv1.form2_uAWandst
            bau.form2_AWandst = bauv1.form2_AWandst
            bau.form2_uDichte = bauv1.form2_uDichte
            bau.form2_Dichte = bauv1.form2_Dichte
            bau.form2_uMassenstrom = bauv1.form2_uMassenstrom
            bau.form2_Massenstrom = bauv1.form2_Massenstrom
            bau.form2_uBetriebstemp = bauv1.form2_uBetriebstemp
            bau.form2_Betriebstemp = bauv1.form2_Betriebstemp
            bau.form2_uBetriebsdruck = bauv1.form2_uBetriebsdruck
            bau.form2_Betriebsdruck = bauv1.form2_Betriebsdruck
            ' Six left-side entries (0 to 5) are copied here, but seven right-side entries (0 to
            ' 6) in the next loop. Each loop requires both source and destination arrays to reach
            ' its upper index.
            For ix = 0 To 5
                bau.form2_ianschlussL(ix) = bauv1.form2_ianschlussL(ix)
            Next ix
            For ix = 0 To 6
                bau.form2_ianschlussR(ix) = bauv1.form2_ianschlussR(ix)
            Next ix
            bau.form2_anschlusstextL = bauv1.form2_anschlusstextL
            bau.form2_anschlusstextR = bauv1.form2_anschlusstextR
            bau.form2_din_iflanschL = bauv1.form2_din_iflanschL
            bau.form2_din_iflanschR = bauv1.form2_din_iflanschR
            bau.form2_ansi_iflanschL = bauv1.form2_ansi_iflanschL
            bau.form2_ansi_iflanschR = bauv1.form2_ansi_iflanschR
            bau.form2_din_isendenormL = bauv1.form2_din_isendenormL
            bau.form2_din_isendenormR = bauv1.form2_din_isendenormR
            bau.form2_ansi_isendenormL = bauv1.form2_ansi_isendenormL
            bau.form2_ansi_isendenormR = bauv1.form2_ansi_isendenormR
            bau.form2_din_inennweiteL = bauv1.form2_din_inennweiteL
            bau.form2_din_inennweiteR = bauv1.form2_din_inennweiteR
            bau.form2_ansi_inennweiteL = bauv1.form2_ansi_inennweiteL
            bau.form2_ansi_inennweiteR = bauv1.form2_ansi_inennweiteR
            bau.form2_din_imuffeL = bauv1.form2_din_imuffeL
            bau.form2_din_imuffeR = bauv1.form2_din_imuffeR
            bau.form2_ansi_imuffeL = bauv1.form2_ansi_imuffeL
            bau.form2_ansi_imuffeR = bauv1.form2_ansi_imuffeR
            bau.form2_imedium = bauv1.form2_imedium
            bau.form2_mediumtext = bauv1.form2_mediumtext
            bau.form2_ikonstruktion = bauv1.form2_ikonstruktion
            bau.form2_bertabname = bauv1.form2_bertabname
            bau.form2_druckstufe_ber = bauv1.form2_druckstufe_ber
            bau.form2_vmax = bauv1.form2_vmax
            bau.form2_armaturgewaehlt = bauv1.form2_armaturgewaehlt
            bau.form2_armaturintern = bauv1.form2_armaturintern
            bau.form2_armaturanschluss = bauv1.form2_armaturanschluss
            bau.form2_armaturdn = bauv1.form2_armaturdn
            bau.form2_armaturds = bauv1.form2_armaturds
            bau.form2_armatursempellds = bauv1.form2_armatursempellds
            bau.form2_armatursitz = bauv1.form2_armatursitz
            bau.form2_armaturpaprozent = bauv1.form2_armaturpaprozent
            bau.form2_armaturpa = bauv1.form2_armaturpa
            bau.form2_armaturvmaxprozent = bauv1.form2_armaturvmaxprozent
            bau.form2_armaturvmax = bauv1.form2_armaturvmax
            bau.form2_armaturvsprozent = bauv1.form2_armaturvsprozent
            bau.form2_armaturvs = bauv1.form2_armaturvs
            bau.form2_armaturpvs = bauv1.form2_armaturpvs
            bau.form2_armaturzetaA = bauv1.form2_armaturzetaA
            bau.form2_armaturCV = bauv1.form2_armaturCV
            bau.form2_armaturvaL = bauv1.form2_armaturvaL
            bau.form2_armaturvaR = bauv1.form2_armaturvaR
            bau.form2_armaturvaLprozent = bauv1.form2_armaturvaLprozent
            bau.form2_armaturvaRprozent = bauv1.form2_armaturvaRprozent
            bau.form2_ergzylseL = bauv1.form2_ergzylseL
            bau.form2_ergzylseR = bauv1.form2_ergzylseR
            bau.form2_erganschlusskon = bauv1.form2_erganschlusskon
            bau.form2_zetasitz = bauv1.form2_zetasitz
            bau.form2_kanal = bauv1.form2_kanal
            bau.form2_kanalL = bauv1.form2_kanalL
            bau.form2_kanalR = bauv1.form2_kanalR
            bau.form2_daMML = bauv1.form2_daMML
            bau.form2_diMML = bauv1.form2_diMML
            bau.form2_daINL = bauv1.form2_daINL
            bau.form2_diINL = bauv1.form2_diINL
            bau.form2_daMMR = bauv1.form2_daMMR
            bau.form2_diMMR = bauv1.form2_diMMR
            bau.form2_daINR = bauv1.form2_daINR
            bau.form2_diINr = bauv1.form2_diINr
            bau.form2_vdatenpos = bauv1.form2_vdatenpos
            bau.form2_dhandrad = bauv1.form2_dhandrad
            bau.form2_armaturwahl = bauv1.form2_armaturwahl
            bau.form6_zubehoer = bauv1.form6_zubehoer
            bau.form7_unit_0 = bauv1.form7_unit_0
            bau.form7_unit_1 = bauv1.form7_unit_1
            bau.form7_unit_2 = bauv1.form7_unit_2
            bau.form7_unit_3 = bauv1.form7_unit_3
            bau.form7_unit_4 = bauv1.form7_unit_4
            bau.form7_unit_5 = bauv1.form7_unit_5
            bau.form7_unit_6 = bauv1.form7_unit_6
            bau.form7_unit_7 = bauv1.form7_unit_7
            bau.form7_unit_8 = bauv1.form7_unit_8
            bau.form7_werte1_0 = bauv1.form7_werte1_0
            bau.form7_werte1_1 = bauv1.form7_werte1_1
            bau.form7_werte1_2 = bauv1.form7_werte1_2
            bau.form7_werte1_3 = bauv1.form7_werte1_3
            bau.form7_werte1_4 = bauv1.form7_werte1_4
            bau.form7_werte1_5 = bauv1.form7_werte1_5
            bau.form7_werte1_6 = bauv1.form7_werte1_6
            bau.form7_werte1_7 = bauv1.form7_werte1_7
            bau.form7_werte1_8 = bauv1.form7_werte1_8
            bau.form7_Agew = bauv1.form7_Agew
            bau.form7_AKgew = bauv1.form7_AKgew
            bau.form7_Ggew = bauv1.form7_Ggew
            bau.form7_imedium = bauv1.form7_imedium
            bau.form7_mediumtext = bauv1.form7_mediumtext
            bau.form7_gopt1 = bauv1.form7_gopt1
            bau.form7_gopt2 = bauv1.form7_gopt2
            bau.form7_aopt1 = bauv1.form7_aopt1
            bau.form7_antriebstext = bauv1.form7_antriebstext
            bau.form7_antriebopt1text = bauv1.form7_antriebopt1text
            bau.form7_getriebetext = bauv1.form7_getriebetext
            bau.form7_getriebeoption1text = bauv1.form7_getriebeoption1text
            bau.form7_getriebeoption2text = bauv1.form7_getriebeoption2text
            bau.form7_LBAntriebIndex = bauv1.form7_LBAntriebIndex
            ' Ten message-number entries, indices 0 to 9. Both arrays need at least that many
            ' elements.
            For ix = 0 To 9
                bau.form7_meldungsnummer(ix) = bauv1.form7_meldungsnummer(ix)
            Next ix
            bau.form7_antrieb = bauv1.form7_antrieb
            bau.form7_antriebintern = bauv1.form7_antriebintern
            bau.form7_getriebe = bauv1.form7_getriebe
            bau.form7_getriebeintern = bauv1.form7_getriebeintern
            bau.form7_getriebehubrohr = bauv1.form7_getriebehubrohr
            bau.form7_antriebhubrohr = bauv1.form7_antriebhubrohr
            bau.form7_getriebevorhanden = bauv1.form7_getriebevorhanden
            bau.form7_antriebvorhanden = bauv1.form7_antriebvorhanden
            bau.form7_antriebsonderheit = bauv1.form7_antriebsonderheit
            bau.form7_getriebesonderheit = bauv1.form7_getriebesonderheit
            bau.form7_dhandrad = bauv1.form7_dhandrad
            bau.form7_fhzul = bauv1.form7_fhzul
            bau.form7_fhvorh = bauv1.form7_fhvorh
            bau.form7_drehzahl50Hz = bauv1.form7_drehzahl50Hz
            bau.form7_drehzahl = bauv1.form7_drehzahl
            bau.form7_tsvorh = bauv1.form7_tsvorh
            bau.form7_msein = bauv1.form7_msein
            bau.form7_moein = bauv1.form7_moein
            bau.form7_UHub = bauv1.form7_UHub
            bau.form7_uebersetzung = bauv1.form7_uebersetzung
            bau.form7_anschlussarmatur = bauv1.form7_anschlussarmatur
            bau.form7_anschlussantrieb = bauv1.form7_anschlussantrieb
            bau.form7_dllversion = bauv1.form7_dllversion
            bau.form7_dllname = bauv1.form7_dllname
            bau.form7_Hub = bauv1.form7_Hub
            bau.form7_fserf = bauv1.form7_fserf
            bau.form7_foerf = bauv1.form7_foerf
            bau.form7_gewinde = bauv1.form7_gewinde
            bau.form7_spannungfrequenz = bauv1.form7_spannungfrequenz
            bau.form7_dm = bauv1.form7_dm
            bau.form7_mserf = bauv1.form7_mserf
            bau.form7_moerf = bauv1.form7_moerf
            bau.form7_msmax = bauv1.form7_msmax
            bau.form7_momax = bauv1.form7_momax
            bau.form7_myg = bauv1.form7_myg
            bau.form7_antriebspos = bauv1.form7_antriebspos
            bau.form7_getriebepos = bauv1.form7_getriebepos
            bau.form23_modify = bauv1.form23_modify
            ' Ten entries, indices 0 to 9, the same fixed count as form7_meldungsnummer.
            For ix = 0 To 9
                bau.form23_ventil(ix) = bauv1.form23_ventil(ix)
            Next ix
            bau.form23_konmaxVG = bauv1.form23_konmaxVG
            bau.form23_konmaxVF = bauv1.form23_konmaxVF
            bau.form23_vonDruck = bauv1.form23_vonDruck
            bau.form23_bisDruck = bauv1.form23_bisDruck
            bau.form23_konzetasitz = bauv1.form23_konzetasitz
            bau.form23_vonVG = bauv1.form23_vonVG
            bau.form23_bisVG = bauv1.form23_bisVG
            bau.form23_vonVF = bauv1.form23_vonVF
            bau.form23_bisVF = bauv1.form23_bisVF
        Catch ex As Exception
            ' Unlike the read failure, this Catch has no jump. Execution simply falls through to
            ' Ende after the message box.
            BauteilbufferKonvert_V1_auf_Aktuell = False
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 14) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & DatenDatei & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str$(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

' Reached after a successful copy, after a copy failure, and by GoTo after a read failure.
Ende:
        Utility_ErrPos = "99:BauteilbufferKonvert_V1_auf_Aktuell"

        Try
            ' Drops the reference to the V1 buffer. Any exception raised here is swallowed, so
            ' cleanup cannot change the result.
            bauv1 = Nothing
        Catch ex As Exception
        End Try

        ' This reset runs before control returns to BauteilbufferKonvert, so the wait cursor ends
        ' as soon as the conversion itself finishes.
        Cursor.Current = Cursors.Default

    End Function

End Module
