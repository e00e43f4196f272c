' Resets parts of the shared bau record, checks values typed into input fields, and converts text
' fields of bau into byte arrays. BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy writes blank values
' into the five wstnr groups, spez1, dicbez1 and the gewdat block. Its woher argument decides
' whether the identifying fields are cleared as well. EingabeKontrolle decodes a fixed-layout
' field descriptor, checks the input against the field's type and limits, and reports back through
' its ByRef arguments. The two StringsAufbereiten routines turn eight s_ and eight sdin_
' Sonderheit texts into UTF-16 byte arrays stored beside them in bau.
Imports ADLabelEx
Imports System.IO.File
Imports Microsoft.Win32
Imports System.Text
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Partial Module Module1

#Region "Daten Bauteilblatt initialisieren"
    ''' <summary>
    ''' Numeric fields get MDEF, text fields get "", and counters or selectors get 0, -1 or 1 as
    ''' written below. Only the woher value "BAUBLANK" also clears the identifying fields of each
    ''' wstnr group and of spez1. Any other value keeps those identifying fields, so the loaded part
    ''' numbers survive while their data is reset.
    ''' </summary>
    Public Sub BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy(ByVal woher As String)
        Dim i As Integer
        Utility.Utility_ErrPos = "01:BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy"

        ' Uppercasing makes the "BAUBLANK" tests below case-insensitive. For example, "bauBlank"
        ' takes the full-reset path.
        woher = UCase(woher)

        'Für den Bereich Wst initialisieren
        ' Für den Bereich Wellenstückdaten initialisieren
        If woher = "BAUBLANK" Then
            ' Identifying fields of group 1 (part number, file, type, predecessor) are cleared
            ' only on a full reset.
            bau.wstnr1_Vgwst = MDEF
            bau.wstnr1_MitVgwst = -1
            bau.wstnr1_Wstnr = ""
            bau.wstnr1_WstnrDatei = ""
            bau.wstnr1_WstnrTyp = 1
        End If

        ' The fields from here down to temlf are reset for every woher value. This lets a caller
        ' keep the group's identity while its data is loaded again.
        bau.wstnr1_zmat = MDEF
        bau.wstnr1_zmpt = MDEF
        bau.wstnr1_zmpt20 = MDEF
        bau.wstnr1_dinkb = ""
        bau.wstnr1_wqull = ""
        bau.wstnr1_asmev = ""
        bau.wstnr1_weart = ""
        bau.wstnr1_awdrp = 0
        bau.wstnr1_awdrm = 0

        ' The r… and s… fields are all reset to MDEF together. Code that reads them sees MDEF
        ' until new values are written.
        bau.wstnr1_rp2at = MDEF
        bau.wstnr1_rp2rt = MDEF
        bau.wstnr1_rp1at = MDEF
        bau.wstnr1_rp1rt = MDEF
        bau.wstnr1_rmat = MDEF
        bau.wstnr1_rmrt = MDEF
        bau.wstnr1_rpzt = MDEF
        bau.wstnr1_rpeht = MDEF
        bau.wstnr1_rmzt = MDEF
        bau.wstnr1_rmeht = MDEF
        bau.wstnr1_rmzht = MDEF
        bau.wstnr1_sp2at = MDEF
        bau.wstnr1_sp2rt = MDEF
        bau.wstnr1_sp1at = MDEF
        bau.wstnr1_sp1rt = MDEF
        bau.wstnr1_smat = MDEF
        bau.wstnr1_smrt = MDEF
        bau.wstnr1_spzt = MDEF
        bau.wstnr1_speht = MDEF
        bau.wstnr1_smzt = MDEF
        bau.wstnr1_smeht = MDEF
        bau.wstnr1_smzht = MDEF
        bau.wstnr1_sp2pt = MDEF
        bau.wstnr1_sp1pt = MDEF
        bau.wstnr1_emoat = MDEF
        bau.wstnr1_emort = MDEF
        bau.wstnr1_waedd = MDEF
        bau.wstnr1_waedm = MDEF
        bau.wstnr1_waelf = MDEF
        bau.wstnr1_temlf = MDEF

        'Für den Bereich Wst initialisieren
        ' Für den Bereich Wellenstückdaten initialisieren
        If woher = "BAUBLANK" Then
            ' Groups 2 to 5 repeat the pattern of group 1 field for field. A field added to one
            ' group has to be added to all five blocks to keep them alike.
            bau.wstnr2_Vgwst = MDEF
            bau.wstnr2_MitVgwst = -1
            bau.wstnr2_Wstnr = ""
            bau.wstnr2_WstnrDatei = ""
            bau.wstnr2_WstnrTyp = 1
        End If

        bau.wstnr2_zmat = MDEF
        bau.wstnr2_zmpt = MDEF
        bau.wstnr2_zmpt20 = MDEF
        bau.wstnr2_dinkb = ""
        bau.wstnr2_wqull = ""
        bau.wstnr2_asmev = ""
        bau.wstnr2_weart = ""
        bau.wstnr2_awdrp = 0
        bau.wstnr2_awdrm = 0

        bau.wstnr2_rp2at = MDEF
        bau.wstnr2_rp2rt = MDEF
        bau.wstnr2_rp1at = MDEF
        bau.wstnr2_rp1rt = MDEF
        bau.wstnr2_rmat = MDEF
        bau.wstnr2_rmrt = MDEF
        bau.wstnr2_rpzt = MDEF
        bau.wstnr2_rpeht = MDEF
        bau.wstnr2_rmzt = MDEF
        bau.wstnr2_rmeht = MDEF
        bau.wstnr2_rmzht = MDEF
        bau.wstnr2_sp2at = MDEF
        bau.wstnr2_sp2rt = MDEF
        bau.wstnr2_sp1at = MDEF
        bau.wstnr2_sp1rt = MDEF
        bau.wstnr2_smat = MDEF
        bau.wstnr2_smrt = MDEF
        bau.wstnr2_spzt = MDEF
        bau.wstnr2_speht = MDEF
        bau.wstnr2_smzt = MDEF
        bau.wstnr2_smeht = MDEF
        bau.wstnr2_smzht = MDEF
        bau.wstnr2_sp2pt = MDEF
        bau.wstnr2_sp1pt = MDEF
        bau.wstnr2_emoat = MDEF
        bau.wstnr2_emort = MDEF
        bau.wstnr2_waedd = MDEF
        bau.wstnr2_waedm = MDEF
        bau.wstnr2_waelf = MDEF
        bau.wstnr2_temlf = MDEF


        'Für den Bereich Wst initialisieren
        ' Für den Bereich Wellenstückdaten initialisieren
        If woher = "BAUBLANK" Then
            bau.wstnr3_Vgwst = MDEF
            bau.wstnr3_MitVgwst = -1
            bau.wstnr3_Wstnr = ""
            bau.wstnr3_WstnrDatei = ""
            bau.wstnr3_WstnrTyp = 1
        End If

        bau.wstnr3_zmat = MDEF
        bau.wstnr3_zmpt = MDEF
        bau.wstnr3_zmpt20 = MDEF
        bau.wstnr3_dinkb = ""
        bau.wstnr3_wqull = ""
        bau.wstnr3_asmev = ""
        bau.wstnr3_weart = ""
        bau.wstnr3_awdrp = 0
        bau.wstnr3_awdrm = 0

        bau.wstnr3_rp2at = MDEF
        bau.wstnr3_rp2rt = MDEF
        bau.wstnr3_rp1at = MDEF
        bau.wstnr3_rp1rt = MDEF
        bau.wstnr3_rmat = MDEF
        bau.wstnr3_rmrt = MDEF
        bau.wstnr3_rpzt = MDEF
        bau.wstnr3_rpeht = MDEF
        bau.wstnr3_rmzt = MDEF
        bau.wstnr3_rmeht = MDEF
        bau.wstnr3_rmzht = MDEF
        bau.wstnr3_sp2at = MDEF
        bau.wstnr3_sp2rt = MDEF
        bau.wstnr3_sp1at = MDEF
        bau.wstnr3_sp1rt = MDEF
        bau.wstnr3_smat = MDEF
        bau.wstnr3_smrt = MDEF
        bau.wstnr3_spzt = MDEF
        bau.wstnr3_speht = MDEF
        bau.wstnr3_smzt = MDEF
        bau.wstnr3_smeht = MDEF
        bau.wstnr3_smzht = MDEF
        bau.wstnr3_sp2pt = MDEF
        bau.wstnr3_sp1pt = MDEF
        bau.wstnr3_emoat = MDEF
        bau.wstnr3_emort = MDEF
        bau.wstnr3_waedd = MDEF
        bau.wstnr3_waedm = MDEF
        bau.wstnr3_waelf = MDEF
        bau.wstnr3_temlf = MDEF


        'Für den Bereich Wst initialisieren
        ' Für den Bereich Wellenstückdaten initialisieren
        If woher = "BAUBLANK" Then
            bau.wstnr4_Vgwst = MDEF
            bau.wstnr4_MitVgwst = -1
            bau.wstnr4_Wstnr = ""
            bau.wstnr4_WstnrDatei = ""
            bau.wstnr4_WstnrTyp = 1
        End If

        bau.wstnr4_zmat = MDEF
        bau.wstnr4_zmpt = MDEF
        bau.wstnr4_zmpt20 = MDEF
        bau.wstnr4_dinkb = ""
        bau.wstnr4_wqull = ""
        bau.wstnr4_asmev = ""
        bau.wstnr4_weart = ""
        bau.wstnr4_awdrp = 0
        bau.wstnr4_awdrm = 0

        bau.wstnr4_rp2at = MDEF
        bau.wstnr4_rp2rt = MDEF
        bau.wstnr4_rp1at = MDEF
        bau.wstnr4_rp1rt = MDEF
        bau.wstnr4_rmat = MDEF
        bau.wstnr4_rmrt = MDEF
        bau.wstnr4_rpzt = MDEF
        bau.wstnr4_rpeht = MDEF
        bau.wstnr4_rmzt = MDEF
        bau.wstnr4_rmeht = MDEF
        bau.wstnr4_rmzht = MDEF
        bau.wstnr4_sp2at = MDEF
        bau.wstnr4_sp2rt = MDEF
        bau.wstnr4_sp1at = MDEF
        bau.wstnr4_sp1rt = MDEF
        bau.wstnr4_smat = MDEF
        bau.wstnr4_smrt = MDEF
        bau.wstnr4_spzt = MDEF
        bau.wstnr4_speht = MDEF
        bau.wstnr4_smzt = MDEF
        bau.wstnr4_smeht = MDEF
        bau.wstnr4_smzht = MDEF
        bau.wstnr4_sp2pt = MDEF
        bau.wstnr4_sp1pt = MDEF
        bau.wstnr4_emoat = MDEF
        bau.wstnr4_emort = MDEF
        bau.wstnr4_waedd = MDEF
        bau.wstnr4_waedm = MDEF
        bau.wstnr4_waelf = MDEF
        bau.wstnr4_temlf = MDEF


        'Für den Bereich Wst initialisieren
        ' Für den Bereich Wellenstückdaten initialisieren
        If woher = "BAUBLANK" Then
            ' The fifth group is the last wstnr group this routine resets.
            bau.wstnr5_Vgwst = MDEF
            bau.wstnr5_MitVgwst = -1
            bau.wstnr5_Wstnr = ""
            bau.wstnr5_WstnrDatei = ""
            bau.wstnr5_WstnrTyp = 1
        End If

        bau.wstnr5_zmat = MDEF
        bau.wstnr5_zmpt = MDEF
        bau.wstnr5_zmpt20 = MDEF
        bau.wstnr5_dinkb = ""
        bau.wstnr5_wqull = ""
        bau.wstnr5_asmev = ""
        bau.wstnr5_weart = ""
        bau.wstnr5_awdrp = 0
        bau.wstnr5_awdrm = 0

        bau.wstnr5_rp2at = MDEF
        bau.wstnr5_rp2rt = MDEF
        bau.wstnr5_rp1at = MDEF
        bau.wstnr5_rp1rt = MDEF
        bau.wstnr5_rmat = MDEF
        bau.wstnr5_rmrt = MDEF
        bau.wstnr5_rpzt = MDEF
        bau.wstnr5_rpeht = MDEF
        bau.wstnr5_rmzt = MDEF
        bau.wstnr5_rmeht = MDEF
        bau.wstnr5_rmzht = MDEF
        bau.wstnr5_sp2at = MDEF
        bau.wstnr5_sp2rt = MDEF
        bau.wstnr5_sp1at = MDEF
        bau.wstnr5_sp1rt = MDEF
        bau.wstnr5_smat = MDEF
        bau.wstnr5_smrt = MDEF
        bau.wstnr5_spzt = MDEF
        bau.wstnr5_speht = MDEF
        bau.wstnr5_smzt = MDEF
        bau.wstnr5_smeht = MDEF
        bau.wstnr5_smzht = MDEF
        bau.wstnr5_sp2pt = MDEF
        bau.wstnr5_sp1pt = MDEF
        bau.wstnr5_emoat = MDEF
        bau.wstnr5_emort = MDEF
        bau.wstnr5_waedd = MDEF
        bau.wstnr5_waedm = MDEF
        bau.wstnr5_waelf = MDEF
        bau.wstnr5_temlf = MDEF

        'Für den Bereich Spezifikationen initialisieren

        If woher = "BAUBLANK" Then
            ' Only the identity fields of spez1 exist here, so a woher value other than "BAUBLANK"
            ' leaves spez1 entirely untouched.
            bau.spez1_Spezbz = ""
            bau.spez1_SpezbzTyp = 1
            bau.spez1_SpezbzBArt = 0
            bau.spez1_Intern_DIN_Spezbz = ""
            bau.spez1_Intern_ASME_Spezbz = ""
        End If


        'Für den Bereich Dichtungsbezeichnung initialisieren
        bau.dicbez1_dicbez = ""
        ' Unlike the wstnr groups, dicbez1 is reset completely on every call, including its dicbez
        ' text.
        bau.dicbez1_da = MDEF
        bau.dicbez1_di = MDEF

        bau.dicbez1_dicart = 0

        ' The two mit flags are set to -1, while dicart just above is set to 0.
        bau.dicbez1_mitDa = -1
        bau.dicbez1_mitDi = -1

        bau.dicbez1_m = MDEF
        bau.dicbez1_Svu = MDEF
        bau.dicbez1_dd = MDEF
        bau.dicbez1_bd = MDEF
        bau.dicbez1_my = MDEF
        bau.dicbez1_rdummy1 = MDEF
        bau.dicbez1_rdummy2 = MDEF
        bau.dicbez1_rdummy3 = MDEF
        bau.dicbez1_rdummy4 = MDEF
        bau.dicbez1_rdummy5 = MDEF
        bau.dicbez1_rdummy6 = MDEF
        bau.dicbez1_rdummy7 = MDEF
        bau.dicbez1_rdummy8 = MDEF
        bau.dicbez1_rdummy9 = MDEF
        bau.dicbez1_rdummy10 = MDEF

        ' Integer spare fields go to 0, while the real-valued spare fields above go to MDEF.
        bau.dicbez1_KNS = 0
        bau.dicbez1_idummy1 = 0
        bau.dicbez1_idummy2 = 0
        bau.dicbez1_idummy3 = 0
        bau.dicbez1_idummy4 = 0
        bau.dicbez1_idummy5 = 0
        bau.dicbez1_idummy6 = 0
        bau.dicbez1_idummy7 = 0
        bau.dicbez1_idummy8 = 0
        bau.dicbez1_idummy9 = 0

        'Für den Bereich Gewdat initialisieren

        bau.gewdat_p = MDEF
        ' Every gewdat field is reset unconditionally, whatever the value of woher.
        bau.gewdat_dfmmin = MDEF
        bau.gewdat_dfmmax = MDEF
        bau.gewdat_dkmmin = MDEF
        bau.gewdat_dkmmax = MDEF
        bau.gewdat_dabmax = MDEF
        bau.gewdat_dabmin = MDEF
        bau.gewdat_dfbmax = MDEF
        bau.gewdat_dfbmin = MDEF
        bau.gewdat_dkbmax = MDEF
        bau.gewdat_dkbmin = MDEF
        bau.gewdat_dami = MDEF
        bau.gewdat_dama = MDEF

        bau.gewdat_ds = MDEF
        bau.gewdat_df = MDEF
        bau.gewdat_dkm = MDEF
        bau.gewdat_dmin = MDEF
        bau.gewdat_dspann = MDEF
        bau.gewdat_phi = MDEF
        bau.gewdat_rhos = MDEF
        bau.gewdat_rho = MDEF

        bau.gewdat_hebel = MDEF

        bau.gewdat_schwm = MDEF

        bau.gewdat_din = MDEF

        bau.gewdat_din_schl = MDEF

        bau.gewdat_eckm = MDEF

        bau.gewdat_ringsch = MDEF
        bau.gewdat_stecksch = MDEF

        bau.gewdat_bolzen_ds_b1 = MDEF
        bau.gewdat_bolzen_ds_b3 = MDEF
        bau.gewdat_bolzen_ss_e = MDEF


    End Sub
#End Region

    ''' <summary>
    ''' On return, fehler is 0 when the input is accepted or skipped, 1 when the input is not
    ''' numeric, and 2 when it is out of range. AusgabeWert is written only for A fields and for
    ''' accepted N values, so in all other cases the caller's value stays as it was.
    ''' </summary>
    Public Sub EingabeKontrolle(ByRef fehler As Integer, ByRef Meldung As String, ByVal efeld As String, ByVal EingabeWert As String, ByRef AusgabeWert As String, ByVal ZusatzNachkommaStelle As Integer, Optional ByVal Umrechnen As Integer = -1)
        Dim efeld_art As String = ""
        Dim lwert, hwert As Single
        Dim lunit, hunit, erg As Integer
        Dim testwert As Object
        Dim lang_unit As String = ""
        Const QueryIntegerzahl As Integer = 6
        Dim mybuff As Single
        Dim mylwert, myhwert As Single
        Dim S7Temp1 As String = ""
        Dim S7Temp2 As String = ""


        Utility.Utility_ErrPos = "01:EingabeKontrolle"

        ' Both outputs are reset first, so a caller never sees a result left over from an earlier
        ' call.
        Meldung = ""
        fehler = 0

        ' test look for empty string
        If EingabeWert = Space(Len(EingabeWert)) Then Exit Sub

        ' The first character of efeld selects the field type. "A" fields are passed through with
        ' no checks.
        efeld_art = Mid$(efeld, 1, 1)
        If efeld_art = "A" Then
            AusgabeWert = EingabeWert
            Exit Sub
        End If

        ' Unit zuweisen
        lwert = CSng(Val(Mid$(efeld, 3, 10)))                                                      'A 10 Zeichen linken Wert
        hwert = CSng(Val(Mid$(efeld, 14, 10)))                                                     'A 10 Zeichen rechter Wert
        lunit = CInt(Val(Mid$(efeld, 25, 2)))                                                    'A 2 Zeichen lunit
        hunit = CInt(Val(Mid$(efeld, 28, 2)))                                                    'A 2 Zeichen hunit
        ' lang_unit receives the unit text in the current language, and it is used later only in
        ' the range message.
        UnitBestimmenText(Utility.Utility_Sprache, lunit, hunit, lang_unit, "")

        testwert = EingabeWert

        ' A non-numeric N value stops here with fehler 1, before CSng could throw on it.
        If (efeld_art = "N") Then
            If IsNumeric(testwert) = False Then
                fehler = 1
                Meldung = Utility.UDIALOG(0, QueryIntegerzahl)
                Exit Sub
            End If
        End If
        If (efeld_art = "N") Then
            mybuff = CSng(EingabeWert)

            ' With the default Umrechnen of -1, UnitRange converts the raw limits into mylwert and
            ' myhwert for the current units.
            If Umrechnen = -1 Then
                erg = UnitRange(lunit, hunit, lwert, hwert, mylwert, myhwert)
            End If

            ' Umrechnen = 0 compares against the raw descriptor limits. Any other value leaves
            ' mylwert and myhwert at their initial 0, so then only an input of 0 passes the range
            ' check.
            If Umrechnen = 0 Then
                mylwert = lwert
                myhwert = hwert
            End If
            ' Both limits are inclusive. For example, with limits 10 and 100, the value 100 is
            ' accepted, while 5 or 101 sets fehler 2.
            If mybuff < mylwert Or mybuff > myhwert Then
                fehler = 2
                ' An input of exactly 0 where the lower limit is positive gets its own message 46
                ' instead of the range text.
                If mylwert > 0 And mybuff = 0 Then
                    Meldung = Utility.UDIALOG(0, 46)
                Else

                    ' Both limits are formatted with no extra decimals. The message then has the
                    ' form "text 7, new line, low unit <> high unit".
                    erg = UnitAufbereiten(lunit, hunit, mylwert, Utility.Utility_sdecimal, S7Temp1, 0)
                    erg = UnitAufbereiten(lunit, hunit, myhwert, Utility.Utility_sdecimal, S7Temp2, 0)
                    Meldung = Utility.UDIALOG(0, 7) & Utility.Utility_NL
                    'Array (Übersetzung) von(7) = ungültige Eingabe
                    Meldung = Meldung & S7Temp1 & " " & lang_unit & " <> "
                    Meldung = Meldung & S7Temp2 & " " & lang_unit
                End If

            Else
                ' An accepted value is written back in formatted form, with ZusatzNachkommaStelle
                ' extra decimals. The caller therefore gets the normalized text, not the raw
                ' input.
                erg = UnitAufbereiten(lunit, hunit, mybuff, Utility.Utility_sdecimal, S7Temp1, ZusatzNachkommaStelle)
                AusgabeWert = S7Temp1
            End If
        Else
            ' Field types other than A and N end here with fehler 0. The descriptor has still been
            ' decoded above, but nothing else is done.
            Exit Sub
        End If
    End Sub

#Region "4.10.0 Zahnradberechnung Änderung Standardzähligkeit für alte und neue Verzahnungen"
    ''' <summary>
    ''' Each s_Sonderheit text from 1 to 8 is encoded into its matching _Unicode byte array in bau.
    ''' </summary>
    Public Sub S_ZUBE_StringsAufbereiten()
        Utility.Utility_ErrPos = "01:S_ZUBE_StringsAufbereiten"
        ' UnicodeEncoding with no arguments encodes little-endian UTF-16. GetBytes adds no
        ' byte-order mark.
        Dim ULib As New UnicodeEncoding

        ' Unicode String T/Firma s_Sonderheit1 vorbereiten
        ReDim bau.EndAus_s_Sonderheit1_Unicode(160)
        ' GetBytes returns a new array that replaces the one made by ReDim. Its length is twice
        ' the number of characters, so a text of 10 characters gives 20 bytes, whatever the 160
        ' above.
        bau.EndAus_s_Sonderheit1_Unicode = ULib.GetBytes(bau.EndAus_s_Sonderheit1)
        ' Unicode String T/Firma s_Sonderheit2 vorbereiten
        ReDim bau.EndAus_s_Sonderheit2_Unicode(160)
        bau.EndAus_s_Sonderheit2_Unicode = ULib.GetBytes(bau.EndAus_s_Sonderheit2)
        ' Unicode String T/Firma s_Sonderheit3 vorbereiten
        ReDim bau.EndAus_s_Sonderheit3_Unicode(160)
        bau.EndAus_s_Sonderheit3_Unicode = ULib.GetBytes(bau.EndAus_s_Sonderheit3)
        ' Unicode String T/Firma s_Sonderheit4 vorbereiten
        ReDim bau.EndAus_s_Sonderheit4_Unicode(160)
        bau.EndAus_s_Sonderheit4_Unicode = ULib.GetBytes(bau.EndAus_s_Sonderheit4)
        ' Unicode String T/Firma s_Sonderheit5 vorbereiten
        ReDim bau.EndAus_s_Sonderheit5_Unicode(160)
        bau.EndAus_s_Sonderheit5_Unicode = ULib.GetBytes(bau.EndAus_s_Sonderheit5)
        ' Unicode String T/Firma s_Sonderheit6 vorbereiten
        ReDim bau.EndAus_s_Sonderheit6_Unicode(160)
        bau.EndAus_s_Sonderheit6_Unicode = ULib.GetBytes(bau.EndAus_s_Sonderheit6)
        ' Unicode String T/Firma s_Sonderheit7 vorbereiten
        ReDim bau.EndAus_s_Sonderheit7_Unicode(160)
        bau.EndAus_s_Sonderheit7_Unicode = ULib.GetBytes(bau.EndAus_s_Sonderheit7)
        ' Unicode String T/Firma s_Sonderheit8 vorbereiten
        ReDim bau.EndAus_s_Sonderheit8_Unicode(160)
        bau.EndAus_s_Sonderheit8_Unicode = ULib.GetBytes(bau.EndAus_s_Sonderheit8)
    End Sub
    ''' <summary>
    ''' Does the same as S_ZUBE_StringsAufbereiten for the eight sdin_Sonderheit texts, with the
    ''' same encoding and the same byte lengths.
    ''' </summary>
    Public Sub SDIN_ZUBE_StringsAufbereiten()
        Utility.Utility_ErrPos = "01:SDIN_ZUBE_StringsAufbereiten"
        Dim ULib As New UnicodeEncoding

        ' Unicode String T/Firma Text sdin_Sonderheit1 vorbereiten
        ReDim bau.EndAus_sdin_Sonderheit1_Unicode(160)
        bau.EndAus_sdin_Sonderheit1_Unicode = ULib.GetBytes(bau.EndAus_sdin_Sonderheit1)
        ' Unicode String T/Firma Text sdin_Sonderheit2 vorbereiten
        ReDim bau.EndAus_sdin_Sonderheit2_Unicode(160)
        bau.EndAus_sdin_Sonderheit2_Unicode = ULib.GetBytes(bau.EndAus_sdin_Sonderheit2)
        ' Unicode String T/Firma Text sdin_Sonderheit3 vorbereiten
        ReDim bau.EndAus_sdin_Sonderheit3_Unicode(160)
        bau.EndAus_sdin_Sonderheit3_Unicode = ULib.GetBytes(bau.EndAus_sdin_Sonderheit3)
        ' Unicode String T/Firma Text sdin_Sonderheit4 vorbereiten
        ReDim bau.EndAus_sdin_Sonderheit4_Unicode(160)
        bau.EndAus_sdin_Sonderheit4_Unicode = ULib.GetBytes(bau.EndAus_sdin_Sonderheit4)
        ' Unicode String T/Firma Text sdin_Sonderheit5 vorbereiten
        ReDim bau.EndAus_sdin_Sonderheit5_Unicode(160)
        bau.EndAus_sdin_Sonderheit5_Unicode = ULib.GetBytes(bau.EndAus_sdin_Sonderheit5)
        ' Unicode String T/Firma Text sdin_Sonderheit6 vorbereiten
        ReDim bau.EndAus_sdin_Sonderheit6_Unicode(160)
        bau.EndAus_sdin_Sonderheit6_Unicode = ULib.GetBytes(bau.EndAus_sdin_Sonderheit6)
        ' Unicode String T/Firma Text sdin_Sonderheit7 vorbereiten
        ReDim bau.EndAus_sdin_Sonderheit7_Unicode(160)
        bau.EndAus_sdin_Sonderheit7_Unicode = ULib.GetBytes(bau.EndAus_sdin_Sonderheit7)
        ' Unicode String T/Firma Text sdin_Sonderheit8 vorbereiten
        ReDim bau.EndAus_sdin_Sonderheit8_Unicode(160)
        bau.EndAus_sdin_Sonderheit8_Unicode = ULib.GetBytes(bau.EndAus_sdin_Sonderheit8)
    End Sub
#End Region

End Module
