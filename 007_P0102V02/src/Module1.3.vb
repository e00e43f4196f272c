' Holds three shared helpers for the input screens. The first resets the bau record inside
' GlobalBufferV2 to "no value" markers: 3.0E+33 for Single fields, 0 or -1 for Integer fields and
' empty text for String fields. The second checks a typed value against a fixed-layout field
' descriptor. The third lets the user pick a unit in a dialog and writes it back into that
' descriptor. The descriptor slot at characters 28-29 is written by the unit picker and read by
' the input check, so both must keep the same layout. The EinheitAusFormWaehlen routine shows
' 3.0E+33 as blank text.
Option Strict Off
Option Explicit On

Partial Module Module1
	
	
	''' <summary>
	''' Clears the bau buffer in fixed groups: five wstnr blocks, then spez1, dicbez1 and gewdat.
	''' When woher is "BAUBLANK" in any casing, it also resets each wstnr block's identifying fields
	''' (Vgwst, MitVgwst, Wstnr, WstnrDatei, WstnrTyp) and the whole spez1 group. Any other woher
	''' keeps those fields but still clears every value that belongs to them. It also clears
	''' geometry and thread data. The routine returns nothing and reads no other state.
	''' </summary>
	Public Sub BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy(ByVal woher As String)
        '--------Federieren GLOBAL Buffer für BAU. -----------
        ' DatenLibrary.dll 
        '----------------------------------------------
        Dim I As Integer
        ' Upper-casing makes the "BAUBLANK" tests case-insensitive, so "BauBlank" takes the same
        ' path. Because woher is ByVal, the caller's string is left as it was.
        woher = UCase(woher)
        ' Each of the three dummy arrays is reset across its full current bounds, so the loops
        ' follow any change in their declared size.
        For I = 0 To UBound(GlobalBufferV2.bau.SingleDummy)
            ' 3.0E+33 is the Single "unset" marker used throughout this routine;
            ' EinheitAusFormWaehlen turns exactly this value into an empty text box.
            GlobalBufferV2.bau.SingleDummy(I) = 3.0E+33
        Next I
        For I = 0 To UBound(GlobalBufferV2.bau.IntegerDummy)
            GlobalBufferV2.bau.IntegerDummy(I) = 0
        Next I
        For I = 0 To UBound(GlobalBufferV2.bau.StringDummy)
            GlobalBufferV2.bau.StringDummy(I) = ""
        Next I
        '---------------------------------------------------------------------------
        If woher = "BAUBLANK" Then
            'Typ1 nur aufs Bauteil bezogen
            GlobalBufferV2.bau.wstnr1_Vgwst = 3.0E+33 'Single
            ' The flag is set to -1, which is the Integer value of True in Visual Basic, unlike
            ' the 0 used for most other Integer fields here.
            GlobalBufferV2.bau.wstnr1_MitVgwst = -1 'Integer
            GlobalBufferV2.bau.wstnr1_Wstnr = "" 'String
            GlobalBufferV2.bau.wstnr1_WstnrDatei = ""
            GlobalBufferV2.bau.wstnr1_WstnrTyp = 1 '1=Festgelegt, 2=Zufallsgeneriert
        End If
        ' From here on, the block's fields are cleared on every call, whatever woher is. A
        ' non-BAUBLANK call therefore keeps the material number but drops all the values stored
        ' with it.
        GlobalBufferV2.bau.wstnr1_zmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_zmpt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_zmpt20 = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_dinkb = "" 'String
        GlobalBufferV2.bau.wstnr1_wqull = "" 'String
        GlobalBufferV2.bau.wstnr1_asmev = "" 'String
        GlobalBufferV2.bau.wstnr1_weart = "" 'String
        ' The two Integer fields get 0 rather than the marker, because 3.0E+33 is far beyond the
        ' Integer range and the assignment would overflow.
        GlobalBufferV2.bau.wstnr1_awdrp = 0 'Integer
        GlobalBufferV2.bau.wstnr1_awdrm = 0 'Integer
        GlobalBufferV2.bau.wstnr1_rp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rmrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rpzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rpeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rmzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rmeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_rmzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_sp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_sp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_sp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_sp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_smat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_smrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_spzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_speht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_smzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_smeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_smzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_sp2pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_sp1pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_emoat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_emort = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_waedd = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_waedm = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_waelf = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr1_temlf = 3.0E+33 'Single
        '---------------------------------------------------------------------------
        'RealLebenMarker  Tabelle Werkstoff-Zyklen 2xKorrfakt
        If woher = "BAUBLANK" Then
            'Typ2 nur aufs Bauteil bezogen
            GlobalBufferV2.bau.wstnr2_Vgwst = 3.0E+33 'Single
            GlobalBufferV2.bau.wstnr2_MitVgwst = -1 'Integer
            GlobalBufferV2.bau.wstnr2_Wstnr = "" 'String
            GlobalBufferV2.bau.wstnr2_WstnrDatei = ""
            GlobalBufferV2.bau.wstnr2_WstnrTyp = 1 '1=Festgelegt, 2=Zufallsgeneriert
        End If
        ' Block 2 follows the same rule as block 1: identifying fields are cleared only for
        ' BAUBLANK, and the fields below are always cleared.
        GlobalBufferV2.bau.wstnr2_zmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_zmpt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_zmpt20 = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_dinkb = "" 'String
        GlobalBufferV2.bau.wstnr2_wqull = "" 'String
        GlobalBufferV2.bau.wstnr2_asmev = "" 'String
        GlobalBufferV2.bau.wstnr2_weart = "" 'String
        GlobalBufferV2.bau.wstnr2_awdrp = 0 'Integer
        GlobalBufferV2.bau.wstnr2_awdrm = 0 'Integer
        GlobalBufferV2.bau.wstnr2_rp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rmrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rpzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rpeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rmzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rmeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_rmzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_sp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_sp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_sp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_sp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_smat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_smrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_spzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_speht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_smzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_smeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_smzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_sp2pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_sp1pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_emoat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_emort = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_waedd = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_waedm = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_waelf = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr2_temlf = 3.0E+33 'Single
        '---------------------------------------------------------------------------
        'TUEV  Tabelle Werkstoff-Zyklen 2xKorrfakt
        If woher = "BAUBLANK" Then
            'Typ3 nur aufs Bauteil bezogen
            GlobalBufferV2.bau.wstnr3_Vgwst = 3.0E+33 'Single
            GlobalBufferV2.bau.wstnr3_MitVgwst = -1 'Integer
            GlobalBufferV2.bau.wstnr3_Wstnr = "" 'String
            GlobalBufferV2.bau.wstnr3_WstnrDatei = ""
            GlobalBufferV2.bau.wstnr3_WstnrTyp = 1 '1=Festgelegt, 2=Zufallsgeneriert
        End If
        ' Block 3 is cleared in the same way, field for field, as blocks 1 and 2.
        GlobalBufferV2.bau.wstnr3_zmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_zmpt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_zmpt20 = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_dinkb = "" 'String
        GlobalBufferV2.bau.wstnr3_wqull = "" 'String
        GlobalBufferV2.bau.wstnr3_asmev = "" 'String
        GlobalBufferV2.bau.wstnr3_weart = "" 'String
        GlobalBufferV2.bau.wstnr3_awdrp = 0 'Integer
        GlobalBufferV2.bau.wstnr3_awdrm = 0 'Integer
        GlobalBufferV2.bau.wstnr3_rp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rmrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rpzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rpeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rmzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rmeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_rmzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_sp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_sp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_sp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_sp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_smat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_smrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_spzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_speht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_smzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_smeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_smzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_sp2pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_sp1pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_emoat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_emort = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_waedd = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_waedm = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_waelf = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr3_temlf = 3.0E+33 'Single
        '---------------------------------------------------------------------------
        'ESR Tabelle Werkstoff-Zyklen
        If woher = "BAUBLANK" Then
            'Typ4 nur aufs Bauteil bezogen
            GlobalBufferV2.bau.wstnr4_Vgwst = 3.0E+33 'Single
            GlobalBufferV2.bau.wstnr4_MitVgwst = -1 'Integer
            GlobalBufferV2.bau.wstnr4_Wstnr = "" 'String
            GlobalBufferV2.bau.wstnr4_WstnrDatei = ""
            GlobalBufferV2.bau.wstnr4_WstnrTyp = 1 '1=Festgelegt, 2=Zufallsgeneriert
        End If
        ' Block 4 is cleared in the same way; any new wstnr field has to be added to all five
        ' blocks to keep them in step.
        GlobalBufferV2.bau.wstnr4_zmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_zmpt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_zmpt20 = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_dinkb = "" 'String
        GlobalBufferV2.bau.wstnr4_wqull = "" 'String
        GlobalBufferV2.bau.wstnr4_asmev = "" 'String
        GlobalBufferV2.bau.wstnr4_weart = "" 'String
        GlobalBufferV2.bau.wstnr4_awdrp = 0 'Integer
        GlobalBufferV2.bau.wstnr4_awdrm = 0 'Integer
        GlobalBufferV2.bau.wstnr4_rp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rmrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rpzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rpeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rmzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rmeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_rmzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_sp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_sp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_sp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_sp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_smat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_smrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_spzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_speht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_smzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_smeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_smzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_sp2pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_sp1pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_emoat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_emort = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_waedd = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_waedm = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_waelf = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr4_temlf = 3.0E+33 'Single
        '---------------------------------------------------------------------------
        If woher = "BAUBLANK" Then
            'Typ5 nur aufs Bauteil bezogen
            GlobalBufferV2.bau.wstnr5_Vgwst = 3.0E+33 'Single
            GlobalBufferV2.bau.wstnr5_MitVgwst = -1 'Integer
            GlobalBufferV2.bau.wstnr5_Wstnr = "" 'String
            GlobalBufferV2.bau.wstnr5_WstnrDatei = ""
            GlobalBufferV2.bau.wstnr5_WstnrTyp = 1 '1=Festgelegt, 2=Zufallsgeneriert
        End If
        ' Block 5, the last material block, is cleared in the same way as the four before it.
        GlobalBufferV2.bau.wstnr5_zmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_zmpt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_zmpt20 = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_dinkb = "" 'String
        GlobalBufferV2.bau.wstnr5_wqull = "" 'String
        GlobalBufferV2.bau.wstnr5_asmev = "" 'String
        GlobalBufferV2.bau.wstnr5_weart = "" 'String
        GlobalBufferV2.bau.wstnr5_awdrp = 0 'Integer
        GlobalBufferV2.bau.wstnr5_awdrm = 0 'Integer
        GlobalBufferV2.bau.wstnr5_rp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rmat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rmrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rpzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rpeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rmzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rmeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_rmzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_sp2at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_sp2rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_sp1at = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_sp1rt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_smat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_smrt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_spzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_speht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_smzt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_smeht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_smzht = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_sp2pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_sp1pt = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_emoat = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_emort = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_waedd = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_waedm = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_waelf = 3.0E+33 'Single
        GlobalBufferV2.bau.wstnr5_temlf = 3.0E+33 'Single
        ' Unlike the wstnr blocks, spez1 has no part that is always cleared, so a non-BAUBLANK
        ' call leaves the whole spez1 group as it was.
        If woher = "BAUBLANK" Then
            'grundsätzliches Werkstoffbenennung nach Breich oder Einzelbezug  zum Bauteil -----------------------------------------
            GlobalBufferV2.bau.spez1_Spezbz = ""	'String
            GlobalBufferV2.bau.spez1_SpezbzTyp = 1	'Integer 1 Festgelegt
            GlobalBufferV2.bau.spez1_SpezbzBArt = 0 'keine Rechnung weder Area oder Bar
            GlobalBufferV2.bau.spez1_Intern_DIN_Spezbz = ""
            GlobalBufferV2.bau.spez1_Intern_ASME_Spezbz = ""
        End If
        '
        '  (bau.abdicb) BESCHREIBUNG DURCHM3
        'Geometriebeschreibung Geometriebezeichnung
        GlobalBufferV2.bau.dicbez1_dicbez = "" 'String
        GlobalBufferV2.bau.dicbez1_da = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_di = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_dicart = 0 'Integer
        ' The two mitDa/mitDi flags go to -1 while dicart goes to 0; code that checks these flags
        ' sees the reset state, not an empty one.
        GlobalBufferV2.bau.dicbez1_mitDa = -1 'Integer
        GlobalBufferV2.bau.dicbez1_mitDi = -1 'Integer
        GlobalBufferV2.bau.dicbez1_m = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_Svu = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_dd = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_bd = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_my = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy1 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy2 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy3 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy4 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy5 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy6 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy7 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy8 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy9 = 3.0E+33 'Single
        GlobalBufferV2.bau.dicbez1_rdummy10 = 3.0E+33 'Single
        ' KNS and the nine idummy fields are Integers, so they get 0 for the same overflow reason
        ' as the wstnr Integer fields.
        GlobalBufferV2.bau.dicbez1_KNS = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy1 = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy2 = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy3 = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy4 = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy5 = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy6 = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy7 = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy8 = 0 'Integer
        GlobalBufferV2.bau.dicbez1_idummy9 = 0 'Integer
        'Gewindedaten ----------------------------------------------------
        GlobalBufferV2.bau.gewdat_p = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dfmmin = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dfmmax = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dkmmin = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dkmmax = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dabmax = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dabmin = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dfbmax = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dfbmin = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dkbmax = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dkbmin = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dami = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dama = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_ds = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_df = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dkm = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dmin = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_dspann = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_phi = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_rhos = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_rho = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_hebel = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_schwm = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_din = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_din_schl = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_eckm = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_ringsch = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_stecksch = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_bolzen_ds_b1 = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_bolzen_ds_b3 = 3.0E+33 'Single
        GlobalBufferV2.bau.gewdat_bolzen_ss_e = 3.0E+33 'Single
    End Sub
    ''' <summary>
    ''' Checks one text entry against the descriptor efeld. fehler returns 0 for OK or blank input,
    ''' 1 for a non-numeric entry of type "N", and 2 for a value out of range, and Meldung carries
    ''' the message text. AusgabeWert is written only for type "A" or for a valid "N" value. Other
    ''' type letters only look up the unit text and leave AusgabeWert as it was.
    ''' </summary>
    Public Sub EingabeKontrolle(ByRef fehler As Integer, ByRef Meldung As String, _
                            ByVal efeld As String, ByVal EingabeWert As String, _
                            ByRef AusgabeWert As String, _
                            ByVal ZusatzNachkommaStelle As Integer, _
                            Optional ByVal Umrechnen As Integer = -1)
        Meldung = ""
        fehler = 0
        ' Input that is empty or only spaces counts as "nothing entered": it returns with fehler 0
        ' and leaves AusgabeWert untouched. Space(0) is "", so an empty string also matches.
        If EingabeWert = Space(Len(EingabeWert)) Then Exit Sub
        Dim EF_Typ As String
        ' The first character of efeld selects the check: "A" means text taken as it stands, and
        ' "N" means a number checked against its range.
        EF_Typ = Mid(efeld, 1, 1)
        Dim EF_von As Single
        Dim EF_Bis As Single
        Dim EF_Einheitgruppe As Integer
        Dim EF_Einheit As Integer
        Dim Einheitstext As String
        Dim v As Object
        Dim ret As Integer
        Dim EF_von_Akt As Single
        Dim EF_Bis_Akt As Single
        Dim EF_von_Text As String
        Dim EF_Bis_Text As String
        Dim formatBis As String
        If EF_Typ = "A" Then
            AusgabeWert = EingabeWert
        Else
            ' The descriptor layout is: characters 3-12 hold the lower limit, 14-23 the upper
            ' limit, 25-26 the unit group and 28-29 the unit. For example, with "0" in the lower
            ' slot, "100" in the upper slot, "03" and "02", this yields limits 0 to 100, group 3
            ' and unit 2.
            EF_von = Val(Mid(efeld, 3, 10))
            EF_Bis = Val(Mid(efeld, 14, 10))
            EF_Einheitgruppe = Val(Mid(efeld, 25, 2))
            EF_Einheit = Val(Mid(efeld, 28, 2))
            ' The unit text is fetched before the value is checked, so it is ready for the
            ' out-of-range message built further down.
            UnitBestimmenText(Utility_Sprache, EF_Einheitgruppe, EF_Einheit, Einheitstext, "")
            v = EingabeWert
            If EF_Typ = "N" Then
                ' A value that fails IsNumeric ends the check with fehler 1 and the UDIALOG(0, 6)
                ' message, before any conversion is tried.
                If Not IsNumeric(v) Then
                    fehler = 1
                    Meldung = UDIALOG(0, 6)
                    Exit Sub
                End If
            End If
            'Einheit nach Messystem abfragen
            If EF_Typ = "N" Then
                Dim minimum As Single
                ' The variable named minimum actually holds the converted entered value; CSng
                ' cannot fail here because IsNumeric passed above.
                minimum = CSng(EingabeWert)
                ' By default the comparison uses the limits UnitRange returns for this group and unit, not
                ' the raw efeld values. Both ends are inclusive.
                ' With Umrechnen = 0 the raw efeld limits are compared as they stand.
                If Umrechnen = 0 Then
                    EF_von_Akt = EF_von : EF_Bis_Akt = EF_Bis
                Else
                    ret = UnitRange(EF_Einheitgruppe, EF_Einheit, EF_von, EF_Bis, EF_von_Akt, EF_Bis_Akt)
                End If
                ' Worked example with limits 0 to 100: an entry of 100 passes because the check is
                ' inclusive, while 150 or -1 sets fehler 2.
                If minimum < EF_von_Akt Or minimum > EF_Bis_Akt Then
                    fehler = 2
                    ' Zero entered while the lower limit is positive gets the separate UDIALOG(0,
                    ' 46) message instead of the range text. For example, with limits 0.5 to 10,
                    ' entering 0 shows this message.
                    If EF_von_Akt > 0 And minimum = 0 Then
                        Meldung = UDIALOG(0, 46)
                    Else
                        ' Both limits are formatted in the field's unit before they go into the
                        ' message, so the user sees them in the same unit as the entry.
                        ret = UnitAufbereiten(EF_Einheitgruppe, EF_Einheit, EF_von_Akt, Utility_sdecimal, EF_von_Text, 0)
                        ret = UnitAufbereiten(EF_Einheitgruppe, EF_Einheit, EF_Bis_Akt, Utility_sdecimal, EF_Bis_Text, 0)
                        ' The message reads: UDIALOG(0, 7), a new line, then "lower unit <> upper
                        ' unit".
                        Meldung = UDIALOG(0, 7) & Utility_NL
                        Meldung = Meldung & EF_von_Text & " " & Einheitstext & " <> "
                        Meldung = Meldung & EF_Bis_Text & " " & Einheitstext
                    End If
                Else
                    ' On success the caller receives the value re-formatted by UnitAufbereiten,
                    ' with ZusatzNachkommaStelle extra decimals, not the raw text that was typed.
                    ret = UnitAufbereiten(EF_Einheitgruppe, EF_Einheit, minimum, Utility_sdecimal, formatBis, ZusatzNachkommaStelle)
                    AusgabeWert = formatBis
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the ModulEinheiten dialog with the unit group, the current unit and the value. The
    ''' chosen unit name comes back through the registry entry "NeueEinheit", not through a return
    ''' value. If the unit changed, the new index goes into characters 28-29 of Efelder1 and label C
    ''' is relabelled. The function returns -1 on a change and 0 otherwise.
    ''' </summary>
    Public Function EinheitAusFormWaehlen(ByVal C As System.Windows.Forms.Label, ByVal EFelderPos As Integer, ByVal Gruppe As Integer, ByVal EinheitAlt As Integer, ByVal EingabeWert As Single, ByRef Efelder1 As String, ByRef EinheitNeu As Integer) As Integer
        'Spezialfunktion Für Baublankeingabe 
        On Error Resume Next
        Utility_ErrPos = "01:EinheitAusFormWaehlen"
        Dim ret As Integer : ret = 0
        Dim HilfsText As String
        Dim Dialog As ModulEinheiten
        Dialog = New ModulEinheiten
        ' The dialog receives its inputs as label text; group and unit are numbers, implicitly
        ' converted to strings under Option Strict Off.
        Dialog.LabelGruppe.Text = Gruppe
        Dialog.LabelEinheit.Text = EinheitAlt
        ' The unset marker 3.0E+33 is shown as an empty field rather than as a huge number.
        If EingabeWert = 3.0E+33F Then
            Dialog.LabelWert.Text = ""
        Else
            Dialog.LabelWert.Text = EingabeWert
        End If
        ' The dialog's result is stored in the shared Utility_Result. The unit choice itself is
        ' read from the registry on the next line.
        Utility_Result = Dialog.ShowDialog()
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", "", HilfsText)
        ' Clearing "NeueEinheit" right after reading it keeps a later call from picking up this
        ' call's choice.
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", "")
        UnitBestimmenIndex(HilfsText, EinheitNeu)
        If EinheitNeu <> EinheitAlt Then
            ret = -1
            ' The Mid statement overwrites the two unit characters in place. Format "00" pads the
            ' number, so unit 5 becomes "05" and the descriptor length stays the same. Efelder1 is
            ' ByRef, so the caller's descriptor, which EingabeKontrolle later reads at the same
            ' position, is updated.
            Mid(Efelder1, 28, 2) = Format(EinheitNeu, "00")
            UnitLabelBelegen(C, _
                      Utility_Sprache, _
                      Gruppe, _
                      EinheitNeu)
        End If
        ' Forms shown with ShowDialog are not disposed when they close, so the dialog is disposed
        ' here once its result has been read.
        Dialog.Dispose()
        EinheitAusFormWaehlen = ret
    End Function
End Module
