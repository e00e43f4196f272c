' Checks the material of each component row on the form against the design temperature and input
' pressure, and records the allowed strength, the maximum pressure and a pass or fail result. Each
' row is read from the parallel lists Temperg_1 to Temperg_6 and gets a calculation temperature
' from tempr, the preheat factor and the temperature reduction. WAPRWDaten is then called, and the
' bau.wstnr1_* fields passed to it supply the strength values. The strength rule depends on the
' material code. The result is compared with druckbis, and values are written to Temperg_9 and
' Temperg_10. For the first row only, the cylinder connection checks run through ZylinderBerech.
' Failures go back to the caller in fehler and are shown through FehlerInfoText.
Option Explicit On

Imports System.Math
Imports P0102V02.Utility
Imports P0102V02.GlobalBufferV2
Imports P0102V02.UtilityWerkstoffeIntern
Imports P0102V02.WaprUtility

Partial Public Class daten1
    Inherits System.Windows.Forms.Form


    '******************************************************************************
    '* Sub....: WSTNRDat
    '* Funktion: Werkstoffe der Bauteile pruefen
    '*           - Werkstoffdaten je Bauteil ermitteln
    '*           - eingabe- und/oder werkstofftemperatur ermitteln
    '*           - Festigkeitskennwert und zulaessigen Druck ermitteln
    '*           - Auslastung pruefen
    '* Parameter:
    '*    ByVal (IN)........:  TW, tempr
    '*    ByRef (OUT).......:  fehler
    '*    ByRef (IN/OUT)....:  -
    '* Returnwert : -
    '* Aenderung..: 09.05.06
    '******************************************************************************

    Private Sub WSTNRDat(ByVal TW As TextWriterTraceListener, _
                         ByRef fehler As Integer, _
                         ByVal tempr As Single)

        ' Any runtime error jumps to lw_err_std, which shows Utility_ErrPos and the current Wstnr,
        ' so the position markers set below tell the user which stage failed.
        On Error GoTo lw_err_std

        Utility_ErrPos = "01:WSTNRDat"

        '**** Werkstoffliste leeren ****
        Temperg_9.Items.Clear()
        ' Temperg_10 only gets an entry for rows that pass the utilisation check. Temperg_9 gets
        ' nothing for rows rejected at the product form check. Neither list's index therefore has
        ' to match the input lists' index.
        Temperg_10.Items.Clear()

        '**** Defaultwert ****
        fehler = 0

        Dim i As Integer

        Dim wstneingabe As String
        Dim wstnmaterial1 As String

        Dim code1 As String

        Dim edruck As Single
        Dim sm As Single
        Dim TU As Single
        Dim [TO] As Single
        Dim TK As Single

        Dim vgwerkstoff As String
        Dim spezbz As String
        Dim mm As String

        Dim ZAG As Single
        Dim ZBG As Single
        Dim ZCG As Single
        Dim APDRUCK As Single

        Dim rwert As Single
        Dim psm As Single
        Dim maxdruck As Single
        Dim auslastung As Single

        Dim Wstnr As String
        Dim Wstnr1 As String
        Dim Spezbz1 As String
        Dim irech As Integer
        Dim zylfehler As Integer
        Dim vgwstr As Single
        Dim MitVgwst As Integer
        Dim MitSpezbz As Integer

        ' Each placeholder is a 10-character field made of the sentinel 3E+33 and five spaces.
        ' They pad the error rows added to Temperg_15 and Temperg_16 so those rows keep the same
        ' column layout as a calculated row.
        Dim EZAG As String = "3E+33     "
        Dim DEZYL1 As String = "3E+33     "
        Dim DEZYL2 As String = "3E+33     "
        Dim DRZYL As String = "3E+33     "

        ' Rows are numbered from 1 while list indices start at 0, hence i - 1. Every input list
        ' must hold at least bauteilanz items, or Items.Item throws and the handler runs. fehler
        ' is overwritten by each failing row, so after the loop it holds the code of the last
        ' failure seen.
        For i = 1 To bauteilanz

            Utility_ErrPos = "02:WSTNRDat"
            Wstnr = Temperg_1.Items.Item(i - 1).ToString      '21.08.14
            ' Val reads only the leading numeric part with a point as decimal separator and
            ' returns 0 for empty or non-numeric text, so a blank entry becomes 0 instead of
            ' raising an error.
            Dim Vgwst As Single = CSng(Val(Temperg_2.Items.Item(i - 1).ToString))   '21.08.14
            Dim Werkstoffcode As String = Temperg_3.Items.Item(i - 1).ToString      '21.08.14
            ' When bau.form2_100000std is -1 (True), the code is forced to "ET". That is neither
            ' "SS" nor "DS", so the strength then comes from the general branch further down.
            If bau.form2_100000std = -1 Then
                Werkstoffcode = "ET"
            End If

            Dim Faktor_normales_Anlaufen As String = Temperg_4.Items.Item(i - 1).ToString  '21.08.14
            Dim Temperaturverringerung As String = Temperg_5.Items.Item(i - 1).ToString     '21.08.14

            '**** Wstnr_intern und Spezbz aufbereiten bzw. ermitteln ****
            Utility_ErrPos = "03:WSTNRDat"
            ' Both values are reset before each row so that text from the previous component
            ' cannot carry over if the called routines leave them untouched.
            wstneingabe = ""
            wstnmaterial1 = ""
            Call P0102V02AufbereitenWstnrSpezbz(armaturenserie, Wstnr, wstneingabe, Wstnr1, Spezbz1, vgwerkstoff, mm, Werkstoffcode, _
                                                MitVgwst, MitSpezbz, spezbz, vgwstr)

            '**** Werkstoffdatei ermitteln (+Mehrfachnummerierung) ****
            Call LeseWerkstoffdateiname(wstneingabe, wstnmaterial1)
            ' vgwerkstoff is used here only for the info line, with MDIALOG(2, 154) as the text
            ' when it is blank. Further down it is reused as scratch space for the normalised
            ' spezbz.
            vgwerkstoff = wstneingabe
            If Trim(vgwerkstoff) = "" Then vgwerkstoff = MDIALOG(2, 154)
            Call FehlerInfoText(2, "INFO.BMP", MDIALOG(2, 151), Wstnr & " (" & vgwerkstoff & ")", "", 0, "", "")

            '**** Vorwaermfaktor auswerten ****
            Utility_ErrPos = "04:WSTNRDat"
            ' "**" means no entry and keeps the factor at 1. Otherwise the entry is a percentage,
            ' so "80" gives ZAG = 0.8.
            ZAG = 1
            If Faktor_normales_Anlaufen <> "**" Then
                ZAG = CType(Val(Faktor_normales_Anlaufen) / 100, Single)
            End If

            '**** Temperaturverringerung auswerten ****
            ZBG = 0
            ' "**" means no reduction and keeps ZBG at 0. Any other entry is taken as degrees to
            ' subtract, and non-numeric text counts as 0.
            If Temperaturverringerung <> "**" Then
                ZBG = CType(Val(Temperaturverringerung), Single)
            End If

            '**** Werkstoff relevante Temperaturen ermitteln ****
            Utility_ErrPos = "05:WSTNRDat"
            ' Both temperatures have a floor of 20. Example: tempr 300, factor "80" and reduction
            ' "50" give TU = 240 and TO = 250. Example: tempr 15 gives TU = 12, which is raised to
            ' 20.
            TU = tempr * ZAG
            If TU < 20.0 Then TU = 20.0

            [TO] = tempr - ZBG
            If [TO] < 20.0 Then [TO] = 20.0

            ' TK takes the lower of the two temperatures, 240 in the example above. TK is the
            ' temperature passed to WAPRWDaten, so it is never below 20.
            If TU < [TO] Then
                TK = TU
            Else
                TK = [TO]
            End If

            '**** Test ****
            Utility_ErrPos = "06:WSTNRDat"
            ' These trace lines only record the inputs of the material lookup. They change no
            ' state and can be removed without affecting the result.
            Call UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
            Call UTILITYDebugAusgabe(TW, "tempr               [GrdC      ]: " & UTILITYMyFormat(tempr, 40) & " |Eingabe", 2, 0, 0)
            Call UTILITYDebugAusgabe(TW, "Wstnr                           : " & UTILITYMyFormat(Wstnr, 40) & " |Eingabe", 2, 0, 0)
            Call UTILITYDebugAusgabe(TW, "Spezbz                          : " & UTILITYMyFormat(Spezbz1, 40) & " |Uebergabe an WAPRDaten", 2, 0, 0)
            Call UTILITYDebugAusgabe(TW, "WstnrKomplett                   : " & UTILITYMyFormat(wstneingabe, 40) & " |Uebergabe an WAPRDaten", 2, 0, 0)
            Call UTILITYDebugAusgabe(TW, "WstnrDatei                      : " & UTILITYMyFormat(wstnmaterial1, 40) & " |Uebergabe an WAPRDaten", 2, 0, 0)
            Call UTILITYDebugAusgabe(TW, "trech               [GrdC      ]: " & UTILITYMyFormat(TK, 40) & " |Uebergabe an WAPRDaten", 2, 0, 0)
            Call UTILITYDebugAusgabe(TW, "vgwstr              [mm        ]: " & UTILITYMyFormat(Vgwst, 40) & " |Uebergabe an WAPRDaten", 2, 0, 0)
            Call UTILITYDebugAusgabe(TW, "MitVgwst            [          ]: " & UTILITYMyFormat(MitVgwst, 40) & " |Uebergabe an WAPRDaten", 2, 0, 0)
            Call UTILITYDebugAusgabe(TW, "MitSpezbz           [          ]: " & UTILITYMyFormat(MitSpezbz, 40) & " |Uebergabe an WAPRDaten", 2, 0, 0)
            ' wstneingabe and Spezbz1 are cut or padded to exactly 40 characters by appending 40
            ' spaces and taking the first 40. The leading "" & turns a Nothing string into empty
            ' text. A positive irech means failure. Otherwise the code below reads its strength
            ' values from the bau.wstnr1_* fields given here.
            irech = WAPRWDaten(spezbz, 0, _
                               Mid("" & wstneingabe & Space(40), 1, 40), _
                               wstnmaterial1, _
                               Mid("" & Spezbz1 & Space(40), 1, 40), _
                               MitSpezbz, TK, Vgwst, MitVgwst, _
                                bau.wstnr1_zmat, bau.wstnr1_zmpt, bau.wstnr1_zmpt20, bau.wstnr1_dinkb, bau.wstnr1_wqull, bau.wstnr1_asmev, _
                                bau.wstnr1_weart, _
                                bau.wstnr1_awdrp, bau.wstnr1_awdrm, bau.wstnr1_rp2at, bau.wstnr1_rp2rt, bau.wstnr1_rp1at, bau.wstnr1_rp1rt, _
                                bau.wstnr1_rmat, bau.wstnr1_rmrt, bau.wstnr1_rpzt, bau.wstnr1_rpeht, bau.wstnr1_rmzt, bau.wstnr1_rmeht, bau.wstnr1_rmzht, _
                                bau.wstnr1_sp2at, bau.wstnr1_sp2rt, bau.wstnr1_sp1at, bau.wstnr1_sp1rt, bau.wstnr1_smat, bau.wstnr1_smrt, _
                                bau.wstnr1_spzt, bau.wstnr1_speht, bau.wstnr1_smzt, bau.wstnr1_smeht, bau.wstnr1_smzht, _
                                bau.wstnr1_sp2pt, bau.wstnr1_sp1pt, bau.wstnr1_emoat, bau.wstnr1_emort, bau.wstnr1_waedd, bau.wstnr1_waedm, bau.wstnr1_waelf, bau.wstnr1_temlf)
            Utility_ErrPos = "07:WSTNRDat"
            Call UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
            ' irech values 1 to 5 each select a message, and 1 and 5 show the same text. Any other
            ' positive value shows no message but still sets fehler and stores the sentinel.
            If irech > 0 Then

                '**** Test ****
                Call UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
                If irech = 1 Then
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 152) & WDIALOG(0, 13), 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                End If
                If irech = 2 Then
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 152) & WDIALOG(0, 17), 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                End If
                If irech = 3 Then
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 152) & SDIALOG(0, 23), 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                End If
                If irech = 4 Then
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 152) & WDIALOG(0, 19), 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                End If
                If irech = 5 Then
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 152) & WDIALOG(0, 13), 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                End If

                '**** Fehlerausgabe ****
                If irech = 1 Then Call FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), WDIALOG(0, 13), "", 0, "", "")
                If irech = 2 Then Call FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), WDIALOG(0, 17), "", 0, "", "")
                If irech = 3 Then Call FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), SDIALOG(0, 23), "", 0, "", "")
                If irech = 4 Then Call FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), WDIALOG(0, 19), "", 0, "", "")
                If irech = 5 Then Call FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), WDIALOG(0, 13), "", 0, "", "")

                '**** Ruecksprung ****
                fehler = irech

                '**** Wert aufsetzen / sichern ****
                sm = 3.0E+33
                ' The sentinel 3E+33 still gives this row an entry in Temperg_9, marked as having
                ' no usable strength.
                Temperg_9.Items.Add(LTrim(CStr(sm)))

            Else

                '**** Festigkeitskennwert ermitteln Rwert [N/mm2] ****
                ZCG = bau.wstnr1_rp2at
                ' A zero value is replaced by the sentinel so it can never win the Min below. A
                ' missing value is then treated as absent, not as zero strength.
                APDRUCK = bau.wstnr1_rmeht
                If ZCG = 0 Then ZCG = 3.0E+33
                If APDRUCK = 0 Then APDRUCK = 3.0E+33
                ' Code "SS" divides the smaller of the two values by 1.8. Example: 250 and 400
                ' give 250 / 1.8 ≈ 138.9. If only one value is missing, Min picks the other. If
                ' both are missing, rwert stays at the sentinel.
                If UCase(Trim(Werkstoffcode)) = "SS" Then
                    Call UTILITYDebugAusgabe(TW, "code1   [          ]: " & UTILITYMyFormat(Werkstoffcode, 20) & " |", 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "w1      [          ]: " & UTILITYMyFormat(ZCG, 20) & " |bau.wstnr1_rp2at", 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "w2      [          ]: " & UTILITYMyFormat(APDRUCK, 20) & " |bau.wstnr1_rmeht", 2, 0, 0)
                    If ZCG = 3.0E+33F And APDRUCK = 3.0E+33F Then
                        rwert = 3.0E+33
                        Call UTILITYDebugAusgabe(TW, "Rwert   [N/mm2     ]: " & UTILITYMyFormat(rwert, 20) & " |", 2, 0, 0)
                    Else
                        rwert = CType(Min(ZCG, APDRUCK) / 1.8, Single)
                        Call UTILITYDebugAusgabe(TW, "Rwert   [N/mm2     ]: " & UTILITYMyFormat(rwert, 20) & " |RWert = (Math.Min(w1, w2)) / 1.8", 2, 0, 0)
                    End If
                Else
                    ' Code "DS" uses the same Min rule but divides by 1.5. Example: 250 and 400
                    ' give 250 / 1.5 ≈ 166.7.
                    If UCase(Trim(Werkstoffcode)) = "DS" Then
                        Call UTILITYDebugAusgabe(TW, "code1   [          ]: " & UTILITYMyFormat(Werkstoffcode, 20) & " |", 2, 0, 0)
                        Call UTILITYDebugAusgabe(TW, "w1      [          ]: " & UTILITYMyFormat(ZCG, 20) & " |bau.wstnr1_rp2at", 2, 0, 0)
                        Call UTILITYDebugAusgabe(TW, "w2      [          ]: " & UTILITYMyFormat(APDRUCK, 20) & " |bau.wstnr1_rmeht", 2, 0, 0)
                        If ZCG = 3.0E+33F And APDRUCK = 3.0E+33F Then
                            rwert = 3.0E+33
                            Call UTILITYDebugAusgabe(TW, "Rwert   [N/mm2     ]: " & UTILITYMyFormat(rwert, 20) & " |", 2, 0, 0)
                        Else
                            rwert = CType(Min(ZCG, APDRUCK) / 1.5, Single)
                            Call UTILITYDebugAusgabe(TW, "Rwert   [N/mm2     ]: " & UTILITYMyFormat(rwert, 20) & " |RWert = (Math.Min(w1, w2)) / 1.5", 2, 0, 0)
                        End If
                    Else
                        Call UTILITYDebugAusgabe(TW, "code1   [          ]: " & UTILITYMyFormat(Werkstoffcode, 20) & " |", 2, 0, 0)
                        ' For any other code the strength defaults to bau.wstnr1_zmat. The DS rule
                        ' with 1.5 applies only when spezbz, upper-cased with its spaces removed,
                        ' equals "RP2ATRMEHT". Example: " rp2at rmeht" becomes "RP2ATRMEHT".
                        rwert = bau.wstnr1_zmat
                        vgwerkstoff = UCase(Trim(spezbz))
                        Call UTILITYStringReplace(" ", "", vgwerkstoff)
                        If vgwerkstoff = "RP2ATRMEHT" Then
                            Call UTILITYDebugAusgabe(TW, "w1      [          ]: " & UTILITYMyFormat(ZCG, 20) & " |bau.wstnr1_rp2at", 2, 0, 0)
                            Call UTILITYDebugAusgabe(TW, "w2      [          ]: " & UTILITYMyFormat(APDRUCK, 20) & " |bau.wstnr1_rmeht", 2, 0, 0)
                            If ZCG = 3.0E+33F And APDRUCK = 3.0E+33F Then
                                rwert = 3.0E+33
                                Call UTILITYDebugAusgabe(TW, "Rwert   [N/mm2     ]: " & UTILITYMyFormat(rwert, 20) & " |", 2, 0, 0)
                            Else
                                rwert = CType(Min(ZCG, APDRUCK) / 1.5, Single)
                                Call UTILITYDebugAusgabe(TW, "Rwert   [N/mm2     ]: " & UTILITYMyFormat(rwert, 20) & " |RWert = (Math.Min(w1, w2)) / 1.5", 2, 0, 0)
                            End If
                        Else
                            Call UTILITYDebugAusgabe(TW, "Rwert   [N/mm2     ]: " & UTILITYMyFormat(rwert, 20) & " |bau.wstnr1_zmat", 2, 0, 0)
                        End If
                    End If
                End If

                '**** Test ****
                If rwert <= 0 Or rwert = 3.0E+33F Then
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 152) & MDIALOG(2, 150), 2, 0, 0)
                    Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                End If

                '**** lw_wstnr_fehler anzeigen und Berechnung ueberspringen ****
                If rwert <= 0 Or rwert = 3.0E+33F Then
                    ' This rejection sets fehler to 100, stores the sentinel in Temperg_9 and
                    ' moves on to the next row, not ending the loop.
                    Call FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), MDIALOG(2, 150), "", 0, "", "")

                    '**** Ruecksprung ****
                    fehler = 100

                    '**** Wert aufsetzen / sichern ****
                    sm = 3.0E+33
                    Temperg_9.Items.Add(LTrim(CStr(sm)))
                Else

                    '**** Weart auf Walzprodukt pruefen ****
                    If Mid(bau.wstnr1_weart, 5, 1) = "A" Then
                        Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                        Call UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 152) & MDIALOG(2, 153), 2, 0, 0)
                        Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                        Call FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), MDIALOG(2, 153), "", 0, "", "")

                        '**** Titel und Meldung ****
                        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                        code1 = MDIALOG(2, 300)
                        ' The "#" placeholder in the MDIALOG(2, 300) text is replaced by the full
                        ' material number before the text is shown.
                        Call UTILITYStringReplace("#", wstneingabe, code1)
                        Utility_Meldung = code1

                        '**** Fehlermeldung ****
                        Utility_Result = System.Windows.Forms.MessageBox.Show(Me, Utility_Meldung, Utility_Titel, _
                               MessageBoxButtons.OK, MessageBoxIcon.Error)

                        '**** Ruecksprung ****
                        fehler = 101
                    Else

                        '**** Zulaessiger Innendruck [barg] ****
                        Utility_ErrPos = "08:WSTNRDat"
                        Call UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
                        sm = rwert
                        ' CDbl parses the label using the current culture and throws on
                        ' non-numeric text, which sends control to the handler. psm is read with
                        ' Val and gets no such check.
                        edruck = CSng(CDbl(TempergLabel_1.Text))
                        psm = Val(Temperg_6.Items.Item(i - 1).ToString)
                        ' Example: sm 166.7 and psm 0.3 give maxdruck ≈ 50.0. An input pressure of
                        ' 40 then gives a utilisation of 80 %. Single division never throws: psm 0
                        ' gives Infinity, or NaN when edruck is also 0, and both fail the check
                        ' below.
                        maxdruck = psm * sm

                        '**** Auslastung [%] ****
                        auslastung = 100 * edruck / maxdruck

                        '**** Test ****
                        Call UTILITYDebugAusgabe(TW, "sm                  [N/mm2     ]: " & UTILITYMyFormat(sm, 20) & " |=RWert", 2, 0, 0)
                        Call UTILITYDebugAusgabe(TW, "eingabedruck        [barg      ]: " & UTILITYMyFormat(edruck, 20) & " |", 2, 0, 0)
                        Call UTILITYDebugAusgabe(TW, "psm                 [-         ]: " & UTILITYMyFormat(psm, 20) & " |", 2, 0, 0)
                        Call UTILITYDebugAusgabe(TW, "maxdruckbauteil     [barg      ]: " & UTILITYMyFormat(maxdruck, 20) & " |psm * sm", 2, 0, 0)
                        Call UTILITYDebugAusgabe(TW, "anutzprozent        [%         ]: " & UTILITYMyFormat(auslastung, 20) & " |100 * eingabedruck / maxdruckbauteil", 2, 0, 0)

                        '**** Zulaessiger Innendruck auslasten ****
                        If auslastung <= druckbis Then

                            '**** sm aufsetzen / sichern ****
                            code1 = sm
                            Call UTILITYStringReplace(",", ".", code1)
                            Temperg_9.Items.Add(code1)

                            '**** maxdruck aufsetzen / sichern ****
                            code1 = maxdruck
                            Call UTILITYStringReplace(",", ".", code1)
                            Temperg_10.Items.Add(LTrim(code1))

                            '**** Auswertung ****
                            code1 = Format(auslastung, "###0.000") & " % <= " & Format(druckbis, "###0.000") & " %"
                            Call FehlerInfoText(3, "OK.BMP", MDIALOG(2, 155), code1, "", 0, "", "")

                            '**** Auslastung in Ordnung ****
                            Call UTILITYDebugAusgabe(TW, "OK:" & MDIALOG(2, 155) & code1, 2, 0, 0)

                        Else

                            '**** sm aufsetzen / sichern ****
                            sm = 3.0E+33
                            code1 = sm
                            Call UTILITYStringReplace(",", ".", code1)
                            Temperg_9.Items.Add(LTrim(code1))

                            '**** Ruecksprung ****
                            fehler = 99

                            '**** Auswertung ****
                            code1 = Format(auslastung, "###0.000") & " % > " & Format(druckbis, "###0.000") & " %"
                            Call FehlerInfoText(3, "NO.BMP", MDIALOG(2, 155), code1, "", 0, "", "")

                            '**** Auslastung nicht in Ordnung ####
                            Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                            Call UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 155) & code1, 2, 0, 0)
                            Call UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
                            Exit For

                        End If

                        ' Y ZYLideranschluss 14.06.06 /27.03.2013; eigenes Formular
                        If i = 1 Then

                            ZYLweart = bau.wstnr1_weart
                            ZYLzmat = bau.wstnr1_zmat
                            ZYLzmpt = bau.wstnr1_zmpt

                            ' Y ZYL links berechnen
                            If bau.form2_ianschlussL(0) = -1 Then
                                Call FehlerInfoText(3, "", MDIALOG(2, 212), "", "", 0, "", "")
                                Call ZylinderBerech(TW, zylfehler, "L")
                            ElseIf bau.form2_ianschlussL(1) = -1 Then
                                Temperg_15.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                            ElseIf bau.form2_ianschlussL(2) = -1 Then
                                Call FehlerInfoText(3, "", MDIALOG(2, 212), "", "", 0, "", "")
                                Call ZylinderBerech(TW, zylfehler, "L")
                            ElseIf bau.form2_ianschlussL(3) = -1 Then
                                Temperg_15.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                            ElseIf bau.form2_ianschlussL(4) = -1 Then
                                Temperg_15.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                            ElseIf bau.form2_ianschlussL(5) = -1 Then
                                Temperg_15.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                            End If

                            ' Y ZYL rechts berechnen
                            If bau.form2_ianschlussR(0) = -1 Then
                                Call FehlerInfoText(3, "", MDIALOG(2, 213), "", "", 0, "", "")
                                Call ZylinderBerech(TW, zylfehler, "R")
                            ElseIf bau.form2_ianschlussR(1) = -1 Then
                                Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                            ElseIf bau.form2_ianschlussR(2) = -1 Then
                                Call FehlerInfoText(3, "", MDIALOG(2, 213), "", "", 0, "", "")
                                Call ZylinderBerech(TW, zylfehler, "R")
                            ElseIf bau.form2_ianschlussR(3) = -1 Then
                                Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                            ElseIf bau.form2_ianschlussR(4) = -1 Then
                                Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                            ElseIf bau.form2_ianschlussR(5) = -1 Then
                                Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                            End If

                            ' Y ZYLideranschluss verschlossen
                            If bau.form2_ianschlussR(6) = -1 Then
                                If bau.form2_ianschlussL(0) = -1 Then
                                    Call FehlerInfoText(3, "", MDIALOG(2, 213), "", "", 0, "", "")
                                    Call ZylinderBerech(TW, zylfehler, "R")
                                ElseIf bau.form2_ianschlussL(1) = -1 Then
                                    Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                                ElseIf bau.form2_ianschlussL(2) = -1 Then
                                    Call FehlerInfoText(3, "", MDIALOG(2, 213), "", "", 0, "", "")
                                    Call ZylinderBerech(TW, zylfehler, "R")
                                ElseIf bau.form2_ianschlussL(3) = -1 Then
                                    Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                                ElseIf bau.form2_ianschlussL(4) = -1 Then
                                    Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                                ElseIf bau.form2_ianschlussL(5) = -1 Then
                                    Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & EZAG & "|" & DEZYL1 & "|" & DEZYL2 & "|" & DRZYL)
                                End If
                            End If

                        End If

                    End If

                End If

            End If

        Next

        '**** Test ****
        Utility_ErrPos = "99:WSTNRDat"
        ' This marker is written only after the loop has finished, whether by completing all rows
        ' or by Exit For.
        Call UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        ' Turning off the handler and leaving here keeps a normal run from falling through into
        ' the lw_err_std code below.
        On Error GoTo 0
        Exit Sub

        '*************************************************************************************
        '* Fehlerbehandlung
        '*************************************************************************************
lw_err_std:

        '**** Titel ****
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"

        '**** Meldung ****
        Utility_Meldung = MDIALOG(2, 115) & Wstnr & Utility_NL
        ' The message joins an MDIALOG text, the material number of the current row, and the error
        ' number with its text from ErrorToString. If the error happens before the first row is
        ' read, Wstnr is still Nothing and shows as empty.
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)

        '**** Fehlermeldung ****
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        ' Resume Next goes on with the statement after the one that failed, so the loop keeps
        ' running after the message; fehler carries the error number, so the caller skips the valve.
        fehler = Err.Number
        Resume Next

    End Sub

End Class
