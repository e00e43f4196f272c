' Fills bau.form27_HubblockInMM_Min and bau.form27_HubblockInMM_Max by running the shared
' calculation P0100_SDBerechnen.SDBerechnen twice with solltyp 4. The first pass uses the inputs
' from Label1_6 and Label1_12, and the second uses those from Label1_8 and Label1_13. In each pass
' the label values are written into bau.form27_qmerfblock and bau.form27_qverfblock only long
' enough for AlleWerteAufbereiten to prepare the pressure, viscosity and Sigma locals. The globals
' are then restored before SDBerechnen is called. The second pass runs only if the first one
' returns something other than 1, and bau.form27_Hubblock30ProzentinMM is derived from the maximum
' only when iregelwerk is 4, 5 or 7. A trace file records the run and is deleted at the end unless
' Utility_DebugLog is nonzero.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class sdinhubblock

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' woher is read only when it is copied into SD_Info(0) before each SDBerechnen call.
    ''' Utility_ErrPos is set at checkpoints 00 to 06 while the method runs. The Finally block
    ''' always leaves it at 99.
    ''' </summary>
    Private Sub SDIN_Berechnen3MinMaxHub(ByVal woher As String)
        '***************************************************************************************************************************************
        Utility.Utility_ErrPos = "00:SDIN_Berechnen3MinMaxHub"
        '***************************************************************************************************************************************
        'Hblockmin-bei-norm
        'Hblockmax-bei-norm
        '***************************************************************************************************************************************
        Dim myCursor As System.Windows.Forms.Cursor
        ' Reset to 0 before each SDBerechnen call and passed next to solltyp, so both passes start
        ' from the same counter value.
        Dim HubIterationsZaehler As Integer
        ' Goes into the first SDBerechnen call as 0.0. Its value after that call is written to the
        ' trace and, if erg0 is not 1, stored as bau.form27_HubblockInMM_Min.
        Dim Hblockmin As Single
        ' Counterpart of Hblockmin for the second pass. It is set to 0.0 just before that call and
        ' stored as the maximum only if both passes succeed.
        Dim Hblockmax As Single
        '***************************************************************************************
        Dim vf_Ziffer1_Zaehler As Integer                       'Zaehlervariable ueber die Unterfunktionen
        '***********************************************************************************************************************************************
        Dim i_visko As Integer
        Dim k_visco As Single                                       'k-Viskositaetszahl
        Dim f_visco As Single                                       'f-Viskositaetszahl
        '***********************************************************************************************************************************************
        Dim ireportchoice As Integer
        '***************************************************************************************
        Dim solltyp As Integer
        ' Return value of SDBerechnen. Only the value 1 is treated as failure, and any other value
        ' lets the method continue.
        Dim erg0 As Integer
        '***************************************************************************************

        Dim myStream1 As System.Diagnostics.TextWriterTraceListener = Nothing
        ' Keeps the trace file path outside the Try so the Finally block can still delete the file
        ' by this name.
        Dim sLogName1 As String = ""

        ' The trace setup is best effort. If the file cannot be created the exception is
        ' swallowed, myStream1 stays Nothing and the calculation runs without a log.
        Try
            '****************
            sLogName1 = Global_SD_Berechnen3MinMaxHub
            ' File.CreateText creates the file or overwrites an existing one, so each call starts
            ' with a fresh log at the same path.
            myStream1 = New System.Diagnostics.TextWriterTraceListener(File.CreateText(sLogName1))
            ' While this listener is registered, it receives Debug output written anywhere in the
            ' process, not only the lines sent through UTILITYDebugAusgabe.
            Debug.Listeners.Add(myStream1) 'doppeldrucken auf die debugconsole
        Catch ex As Exception
        End Try

        ' The cursor is saved before the Try so the Finally block can always put it back, even
        ' when the calculation throws.
        myCursor = System.Windows.Forms.Cursor.Current
        ' This Try has no Catch. Exceptions from the calculation still reach the caller, but only
        ' after the Finally block has closed the log and restored the cursor.
        Try
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        '*************************************************************************
        'Den Qmin-Wert bei den unteren Prfbaubedingungen bestimmen
        '*************************************************************************
        '*****************************
        'Variable Initialisierungen
        '*****************************
        bau.form27_HubblockInMM_Min = MDEF
        ' Together with the line above, every result starts at MDEF. A pass that fails or never
        ' runs therefore leaves the marker instead of a value from an earlier call.
        bau.form27_HubblockInMM_Max = MDEF
        ' This field is assigned a real value only at the very end. It keeps MDEF unless both
        ' passes succeed and iregelwerk is 4, 5 or 7.
        bau.form27_Hubblock30ProzentinMM = MDEF

        '*****************************************************
        'vorsorglich die energetischen Input-Werte aufheben
        '*****************************************************
        Utility.Utility_ErrPos = "01:SDIN_Berechnen3MinMaxHub"
        '******************************************************************
        '**** die energetischen Eingaben für die Rechnung vorhalten   ****
        '******************************************************************
        Dim Sav_bau_form27_qmerfblock As Single
        ' The current globals are saved because the next two WertAuslesen calls take them as their
        ' target argument.
        Dim Sav_bau_form27_qverfblock As Single
        Sav_bau_form27_qmerfblock = bau.form27_qmerfblock
        Sav_bau_form27_qverfblock = bau.form27_qverfblock
        ' The saved copies are written back right after AlleWerteAufbereiten, so the label values
        ' are in effect only for that one preparation call. Label1_6 and Label1_12 supply the
        ' minimum-pass inputs.
        WertAuslesen(Label1_6, bau.form27_qmerfblock)
        WertAuslesen(Label1_12, bau.form27_qverfblock)
        ' These locals go first to AlleWerteAufbereiten and then to SDBerechnen, once per pass.
        ' Between the passes they are prepared again from the other labels rather than reset to
        ' MDEF.
        Dim elz18_qsollmax As Single
        Dim elz11_p5bara As Single
        Dim elz12_qsollmin As Single
        Dim q13_p6bara As Single
        Dim m8_qsoll As Single
        Dim elz02_p3bara As Single
        Dim elz03_p4bara As Single
        ' The visko, Reynolds, achsenabschnitt, steigung and Sigma arguments appear in the same
        ' relative order in both AlleWerteAufbereiten and SDBerechnen. The arguments are
        ' positional, so any change to one list must keep the other list in step.
        Dim elz71_visko_1 As Single
        Dim elz72_visko_2 As Single
        Dim elz73_visko_3 As Single
        Dim elz74_visko_4 As Single
        Dim elz75_visko_5 As Single
        Dim elz76_visko_6 As Single
        Dim elz84_re1 As Single
        Dim elz85_re2 As Single
        Dim elz81_reynolts As Single
        '***************************************************************************
        Dim elz79_achsenabschnitt As Single
        Dim elz78_steigung As Single
        '***************************************************************************
        Dim elz49_Sigma2c As Single
        Dim elz43_Sigma1 As Single
        Dim elz61_Sigma1quadrat As Single
        Dim elz62_Sigma1kubik As Single
        Dim elz63_Sigma1Ableit As Single
        Dim elz64_Sigma1Ableitquadrat As Single
        Dim elz65_Sigma1Ableitkubik As Single
        '***************************************************************************
        Dim elz48_Sigma1c As Single
        Dim elz44_Sigma2 As Single
        Dim elz56_Sigma2quadrat As Single
        Dim elz57_Sigma2kubik As Single
        Dim elz58_Sigma2Ableit As Single
        Dim elz59_Sigma2Ableitquadrat As Single
        Dim elz60_Sigma2Ableitkubik As Single
        '***************************************************************************
        Dim elz27_q2max_m3h As Single
        Dim elz34_MWerg As Single
        Dim p1ueberbara As Single
        Dim p2ueberbara As Single
        '***************************************************************************
        Dim p1bar As Single
        ' p1bar through p5bara come last in the AlleWerteAufbereiten argument list. In SDBerechnen
        ' they come before the elz values, next to Hblockmin and bau.form2_u_visco, so the order
        ' differs between the two calls.
        Dim p2bar As Single
        Dim rzkl As Single
        Dim p3bar As Single
        Dim p4bar As Single
        Dim p5bara As Single
        '***********************************************************************************************************************************************
        AlleWerteAufbereiten("SDIN_Berechnen3MinMaxHub",
                             elz18_qsollmax, elz11_p5bara, elz12_qsollmin, q13_p6bara, m8_qsoll,
                             elz02_p3bara, elz03_p4bara,
                             elz71_visko_1, elz72_visko_2, elz73_visko_3, elz74_visko_4, elz75_visko_5, elz76_visko_6, elz84_re1, elz85_re2, elz81_reynolts,
                             elz79_achsenabschnitt, elz78_steigung,
                             elz49_Sigma2c, elz43_Sigma1, elz61_Sigma1quadrat, elz62_Sigma1kubik, elz63_Sigma1Ableit, elz64_Sigma1Ableitquadrat, elz65_Sigma1Ableitkubik,
                             elz48_Sigma1c, elz44_Sigma2, elz56_Sigma2quadrat, elz57_Sigma2kubik, elz58_Sigma2Ableit, elz59_Sigma2Ableitquadrat, elz60_Sigma2Ableitkubik,
                             elz27_q2max_m3h, elz34_MWerg, p1ueberbara, p2ueberbara,
                             p1bar, p2bar, rzkl, p3bar, p4bar, p5bara)
        '***************************************************************************************************************************************
        'den Eingabewert wieder zurück in die Globalvariablen
        '***************************************************************************************************************************************
        bau.form27_qmerfblock = Sav_bau_form27_qmerfblock
        ' After this restore, SDBerechnen and the rest of the program see the original globals
        ' again. Only the prepared locals still reflect the label values.
        bau.form27_qverfblock = Sav_bau_form27_qverfblock
        '***************************************************************************************************************************************
        'benötigte Parameter für den Unterfunktionsaufruf
        '***************************************************************************************************************************************
        solltyp = 4 : HubIterationsZaehler = 0 : Hblockmin = 0.0 : vf_Ziffer1_Zaehler = -1
        '***************************************************************************************************************************************
        UTILITYDebugAusgabe(myStream1,                               "*********************************************", 0, 0, 0)
        ' solltyp 4 is the mode that the trace text describes as determining the Hubblock value in
        ' mm. vf_Ziffer1_Zaehler starts at -1 and HubIterationsZaehler at 0 for each pass.
        UTILITYDebugAusgabe(myStream1,                               "Form19.SDIN_Berechnen3MinMaxHub",              0, 0, 0)
        UTILITYDebugAusgabe(myStream1,                               "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        UTILITYDebugAusgabe(myStream1,                               "was = 4 = hubblockierung minimal mm ermitteln", 0, 0, 0)
        UTILITYDebugAusgabe(myStream1,                               "*********************************************", 0, 0, 0)
        Utility.Utility_ErrPos = "02:SDIN_Berechnen3MinMaxHub"
        ' SD_Info is shared state passed to SDBerechnen. Slot 0 names the caller, and slot 1 holds
        ' the current checkpoint and a description of the pass; slot 1 is also written to
        ' Utility_myWriter_SDIN.
        SD_Info(0) = woher : SD_Info(1) = Utility_ErrPos & " | Form19.SDIN_Berechnen3MinMaxHub | Normbedingungen fuer Typenschild bestimmen | was = 4 = hubblockierung minimal mm ermitteln"
        UTILITYDebugAusgabe(Utility_myWriter_SDIN, SD_Info(1), 1, 1, 0)
        ' Every output slot handed to SDBerechnen starts at MDEF. A slot the calculation does not
        ' write therefore still carries the marker afterwards.
        Dim v57SvKr As Single = MDEF
        Dim v10diametergleich As Single = MDEF
        Dim v10egleichermitt As Single = MDEF
        Dim v10adgleichkorrig As Single = MDEF
        Dim v11_diffaktor As Single = MDEF
        Dim v11_qmax As Single = MDEF                       'Huboptimaler Qmax-Wert bei der Maximalrechnung
        Dim v11_Hub As Single = MDEF                        'Huboptimaler Hub
        Dim phi1beiHub As Single = MDEF
        Dim phi2beiHub As Single = MDEF
        Dim xKrqDN25 As Single = MDEF
        Dim xKrqDN50 As Single = MDEF
        Dim xKrqDN80 As Single = MDEF
        Dim xKrqDN100 As Single = MDEF
        Dim xKrqDN150 As Single = MDEF
        Dim xKrqDN200 As Single = MDEF
        Dim Hub_dn25 As Single = MDEF
        Dim Hub_dn50 As Single = MDEF
        Dim Hub_dn80 As Single = MDEF
        Dim Hub_dn100 As Single = MDEF
        Dim Hub_dn150 As Single = MDEF
        Dim Hub_dn200 As Single = MDEF
        Dim v11_phi1 As Single = MDEF
        Dim v11_phi2 As Single = MDEF
        Dim v14_dpe_max_bar As Single = MDEF
        Dim v14_hub_dpemax_mm As Single = MDEF
        Dim v14qmax_m3h_hub_5 As Single = MDEF
        Dim v14qmax_m3h_hub_6 As Single = MDEF
        Dim v14qmax_m3h_hub_7 As Single = MDEF
        Dim v14qmax_m3h_hub_8 As Single = MDEF
        Dim v14qmax_m3h_hub_9 As Single = MDEF
        Dim v14qmax_m3h_hub_10 As Single = MDEF
        Dim v14qmax_m3h_hub_11 As Single = MDEF
        Dim v14qmax_m3h_hub_12 As Single = MDEF
        Dim v14qmax_m3h_hub_13 As Single = MDEF
        Dim v14qmax_m3h_hub_14 As Single = MDEF
        Dim v14qmax_m3h_hub_15 As Single = MDEF
        Dim v14qmax_m3h_hub_16 As Single = MDEF
        Dim v14qmax_m3h_hub_17 As Single = MDEF
        Dim v14qmax_m3h_hub_18 As Single = MDEF
        Dim v14qmax_m3h_hub_19 As Single = MDEF
        Dim v14qmax_m3h_hub_20 As Single = MDEF
        Dim v14qmax_m3h_hub_21 As Single = MDEF
        Dim v14qmax_m3h_hub_22 As Single = MDEF
        Dim v14qmax_m3h_hub_23 As Single = MDEF
        Dim v14qmax_m3h_hub_24 As Single = MDEF
        Dim v14qmax_m3h_hub_25 As Single = MDEF
        Dim v14qmax_m3h_hub_26 As Single = MDEF
        Dim v14qmax_m3h_gemittelt_1_3Hub As Single = MDEF
        Dim v14qmax90Prozent As Single = MDEF
        Dim vorgabeHub0 As Single = MDEF
        Dim vorgabeHub1 As Single = MDEF
        Dim vorgabeHub2 As Single = MDEF
        Dim vorgabeHub3 As Single = MDEF
        Dim vorgabeHub4 As Single = MDEF
        Dim vorgabeHub5 As Single = MDEF
        Dim vorgabeHub6 As Single = MDEF
        Dim vorgabeHub7 As Single = MDEF
        Dim vorgabeHub8 As Single = MDEF
        Dim Hub_5_mmDN8 As Single = MDEF
        Dim Hub_3_mmDN10 As Single = MDEF
        Dim Hub_4_45_mmDN15 As Single = MDEF
        Dim Hub_6_5_mmDN25 As Single = MDEF
        Dim Hub_9_5_mmDN40 As Single = MDEF
        Dim Hub_11_mmDN50 As Single = MDEF
        Dim Hub_17_5_mmDN65 As Single = MDEF
        Dim Hub_20_mmDN80 As Single = MDEF
        Dim Hub_26_mmDN100 As Single = MDEF
        Dim Hub_38_mmDn150 As Single = MDEF
        Dim sdErgebnis01 As Single = MDEF
        Dim sdErgebnis02 As Single = MDEF
        Dim sdErgebnis03 As Single = MDEF
        Dim sdErgebnis04 As Single = MDEF
        Dim sdErgebnis05 As Single = MDEF
        Dim sdErgebnis06 As Single = MDEF
        Dim sdErgebnis07 As Single = MDEF
        Dim sdErgebnis08 As Single = MDEF
        Dim sdErgebnis09 As Single = MDEF
        Dim sdErgebnis10 As Single = MDEF
        Dim sdErgebnis11 As Single = MDEF
        Dim typMsg As String = ""
        Dim meldeText As String = ""
        Dim meldeHMaxerreicht As Integer = 0
        Dim Hub_100Prozent As Single = MDEF
        Dim Qhalbe_m3h As Single = MDEF
        ' Of all the arguments, this method reads back only the return value and Hblockmin. The
        ' remaining results stay in locals and are overwritten with MDEF before the second pass.
        erg0 = P0100_SDBerechnen.SDBerechnen(myStream1, SD_Info, solltyp, HubIterationsZaehler,
                                                     bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert,
                                                     bau.form2_schallnorm, bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3,
                                                     bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, vf_Ziffer1_Zaehler,
                                                     p1bar, p2bar, Hblockmin, bau.form2_u_visco, rzkl, p3bar, p4bar, p5bara,
                                                     elz18_qsollmax, elz11_p5bara, elz12_qsollmin, q13_p6bara, m8_qsoll,
                                                     elz02_p3bara, elz03_p4bara,
                                                     elz71_visko_1, elz72_visko_2, elz73_visko_3, elz74_visko_4, elz75_visko_5, elz76_visko_6, elz84_re1, elz85_re2, elz81_reynolts,
                                                     elz79_achsenabschnitt, elz78_steigung,
                                                     elz49_Sigma2c, elz43_Sigma1, elz61_Sigma1quadrat, elz62_Sigma1kubik, elz63_Sigma1Ableit, elz64_Sigma1Ableitquadrat, elz65_Sigma1Ableitkubik,
                                                     elz48_Sigma1c, elz44_Sigma2, elz56_Sigma2quadrat, elz57_Sigma2kubik, elz58_Sigma2Ableit, elz59_Sigma2Ableitquadrat, elz60_Sigma2Ableitkubik,
                                                     elz27_q2max_m3h, elz34_MWerg, p1ueberbara, p2ueberbara,
                                                     bau.form28_bmethode, bau.form28_bmethodewas,
                                                     bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld,
                                                     i_visko, ireportchoice, k_visco, f_visco,
                                                     v57SvKr, v10diametergleich, v10egleichermitt, v10adgleichkorrig, v11_diffaktor, v11_qmax, v11_Hub, phi1beiHub, phi2beiHub,
                                                     xKrqDN25, xKrqDN50, xKrqDN80, xKrqDN100, xKrqDN150, xKrqDN200,
                                                     Hub_dn25, Hub_dn50, Hub_dn80, Hub_dn100, Hub_dn150, Hub_dn200,
                                                     v11_phi1, v11_phi2, v14_dpe_max_bar, v14_hub_dpemax_mm,
                                                     v14qmax_m3h_hub_5, v14qmax_m3h_hub_6, v14qmax_m3h_hub_7, v14qmax_m3h_hub_8, v14qmax_m3h_hub_9, v14qmax_m3h_hub_10, v14qmax_m3h_hub_11, v14qmax_m3h_hub_12, v14qmax_m3h_hub_13, v14qmax_m3h_hub_14, v14qmax_m3h_hub_15, v14qmax_m3h_hub_16, v14qmax_m3h_hub_17, v14qmax_m3h_hub_18, v14qmax_m3h_hub_19, v14qmax_m3h_hub_20, v14qmax_m3h_hub_21, v14qmax_m3h_hub_22, v14qmax_m3h_hub_23, v14qmax_m3h_hub_24, v14qmax_m3h_hub_25, v14qmax_m3h_hub_26,
                                                     v14qmax_m3h_gemittelt_1_3Hub, v14qmax90Prozent,
                                                     vorgabeHub0, vorgabeHub1, vorgabeHub2, vorgabeHub3, vorgabeHub4, vorgabeHub5, vorgabeHub6, vorgabeHub7, vorgabeHub8, Hub_5_mmDN8,
                                                     Hub_3_mmDN10, Hub_4_45_mmDN15, Hub_6_5_mmDN25, Hub_9_5_mmDN40, Hub_11_mmDN50, Hub_17_5_mmDN65, Hub_20_mmDN80, Hub_26_mmDN100, Hub_38_mmDn150,
                                                     sdErgebnis01, sdErgebnis02, sdErgebnis03, sdErgebnis04, sdErgebnis05, sdErgebnis06, sdErgebnis07, sdErgebnis08, sdErgebnis09, sdErgebnis10, sdErgebnis11,
                                                     typMsg, meldeText, meldeHMaxerreicht,
                                                     Hub_100Prozent, Qhalbe_m3h)
        '***************************************************************************************************************************************
        UTILITYDebugAusgabe(myStream1, "#####", 0, 0, 0)
        ' Logged before the success check, so the trace also shows the value left by a failed
        ' pass, even though that value is not stored.
        UTILITYDebugAusgabe(myStream1, "bau.form27_HubblockInMM_Min : " & Hblockmin & " mm", 0, 0, 0)
        UTILITYDebugAusgabe(myStream1, "#####", 0, 0, 0)
        ' On failure nothing is stored and the maximum pass is skipped.
        ' bau.form27_Hubblock30ProzentinMM keeps the 3.0E+33F marker set at the start.
        If erg0 = 1 Then
            ' The message goes only to the trace file, which is deleted when Utility_DebugLog is
            ' 0. To the rest of the program the failure shows only as MDEF in the bau results.
            UTILITYDebugAusgabe(myStream1, "SDIN_Berechnen3MinMaxHub = ES IST EIN FEHLER AUFGETRETEN", 0, 0, 0)
        Else
            '*************************************************************************
            'Den Qmax-Wert bei den unteren Prfbaubedingungen bestimmen
            '*************************************************************************
            '*****************************
            'Variable Initialisierungen
            '*****************************
            Utility.Utility_ErrPos = "03:SDIN_Berechnen3MinMaxHub"
            '***************************************************************************************************************************************
            'den Eingangsparameter festhalten
            '***************************************************************************************************************************************
            bau.form27_HubblockInMM_Min = Hblockmin
            '*****************************************************
            'vorsorglich die energetischen Input-Werte aufheben
            '*****************************************************
            Utility.Utility_ErrPos = "04:SDIN_Berechnen3MinMaxHub"
            '******************************************************************
            '**** die energetischen Eingaben für die Rechnung vorhalten   ****
            '******************************************************************
            Sav_bau_form27_qmerfblock = bau.form27_qmerfblock
            ' The second pass repeats the save, read, prepare and restore sequence of the first
            ' pass. Only the labels that supply the two energy inputs are different.
            Sav_bau_form27_qverfblock = bau.form27_qverfblock
            ' Label1_8 and Label1_13 provide the maximum-pass inputs, which are written into the
            ' same two globals that Label1_6 and Label1_12 filled before.
            WertAuslesen(Label1_8, bau.form27_qmerfblock)
            WertAuslesen(Label1_13, bau.form27_qverfblock)
            '***********************************************************************************************************************************************
            AlleWerteAufbereiten("SDIN_Berechnen3MinMaxHub",
                                 elz18_qsollmax, elz11_p5bara, elz12_qsollmin, q13_p6bara, m8_qsoll,
                                 elz02_p3bara, elz03_p4bara,
                                 elz71_visko_1, elz72_visko_2, elz73_visko_3, elz74_visko_4, elz75_visko_5, elz76_visko_6, elz84_re1, elz85_re2, elz81_reynolts,
                                 elz79_achsenabschnitt, elz78_steigung,
                                 elz49_Sigma2c, elz43_Sigma1, elz61_Sigma1quadrat, elz62_Sigma1kubik, elz63_Sigma1Ableit, elz64_Sigma1Ableitquadrat, elz65_Sigma1Ableitkubik,
                                 elz48_Sigma1c, elz44_Sigma2, elz56_Sigma2quadrat, elz57_Sigma2kubik, elz58_Sigma2Ableit, elz59_Sigma2Ableitquadrat, elz60_Sigma2Ableitkubik,
                                 elz27_q2max_m3h, elz34_MWerg, p1ueberbara, p2ueberbara,
                                 p1bar, p2bar, rzkl, p3bar, p4bar, p5bara)
            '***************************************************************************************************************************************
            'den Eingabewert wieder zurück in die Globalvariablen
            '***************************************************************************************************************************************
            bau.form27_qmerfblock = Sav_bau_form27_qmerfblock
            ' Restores the globals again so the second SDBerechnen call sees them as they were
            ' before this method changed them.
            bau.form27_qverfblock = Sav_bau_form27_qverfblock
            '***************************************************************************************************************************************
            'benötigte Parameter für den Unterfunktionsaufruf
            '***************************************************************************************************************************************
            solltyp = 4 : HubIterationsZaehler = 0 : Hblockmax = 0.0 : vf_Ziffer1_Zaehler = -1
            '***************************************************************************************************************************************
            UTILITYDebugAusgabe(myStream1,                               "*********************************************", 0, 0, 0)
            ' Hblockmax enters this pass as 0.0, with the counters reset exactly as for the first
            ' pass. The two calls differ only in the prepared inputs and the variable that
            ' receives the result.
            UTILITYDebugAusgabe(myStream1,                               "Form19.SDIN_Berechnen3MinMaxHub",              0, 0, 0)
            UTILITYDebugAusgabe(myStream1,                               "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
            UTILITYDebugAusgabe(myStream1,                               "was = 4 = hubblockierung maximal mm ermitteln", 0, 0, 0)
            UTILITYDebugAusgabe(myStream1,                               "*********************************************", 0, 0, 0)
            Utility.Utility_ErrPos = "05:SDIN_Berechnen3MinMaxHub"
            ' Checkpoint 05 replaces the SD_Info entries from the first pass, so SDBerechnen and
            ' Utility_myWriter_SDIN see the maximum-pass description.
            SD_Info(0) = woher : SD_Info(1) = Utility_ErrPos & " | Form19.SDIN_Berechnen3MinMaxHub | Normbedingungen fuer Typenschild bestimmen | was = 4 = hubblockierung maximal mm ermitteln"
            UTILITYDebugAusgabe(Utility_myWriter_SDIN, SD_Info(1), 1, 1, 0)
            ' Every output slot is set back to MDEF so the second SDBerechnen call gets the same
            ' starting values as the first, whatever the first call left in them.
            v57SvKr = MDEF : v10diametergleich = MDEF : v10egleichermitt = MDEF : v10adgleichkorrig = MDEF
            v11_diffaktor = MDEF : v11_qmax = MDEF : v11_Hub = MDEF : phi1beiHub = MDEF : phi2beiHub = MDEF
            xKrqDN25 = MDEF : xKrqDN50 = MDEF : xKrqDN80 = MDEF : xKrqDN100 = MDEF : xKrqDN150 = MDEF : xKrqDN200 = MDEF
            Hub_dn25 = MDEF : Hub_dn50 = MDEF : Hub_dn80 = MDEF : Hub_dn100 = MDEF : Hub_dn150 = MDEF : Hub_dn200 = MDEF
            v11_phi1 = MDEF : v11_phi2 = MDEF : v14_dpe_max_bar = MDEF : v14_hub_dpemax_mm = MDEF
            v14qmax_m3h_hub_5 = MDEF : v14qmax_m3h_hub_6 = MDEF : v14qmax_m3h_hub_7 = MDEF : v14qmax_m3h_hub_8 = MDEF
            v14qmax_m3h_hub_9 = MDEF : v14qmax_m3h_hub_10 = MDEF : v14qmax_m3h_hub_11 = MDEF : v14qmax_m3h_hub_12 = MDEF
            v14qmax_m3h_hub_13 = MDEF : v14qmax_m3h_hub_14 = MDEF : v14qmax_m3h_hub_15 = MDEF : v14qmax_m3h_hub_16 = MDEF
            v14qmax_m3h_hub_17 = MDEF : v14qmax_m3h_hub_18 = MDEF : v14qmax_m3h_hub_19 = MDEF : v14qmax_m3h_hub_20 = MDEF
            v14qmax_m3h_hub_21 = MDEF : v14qmax_m3h_hub_22 = MDEF : v14qmax_m3h_hub_23 = MDEF : v14qmax_m3h_hub_24 = MDEF
            v14qmax_m3h_hub_25 = MDEF : v14qmax_m3h_hub_26 = MDEF : v14qmax_m3h_gemittelt_1_3Hub = MDEF : v14qmax90Prozent = MDEF
            vorgabeHub0 = MDEF : vorgabeHub1 = MDEF : vorgabeHub2 = MDEF : vorgabeHub3 = MDEF : vorgabeHub4 = MDEF
            vorgabeHub5 = MDEF : vorgabeHub6 = MDEF : vorgabeHub7 = MDEF : vorgabeHub8 = MDEF
            Hub_5_mmDN8 = MDEF : Hub_3_mmDN10 = MDEF : Hub_4_45_mmDN15 = MDEF : Hub_6_5_mmDN25 = MDEF : Hub_9_5_mmDN40 = MDEF
            Hub_11_mmDN50 = MDEF : Hub_17_5_mmDN65 = MDEF : Hub_20_mmDN80 = MDEF : Hub_26_mmDN100 = MDEF : Hub_38_mmDn150 = MDEF
            sdErgebnis01 = MDEF : sdErgebnis02 = MDEF : sdErgebnis03 = MDEF : sdErgebnis04 = MDEF : sdErgebnis05 = MDEF : sdErgebnis06 = MDEF
            sdErgebnis07 = MDEF : sdErgebnis08 = MDEF : sdErgebnis09 = MDEF : sdErgebnis10 = MDEF : sdErgebnis11 = MDEF
            ' The message strings and the meldeHMaxerreicht flag are cleared as well, so neither
            ' pass starts with text from the other.
            typMsg = "" : meldeText = "" : meldeHMaxerreicht = 0 : Hub_100Prozent = MDEF : Qhalbe_m3h = MDEF
            ' Same argument list as the first call except that Hblockmax takes the place of
            ' Hblockmin. A return of 1 again counts as failure.
            erg0 = P0100_SDBerechnen.SDBerechnen(myStream1, SD_Info, solltyp, HubIterationsZaehler,
                                                         bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert,
                                                         bau.form2_schallnorm, bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3,
                                                         bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, vf_Ziffer1_Zaehler,
                                                         p1bar, p2bar, Hblockmax, bau.form2_u_visco, rzkl, p3bar, p4bar, p5bara,
                                                         elz18_qsollmax, elz11_p5bara, elz12_qsollmin, q13_p6bara, m8_qsoll,
                                                         elz02_p3bara, elz03_p4bara,
                                                         elz71_visko_1, elz72_visko_2, elz73_visko_3, elz74_visko_4, elz75_visko_5, elz76_visko_6, elz84_re1, elz85_re2, elz81_reynolts,
                                                         elz79_achsenabschnitt, elz78_steigung,
                                                         elz49_Sigma2c, elz43_Sigma1, elz61_Sigma1quadrat, elz62_Sigma1kubik, elz63_Sigma1Ableit, elz64_Sigma1Ableitquadrat, elz65_Sigma1Ableitkubik,
                                                         elz48_Sigma1c, elz44_Sigma2, elz56_Sigma2quadrat, elz57_Sigma2kubik, elz58_Sigma2Ableit, elz59_Sigma2Ableitquadrat, elz60_Sigma2Ableitkubik,
                                                         elz27_q2max_m3h, elz34_MWerg, p1ueberbara, p2ueberbara,
                                                         bau.form28_bmethode, bau.form28_bmethodewas,
                                                         bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld,
                                                         i_visko, ireportchoice, k_visco, f_visco,
                                                         v57SvKr, v10diametergleich, v10egleichermitt, v10adgleichkorrig, v11_diffaktor, v11_qmax, v11_Hub, phi1beiHub, phi2beiHub,
                                                         xKrqDN25, xKrqDN50, xKrqDN80, xKrqDN100, xKrqDN150, xKrqDN200,
                                                         Hub_dn25, Hub_dn50, Hub_dn80, Hub_dn100, Hub_dn150, Hub_dn200,
                                                         v11_phi1, v11_phi2, v14_dpe_max_bar, v14_hub_dpemax_mm,
                                                         v14qmax_m3h_hub_5, v14qmax_m3h_hub_6, v14qmax_m3h_hub_7, v14qmax_m3h_hub_8, v14qmax_m3h_hub_9, v14qmax_m3h_hub_10, v14qmax_m3h_hub_11, v14qmax_m3h_hub_12, v14qmax_m3h_hub_13, v14qmax_m3h_hub_14, v14qmax_m3h_hub_15, v14qmax_m3h_hub_16, v14qmax_m3h_hub_17, v14qmax_m3h_hub_18, v14qmax_m3h_hub_19, v14qmax_m3h_hub_20, v14qmax_m3h_hub_21, v14qmax_m3h_hub_22, v14qmax_m3h_hub_23, v14qmax_m3h_hub_24, v14qmax_m3h_hub_25, v14qmax_m3h_hub_26,
                                                         v14qmax_m3h_gemittelt_1_3Hub, v14qmax90Prozent,
                                                         vorgabeHub0, vorgabeHub1, vorgabeHub2, vorgabeHub3, vorgabeHub4, vorgabeHub5, vorgabeHub6, vorgabeHub7, vorgabeHub8, Hub_5_mmDN8,
                                                         Hub_3_mmDN10, Hub_4_45_mmDN15, Hub_6_5_mmDN25, Hub_9_5_mmDN40, Hub_11_mmDN50, Hub_17_5_mmDN65, Hub_20_mmDN80, Hub_26_mmDN100, Hub_38_mmDn150,
                                                         sdErgebnis01, sdErgebnis02, sdErgebnis03, sdErgebnis04, sdErgebnis05, sdErgebnis06, sdErgebnis07, sdErgebnis08, sdErgebnis09, sdErgebnis10, sdErgebnis11,
                                                         typMsg, meldeText, meldeHMaxerreicht,
                                                         Hub_100Prozent, Qhalbe_m3h)

            '***************************************************************************************************************************************
            UTILITYDebugAusgabe(myStream1, "#####", 0, 0, 0)
            ' As in the first pass, the value is logged whether or not the call succeeded.
            UTILITYDebugAusgabe(myStream1, "bau.form27_HubblockInMM_Max : " & Hblockmax & " mm", 0, 0, 0)
            UTILITYDebugAusgabe(myStream1, "#####", 0, 0, 0)
            ' On failure the maximum keeps the 3.0E+33F marker, while the minimum stored above
            ' stays. The 30 % value keeps the marker as well.
            If erg0 = 1 Then
                UTILITYDebugAusgabe(myStream1, "SDIN_Berechnen3MinMaxHub = ES IST EIN FEHLER AUFGETRETEN", 0, 0, 0)
            Else
                '***************************************************************************************************************************************
                'den Eingangsparameter festhalten
                '***************************************************************************************************************************************
                Utility.Utility_ErrPos = "06:SDIN_Berechnen3MinMaxHub"
                ' Reached only when both passes succeeded, so a stored maximum always comes with a
                ' stored minimum from the same call.
                bau.form27_HubblockInMM_Max = Hblockmax
                ' Written explicitly so the 30 percent field holds MDEF for any iregelwerk other
                ' than 4, 5 or 7.
                bau.form27_Hubblock30ProzentinMM = MDEF
                ' Or evaluates all three comparisons. Regelwerk values other than 4, 5 or 7,
                ' including 6, leave the field at MDEF.
                If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then
                    ' Divides first and then multiplies in Single arithmetic. For example, a
                    ' maximum of 20 mm gives 20 / 100 * 30, about 6 mm, and 12.5 mm gives about
                    ' 3.75 mm.
                    bau.form27_Hubblock30ProzentinMM = bau.form27_HubblockInMM_Max / 100 * 30
                End If
            End If
        End If

        '***************************************************************************************************************************************
        Finally
        ' Checkpoint 99 marks the cleanup, which runs whether the passes succeeded, failed or
        ' threw.
        Utility.Utility_ErrPos = "99:SDIN_Berechnen3MinMaxHub"

        ' If the listener was never created, myStream1 is Nothing and Flush throws. The empty
        ' Catch absorbs that, so cleanup still reaches the cursor reset.
        Try
            myStream1.Flush()
            ' Removing the listener before closing it means later Debug output is no longer routed
            ' to this writer.
            Debug.Listeners.Remove(myStream1) 'Close text writer
            ' Closing releases the file handle, so the Kill below can delete the file.
            myStream1.Close()
        Catch ex As Exception
        End Try

        ' When Utility_DebugLog is 0 the trace file is removed after each run. Any other value
        ' keeps the file at the path in Global_SD_Berechnen3MinMaxHub until the next call
        ' overwrites it. The saved cursor is restored after this step.
        If Utility_DebugLog = 0 Then If UTILITYFindeDatei(sLogName1, "") = True Then Kill(sLogName1)

        '***************************************************************************************************************************************
        System.Windows.Forms.Cursor.Current = myCursor
        '***************************************************************************************************************************************
        End Try
    End Sub


End Class
