' Resets the shared bau record to its blank state, and checks one user entry against a packed
' plausibility field. BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy writes blank values into five
' wstnr slots, spez1, dicbez1 and gewdat. Its argument chooses between a full reset and one that
' keeps each slot's identifying fields. EingabeKontrolle reads limits and two unit ids from its
' field string and asks Einheiten for the range and the formatting. It reports back through its
' ByRef fehler, Meldung and AusgabeWert. Both work on module-level state: bau, the Utility
' settings and the UDIALOG message table.
Option Explicit On
Partial Public Module Module1

    ''' <summary>
    ''' woher is compared after UCase, so "BauBlank" and "BAUBLANK" behave alike, and because it is
    ''' ByVal the caller's string is not changed. With BAUBLANK the routine also clears the dummy
    ''' arrays, the identity fields of each wstnr slot and spez1. With any other value those fields
    ''' survive and only the value fields below are reset. dicbez1 and gewdat are reset in both
    ''' cases.
    ''' </summary>
    Public Sub BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy(ByVal woher As String)
        Dim i As Integer
        Dim UB As Integer
        '
        woher = UCase(woher)
        '
        If woher = "BAUBLANK" Then
            '
            '#### Dummy als dreifacher gedruckter Stern am Anfang immer ueberschreiben
            '
            UB = UBound(bau.SingleDummy)
            ' The loop runs from 0 to UBound, so each dummy array must already be allocated;
            ' UBound on an array that is Nothing throws. The same holds for the integer and string
            ' arrays below.
            For i = 0 To UB
                ' 3 * 10 ^ 33 is the blank value for every real field in this routine, so zero
                ' stays an ordinary value for these fields.
                bau.SingleDummy(i) = 3 * 10 ^ 33
            Next i
            UB = UBound(bau.IntegerDummy)
            For i = 0 To UB
                bau.IntegerDummy(i) = 0
            Next i
            UB = UBound(bau.StringDummy)
            For i = 0 To UB
                bau.StringDummy(i) = ""
            Next i
        End If
        '
        '### Wstnr1
        '
        If woher = "BAUBLANK" Then
            ' Together with spez1 and the dummy arrays, these five fields per slot are the only
            ' ones whose reset depends on woher.
            bau.wstnr1_Vgwst = 3 * 10 ^ 33
            ' -1 is the integer form of VB True, the same value used below for dicbez1_mitDa and
            ' mitDi.
            bau.wstnr1_MitVgwst = -1
            bau.wstnr1_Wstnr = ""
            bau.wstnr1_WstnrDatei = ""
            bau.wstnr1_WstnrTyp = 1
        End If
        ' From here on, every slot-1 field is reset whatever woher is: reals to the blank value,
        ' text to "", and the two awdr fields to 0.
        bau.wstnr1_zmat = 3 * 10 ^ 33
        bau.wstnr1_zmpt = 3 * 10 ^ 33
        bau.wstnr1_zmpt20 = 3 * 10 ^ 33
        bau.wstnr1_dinkb = ""
        bau.wstnr1_wqull = ""
        bau.wstnr1_asmev = ""
        bau.wstnr1_weart = ""
        bau.wstnr1_awdrp = 0
        bau.wstnr1_awdrm = 0
        bau.wstnr1_rp2at = 3 * 10 ^ 33
        bau.wstnr1_rp2rt = 3 * 10 ^ 33
        bau.wstnr1_rp1at = 3 * 10 ^ 33
        bau.wstnr1_rp1rt = 3 * 10 ^ 33
        bau.wstnr1_rmat = 3 * 10 ^ 33
        bau.wstnr1_rmrt = 3 * 10 ^ 33
        bau.wstnr1_rpzt = 3 * 10 ^ 33
        bau.wstnr1_rpeht = 3 * 10 ^ 33
        bau.wstnr1_rmzt = 3 * 10 ^ 33
        bau.wstnr1_rmeht = 3 * 10 ^ 33
        bau.wstnr1_rmzht = 3 * 10 ^ 33
        bau.wstnr1_sp2at = 3 * 10 ^ 33
        bau.wstnr1_sp2rt = 3 * 10 ^ 33
        bau.wstnr1_sp1at = 3 * 10 ^ 33
        bau.wstnr1_sp1rt = 3 * 10 ^ 33
        bau.wstnr1_smat = 3 * 10 ^ 33
        bau.wstnr1_smrt = 3 * 10 ^ 33
        bau.wstnr1_spzt = 3 * 10 ^ 33
        bau.wstnr1_speht = 3 * 10 ^ 33
        bau.wstnr1_smzt = 3 * 10 ^ 33
        bau.wstnr1_smeht = 3 * 10 ^ 33
        bau.wstnr1_smzht = 3 * 10 ^ 33
        bau.wstnr1_sp2pt = 3 * 10 ^ 33
        bau.wstnr1_sp1pt = 3 * 10 ^ 33
        bau.wstnr1_emoat = 3 * 10 ^ 33
        bau.wstnr1_emort = 3 * 10 ^ 33
        bau.wstnr1_waedd = 3 * 10 ^ 33
        bau.wstnr1_waedm = 3 * 10 ^ 33
        bau.wstnr1_waelf = 3 * 10 ^ 33
        bau.wstnr1_temlf = 3 * 10 ^ 33
        '
        '###  Wstnr2
        '
        If woher = "BAUBLANK" Then
            ' Slots 2 to 5 repeat the slot-1 block field for field. A field added to only one slot
            ' would not be reset in the others.
            bau.wstnr2_Vgwst = 3 * 10 ^ 33
            bau.wstnr2_MitVgwst = -1
            bau.wstnr2_Wstnr = ""
            bau.wstnr2_WstnrDatei = ""
            bau.wstnr2_WstnrTyp = 1
        End If
        bau.wstnr2_zmat = 3 * 10 ^ 33
        bau.wstnr2_zmpt = 3 * 10 ^ 33
        bau.wstnr2_zmpt20 = 3 * 10 ^ 33
        bau.wstnr2_dinkb = ""
        bau.wstnr2_wqull = ""
        bau.wstnr2_asmev = ""
        bau.wstnr2_weart = ""
        bau.wstnr2_awdrp = 0
        bau.wstnr2_awdrm = 0
        bau.wstnr2_rp2at = 3 * 10 ^ 33
        bau.wstnr2_rp2rt = 3 * 10 ^ 33
        bau.wstnr2_rp1at = 3 * 10 ^ 33
        bau.wstnr2_rp1rt = 3 * 10 ^ 33
        bau.wstnr2_rmat = 3 * 10 ^ 33
        bau.wstnr2_rmrt = 3 * 10 ^ 33
        bau.wstnr2_rpzt = 3 * 10 ^ 33
        bau.wstnr2_rpeht = 3 * 10 ^ 33
        bau.wstnr2_rmzt = 3 * 10 ^ 33
        bau.wstnr2_rmeht = 3 * 10 ^ 33
        bau.wstnr2_rmzht = 3 * 10 ^ 33
        bau.wstnr2_sp2at = 3 * 10 ^ 33
        bau.wstnr2_sp2rt = 3 * 10 ^ 33
        bau.wstnr2_sp1at = 3 * 10 ^ 33
        bau.wstnr2_sp1rt = 3 * 10 ^ 33
        bau.wstnr2_smat = 3 * 10 ^ 33
        bau.wstnr2_smrt = 3 * 10 ^ 33
        bau.wstnr2_spzt = 3 * 10 ^ 33
        bau.wstnr2_speht = 3 * 10 ^ 33
        bau.wstnr2_smzt = 3 * 10 ^ 33
        bau.wstnr2_smeht = 3 * 10 ^ 33
        bau.wstnr2_smzht = 3 * 10 ^ 33
        bau.wstnr2_sp2pt = 3 * 10 ^ 33
        bau.wstnr2_sp1pt = 3 * 10 ^ 33
        bau.wstnr2_emoat = 3 * 10 ^ 33
        bau.wstnr2_emort = 3 * 10 ^ 33
        bau.wstnr2_waedd = 3 * 10 ^ 33
        bau.wstnr2_waedm = 3 * 10 ^ 33
        bau.wstnr2_waelf = 3 * 10 ^ 33
        bau.wstnr2_temlf = 3 * 10 ^ 33
        '
        '###  Wstnr3
        '
        If woher = "BAUBLANK" Then
            bau.wstnr3_Vgwst = 3 * 10 ^ 33
            bau.wstnr3_MitVgwst = -1
            bau.wstnr3_Wstnr = ""
            bau.wstnr3_WstnrDatei = ""
            bau.wstnr3_WstnrTyp = 1
        End If
        bau.wstnr3_zmat = 3 * 10 ^ 33
        bau.wstnr3_zmpt = 3 * 10 ^ 33
        bau.wstnr3_zmpt20 = 3 * 10 ^ 33
        bau.wstnr3_dinkb = ""
        bau.wstnr3_wqull = ""
        bau.wstnr3_asmev = ""
        bau.wstnr3_weart = ""
        bau.wstnr3_awdrp = 0
        bau.wstnr3_awdrm = 0
        bau.wstnr3_rp2at = 3 * 10 ^ 33
        bau.wstnr3_rp2rt = 3 * 10 ^ 33
        bau.wstnr3_rp1at = 3 * 10 ^ 33
        bau.wstnr3_rp1rt = 3 * 10 ^ 33
        bau.wstnr3_rmat = 3 * 10 ^ 33
        bau.wstnr3_rmrt = 3 * 10 ^ 33
        bau.wstnr3_rpzt = 3 * 10 ^ 33
        bau.wstnr3_rpeht = 3 * 10 ^ 33
        bau.wstnr3_rmzt = 3 * 10 ^ 33
        bau.wstnr3_rmeht = 3 * 10 ^ 33
        bau.wstnr3_rmzht = 3 * 10 ^ 33
        bau.wstnr3_sp2at = 3 * 10 ^ 33
        bau.wstnr3_sp2rt = 3 * 10 ^ 33
        bau.wstnr3_sp1at = 3 * 10 ^ 33
        bau.wstnr3_sp1rt = 3 * 10 ^ 33
        bau.wstnr3_smat = 3 * 10 ^ 33
        bau.wstnr3_smrt = 3 * 10 ^ 33
        bau.wstnr3_spzt = 3 * 10 ^ 33
        bau.wstnr3_speht = 3 * 10 ^ 33
        bau.wstnr3_smzt = 3 * 10 ^ 33
        bau.wstnr3_smeht = 3 * 10 ^ 33
        bau.wstnr3_smzht = 3 * 10 ^ 33
        bau.wstnr3_sp2pt = 3 * 10 ^ 33
        bau.wstnr3_sp1pt = 3 * 10 ^ 33
        bau.wstnr3_emoat = 3 * 10 ^ 33
        bau.wstnr3_emort = 3 * 10 ^ 33
        bau.wstnr3_waedd = 3 * 10 ^ 33
        bau.wstnr3_waedm = 3 * 10 ^ 33
        bau.wstnr3_waelf = 3 * 10 ^ 33
        bau.wstnr3_temlf = 3 * 10 ^ 33
        '
        '###  Wstnr4
        '
        If woher = "BAUBLANK" Then
            bau.wstnr4_Vgwst = 3 * 10 ^ 33
            bau.wstnr4_MitVgwst = -1
            bau.wstnr4_Wstnr = ""
            bau.wstnr4_WstnrDatei = ""
            bau.wstnr4_WstnrTyp = 1
        End If
        bau.wstnr4_zmat = 3 * 10 ^ 33
        bau.wstnr4_zmpt = 3 * 10 ^ 33
        bau.wstnr4_zmpt20 = 3 * 10 ^ 33
        bau.wstnr4_dinkb = ""
        bau.wstnr4_wqull = ""
        bau.wstnr4_asmev = ""
        bau.wstnr4_weart = ""
        bau.wstnr4_awdrp = 0
        bau.wstnr4_awdrm = 0
        bau.wstnr4_rp2at = 3 * 10 ^ 33
        bau.wstnr4_rp2rt = 3 * 10 ^ 33
        bau.wstnr4_rp1at = 3 * 10 ^ 33
        bau.wstnr4_rp1rt = 3 * 10 ^ 33
        bau.wstnr4_rmat = 3 * 10 ^ 33
        bau.wstnr4_rmrt = 3 * 10 ^ 33
        bau.wstnr4_rpzt = 3 * 10 ^ 33
        bau.wstnr4_rpeht = 3 * 10 ^ 33
        bau.wstnr4_rmzt = 3 * 10 ^ 33
        bau.wstnr4_rmeht = 3 * 10 ^ 33
        bau.wstnr4_rmzht = 3 * 10 ^ 33
        bau.wstnr4_sp2at = 3 * 10 ^ 33
        bau.wstnr4_sp2rt = 3 * 10 ^ 33
        bau.wstnr4_sp1at = 3 * 10 ^ 33
        bau.wstnr4_sp1rt = 3 * 10 ^ 33
        bau.wstnr4_smat = 3 * 10 ^ 33
        bau.wstnr4_smrt = 3 * 10 ^ 33
        bau.wstnr4_spzt = 3 * 10 ^ 33
        bau.wstnr4_speht = 3 * 10 ^ 33
        bau.wstnr4_smzt = 3 * 10 ^ 33
        bau.wstnr4_smeht = 3 * 10 ^ 33
        bau.wstnr4_smzht = 3 * 10 ^ 33
        bau.wstnr4_sp2pt = 3 * 10 ^ 33
        bau.wstnr4_sp1pt = 3 * 10 ^ 33
        bau.wstnr4_emoat = 3 * 10 ^ 33
        bau.wstnr4_emort = 3 * 10 ^ 33
        bau.wstnr4_waedd = 3 * 10 ^ 33
        bau.wstnr4_waedm = 3 * 10 ^ 33
        bau.wstnr4_waelf = 3 * 10 ^ 33
        bau.wstnr4_temlf = 3 * 10 ^ 33
        '
        '###  Wstnr5
        '
        If woher = "BAUBLANK" Then
            bau.wstnr5_Vgwst = 3 * 10 ^ 33
            bau.wstnr5_MitVgwst = -1
            bau.wstnr5_Wstnr = ""
            bau.wstnr5_WstnrDatei = ""
            bau.wstnr5_WstnrTyp = 1
        End If
        bau.wstnr5_zmat = 3 * 10 ^ 33
        bau.wstnr5_zmpt = 3 * 10 ^ 33
        bau.wstnr5_zmpt20 = 3 * 10 ^ 33
        bau.wstnr5_dinkb = ""
        bau.wstnr5_wqull = ""
        bau.wstnr5_asmev = ""
        bau.wstnr5_weart = ""
        bau.wstnr5_awdrp = 0
        bau.wstnr5_awdrm = 0
        bau.wstnr5_rp2at = 3 * 10 ^ 33
        bau.wstnr5_rp2rt = 3 * 10 ^ 33
        bau.wstnr5_rp1at = 3 * 10 ^ 33
        bau.wstnr5_rp1rt = 3 * 10 ^ 33
        bau.wstnr5_rmat = 3 * 10 ^ 33
        bau.wstnr5_rmrt = 3 * 10 ^ 33
        bau.wstnr5_rpzt = 3 * 10 ^ 33
        bau.wstnr5_rpeht = 3 * 10 ^ 33
        bau.wstnr5_rmzt = 3 * 10 ^ 33
        bau.wstnr5_rmeht = 3 * 10 ^ 33
        bau.wstnr5_rmzht = 3 * 10 ^ 33
        bau.wstnr5_sp2at = 3 * 10 ^ 33
        bau.wstnr5_sp2rt = 3 * 10 ^ 33
        bau.wstnr5_sp1at = 3 * 10 ^ 33
        bau.wstnr5_sp1rt = 3 * 10 ^ 33
        bau.wstnr5_smat = 3 * 10 ^ 33
        bau.wstnr5_smrt = 3 * 10 ^ 33
        bau.wstnr5_spzt = 3 * 10 ^ 33
        bau.wstnr5_speht = 3 * 10 ^ 33
        bau.wstnr5_smzt = 3 * 10 ^ 33
        bau.wstnr5_smeht = 3 * 10 ^ 33
        bau.wstnr5_smzht = 3 * 10 ^ 33
        bau.wstnr5_sp2pt = 3 * 10 ^ 33
        bau.wstnr5_sp1pt = 3 * 10 ^ 33
        bau.wstnr5_emoat = 3 * 10 ^ 33
        bau.wstnr5_emort = 3 * 10 ^ 33
        bau.wstnr5_waedd = 3 * 10 ^ 33
        bau.wstnr5_waedm = 3 * 10 ^ 33
        bau.wstnr5_waelf = 3 * 10 ^ 33
        bau.wstnr5_temlf = 3 * 10 ^ 33
        '
        '###  Spez1
        '
        If woher = "BAUBLANK" Then
            ' spez1 has no fields that are reset in the non-BAUBLANK mode, so a call with any
            ' other woher leaves it entirely as it was.
            bau.spez1_Spezbz = ""
            bau.spez1_SpezbzTyp = 1
            bau.spez1_SpezbzBArt = 0
            bau.spez1_Intern_DIN_Spezbz = ""
            bau.spez1_Intern_ASME_Spezbz = ""
        End If
        '
        '####  Dicbez1
        '
        bau.dicbez1_dicbez = ""
        ' dicbez1 sits outside any woher test, so both modes blank it, including its text
        ' designation. Its integer fields (KNS and idummy) get 0 rather than the real blank value.
        bau.dicbez1_da = 3 * 10 ^ 33
        bau.dicbez1_di = 3 * 10 ^ 33
        bau.dicbez1_dicart = 0
        bau.dicbez1_mitDa = -1
        bau.dicbez1_mitDi = -1
        bau.dicbez1_m = 3 * 10 ^ 33
        bau.dicbez1_Svu = 3 * 10 ^ 33
        bau.dicbez1_dd = 3 * 10 ^ 33
        bau.dicbez1_bd = 3 * 10 ^ 33
        bau.dicbez1_my = 3 * 10 ^ 33
        '
        bau.dicbez1_rdummy1 = 3 * 10 ^ 33
        bau.dicbez1_rdummy2 = 3 * 10 ^ 33
        bau.dicbez1_rdummy3 = 3 * 10 ^ 33
        bau.dicbez1_rdummy4 = 3 * 10 ^ 33
        bau.dicbez1_rdummy5 = 3 * 10 ^ 33
        bau.dicbez1_rdummy6 = 3 * 10 ^ 33
        bau.dicbez1_rdummy7 = 3 * 10 ^ 33
        bau.dicbez1_rdummy8 = 3 * 10 ^ 33
        bau.dicbez1_rdummy9 = 3 * 10 ^ 33
        bau.dicbez1_rdummy10 = 3 * 10 ^ 33
        '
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
        '
        '####  Gewdat
        '
        bau.gewdat_p = 3 * 10 ^ 33
        ' Every gewdat field is reset in both modes, so after this call no gewdat entry holds a
        ' computed value.
        bau.gewdat_dfmmin = 3 * 10 ^ 33
        bau.gewdat_dfmmax = 3 * 10 ^ 33
        bau.gewdat_dkmmin = 3 * 10 ^ 33
        bau.gewdat_dkmmax = 3 * 10 ^ 33
        bau.gewdat_dabmax = 3 * 10 ^ 33
        bau.gewdat_dabmin = 3 * 10 ^ 33
        bau.gewdat_dfbmax = 3 * 10 ^ 33
        bau.gewdat_dfbmin = 3 * 10 ^ 33
        bau.gewdat_dkbmax = 3 * 10 ^ 33
        bau.gewdat_dkbmin = 3 * 10 ^ 33
        bau.gewdat_dami = 3 * 10 ^ 33
        bau.gewdat_dama = 3 * 10 ^ 33
        bau.gewdat_ds = 3 * 10 ^ 33
        bau.gewdat_df = 3 * 10 ^ 33
        bau.gewdat_dkm = 3 * 10 ^ 33
        bau.gewdat_dmin = 3 * 10 ^ 33
        bau.gewdat_dspann = 3 * 10 ^ 33
        bau.gewdat_phi = 3 * 10 ^ 33
        bau.gewdat_rhos = 3 * 10 ^ 33
        bau.gewdat_rho = 3 * 10 ^ 33
        bau.gewdat_hebel = 3 * 10 ^ 33
        bau.gewdat_schwm = 3 * 10 ^ 33
        bau.gewdat_din = 3 * 10 ^ 33
        bau.gewdat_din_schl = 3 * 10 ^ 33
        bau.gewdat_eckm = 3 * 10 ^ 33
        bau.gewdat_ringsch = 3 * 10 ^ 33
        bau.gewdat_stecksch = 3 * 10 ^ 33
        bau.gewdat_bolzen_ds_b1 = 3 * 10 ^ 33
        bau.gewdat_bolzen_ds_b3 = 3 * 10 ^ 33
        bau.gewdat_bolzen_ss_e = 3 * 10 ^ 33
    End Sub
    '
    Public Sub EingabeKontrolle(ByRef fehler As Integer,
                                ByRef Meldung As String,
                                ByVal efeld As String,
                                ByVal EingabeWert As String,
                                ByRef AusgabeWert As String,
                                ByVal ZusatzNachkommaStelle As Integer,
                                Optional ByVal Umrechnen As Integer = -1)
        '
        '
        Dim Typ As String
        ' Returns fehler 0 with AusgabeWert filled, or fehler 1 (not numeric) or 2 (out of range)
        ' with Meldung set. efeld is a fixed-column record: column 1 holds the type, 3-12 the
        ' minimum, 14-23 the maximum, and 25-26 and 28-29 the two unit ids. For example "N 0.0
        ' 100.0      01 02" gives type N, limits 0 and 100, and unit ids 1 and 2.
        Dim MinWert As Single
        Dim MaxWert As Single
        Dim MinWertText As String
        Dim MaxWertText As String
        Const ue As Integer = 0
        Dim sdimeu As Integer
        Dim sdimev As Integer
        Dim sdime As String
        Dim vektor As Single
        Dim eingabe As Object
        Dim MinWertE As Single
        Dim MaxWertE As Single
        Dim dec1 As String
        Dim dec2 As String
        Dim dec3 As String
        Dim i4 As Integer
        '
        Meldung = ""
        ' Both status outputs are cleared first, so an early exit reports either success or the
        ' error just set. AusgabeWert is never cleared, so it keeps the caller's value on error
        ' paths. Input that is empty or only spaces (Space(0) is "", so "" matches) leaves with
        ' fehler 0.
        fehler = 0
        '
        '***** Spaces beim Einlesen gibt es nicht **********
        '
        If EingabeWert = Space(Len(EingabeWert)) Then Exit Sub
        '
        '##################### Auswerten des Plausibilitaetsfeldes ####################################
        '
        Typ = Mid$(efeld, 1, 1)
        ' Type A accepts any text unchanged; no limits or units are read.
        If Typ = "A" Then
            AusgabeWert = EingabeWert
            Exit Sub
        End If
        ' Mid$ returns "" instead of failing when efeld is shorter than these columns, and Val("")
        ' is 0. A short field therefore yields limits and unit ids of 0.
        MinWertText = Mid$(efeld, 3, 10)
        MaxWertText = Mid$(efeld, 14, 10)
        ' sdime, filled by UnitBestimmenText for this unit pair, is used only in the range
        ' message.
        sdimeu = Val(Mid$(efeld, 25, 2))   'ID als String
        sdimev = Val(Mid$(efeld, 28, 2))   'ID als String
        Einheiten.UnitBestimmenText(Utility.Utility_Sprache, sdimeu, sdimev, sdime, "")
        ' Val reads the leading number and skips blanks, so "100.0     " gives 100. Val always
        ' treats the period as the decimal separator, whatever the locale.
        MinWert = Val(MinWertText)
        MaxWert = Val(MaxWertText)
        '
        '####################################### DatenKontrolle ##############################
        '
        '
        eingabe = EingabeWert
        ' A type other than A or N skips both N blocks and returns with fehler 0 and AusgabeWert
        ' unchanged.
        If Typ = "N" Then
            If Not IsNumeric(eingabe) Then
                fehler = 1
                Meldung = UDIALOG(ue, 6)
                Exit Sub
            End If
        End If
        '
        If Typ = "N" Then
            ' This implicit String-to-Single conversion follows the current culture, as IsNumeric
            ' does, while Val above does not.
            vektor = EingabeWert
            ' The comparison uses MinWertE and MaxWertE from UnitRange for this unit pair, not the
            ' raw MinWert and MaxWert.
            i4 = Einheiten.UnitRange(sdimeu, sdimev, MinWert, MaxWert, MinWertE, MaxWertE)
            ' Both bounds are inclusive. With a range of 0 to 100, input 100 passes and input 150
            ' sets fehler 2.
            If vektor < MinWertE Or vektor > MaxWertE Then
                '
                '
                fehler = 2
                ' A zero entered against a lower bound above zero gets message 46 instead of the
                ' two-limit text. For example, a range of 5 to 50 with input 0.
                If MinWertE > 0 And vektor = 0 Then
                    Meldung = UDIALOG(ue, 46)
                Else
                    ' The limits are formatted with Utility_sdecimal and no extra decimals.
                    i4 = Einheiten.UnitAufbereiten(sdimeu, sdimev, MinWertE, Utility_sdecimal, dec1, 0)
                    i4 = Einheiten.UnitAufbereiten(sdimeu, sdimev, MaxWertE, Utility_sdecimal, dec2, 0)
                    ' Message 7 is followed by a new line and "min unit <> max unit", for example
                    ' "0 mm <> 100 mm" if sdime were mm.
                    Meldung = UDIALOG(ue, 7) & Utility.Utility_NL
                    Meldung = Meldung + dec1 + " " + sdime + " <> "
                    Meldung = Meldung + dec2 + " " + sdime
                End If
                Exit Sub
            End If
            '
            i4 = Einheiten.UnitAufbereiten(sdimeu, sdimev, vektor, Utility_sdecimal, dec3, ZusatzNachkommaStelle)
            ' An accepted value is reformatted by UnitAufbereiten with ZusatzNachkommaStelle extra
            ' decimals, not copied back as typed.
            AusgabeWert = dec3
            Exit Sub
        End If
    End Sub
End Module
