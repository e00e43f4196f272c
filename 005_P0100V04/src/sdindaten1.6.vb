' Fills this form's labels, tooltips, option buttons, material text boxes and two rich-text panes
' from the shared bau record, and enables or disables controls for the special-valve mode.
' FormMitWertenBelegen is the main path: it resets the override and allowed-value arrays and shows
' the header data, then branches on bau.form1_iEndauslegung_OK. With -1 it shows the stored
' Stellring choice; with 0 it copies the existing valve's defaults, converts pressures, stores the
' cold differential pressure and runs SDIN_Berechnen2 before the material and blowdown displays
' are built. FormMitWertenBelegenSpezialVentil rebuilds RTB2 and, depending on woher and
' bau.EndAus_SpezialVentilAktiviert, locks or unlocks the group boxes. ErgebnisClear marks the
' form as modified, and VentilStatusBildSetzen swaps the status picture.
Partial Public Class sdindaten1
    Inherits System.Windows.Forms.Form

    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean

        Dim ergebnis1 As String = ""
        Dim ergebnis2 As String = ""
        Dim ergebnis3 As Single
        Dim ergebnis4 As String = ""

        ' The "01:" marker is written on entry and the "99:" marker just before the end, so
        ' Utility_ErrPos shows whether this method ran to completion.
        Utility.Utility_ErrPos = "01:FormMitWertenBelegen"
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The result is set to True here, and no branch below sets it to False.
        FormMitWertenBelegen = True

        'variable füllen:
        '----------------
        woher = Trim(woher.ToUpper)

        'textbox reset RTB1
        '------------------
        RTB1.Clear()
        ' RTB1 is made writable so the header bitmap and text can be inserted; it is set back to
        ' ReadOnly at the end of the method.
        RTB1.ReadOnly = False

        'Spezialventilstrings
        'ggfs löschen wenn Berechnung
        '----------------------------
        Call SpezialVentilStringsAufbereiten()

        'Override vom Vorhandenen:
        '-------------------------
        '0-0 => vorhanden
        '0-1 => neu
        '------------------------
        efelder1(0) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        ' All eight entries of efelder1 and of efelder2 get the same blank template, so no
        ' override from an earlier fill of the form survives the rebuild.
        efelder1(1) = "A-          -          -  -  " 'ansonsten wenn lt. Memobuch ein > setzen
        efelder1(2) = "A-          -          -  -  " 'ansonsten wenn lt. Memobuch ein > setzen, muss aber geändert werden
        efelder1(3) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen, muss aber geändert werden
        efelder1(4) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder1(5) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder1(6) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder1(7) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen

        'Override vom neuen
        '------------------
        efelder2(0) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder2(1) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder2(2) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder2(3) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder2(4) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder2(5) = "A-          -          -  -  "
        efelder2(6) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen
        efelder2(7) = "A-          -          -  -  " ' im fall es sich um eine ventilauswahl handelt hier löschen

        'neu erlaubte werte
        '------------------
        erlaubt1(0) = ""
        ' erlaubt1 and erlaubt2 are emptied over the same index range 0 to 7 as the efelder
        ' arrays.
        erlaubt1(1) = ""
        erlaubt1(2) = ""
        erlaubt1(3) = ""
        erlaubt1(4) = ""
        erlaubt1(5) = ""
        erlaubt1(6) = ""
        erlaubt1(7) = ""

        'neu erlaubte werte
        '------------------
        erlaubt2(0) = ""
        erlaubt2(1) = ""
        erlaubt2(2) = ""
        erlaubt2(3) = ""
        erlaubt2(4) = ""
        erlaubt2(5) = ""
        erlaubt2(6) = ""
        erlaubt2(7) = ""

        'Ventilmenge mit 1 vorbelegen
        '----------------------------
        LabelStueckzahl.Text = CStr(bau.form1_VentilMenge) + " " + MDIALOG(34, 2)
        ' The header labels copy the bau.form1_ strings unchanged; only the quantity label above
        ' adds a dialog text after the number.
        LabelSerie.Text = bau.form1_VentilSerie
        LabelHaube.Text = bau.form1_VentilHaube
        LabelAusfuehrung.Text = bau.form1_VentilAusfuehrung
        LabelSKB.Text = bau.form1_VentilSKB
        LabelDNE.Text = bau.form1_VentilDNE
        LabelDNA.Text = bau.form1_VentilDNA


        'Bei Angaben in Klammern Zubehörnummer wählen
        '--------------------------------------------
        Call Kontrolle_SDIN_ZubehoerAufSchweissende(ergebnis4)

        'Bei Ansi, wenn Zubehör vorhanden kein Druckstufe anzeigen
        '---------------------------------------------------------
        If InStr(ergebnis4, "+") > 0 Then
            ' ergebnis4 is filled by the call above; a "+" anywhere in it (InStr > 0) hides the
            ' pressure stage behind "...".
            LabelDS.Text = "..."
        Else                            'ansi und ohne Zubehör
            ' Class code "999" shows "XXX" whatever iAnsi is.
            If bau.form1_VentilClass_E = "999" Then
                LabelDS.Text = "XXX"
            Else
                ' With iAnsi = -1 the stored DS value is shown. Otherwise the class code is
                ' left-padded with zeros to three characters, e.g. "3" gives "003", "15" gives
                ' "015" and "300" stays "300". If the trimmed length is 0 or more than 3, no
                ' branch matches and LabelDS keeps its previous text.
                If iAnsi = -1 Then
                    LabelDS.Text = bau.form1_VentilDS
                Else
                    If Len(Trim(bau.form1_VentilClass_E)) = 1 Then
                        LabelDS.Text = "00" + bau.form1_VentilClass_E
                    ElseIf Len(Trim(bau.form1_VentilClass_E)) = 2 Then
                        LabelDS.Text = "0" + bau.form1_VentilClass_E
                    ElseIf Len(Trim(bau.form1_VentilClass_E)) = 3 Then
                        LabelDS.Text = bau.form1_VentilClass_E
                    End If

                End If
            End If 'für 999
        End If 'wenn zubehör labeldruckpunkt ...

        'Tooltip:
        '--------
        ergebnis1 = MDIALOG(34, 18) + bau.form1_VentilSerieIntern
        ' The series tooltip adds the internal series to a dialog prefix; LabelStellring gets a
        ' fixed dialog text.
        ToolTip1.SetToolTip(LabelSerie, ergebnis1)
        ergebnis1 = MDIALOG(34, 19)
        ToolTip1.SetToolTip(LabelStellring, ergebnis1)


        'Status labeln
        '-------------

        'Button für Spezialventil abschalten
        '-----------------------------------
        ToolBarButton4.Visible = False
        ' The special-valve toolbar button is hidden first and shown again only when
        ' bau.form2_BereichSpezial is -1.
        If bau.form2_BereichSpezial = -1 Then ToolBarButton4.Visible = True
        ' The picture is chosen by an exact match on four status strings; any other status leaves
        ' the previous picture in place.
        If bau.form1_VentilStatus = "ERROR" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder + "NO.BMP")
        ElseIf bau.form1_VentilStatus = "OK" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder + "OK.BMP")
        ElseIf bau.form1_VentilStatus = "OK1" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder + "OK1.BMP")
        ElseIf bau.form1_VentilStatus = "WARNUNG" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder + "WARN.BMP")
        End If

        'Tooltip:
        '--------
        ergebnis1 = bau.form1_VentilHaube
        ' The checks run one after another, but after a match ergebnis1 holds the long text, so
        ' later checks cannot match as well. Letters other than O, C and B leave the bare letter
        ' as the tooltip.
        If ergebnis1 = "O" Then ergebnis1 = MDIALOG(34, 12) + ergebnis1 + MDIALOG(8, 93)
        If ergebnis1 = "C" Then ergebnis1 = MDIALOG(34, 12) + ergebnis1 + MDIALOG(8, 94)
        If ergebnis1 = "B" Then ergebnis1 = MDIALOG(34, 12) + ergebnis1 + MDIALOG(8, 95)
        ToolTip1.SetToolTip(LabelHaube, ergebnis1)

        'Tooltip:
        '--------
        ergebnis1 = Trim(bau.form1_VentilAusfuehrung)
        ' Only H and T are replaced by dialog texts; any other value shows the trimmed code
        ' itself.
        If ergebnis1 = "H" Then ergebnis1 = MDIALOG(8, 102)
        If ergebnis1 = "T" Then ergebnis1 = MDIALOG(8, 103)
        ToolTip1.SetToolTip(LabelAusfuehrung, ergebnis1)

        'Tooltip:
        '--------
        If iAnsi = -1 Then
            ' Both branches use the same sdin_ds entry, indexed by the numeric class from Val,
            ' e.g. "300" gives sdin_ds(300); text that is not numeric gives index 0. They differ
            ' only in the middle dialog text. Mid(..., 5, 3) takes characters 5 to 7 of the table
            ' entry.
            ergebnis2 = sdin_ds(CInt(Val(bau.form1_VentilClass_E)))
            ergebnis1 = MDIALOG(34, 17) + bau.form1_VentilClass_E + MDIALOG(8, 92) + Mid(ergebnis2, 5, 3)
            ToolTip1.SetToolTip(LabelDS, ergebnis1)
        Else
            ergebnis2 = sdin_ds(CInt(Val(bau.form1_VentilClass_E)))
            ergebnis1 = MDIALOG(34, 17) + bau.form1_VentilClass_E + MDIALOG(8, 91) + Mid(ergebnis2, 5, 3)
            ToolTip1.SetToolTip(LabelDS, ergebnis1)
        End If

        'Tooltip:
        '--------
        ergebnis1 = MDIALOG(34, 9) + bau.form1_VentilSKB + " , "
        ' This SKB tooltip has no area value yet; it is replaced further down once the
        ' cross-section area has been converted.
        ergebnis1 = ergebnis1 + MDIALOG(34, 13)
        ToolTip1.SetToolTip(LabelSKB, ergebnis1)

        'eigenes Bitmap für Titel einlesen
        '---------------------------------
        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + "INFO.BMP")

        ' Colour and font are set before each SelectedText assignment so the inserted text takes
        ' them on.
        RTB1.SelectionColor = System.Drawing.Color.Black
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
        RTB1.SelectedText = MDIALOG(34, 22)
        RTB1.SelectedText = vbCr
        RTB1.Refresh()


        'Formfelder
        'Berechnung => Datenbelegung
        '---------------------------
        Call SDINMakeDatenbelegen(Utility_Sprache)

        'Neueinstellung eines Endauslegungsventil:
        'große Labels
        '=========================================
        If bau.form1_iEndauslegung_OK = -1 Then
            ' Endauslegung mode: "R" checks option1_0 and "" checks option1_1; any other value
            ' leaves both unchanged. The options are locked unless EndAus_Stellring is "*", which
            ' leaves the choice open.
            LabelStellring.Text = bau.EndAus_StellringGewaehlt
            If bau.EndAus_StellringGewaehlt = "R" Then
                option1_0.Checked = True
            ElseIf bau.EndAus_StellringGewaehlt = "" Then
                option1_1.Checked = True
            End If
            If bau.EndAus_Stellring <> "*" Then
                option1_0.Enabled = False
                option1_1.Enabled = False
            End If
        End If


        'Neueinstellung eines Vorhandenen Ventils:
        'große Labels
        '=========================================
        If bau.form1_iEndauslegung_OK = 0 Then

            ' Existing-valve mode: the material code and the default seat, cap and flange are
            ' copied into the EndAus fields, which later feed the labels and the fill helpers.
            ' Values of form1_iEndauslegung_OK other than -1 and 0 skip both blocks.
            bau.EndAus_MatCode = bau.form1_VentilMatCode
            bau.EndAus_Seat = sdin_def_seat
            bau.EndAus_Cap = sdin_def_cap
            bau.EndAus_FlangeE = sdin_def_flange

            ' Only pressure unit codes 2, 4, 6, 14 and 16 trigger conversion within unit group 1.
            ' The target unit is one below the output unit, e.g. AusgabeUnit(1) = 2 gives target
            ' 1. If the output unit is not one of these codes, UNITEinheitNeu keeps whatever value
            ' it held before.
            If bau.form2_u_pansprech = 2 Or bau.form2_u_pansprech = 4 Or
               bau.form2_u_pansprech = 6 Or bau.form2_u_pansprech = 14 Or bau.form2_u_pansprech = 16 Then
                Einheiten.UNITGruppe = 1
                If bau.form2_u_pansprech = 2 Then Einheiten.UNITEinheit = 2
                If bau.form2_u_pansprech = 4 Then Einheiten.UNITEinheit = 4
                If bau.form2_u_pansprech = 6 Then Einheiten.UNITEinheit = 6
                If bau.form2_u_pansprech = 14 Then Einheiten.UNITEinheit = 14
                If bau.form2_u_pansprech = 16 Then Einheiten.UNITEinheit = 16
                If bau.AusgabeUnit(Einheiten.UNITGruppe) = 2 Then Einheiten.UNITEinheitNeu = 1
                If bau.AusgabeUnit(Einheiten.UNITGruppe) = 4 Then Einheiten.UNITEinheitNeu = 3
                If bau.AusgabeUnit(Einheiten.UNITGruppe) = 6 Then Einheiten.UNITEinheitNeu = 5
                If bau.AusgabeUnit(Einheiten.UNITGruppe) = 14 Then Einheiten.UNITEinheitNeu = 13
                If bau.AusgabeUnit(Einheiten.UNITGruppe) = 16 Then Einheiten.UNITEinheitNeu = 15

                Einheiten.UNITWert = bau.form2_pansprech
                ' The arguments are value, target unit, group, source unit and result; the
                ' converted value is read back from the last argument and rounded to four
                ' decimals.
                Einheiten.UNITRcode = UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu,
                Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                Einheiten.UNITErgebnis = Math.Round(Einheiten.UNITErgebnis, 4)

                Einheiten.UNITWert1 = bau.form2_pgegen_kon
                Einheiten.UNITRcode = UnitUmrechnen(Einheiten.UNITWert1, Einheiten.UNITEinheitNeu,
                Einheiten.UNITGruppe, Einheiten.UNITEinheit, ergebnis3)
                ' The counterpressure goes through the same conversion; the MDEF marker is turned
                ' into 0 so it does not enter the subtraction below.
                If ergebnis3 = MDEF Then ergebnis3 = 0.0!
                ergebnis3 = Math.Round(ergebnis3, 4)

            Else ' unit aus dem buffer

                ' For all other unit codes the stored values are used without conversion.
                Einheiten.UNITErgebnis = bau.form2_pansprech
                ergebnis3 = bau.form2_pgegen_kon

            End If

            'Differenzdruck bei Kappe
            '------------------------
            If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then
                ergebnis3 = ergebnis3

                ' For bonnets O and C the cold differential pressure is the set pressure minus the
                ' counterpressure, e.g. 10.0 - 2.5 = 7.5, with MDEF counted as 0. Other bonnets
                ' use the set pressure alone. The _save copy always matches the value just stored.
                If ergebnis3 = MDEF Then ergebnis3 = 0.0!
                bau.form2_cold_diffUeberdruck = Einheiten.UNITErgebnis - ergebnis3
                bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
            Else
                bau.form2_cold_diffUeberdruck = Einheiten.UNITErgebnis
                bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
            End If

            ' "*" leaves the choice open, checks option1_1 and keeps both options enabled. "R" and
            ' " " fix the choice and lock both options. Any other value leaves
            ' EndAus_StellringGewaehlt as it was.
            bau.EndAus_Stellring = bau.form1_VentilStellring
            If bau.EndAus_Stellring = "*" Then
                bau.EndAus_StellringGewaehlt = ""
                option1_1.Checked = True
            ElseIf bau.EndAus_Stellring = "R" Then
                bau.EndAus_StellringGewaehlt = "R"
                option1_0.Checked = True
                option1_0.Enabled = False
                option1_1.Enabled = False
            ElseIf bau.EndAus_Stellring = " " Then
                bau.EndAus_StellringGewaehlt = ""
                option1_1.Checked = True
                option1_0.Enabled = False
                option1_1.Enabled = False

            End If 'stellring

            LabelStellring.Text = bau.EndAus_StellringGewaehlt

            'Berechnungsvariable löschen:
            '----------------------------
            bau.form1_iHubblock_OK = 0
            ' The Hubblock flag and the three form27 results are reset before sizing, so values
            ' from an earlier run are not left in place when SDIN_Berechnen2 runs.
            bau.form27_qmerfblock = MDEF
            bau.form27_qverfblock = MDEF
            bau.form27_HubblockInMM = MDEF

            'Sizing:
            '-------
            Call SDIN_Berechnen2()

            'Welche Haube:
            '-------------
            ergebnis1 = Trim(bau.form1_VentilAusfuehrung)

            'Flansch Bei Darstellung Tieftemperatur
            '--------------------------------------
            If ergebnis1 = "T" Then
                ' For execution T the accessory number is fixed to "80.0", and the pressure-stage
                ' label set earlier is overwritten with "...".
                bau.EndAus_ZubehoerNummer1 = "80.0"
                LabelDS.Text = "..." 'Bei ts größer Null ist die Druckstufe unterdrückt
            End If

            'spez. FRAGEN:
            '-------------
            If ergebnis1 = "T" Or ergebnis1 = "H" Then 'Haube Tief
                ' For T or H, material code "04" is switched to "00", with the input and mark
                ' flags set and all component texts set to the same dialog text.
                ' SDIN_MAT_StringsAufbereiten then prepares those strings. This runs before the
                ' material labels below read EndAus_MatCode, so they show "00".
                If Trim(bau.EndAus_MatCode) = "04" Then
                    bau.EndAus_MatCode = "00"
                    bau.EndAus_MatcodeEingabe = -1
                    bau.EndAus_MatcodeMark = -1
                    bau.EndAus_sdin_mat_code = "06"
                    bau.EndAus_sdin_mat_code_text = MDIALOG(34, 11)

                    bau.EndAus_sdin_mat_body = MDIALOG(34, 11) 'Material GG17Mn5Ni 3,5 2,5 10
                    bau.EndAus_sdin_mat_bonnet = MDIALOG(34, 11)
                    bau.EndAus_sdin_mat_nozzle = MDIALOG(34, 11)
                    bau.EndAus_sdin_mat_disc = MDIALOG(34, 11)
                    bau.EndAus_sdin_mat_bellows = MDIALOG(34, 11)
                    bau.EndAus_sdin_mat_spring = MDIALOG(34, 11)

                    Call SDIN_MAT_StringsAufbereiten()
                End If 'Materialwechsel Haube >40
            End If 'Haube Tief

        End If ' wert ok

        'Kreuzquerschnittflächen
        '-----------------------
        Einheiten.UNITra = ""
        ' The cross-section area is converted in group 4 from unit 1 to unit 3, formatted into
        ' UNITra with Utility_sdecimal, and given a unit text in Utility_Sprache. The SKB tooltip
        ' is then rebuilt with the area. UNITra is emptied first so the formatting starts from an
        ' empty string.
        Einheiten.UNITWert = bau.form9_vorh_querschnitt
        Einheiten.UNITGruppe = 4
        Einheiten.UNITEinheit = 1
        Einheiten.UNITEinheitNeu = 3
        Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility_sdecimal, Einheiten.UNITra, 0)
        Einheiten.UnitBestimmenText(Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITText, "")
        ergebnis1 = MDIALOG(34, 9) + bau.form1_VentilSKB + " , "
        ergebnis1 = ergebnis1 + MDIALOG(34, 13) + Einheiten.UNITra + " " + Einheiten.UNITText
        ToolTip1.SetToolTip(LabelSKB, ergebnis1)

        'je nach materialcode
        '--------------------
        LabelMatCode.Text = bau.EndAus_MatCode
        LabelMatCodeM.Text = bau.EndAus_sdin_mat_code

        ' With manual material entry (-1), Check2 is ticked, List2_0 is disabled and drawn
        ' normally, and LabelMatCodeM replaces LabelMatCode. Otherwise the list is enabled and
        ' OwnerDrawFixed, so its items are painted by the form's DrawItem handling.
        If bau.EndAus_MatcodeEingabe = -1 Then
            Check2.Checked = True
            List2_0.Enabled = False

            LabelMatCode.Visible = False
            LabelMatCodeM.Visible = True

            List2_0.DrawMode = DrawMode.Normal
        Else
            Check2.Checked = False
            List2_0.Enabled = True

            LabelMatCode.Visible = True
            LabelMatCodeM.Visible = False

            List2_0.DrawMode = DrawMode.OwnerDrawFixed
        End If 'materialcode

        ' The "X" label and Check1 both mirror EndAus_MatcodeMark.
        If bau.EndAus_MatcodeMark = -1 Then
            LabelMatcodeMark.Text = "X"
            Check1.Checked = True
        Else
            LabelMatcodeMark.Text = ""
            Check1.Checked = False
        End If 'materialcodemark

        LabelSeat.Text = bau.EndAus_Seat
        LabelCap.Text = bau.EndAus_Cap
        LabelFlangeE.Text = bau.EndAus_FlangeE


        ' These fill helpers run after every EndAus field above has been set, including the
        ' defaults copied in the existing-valve branch.
        Call sitz_belegen()
        Call kappe_belegen()
        Call eflansch_belegen()


        Call zube_belegen()


        Call mat_belegen()

        'Blowdown:
        '---------
        Call SDINBlowdown("R")
        ' SDINBlowdown leaves its value in bau.EndAus_blowdown. The "XX" placeholder in the dialog
        ' text becomes that number, or "?" when it is MDEF. The result is appended to the caption
        ' option1_0 already has.
        ergebnis1 = MDIALOG(34, 5)
        If bau.EndAus_blowdown <> MDEF Then
            UTILITYStringReplace("XX", CStr(bau.EndAus_blowdown), ergebnis1)
        Else
            UTILITYStringReplace("XX", "?", ergebnis1)
        End If
        option1_0.Text = option1_0.Text + " , " + ergebnis1


        ' The second call, with "", produces the blowdown value shown for option1_1 in the same
        ' way.
        Call SDINBlowdown("")
        ergebnis1 = MDIALOG(34, 6)
        If bau.EndAus_blowdown <> MDEF Then
            UTILITYStringReplace("XX", CStr(bau.EndAus_blowdown), ergebnis1)
        Else
            UTILITYStringReplace("XX", "?", ergebnis1)
        End If
        option1_1.Text = option1_1.Text + " , " + ergebnis1


        'textbox1 anzeigen (Materialzuordnungen)unicode umsetzen
        '-------------------------------------------------------
        Call UTILITYUnicode_AufString(bau.EndAus_sdin_mat_code_Unicode, bau.EndAus_sdin_mat_code)
        ' Each material field is first filled from its _Unicode counterpart and then shown
        ' trimmed. The eight text boxes take, in order, code, code text, body, bonnet, nozzle,
        ' disc, bellows and spring.
        Text1_0.Text = Trim(bau.EndAus_sdin_mat_code)

        Call UTILITYUnicode_AufString(bau.EndAus_sdin_mat_code_text_Unicode, bau.EndAus_sdin_mat_code_text)
        Text1_1.Text = Trim(bau.EndAus_sdin_mat_code_text)

        Call UTILITYUnicode_AufString(bau.EndAus_sdin_mat_body_Unicode, bau.EndAus_sdin_mat_body)
        Text1_2.Text = Trim(bau.EndAus_sdin_mat_body)

        Call UTILITYUnicode_AufString(bau.EndAus_sdin_mat_bonnet_Unicode, bau.EndAus_sdin_mat_bonnet)
        Text1_3.Text = Trim(bau.EndAus_sdin_mat_bonnet)

        Call UTILITYUnicode_AufString(bau.EndAus_sdin_mat_nozzle_Unicode, bau.EndAus_sdin_mat_nozzle)
        Text1_4.Text = Trim(bau.EndAus_sdin_mat_nozzle)
        Call UTILITYUnicode_AufString(bau.EndAus_sdin_mat_disc_Unicode, bau.EndAus_sdin_mat_disc)
        Text1_5.Text = Trim(bau.EndAus_sdin_mat_disc)

        Call UTILITYUnicode_AufString(bau.EndAus_sdin_mat_bellows_Unicode, bau.EndAus_sdin_mat_bellows)
        Text1_6.Text = Trim(bau.EndAus_sdin_mat_bellows)

        Call UTILITYUnicode_AufString(bau.EndAus_sdin_mat_spring_Unicode, bau.EndAus_sdin_mat_spring)
        Text1_7.Text = Trim(bau.EndAus_sdin_mat_spring)


        ' RTB1 is locked again and the wait cursor reset before the closing "99:" marker is
        ' written.
        RTB1.ReadOnly = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Utility.Utility_ErrPos = "99:FormMitWertenBelegen"
    End Function 'Formmitwertenbelegen()

    ''' <summary>
    ''' RTB2 always gets six fixed dialog lines. woher "TOOLBAR1_FALSE" unlocks all group boxes and
    ''' options. Any other value locks them only when the special valve is active, and PanelInfo is
    ''' shown only for "TOOLBAR1_TRUE". The result is set to True and never changed.
    ''' </summary>
    Private Function FormMitWertenBelegenSpezialVentil(ByVal woher As String) As Boolean

        Utility.Utility_ErrPos = "01:FormMitWertenBelegenSpezialVentil"
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        FormMitWertenBelegenSpezialVentil = True

        woher = Trim(woher.ToUpper)
        ' The special-valve marker is hidden first and shown again only in the branch where the
        ' special valve is active.
        LabelSpezialVentilX.Visible = False


        'textbox2 anzeigen (spez.Dienste)
        '--------------------------------
        RTB2.ReadOnly = False
        ' ReadOnly is lifted before Clear and the insertions, and restored at the end of the
        ' method.
        RTB2.Clear()


        'spez. rtf buffer aufbauen
        '-------------------------
        RTB2.SelectionColor = Color.Blue
        ' Colour and font are set again before every insertion so each line is blue Arial 12 no
        ' matter what was inserted before.
        RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(34, 52) + vbCr

        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(34, 53) + vbCr

        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(34, 54) + vbCr + vbCr
        RTB2.Refresh()

        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(34, 59) + vbCr

        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(34, 60) + vbCr

        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(34, 61) + vbCr
        RTB2.Refresh()


        ' This branch re-enables everything whatever EndAus_SpezialVentilAktiviert holds, and
        ' switches List2_1 back to owner drawing.
        If woher = "TOOLBAR1_FALSE" Then

            LabelSpezialVentilX.Visible = False ' immer false
            PanelInfo.Visible = False
            LabelInfo2.Visible = False
            GroupBox4.Enabled = True
            GroupBox6.Enabled = True
            GroupBox7.Enabled = True
            GroupBox8.Enabled = True
            option1_0.Enabled = True
            option1_1.Enabled = True
            List2_1.DrawMode = DrawMode.OwnerDrawFixed

        Else

            ' When the special valve is not active, nothing here changes, so the controls keep the
            ' state they already had.
            If bau.EndAus_SpezialVentilAktiviert = -1 Then

                LabelSpezialVentilX.Visible = True

                If woher = "TOOLBAR1_TRUE" Then
                    PanelInfo.Visible = True
                End If

                LabelInfo2.Visible = True
                GroupBox4.Enabled = False
                GroupBox6.Enabled = False
                GroupBox7.Enabled = False
                GroupBox8.Enabled = False

                option1_0.Enabled = False
                option1_1.Enabled = False


                List2_1.DrawMode = DrawMode.Normal

            End If

            ' Two info blocks are appended, each an INFO bitmap with text followed by a LEER
            ' bitmap with text. Auslesen("") must run before bau.SP_VentilBezEndauslegung is read,
            ' because that value then feeds both LabelInfo2 and the red Arial 16 line.
            If bau.EndAus_SpezialVentilAktiviert = -1 Then

                RTB2.SelectedText = vbCr
                UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                RTB2.SelectionColor = Color.Blue
                RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
                RTB2.SelectedText = MDIALOG(34, 55) + vbCr
                UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir + "LEER.BMP")
                RTB2.SelectionColor = Color.Blue
                RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
                RTB2.SelectedText = MDIALOG(34, 56) + vbCr
                RTB2.Refresh()

                RTB2.SelectedText = vbCr
                UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                RTB2.SelectionColor = Color.Blue
                RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
                RTB2.SelectedText = MDIALOG(34, 57) + vbCr
                UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir + "LEER.BMP")
                RTB2.SelectionColor = Color.Blue
                RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
                RTB2.SelectedText = MDIALOG(34, 58) + vbCr
                RTB2.Refresh()

                'Serie aus Data1.mdb ... spezialtabelle mit B#### Bezeichnung suchen
                '--------------------------------------------------------------------
                Call Auslesen("")

                'LabelInfo2 = Bezeichnung und Funktion der Endauslegung
                '------------------------------------------------------
                LabelInfo2.Text = bau.SP_VentilBezEndauslegung


                'spez. rtf buffer2 aufbauen
                '--------------------------
                RTB2.SelectedText = vbCr

                RTB2.SelectionColor = Color.Red
                RTB2.SelectionFont = New System.Drawing.Font("Arial", 16)
                RTB2.SelectedText = bau.SP_VentilBezEndauslegung + vbCr

            End If

        End If 'toolbar1_false


        'textbox2 abblocken (spez. Dienste)
        '----------------------------------
        RTB2.ReadOnly = True


    End Function 'FormMitwerten BelegenSpezialVentil()

    ''' <summary>
    ''' Woher is upper-cased, so the control names match in any letter case, e.g. "list1_0" matches
    ''' "LIST1_0".
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility.Utility_ErrPos = "01:ErgebnisClear"

        Woher = Woher.ToUpper
        aktion = aktion.ToUpper

        'globale Modifizierung Daten erlaubt
        '-----------------------------------
        Utility.Utility_ErrPos = "02:ErgebnisClear"
        ' The form is marked as modified on every call, whatever the caller.
        Global_FormModify = -1

        Dim tmp As Integer = 0

        If Woher = "LIST1_0" Then tmp = -1
        If Woher = "LIST1_1" Then tmp = -1
        If Woher = "LIST1_2" Then tmp = -1
        If Woher = "LIST2_1" Then tmp = -1
        If Woher = "OPTION1_0" Then tmp = -1
        If Woher = "OPTION1_1" Then tmp = -1

        If tmp = -1 Then
            ' Only changes from the three List1 lists, List2_1 and the two Stellring options blank
            ' the special-valve data.
            BauBlank("SPEZIALVENTIL")
        End If


    End Sub 'ergebnis clear

    Private Sub VentilStatusBildSetzen(ByVal datei As String)
        ' The old image is kept and disposed only after the new one is assigned, so the PictureBox
        ' never holds a disposed image. Disposing also releases the file handle that
        ' Image.FromFile keeps open.
        Dim altesBild As System.Drawing.Image = PBVentilStatus.Image
        PBVentilStatus.Image = System.Drawing.Image.FromFile(datei)
        If altesBild IsNot Nothing Then altesBild.Dispose()
    End Sub

End Class
