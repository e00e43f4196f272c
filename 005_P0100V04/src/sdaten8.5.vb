' Fills the sdaten8 form from the shared design record bau: header labels, tooltips, the status
' picture, the RTB1 and RTB2 info panes, material texts and the two adjusting-ring option buttons.
' When bau.form1_iEndauslegung_OK is 0, FormMitWertenBelegen also seeds the final-design fields in
' bau, derives the cold differential pressure and runs Berechnen2 before showing the results.
' FormMitWertenBelegenSpezialVentil then locks or unlocks the same group boxes and option buttons,
' depending on a caller tag and on whether the special valve is active. ErgebnisClear and
' sitz_kontrolle react to user edits: the first blanks special-valve data for certain controls,
' and the second checks the set pressure against the range stored for the chosen seat.
Imports ADLabelEx

Partial Public Class sdaten8
    Inherits Form

    ''' <summary>
    ''' Always returns True, because the result is set once and never changed. Data flows one way,
    ''' from bau and the MDIALOG texts into the controls, except in the initial-design branch, which
    ''' writes defaults and derived pressures back into bau before Berechnen2 runs.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim s4 As String = ""
        Dim s6 As String = ""
        Dim wert2 As Single

        ' The marker is set to "01:" on entry and to "99:" at the end, so the value left in
        ' Utility_ErrPos shows how far the method got.
        Utility_ErrPos = "01:FormMitWertenBelegen"
        ' The wait cursor is reset to the default only on the normal path, near the end.
        Cursor.Current = Cursors.WaitCursor

        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper())

        ' RTB1 is cleared and made writable because content is added through SelectedText; it is
        ' made read-only again once filling ends.
        RTB1.Clear()
        RTB1.ReadOnly = False

        SpezialVentilStringsAufbereiten()

        'Die Felder weiss hinterlegen
        efelder1(0) = "A-          -          -  -  "
        ' Together with the assignment above, indices 0 to 7 of efelder1 and efelder2 all receive
        ' the same fixed template, and the erlaubt arrays are emptied, so nothing from an earlier
        ' fill survives.
        efelder1(1) = "A-          -          -  -  "
        efelder1(2) = "A-          -          -  -  "
        efelder1(3) = "A-          -          -  -  "
        efelder1(4) = "A-          -          -  -  "
        efelder1(5) = "A-          -          -  -  "
        efelder1(6) = "A-          -          -  -  "
        efelder1(7) = "A-          -          -  -  "
        efelder2(0) = "A-          -          -  -  "
        efelder2(1) = "A-          -          -  -  "
        efelder2(2) = "A-          -          -  -  "
        efelder2(3) = "A-          -          -  -  "
        efelder2(4) = "A-          -          -  -  "
        efelder2(5) = "A-          -          -  -  "
        efelder2(6) = "A-          -          -  -  "
        efelder2(7) = "A-          -          -  -  "
        erlaubt1(0) = ""
        erlaubt1(1) = ""
        erlaubt1(2) = ""
        erlaubt1(3) = ""
        erlaubt1(4) = ""
        erlaubt1(5) = ""
        erlaubt1(6) = ""
        erlaubt1(7) = ""
        erlaubt2(0) = ""
        erlaubt2(1) = ""
        erlaubt2(2) = ""
        erlaubt2(3) = ""
        erlaubt2(4) = ""
        erlaubt2(5) = ""
        erlaubt2(6) = ""
        erlaubt2(7) = ""

        '----------------------------------------------------------------------------------------------------------------------
        'Kopfdaten belegen
        LabelStueckzahl.Text = bau.form1_VentilMenge & " " & MDIALOG(9, 2)
        ' The header labels are plain copies of the bau values, with no conversion.
        LabelSerie.Text = bau.form1_VentilSerie
        LabelHaube.Text = bau.form1_VentilHaube
        LabelDS.Text = bau.form1_VentilDS
        LabelSKB.Text = bau.form1_VentilSKB

        '----------------------------------------------------------------------------------------------------------------------
        'Ventilserie image einsetzen, Doku und HELP mit aufgenommen
        s4 = MDIALOG(9, 18) & bau.form1_VentilSerieIntern
        ' The series tooltip combines a dialog text with the internal series name, not the
        ' displayed one.
        Me.ToolTip1.SetToolTip(Me.LabelSerie, s4)
        '----------------------------------------------------------------------------------------------------------------------
        'Stellring image einsetzen, Doku und HELP mit aufgenommen
        s4 = MDIALOG(9, 19)
        Me.ToolTip1.SetToolTip(Me.LabelStellring, s4)

        'Aktuell gewählten Ventilstatus belegen
        ToolBarButton4.Visible = False
        ' The button is hidden first and then shown only when bau.form2_BereichSpezial is True, so
        ' every fill reflects the current state.
        If bau.form2_BereichSpezial = True Then
            ToolBarButton4.Visible = True
        End If

        'SStatusAnzeigen
        If bau.form1_VentilStatus = "ERROR" Then
            ' ERROR shows NO.BMP, OK shows OK.BMP, OK1 shows OK1.BMP and WARNUNG shows WARN.BMP;
            ' any other status leaves the previous picture in place.
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "NO.BMP")
        Else
            If bau.form1_VentilStatus = "OK" Then
                Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "OK.BMP")
            Else
                If bau.form1_VentilStatus = "OK1" Then
                    Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "OK1.BMP")
                Else
                    If bau.form1_VentilStatus = "WARNUNG" Then
                        Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "WARN.BMP")
                    End If
                End If
            End If
        End If

        'Haubentext HELP und Doku
        s4 = bau.form1_VentilHaube
        ' Only the codes O, C and B get a prefix and a per-code text; for example, "C" becomes
        ' MDIALOG(9, 12) & "C" & MDIALOG(8, 94). After one match s4 is longer than one letter, so
        ' the later checks cannot fire. Any other code is shown raw.
        If s4 = "O" Then
            s4 = MDIALOG(9, 12) & s4 & MDIALOG(8, 93)
        End If
        If s4 = "C" Then
            s4 = MDIALOG(9, 12) & s4 & MDIALOG(8, 94)
        End If
        If s4 = "B" Then
            s4 = MDIALOG(9, 12) & s4 & MDIALOG(8, 95)
        End If
        Me.ToolTip1.SetToolTip(Me.LabelHaube, s4)

        'Tooltip SKB Buchstabe
        s4 = MDIALOG(9, 9) & bau.form1_VentilSKB & " , "
        ' The SKB letter selects an index into s_a0_zoll: D=0, E=1, F=2, G=3, H=4, J=5, K=6, L=7,
        ' M=8, N=9, P=10, Q=11, R=12, T=13, skipping I, O and S. An unlisted letter leaves s6
        ' empty, so the tooltip ends with just " in²".
        If bau.form1_VentilSKB = "D" Then
            s6 = s_a0_zoll(0)
        End If
        If bau.form1_VentilSKB = "E" Then
            s6 = s_a0_zoll(1)
        End If
        If bau.form1_VentilSKB = "F" Then
            s6 = s_a0_zoll(2)
        End If
        If bau.form1_VentilSKB = "G" Then
            s6 = s_a0_zoll(3)
        End If
        If bau.form1_VentilSKB = "H" Then
            s6 = s_a0_zoll(4)
        End If
        If bau.form1_VentilSKB = "J" Then
            s6 = s_a0_zoll(5)
        End If
        If bau.form1_VentilSKB = "K" Then
            s6 = s_a0_zoll(6)
        End If
        If bau.form1_VentilSKB = "L" Then
            s6 = s_a0_zoll(7)
        End If
        If bau.form1_VentilSKB = "M" Then
            s6 = s_a0_zoll(8)
        End If
        If bau.form1_VentilSKB = "N" Then
            s6 = s_a0_zoll(9)
        End If
        If bau.form1_VentilSKB = "P" Then
            s6 = s_a0_zoll(10)
        End If
        If bau.form1_VentilSKB = "Q" Then
            s6 = s_a0_zoll(11)
        End If
        If bau.form1_VentilSKB = "R" Then
            s6 = s_a0_zoll(12)
        End If
        If bau.form1_VentilSKB = "T" Then
            s6 = s_a0_zoll(13)
        End If
        s4 = s4 & MDIALOG(9, 13) & s6 & " in²"
        Me.ToolTip1.SetToolTip(Me.LabelSKB, s4)

        ' The two nominal sizes are copied as text, and the unit label is fixed to inch whatever
        ' the selected units are.
        Label8_0.Text = bau.form1_VentilDNE
        Label8_1.Text = bau.form1_VentilDNA
        Label8_2.Text = "inch"

        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")

        ' Colour and font are set before SelectedText because inserted text takes the current
        ' selection attributes.
        RTB1.SelectionColor = Color.Black

        RTB1.SelectionFont = New Font("Arial", 10)
        RTB1.SelectedText = MDIALOG(9, 22)
        RTB1.SelectedText = vbCr

        RTB1.Refresh()

        'Tabelle belegen
        Call SMakeDatenbelegen(Utility_Sprache)

        ' The pressure-stage tooltip is built after the table fill. s_dstufe is indexed by Val of
        ' the DS text, so "16" reads s_dstufe(16), and non-numeric text gives index 0.
        s4 = MDIALOG(9, 17)  'Angefragte Druckstufe
        s4 = s4 & bau.form1_VentilDS & MDIALOG(8, 92)  '°C Fussnote
        s4 = s4 & bau.form1_VentilClass_E & " ," & " "  'Druckstufen Buchstabe eingelesen
        s4 = s4 & s_dstufe(Val(bau.form1_VentilDS)) 'tatsächliche Druckstufe
        Me.ToolTip1.SetToolTip(Me.LabelDS, s4)

        '========================================================================
        '====================Vorausberechnung ENDAUSLEGUNG=======================
        '========================================================================
        If bau.form1_iEndauslegung_OK = True Then
            ' For an existing final design the stored ring choice is shown: "" checks option1_0
            ' and "L" checks option1_1. Unless EndAus_Stellring is "*", both options are disabled
            ' so the fixed ring cannot be changed.
            LabelStellring.Text = bau.EndAus_StellringGewaehlt
            If (bau.EndAus_StellringGewaehlt = "") Then
                option1_0.Checked = True
            Else
                If (bau.EndAus_StellringGewaehlt = "L") Then
                    option1_1.Checked = True
                End If
            End If
            If bau.EndAus_Stellring <> "*" Then
                option1_0.Enabled = False
                option1_1.Enabled = False
            End If
        End If
        If bau.form1_iEndauslegung_OK = 0 Then
            ' For an initial design the material code comes from form1, and seat, cap and flange
            ' start from the s_def_ defaults.
            bau.EndAus_MatCode = bau.form1_VentilMatCode
            bau.EndAus_Seat = s_def_seat
            bau.EndAus_Cap = s_def_cap
            bau.EndAus_FlangeE = s_def_flange

            'Im Falle eines Vollub-Sicherheitsventils diese Voreinstellung vornehmen
            If bau.form2_u_pansprech = 2 _
            Or bau.form2_u_pansprech = 4 _
            Or bau.form2_u_pansprech = 6 _
            Or bau.form2_u_pansprech = 14 _
            Or bau.form2_u_pansprech = 16 Then

                ' Only the set-pressure unit codes 2, 4, 6, 14 and 16 take the conversion path,
                ' always in unit group 1.
                UNITGruppe = 1
                ' These checks copy the code unchanged, so UNITEinheit ends up equal to
                ' bau.form2_u_pansprech.
                If bau.form2_u_pansprech = 2 Then
                    UNITEinheit = 2
                End If
                If bau.form2_u_pansprech = 4 Then
                    UNITEinheit = 4
                End If
                If bau.form2_u_pansprech = 6 Then
                    UNITEinheit = 6
                End If
                If bau.form2_u_pansprech = 14 Then
                    UNITEinheit = 14
                End If
                If bau.form2_u_pansprech = 16 Then
                    UNITEinheit = 16
                End If

                ' UNITEinheitNeu becomes one below the group-1 output unit: 2 gives 1, 4 gives 3,
                ' 6 gives 5, 14 gives 13 and 16 gives 15. Any other output unit leaves
                ' UNITEinheitNeu at its previous value.
                If bau.AusgabeUnit(UNITGruppe) = 2 Then
                    'derzeit bar gewählt
                    UNITEinheitNeu = 1
                End If
                If bau.AusgabeUnit(UNITGruppe) = 4 Then
                    'derzeit psi gewählt
                    UNITEinheitNeu = 3
                End If
                If bau.AusgabeUnit(UNITGruppe) = 6 Then
                    'derzeit inHg (Vacuum) gewählt
                    UNITEinheitNeu = 5
                End If
                If bau.AusgabeUnit(UNITGruppe) = 14 Then
                    'derzeit statmdhg
                    UNITEinheitNeu = 13
                End If
                If bau.AusgabeUnit(UNITGruppe) = 16 Then
                    'derzeit Kpa
                    UNITEinheitNeu = 15
                End If

                UNITWert = bau.form2_pansprech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                ' The set pressure is rounded to 4 decimals. The back pressure is converted with
                ' the same unit pair, an MDEF result is replaced by 0, and it is also rounded to 4
                ' decimals.
                UNITErgebnis = Math.Round(UNITErgebnis, 4)

                UNITWert1 = bau.form2_pgegen_kon
                UNITRcode = UnitUmrechnen(UNITWert1, UNITEinheitNeu, UNITGruppe, UNITEinheit, wert2)
                If wert2 = MDEF Then
                    wert2 = 0
                End If
                wert2 = Math.Round(wert2, 4)
            Else
                ' With any other set-pressure unit, both pressures are used as entered, without
                ' conversion or rounding.
                UNITErgebnis = bau.form2_pansprech
                wert2 = bau.form2_pgegen_kon
            End If

            ' For bonnet O or C the cold differential is the set pressure minus the back pressure,
            ' with MDEF counted as 0; for example, 10 and 2 give 8. Other bonnets use the set
            ' pressure alone. The _save field keeps a copy of the value.
            If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then
                wert2 = wert2
                If wert2 = MDEF Then
                    wert2 = 0
                End If
                bau.form2_cold_diffUeberdruck = UNITErgebnis - wert2
                bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
            Else
                bau.form2_cold_diffUeberdruck = UNITErgebnis
                bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
            End If

            ' "*" allows a free choice and defaults to option1_0 with both options enabled. "L"
            ' forces option1_1 and " " forces option1_0, and both of these lock the options. Any
            ' other value changes neither the options nor EndAus_StellringGewaehlt.
            bau.EndAus_Stellring = bau.form1_VentilStellring
            If bau.EndAus_Stellring = "*" Then
                bau.EndAus_StellringGewaehlt = ""
                option1_0.Checked = True
            Else
                If bau.EndAus_Stellring = "L" Then
                    bau.EndAus_StellringGewaehlt = "L"
                    option1_1.Checked = True
                    option1_0.Enabled = False
                    option1_1.Enabled = False
                Else
                    If bau.EndAus_Stellring = " " Then
                        bau.EndAus_StellringGewaehlt = ""
                        option1_0.Checked = True
                        option1_0.Enabled = False
                        option1_1.Enabled = False
                    End If
                End If
            End If
            LabelStellring.Text = bau.EndAus_StellringGewaehlt
            ' The Hubblock fields are reset to MDEF and the flag to 0 before Berechnen2, so the
            ' calculation does not reuse earlier Hubblock results.
            bau.form1_iHubblock_OK = 0
            bau.form27_qmerfblock = MDEF
            bau.form27_qverfblock = MDEF
            bau.form27_HubblockInMM = MDEF
            Call Berechnen2()
        End If
        '======================================================
        LabelMatCode.Text = bau.EndAus_MatCode
        ' With manual material entry, LabelMatCodeM is shown and List2_0 is disabled and drawn
        ' normally. Otherwise List2_0 stays selectable with owner drawing and LabelMatCode is
        ' shown.
        LabelMatCodeM.Text = bau.EndAus_s_mat_code
        If bau.EndAus_MatcodeEingabe = True Then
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
        End If
        ' The mark flag is mirrored both as an "X" label and in Check1.
        If bau.EndAus_MatcodeMark = True Then
            LabelMatcodeMark.Text = "X"
            Check1.Checked = True
        Else
            LabelMatcodeMark.Text = ""
            Check1.Checked = False
        End If

        ' The seat, cap and flange labels are set before the *_belegen calls, which come next.
        LabelSeat.Text = bau.EndAus_Seat
        LabelCap.Text = bau.EndAus_Cap
        LabelFlangeE.Text = bau.EndAus_FlangeE

        'Einstellen der Sitz/Kappe/Flansch/Zubehör
        Call sitz_belegen()
        Call kappe_belegen()
        Call eflansch_belegen()
        Call zube_belegen()
        Call mat_belegen()

        'Einstellen Blowdown option1_1.Text
        Call SBlowdown("")
        ' bau.EndAus_blowdown is read right after SBlowdown("") for the option without ring, and
        ' later after SBlowdown("L") for the ring option. The "XX" placeholder takes the value, or
        ' "?" when it is MDEF, and the result is appended to the caption.
        s4 = MDIALOG(9, 5)
        If bau.EndAus_blowdown <> MDEF Then
            UTILITYStringReplace("XX", bau.EndAus_blowdown, s4)
        Else
            UTILITYStringReplace("XX", "?", s4)
        End If
        option1_0.Text = option1_0.Text & " , " & s4

        'Einstellen Blowdown option1_2.Text
        Call SBlowdown("L")
        s4 = MDIALOG(9, 6)
        If bau.EndAus_blowdown <> MDEF Then
            UTILITYStringReplace("XX", bau.EndAus_blowdown, s4)
        Else
            UTILITYStringReplace("XX", "?", s4)
        End If
        option1_1.Text = option1_1.Text & " , " & s4

        '=====================
        Call UTILITYUnicode_AufString(bau.EndAus_s_mat_code_Unicode, bau.EndAus_s_mat_code)
        ' Each material text is rebuilt from its Unicode field by UTILITYUnicode_AufString and
        ' then trimmed into its box, from Text1_0 (code) through Text1_7 (spring).
        Text1_0.Text = Trim(bau.EndAus_s_mat_code)
        '==========================
        Call UTILITYUnicode_AufString(bau.EndAus_s_mat_code_text_Unicode, bau.EndAus_s_mat_code_text)
        Text1_1.Text = Trim(bau.EndAus_s_mat_code_text)
        '==========================
        Call UTILITYUnicode_AufString(bau.EndAus_s_mat_body_Unicode, bau.EndAus_s_mat_body)
        Text1_2.Text = Trim(bau.EndAus_s_mat_body)
        '==========================
        Call UTILITYUnicode_AufString(bau.EndAus_s_mat_bonnet_Unicode, bau.EndAus_s_mat_bonnet)
        Text1_3.Text = Trim(bau.EndAus_s_mat_bonnet)
        '==========================
        Call UTILITYUnicode_AufString(bau.EndAus_s_mat_nozzle_Unicode, bau.EndAus_s_mat_nozzle)
        Text1_4.Text = Trim(bau.EndAus_s_mat_nozzle)
        '==========================
        Call UTILITYUnicode_AufString(bau.EndAus_s_mat_disc_Unicode, bau.EndAus_s_mat_disc)
        Text1_5.Text = Trim(bau.EndAus_s_mat_disc)
        '==========================
        Call UTILITYUnicode_AufString(bau.EndAus_s_mat_bellows_Unicode, bau.EndAus_s_mat_bellows)
        Text1_6.Text = Trim(bau.EndAus_s_mat_bellows)
        '==========================
        Call UTILITYUnicode_AufString(bau.EndAus_s_mat_spring_Unicode, bau.EndAus_s_mat_spring)
        Text1_7.Text = Trim(bau.EndAus_s_mat_spring)
        '==========================
        RTB1.ReadOnly = True
        Cursor.Current = Cursors.Default

        Utility_ErrPos = "99:FormMitWertenBelegen"
    End Function

    ''' <summary>
    ''' Always returns True. woher is trimmed and uppercased, so "toolbar1_true " matches
    ''' TOOLBAR1_TRUE. RTB2 always gets six blue dialog lines. TOOLBAR1_FALSE re-enables the group
    ''' boxes and ring options. Any other tag locks them only while the special valve is active, and
    ''' in that case appends hints and the valve designation.
    ''' </summary>
    Private Function FormMitWertenBelegenSpezialVentil(ByVal woher As String) As Boolean
        Utility_ErrPos = "01:FormMitWertenBelegenSpezialVentil"
        Cursor.Current = Cursors.WaitCursor

        FormMitWertenBelegenSpezialVentil = True
        woher = Trim(woher.ToUpper())

        '---------------------------------------------------
        LabelSpezialVentilX.Visible = False
        RTB2.ReadOnly = False

        RTB2.Clear()
        ' Colour and font are reset before every insert because each SelectedText takes the
        ' current selection attributes.
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(9, 52) & vbCr
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(9, 53) & vbCr
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(9, 54) & vbCr & vbCr
        RTB2.Refresh()

        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(9, 59) & vbCr
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(9, 60) & vbCr
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectionFont = New Font("Arial", 12)
        RTB2.SelectedText = MDIALOG(9, 61) & vbCr
        RTB2.Refresh()

        'von Toolbar1_False aus aufgerufen
        If woher = "TOOLBAR1_FALSE" Then
            ' With TOOLBAR1_FALSE, the info elements are hidden and editing is re-enabled whatever
            ' the special-valve flag says.
            LabelSpezialVentilX.Visible = False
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
            If bau.EndAus_SpezialVentilAktiviert = True Then
                LabelSpezialVentilX.Visible = True
                If woher = "TOOLBAR1_TRUE" Then
                    ' PanelInfo appears only for TOOLBAR1_TRUE, while LabelInfo2 appears for any
                    ' non-FALSE tag when the valve is active.
                    PanelInfo.Visible = True
                End If
                LabelInfo2.Visible = True
                GroupBox4.Enabled = False
                GroupBox6.Enabled = False
                GroupBox7.Enabled = False
                GroupBox8.Enabled = False
                option1_0.Enabled = False
                option1_1.Enabled = False
                ' List2_1 switches to normal drawing while the controls are locked, and back to
                ' owner drawing in the TOOLBAR1_FALSE branch.
                List2_1.DrawMode = DrawMode.Normal
            End If
            '============================

            If bau.EndAus_SpezialVentilAktiviert = True Then
                ' Two hint blocks follow, each with INFO.BMP plus a text, then LEER.BMP plus a
                ' second text.
                RTB2.SelectedText = vbCr
                Call UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB2.SelectionColor = Color.Blue
                RTB2.SelectionFont = New Font("Arial", 12)
                RTB2.SelectedText = MDIALOG(9, 55) & vbCr
                Call UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB2.SelectionColor = Color.Blue
                RTB2.SelectionFont = New Font("Arial", 12)
                RTB2.SelectedText = MDIALOG(9, 56) & vbCr
                RTB2.Refresh()

                RTB2.SelectedText = vbCr
                Call UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB2.SelectionColor = Color.Blue
                RTB2.SelectionFont = New Font("Arial", 12)
                RTB2.SelectedText = MDIALOG(9, 57) & vbCr
                Call UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB2.SelectionColor = Color.Blue
                RTB2.SelectionFont = New Font("Arial", 12)
                RTB2.SelectedText = MDIALOG(9, 58) & vbCr
                RTB2.Refresh()

                ' Auslesen must run first because the designation shown in LabelInfo2 and in RTB2
                ' is read from bau afterwards.
                Call Auslesen("")
                LabelInfo2.Text = bau.SP_VentilBezEndauslegung

                RTB2.SelectedText = vbCr
                RTB2.SelectionColor = Color.Red
                RTB2.SelectionFont = New Font("Arial", 16)
                ' The designation is written in red at 16 pt to stand out from the blue hint
                ' lines.
                RTB2.SelectedText = bau.SP_VentilBezEndauslegung & vbCr
            End If
        End If

        RTB2.ReadOnly = True
    End Function

    ''' <summary>
    ''' Always sets Global_FormModify. Only the sources LIST1_0, LIST1_1, LIST1_2, LIST2_1,
    ''' OPTION1_0 and OPTION1_1 (in any case) also call BauBlank("SPEZIALVENTIL"). The empty default
    ''' only marks the form as modified.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        'Ergebnisfelder leeren
        Dim wahr As Integer
        Utility_ErrPos = "01:ErgebnisClear"

        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()

        Utility_ErrPos = "02:ErgebnisClear"
        Global_FormModify = True

        ' wahr starts at 0 and is set to True, stored as -1 in the Integer, by any matching
        ' source.
        wahr = 0
        If Woher = "LIST1_0" Then
            wahr = True
        End If
        If Woher = "LIST1_1" Then
            wahr = True
        End If
        If Woher = "LIST1_2" Then
            wahr = True
        End If
        If Woher = "LIST2_1" Then
            wahr = True
        End If
        If Woher = "OPTION1_0" Then
            wahr = True
        End If
        If Woher = "OPTION1_1" Then
            wahr = True
        End If
        If wahr = True Then
            Call BauBlank("SPEZIALVENTIL")
        End If
    End Sub

    ''' <summary>
    ''' Converts the set pressure to unit 1 of group 1 and the temperature to unit 1 of group 2,
    ''' with MDEF counted as 0. It passes both to Ausdampfung_PA_TE, then checks the pressure
    ''' against the range of the first s_sitz entry for the current seat. Only a pressure outside
    ''' that range shows the message.
    ''' </summary>
    Private Sub sitz_kontrolle()
        Dim wert1 As Single
        Dim wert2 As Single

        Utility_ErrPos = "01:Sitz_Belegen"

        'Ansprechungsdata
        UNITGruppe = 1
        UNITEinheitNeu = 1 'derzeit bar gewählt
        UNITEinheit = bau.form2_u_pansprech
        UNITWert = bau.form2_pansprech
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then
            UNITErgebnis = 0
        End If
        wert1 = UNITErgebnis

        'TempdataEndausl.
        UNITGruppe = 2
        UNITEinheitNeu = 1 'derzeit bar gewählt
        UNITEinheit = bau.form2_u_temp
        UNITWert = bau.form2_temp
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then
            UNITErgebnis = 0
        End If
        wert2 = UNITErgebnis

        ' Receives the converted pressure and temperature together with the EndAus_te_berechnet
        ' and EndAus_pa_berechnet fields of bau.
        Ausdampfung_PA_TE(0, bau.EndAus_te_berechnet, bau.EndAus_pa_berechnet, wert1, wert2)
        ' SSitzRange runs before the loop, which reads s_sitz.
        Call SSitzRange()
        Dim j As Integer
        Dim r1 As Single
        Dim r2 As Single
        Dim ok As Integer

        ' ok stays -1 (pass) when no s_sitz entry starts with the seat letter, so no message
        ' appears.
        ok = -1
        For j = 0 To UBound(s_sitz)
            If Mid(s_sitz(j), 1, 1) = bau.EndAus_Seat Then
                ' The lower bound comes from characters 56 to 59 and the upper bound from 61 to
                ' 64. Both being 0 means no range, which passes. For example, r1 2.5 and r2 10
                ' with a pressure of 12 gives ok 0 and the message.
                r1 = CDbl(Val(Mid(s_sitz(j), 56, 4)))
                r2 = CDbl(Val(Mid(s_sitz(j), 61, 4)))
                If r1 = 0 And r2 = 0 Then
                    ok = -1
                Else
                    If wert1 >= r1 And wert1 <= r2 Then
                        ok = -1
                    Else
                        ok = 0
                    End If
                End If
                ' Only the first matching entry is checked.
                Exit For
            End If
        Next
        If ok = 0 Then
            Utility_Titel = MDIALOG(9, 62)
            Utility_Meldung = MDIALOG(9, 63)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If
    End Sub

    ''' <summary>
    ''' The old image is disposed only after the new one is assigned, so the PictureBox never holds
    ''' a disposed image and the old bitmap's file lock and resources are released. If FromFile
    ''' throws, the old image stays assigned and is not disposed.
    ''' </summary>
    Private Sub VentilStatusBildSetzen(ByVal datei As String)
        Dim altesBild As System.Drawing.Image = PBVentilStatus.Image
        PBVentilStatus.Image = System.Drawing.Image.FromFile(datei)
        If altesBild IsNot Nothing Then altesBild.Dispose()
    End Sub

End Class
