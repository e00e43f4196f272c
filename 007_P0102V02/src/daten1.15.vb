' Reads material strength data for a fitting and checks the cylinder wall thickness on the left
' (inlet) and right (outlet) side. It fills the form's list boxes with fixed-width, pipe-separated
' result rows. WSTNRDat1 is the entry point: it clears the pressure-loss and temperature lists,
' picks a strength value by norm, and decides whether the ASTM cylinder check applies to either
' side. Only when the check applies and a pressure is set does it load the material record through
' WAPRWDaten into the bau.wstnr1_* fields and copy some of them into ZYL* globals. ZylinderBerech
' then reads those globals together with the side's diameters and writes rows to
' Temperg_15/Temperg_16 (thickness) and Temperg_26/Temperg_27 (classes). Both methods keep
' Utility_ErrPos updated so their error handlers can name the step that failed.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' fehler comes back as 0 on success, as the WAPRWDaten code when the material record can't be
    ''' read, as 101 when the record asks for the ASME-table calculation, or as the runtime error
    ''' number. The norm is compared with "DIN" and "ASTM" after it is upper-cased.
    ''' </summary>
    Private Sub WSTNRDat1(ByVal TW As TextWriterTraceListener, ByRef fehler As Integer, ByVal norm As String)

        Dim dinkb As String                     'DIN-Kurzbez.
        Dim tgbez As String                     'Temp.-Bereichsbez.
        Dim ci As Integer
        Dim idi As Integer
        Dim ida As Integer
        Dim awdrp As String                     'Abhängigkeit Werkstoffdaten RP
        Dim wqull As String
        Dim asmev As String
        Dim wfaktor As Single
        Dim cc As Integer

        '------------------------------------------------------------------------------------
        On Error GoTo ErrorHandler

        ' Each Utility_ErrPos value marks a step, and the error handler puts it into the message
        ' title.
        Utility_ErrPos = "01:WSTNRDat1"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        fehler = 0

        Temperg_9.Items.Clear()                  'Listen löschen
        Temperg_10.Items.Clear()                 'Listen löschen

        ' Each S value is a 10-character column, and 3E+33 padded to 10 characters is the
        ' placeholder for a value that is missing.
        Dim S1 As String = "3E+33     "
        Dim S2 As String = "3E+33     "
        Dim S3 As String = "3E+33     "
        Dim S4 As String = "3E+33     "

        ' Upper-casing lets callers pass the norm in any case, and since it is ByVal the caller's
        ' string is left as it was.
        norm = UCase(norm)

        'Beide Anschlüsse eintrittsseitig
        Dim beide_asdro As Integer = 0
        Dim beide_asdrm As Integer = 0

        ' -1 is the VB True value. Both flags stay 0 unless the norm is ASTM, so DIN never reaches
        ' the cylinder calculation and only gets INFO rows.
        If bau.form2_ianschlussL(2) = -1 Then                'Durchmesser eintritt vorhanden
            If norm = "ASTM" Then
                beide_asdro = -1
            End If
        End If

        'Beide Anschlüsse austrittsseitig
        If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(2) = -1) _
           Or bau.form2_ianschlussR(2) = -1 Then                                 'Durchmesser austritt vorhanden
            ' The outlet check applies when outlet slot 2 is set, or when outlet slot 6 and inlet
            ' slot 2 are both set.
            If norm = "ASTM" Then
                beide_asdrm = -1
            End If
        End If

        '----------------------------------------------------------------------------------
        'Zuerst den Druckverlust auslesen (Dummy=3E+33)
        Dim dabap As Single = 3.0E+33
        ' Temperg_9 was just cleared, so after this line it holds exactly one item, the 3E+33
        ' dummy.
        Temperg_9.Items.Add(Trim(CStr(dabap)))

        'Prozesstemperatur holen (7:rp2at)
        Utility_ErrPos = "02:WSTNRDat1"
        Dim prttem As Single

        '----------------------------------------------------------------------------

        'Festigkeitswert je nach Norm-Auswahl dem Langfeld "rp2at" entnehmen

        'DIN 13445
        prttem = 0
        ' The strength value comes from Temperg_18, and which entry is used depends on the norm.
        If norm = "DIN" Then
            ' Item(0) must exist; if it doesn't, the access raises an error and the handler takes
            ' over.
            prttem = Val(Temperg_18.Items.Item(0).ToString)
            ' Val gives 0 for an empty or non-numeric entry, and that 0 is turned into the 3E+33
            ' marker.
            If prttem = 0 Then prttem = 3.0E+33
            FehlerInfoText(1, "", MDIALOG(2, 220), prttem, "", 0, "", "")
        Else
            'ASME VIII-1
            If norm = "ASTM" Then
                ' The label text picks entry 0, 1 or 2. Any other text leaves prttem at 0, which
                ' then becomes 3E+33.
                If TempergLabel_3.Text = "STANDARD" Then
                    prttem = Val(Temperg_18.Items.Item(0).ToString)
                Else
                    If TempergLabel_3.Text = "SPECIAL" Then
                        prttem = Val(Temperg_18.Items.Item(1).ToString)
                    Else
                        If TempergLabel_3.Text = "LIMITED" Then
                            prttem = Val(Temperg_18.Items.Item(2).ToString)
                        End If
                    End If
                End If
                If prttem = 0 Then prttem = 3.0E+33
                FehlerInfoText(1, "", MDIALOG(2, 221), prttem, "", 0, "", "")
            End If
        End If

        ' With a norm other than DIN or ASTM, prttem keeps the 0 set above and Temperg_10 receives
        ' that 0.
        Temperg_10.Items.Add(LTrim(prttem))
        '----------------------------------------------------------------------------
        'Keine Spezialklasse (ia-schluss =0)
        Utility_ErrPos = "03:WSTNRDat1"
        ' Neither side needs the check, so placeholder INFO rows carry the side's diameters. Mid(x
        ' & Space(10), 1, 10) pads or cuts to exactly 10 characters; for example 114.3 becomes
        ' "114.3" followed by five spaces, and a longer value loses its tail.
        If beide_asdro = 0 And beide_asdrm = 0 Then
            S1 = Mid(ZYLdaL & Space(10), 1, 10)
            S2 = Mid(ZYLdiL & Space(10), 1, 10)
            S3 = Mid(ZYLdaINL & Space(10), 1, 10)
            S4 = Mid(ZYLdiINL & Space(10), 1, 10)
            Temperg_15.Items.Add("3E+33     |INFO|0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)

            S1 = Mid(ZYLdaR & Space(10), 1, 10)
            S2 = Mid(ZYLdiR & Space(10), 1, 10)
            S3 = Mid(ZYLdaINR & Space(10), 1, 10)
            S4 = Mid(ZYLdiINR & Space(10), 1, 10)
            Temperg_16.Items.Add("3E+33     |INFO|0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)
        End If

        '----------------------------------------------------------------------------
        'Auch
        Utility_ErrPos = "04:WSTNRDat1"
        If beide_asdro = -1 Or beide_asdrm = -1 Then
            FehlerInfoText(1, "", MDIALOG(2, 215), "", "", 0, "", "")
            Utility_ErrPos = "05:WSTNRDat1"
            ' Without a usable pressure (the 3E+33 marker or 0), the calculation is skipped and
            ' the same INFO rows are written for both sides.
            If ZYLdruck = 3.0E+33F Or ZYLdruck = 0 Then
                S1 = Mid(ZYLdaL & Space(10), 1, 10)
                S2 = Mid(ZYLdiL & Space(10), 1, 10)
                S3 = Mid(ZYLdaINL & Space(10), 1, 10)
                S4 = Mid(ZYLdiINL & Space(10), 1, 10)
                Temperg_15.Items.Add("3E+33     |INFO|0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)

                S1 = Mid(ZYLdaR & Space(10), 1, 10)
                S2 = Mid(ZYLdiR & Space(10), 1, 10)
                S3 = Mid(ZYLdaINR & Space(10), 1, 10)
                S4 = Mid(ZYLdiINR & Space(10), 1, 10)
                Temperg_16.Items.Add("3E+33     |INFO|0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)
            Else
                '------------------------------------------------------------------------
                'Dateiname mit Werkstoff-Kurzbez. voraufbauen
                Utility_ErrPos = "06:WSTNRDat1"
                ' The material number comes from item 0 of Temperg_1 and the strength value from
                ' item 0 of Temperg_2, so both lists must already have an entry.
                Dim wstnr As String = Temperg_1.Items.Item(0).ToString
                Dim dateibmp_werkstoffdatei As String
                Dim dateibmp_werkstoffdatei_nameonly As String
                Dim rp2at As Single = Val(Temperg_2.Items.Item(0).ToString)
                Dim p20t As Single = 20.0
                Dim da As String

                Utility_ErrPos = "06:WSTNRDat1"
                dateibmp_werkstoffdatei = ""
                dateibmp_werkstoffdatei_nameonly = ""
                ' This call supplies the file name and also awdrp, tgbez, ida and idi, which are
                ' passed on to WAPRWDaten below.
                P0102V02AufbereitenWstnrSpezbz(armaturenserie, wstnr, dateibmp_werkstoffdatei, dinkb, tgbez, da, wqull, asmev, idi, ida, awdrp, wfaktor)
                LeseWerkstoffdateiname(dateibmp_werkstoffdatei, dateibmp_werkstoffdatei_nameonly)
                ' The name shown to the user falls back to an MDIALOG text when the file name is
                ' blank.
                da = dateibmp_werkstoffdatei
                If Trim(da) = "" Then
                    da = MDIALOG(2, 154)
                End If
                FehlerInfoText(2, "INFO.BMP", MDIALOG(2, 151), wstnr & " (" & da & ")", "", 0, "", "")

                '------------------------------------------------------------------------
                'Werkstoffwerte aus der Wapr-Datei lesen
                Utility_ErrPos = "07:WSTNRDat1"
                ' Loads the material record into the bau.wstnr1_* fields. The file name and tgbez
                ' are padded or cut to 40 characters, and a cc above 0 means the read failed.
                cc = WAPRWDaten(awdrp, 0, Mid(dateibmp_werkstoffdatei & Space(40), 1, _
                                40), dateibmp_werkstoffdatei_nameonly, Mid(tgbez & Space(40), 1, _
                                40), ida, p20t, rp2at, idi, _
                                bau.wstnr1_zmat, bau.wstnr1_zmpt, bau.wstnr1_zmpt20, _
                                bau.wstnr1_dinkb, bau.wstnr1_wqull, bau.wstnr1_asmev, _
                                bau.wstnr1_weart, bau.wstnr1_awdrp, bau.wstnr1_awdrm, _
                                bau.wstnr1_rp2at, bau.wstnr1_rp2rt, bau.wstnr1_rp1at, _
                                bau.wstnr1_rp1rt, bau.wstnr1_rmat, bau.wstnr1_rmrt, _
                                bau.wstnr1_rpzt, bau.wstnr1_rpeht, bau.wstnr1_rmzt, _
                                bau.wstnr1_rmeht, bau.wstnr1_rmzht, bau.wstnr1_sp2at, _
                                bau.wstnr1_sp2rt, bau.wstnr1_sp1at, bau.wstnr1_sp1rt, _
                                bau.wstnr1_smat, bau.wstnr1_smrt, bau.wstnr1_spzt, _
                                bau.wstnr1_speht, bau.wstnr1_smzt, bau.wstnr1_smeht, _
                                bau.wstnr1_smzht, bau.wstnr1_sp2pt, bau.wstnr1_sp1pt, _
                                bau.wstnr1_emoat, bau.wstnr1_emort, _
                                bau.wstnr1_waedd, bau.wstnr1_waedm, _
                                bau.wstnr1_waelf, bau.wstnr1_temlf)

                Utility_ErrPos = "08:WSTNRDat1"
                If cc > 0 Then
                    ' Codes 1 to 5 each show a message. Any other positive code shows no message
                    ' but is still returned in fehler.
                    If cc = 1 Then FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), WDIALOG(0, 13), "", 0, "", "")
                    If cc = 2 Then FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), WDIALOG(0, 17), "", 0, "", "")
                    If cc = 3 Then FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), SDIALOG(0, 23), "", 0, "", "")
                    If cc = 4 Then FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), WDIALOG(0, 19), "", 0, "", "")
                    If cc = 5 Then FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), WDIALOG(0, 13), "", 0, "", "")

                    fehler = cc

                    ' After a failed read both sides still get INFO placeholder rows.
                    S1 = Mid(ZYLdaL & Space(10), 1, 10)
                    S2 = Mid(ZYLdiL & Space(10), 1, 10)
                    S3 = Mid(ZYLdaINL & Space(10), 1, 10)
                    S4 = Mid(ZYLdiINL & Space(10), 1, 10)
                    Temperg_15.Items.Add("3E+33     |INFO|0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)

                    S1 = Mid(ZYLdaR & Space(10), 1, 10)
                    S2 = Mid(ZYLdiR & Space(10), 1, 10)
                    S3 = Mid(ZYLdaINR & Space(10), 1, 10)
                    S4 = Mid(ZYLdiINR & Space(10), 1, 10)
                    Temperg_16.Items.Add("3E+33     |INFO|0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)
                Else
                    'Kontrolle der Wandstärke-Berechnungsart aus der Wapr-Datei 
                    '"A" an der 5. Stelle als Kennung für die Wandstärke Berechnung nach ASME Tabellen
                    'c----------------------------------------------------------------
                    If Mid(bau.wstnr1_weart, 5, 1) = "A" Then
                        ' This branch shows a message box naming the material file (the # in the
                        ' MDIALOG text is replaced by it), sets fehler to 101 and writes no rows
                        ' for either side.
                        FehlerInfoText(3, "NO.BMP", MDIALOG(2, 152), MDIALOG(2, 153), "", 0, "", "")
                        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                        Dim adcd As String = MDIALOG(2, 300)
                        UTILITYStringReplace("#", dateibmp_werkstoffdatei, adcd)
                        Utility_Meldung = adcd
                        Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        fehler = 101
                    Else
                        ' OK, mit den Werten für die Berechnung weitermachen
                        '-----------------------------------------------------------------------
                        Utility_ErrPos = "09:WSTNRDat1"
                        ' ZylinderBerech passes ZYLzmat and ZYLweart on to the wall-thickness
                        ' routine, so they have to be set before the calls below.
                        ZYLweart = bau.wstnr1_weart
                        ZYLzmat = bau.wstnr1_zmat
                        ZYLzmpt = bau.wstnr1_zmpt

                        ' Each enabled side gets its own call. ci is shared by both calls and each
                        ' call resets it to 0, so it does not change fehler here.
                        If beide_asdro = -1 Then
                            FehlerInfoText(3, "", MDIALOG(2, 212), "", "", 0, "", "")
                            '--------------------------------------------------------------
                            ZylinderBerech(TW, ci, "L")
                            If ci <> 0 Then
                            End If
                        End If

                        If beide_asdrm = -1 Then
                            FehlerInfoText(3, "", MDIALOG(2, 213), "", "", 0, "", "")
                            '--------------------------------------------------------------
                            ZylinderBerech(TW, ci, "R")
                            If ci <> 0 Then
                            End If
                        End If

                    End If
                End If
            End If             'of wapr-w-datendatei anlegen 
        End If

99:
        ' Normal exit, and also where the error handler resumes.
        Utility_ErrPos = "99:WSTNRDat1"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub

ErrorHandler:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        ' The message shows the runtime error number together with its text.
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        ' After the message the remaining steps are skipped and fehler carries the error number.
        fehler = Err.Number
        Resume 99

    End Sub

    'Berechnung der Rohrwandstärke für untere Längsnaht links und rechts zyl.  ======================================
    Private Sub ZylinderBerech(ByVal TW As TextWriterTraceListener, ByRef fehler As Integer, ByVal seite As String)

        ' Side "L" uses the left ZYL* dimensions and writes to Temperg_15/26, and "R" uses the
        ' right ones and writes to Temperg_16/27. Any other value leaves all dimensions at 0 and
        ' adds no list rows.
        On Error GoTo ErrorHandler
        Utility_ErrPos = "01:ZylinderBerech"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 2, 0, 0)

        ' This is the only place fehler is set in this method; problems show up as ERR rows and
        ' messages instead.
        fehler = 0

        Dim da As Single
        Dim di As Single
        Dim se As Single
        Dim da_in As Single
        Dim di_in As Single

        ' Blank defaults keep the ERR row written by the handler at a fixed width if an error
        ' occurs before the columns are built.
        Dim S1 As String = Space(10)
        Dim S2 As String = Space(10)
        Dim S5 As String = Space(6)
        Dim S3 As String = Space(10)
        Dim S4 As String = Space(10)

        If seite = "L" Then
            da = ZYLdaL
            di = ZYLdiL
            se = ZYLseL
            da_in = ZYLdaINL
            di_in = ZYLdiINL
        ElseIf seite = "R" Then
            da = ZYLdaR
            di = ZYLdiR
            se = ZYLseR
            da_in = ZYLdaINR
            di_in = ZYLdiINR
        End If

        S1 = Mid(da & Space(10), 1, 10)
        S2 = Mid(di & Space(10), 1, 10)
        S3 = Mid(da_in & Space(10), 1, 10)
        S4 = Mid(di_in & Space(10), 1, 10)

        ' A value holding the marker is written as the exact placeholder text.
        If da = 3.0E+33F Then S1 = "3E+33     "
        If di = 3.0E+33F Then S2 = "3E+33     "
        If da_in = 3.0E+33F Then S3 = "3E+33     "
        If di_in = 3.0E+33F Then S4 = "3E+33     "

        ' Only when both the outer and inner diameter carry the marker does the side get an ERR
        ' row and a warning, and the calculation is skipped.
        If da = 3.0E+33F And di = 3.0E+33F Then

            If seite = "L" Then
                Temperg_15.Items.Add("3E+33     |ERR |0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)
            End If

            If seite = "R" Then
                Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)
            End If

            FehlerInfoText(4, "WARN.BMP", MDIALOG(2, 74), " (da/di)", "", 0, "", "")
            GoTo 99

        End If

        '------------------------------------------------------------------------------------
        If seite = "L" Then
            Me.LabelASME.Text = MDIALOG(2, 350) & Utility_NL & armaturenserie ' Bitte ASME Tabelle einlesen
        End If
        If seite = "R" Then
            Me.LabelASME.Text = MDIALOG(2, 351) & Utility_NL & armaturenserie ' Bitte ASME Tabelle einlesen
        End If
        Me.LabelASME.Visible = True
        ' Refresh makes the label paint before the calculation below blocks the form.
        Me.LabelASME.Refresh()

        'Berechnung Zylinder-Wandstärke (muss hier sein, da 5te Kommastelle!)
        'c-------------------------------------------------------------------------------------------
        Dim wmin As Single = 0
        ' wmin returns the computed thickness in mm. Of the side's geometry, only di and the
        ' actual wall thickness se are passed in, and se is compared with wmin below.
        Berechne_ZylinderWandstaerke(Utility_ProgName, ZYLwstnr, ZYLzmat, ZYLdruck, ZYLweart, di, se, wmin)
        'c-------------------------------------------------------------------------------------------
        System.Threading.Thread.Sleep(100)
        ' The label is hidden only after the 100 ms pause, so it stays readable for a moment.
        Me.LabelASME.Visible = False

        'einmal seitig anzeigen was einlesen
        If ZYLnorm = "ASME" Then
            If seite = "L" Then
                UTILITYDebugAusgabe(TW, "ASME-Class am Eintritt", 3, 0, 0)
            End If
            If seite = "R" Then
                UTILITYDebugAusgabe(TW, "ASME-Class am Austritt", 3, 0, 0)
            End If

            ' Every letter A, B or C found in the table name adds its own trace block, so more
            ' than one block can appear.
            If InStr(UCase(Global_Tabname), "A") <> 0 Then
                UTILITYDebugAusgabe(TW, "ASME-Tabelle        : " & ASMEbertabname & "A", 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse_vorher       : " & Aklasse_vorher, 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse_interpoliert : " & Aklasse_interpoliert, 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse              : " & Aklasse, 4, 0, 0)
            End If
            If InStr(UCase(Global_Tabname), "B") <> 0 Then
                UTILITYDebugAusgabe(TW, "ASME-Tabelle        : " & ASMEbertabname & "B", 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse_vorher       : " & Bklasse_vorher, 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse_interpoliert : " & Bklasse_interpoliert, 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse              : " & Bklasse, 4, 0, 0)
            End If
            If InStr(UCase(Global_Tabname), "C") <> 0 Then
                UTILITYDebugAusgabe(TW, "ASME-Tabelle        : " & ASMEbertabname & "C", 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse_vorher       : " & Cklasse_vorher, 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse_interpoliert : " & Cklasse_interpoliert, 4, 0, 0)
                UTILITYDebugAusgabe(TW, "klasse              : " & Cklasse, 4, 0, 0)
            End If

        End If


        'c-------------------------------------------------------------------------------------------

        Dim DAIN As String
        Dim protokollzeile2 As String
        ' Input summary that goes with the result line, with every value shown to three decimals.
        Dim P1D As String = " [da=" & Format(da, "#####0.000") & " mm , di=" & Format(di, "#####0.000") & " mm , pa=" & Format(ZYLdruck, "#####0.000") & " barg]"

        ' Row layout is thickness (10) | flag | utilisation percent (6) | da | di | da_in | di_in.
        ' For example, wmin 4.2 and se 6 give "4.200" and "70.00".
        DAIN = Format(wmin, "#####0.000")
        DAIN = Mid(DAIN & Space(10), 1, 10)
        S5 = Format(wmin * 100 / se, "##0.00")
        S5 = Mid(S5 & Space(6), 1, 6)

        ' When wmin is within se, including when they are equal, the row gets the nein flag and an
        ' OK entry; otherwise it gets ja and a warning.
        If wmin <= se Then
            protokollzeile2 = Format(wmin, "#####0.000") & " mm <= " & Format(se, "#####0.000") & " mm" & P1D
            FehlerInfoText(4, "OK.BMP", MDIALOG(2, 114), protokollzeile2, "", 0, "", "")

            DAIN = DAIN & "|" & nein & "|" & S5 & "|" & S1 & "|" & S2 & "|" & S3 & "|" & S4

        Else
            protokollzeile2 = Format(wmin, "#####0.000") & " mm > " & Format(se, "#####0.000") & " mm" & P1D
            FehlerInfoText(4, "WARN.BMP", MDIALOG(2, 114), protokollzeile2, "", 0, "", "")
            DAIN = DAIN & "|" & ja & "|" & S5 & "|" & S1 & "|" & S2 & "|" & S3 & "|" & S4
        End If

        If seite = "L" Then
            Temperg_15.Items.Add(DAIN)
        End If

        If seite = "R" Then
            Temperg_16.Items.Add(DAIN)
        End If


        ' The class row holds the interpolated classes A, B and C, each cut or padded to 10
        ' characters and followed by |, then one more | and the table name. The same string
        ' variables are reused to build it.
        protokollzeile2 = Mid(Aklasse_interpoliert & Space(10), 1, 10) & "|"
        P1D = Mid(Bklasse_interpoliert & Space(10), 1, 10) & "|"
        Dim protokollzeile3 As String = Mid(Cklasse_interpoliert & Space(10), 1, 10) & "|"

        DAIN = protokollzeile2 & P1D & protokollzeile3 & "|" & ASMEbertabname
        If seite = "L" Then
            Temperg_26.Items.Add(DAIN)
        End If
        If seite = "R" Then
            Temperg_27.Items.Add(DAIN)
        End If

99:
        Utility_ErrPos = "99:ZylinderBerech"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 2, 0, 0)
        On Error GoTo 0
        Exit Sub

ErrorHandler:
        ' The handler writes an ERR row for the side using the columns built so far, and then
        ' resumes at the normal exit.
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = MDIALOG(2, 71) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        If seite = "L" Then
            Temperg_15.Items.Add("3E+33     |ERR |0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)
        End If

        If seite = "R" Then
            Temperg_16.Items.Add("3E+33     |ERR |0.00  |" & S1 & "|" & S2 & "|" & S3 & "|" & S4)
        End If

        Resume 99
    End Sub

End Class
