' Fills the valve data dialog from the shared `bau` record: header labels, tooltips, the status
' picture, the material text boxes and the rich-text info panel RTB1. When the final design flag
' is 0, it also seeds the final-design fields from defaults, computes the cold differential
' pressure and reruns SM_Berechnen2 before anything is displayed.
' FormMitWertenBelegenSpezialVentil rewrites RTB1 for a special valve and locks or unlocks the
' group boxes depending on the caller tag. ErgebnisClear and sitz_kontrolle react to user changes.
' All unit conversions share the global UNIT* variables, so a target unit left unset by one branch
' keeps the value from the previous conversion.
Option Strict Off
Option Explicit On

Partial Public Class smdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Always returns True: the result is set once at the start and never changed. Utility_ErrPos
    ''' is set to "01:" on entry and "99:" on exit, so after an exception it still holds the last
    ''' position reached.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Utility_ErrPos = "01:FormMitWertenBelegen"
        Cursor.Current = Cursors.WaitCursor
        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper())

        'Nach der Neuberechnung neuaufbauen der Detaildaten
        RTB1.Clear()
        ' RTB1 is unlocked so text and bitmaps can be inserted at the caret, and it is locked
        ' again at the end of the method.
        RTB1.ReadOnly = False

        Call SpezialVentilStringsAufbereiten()

        ' Every call resets all 13 entries of efelder1 (0 to 12) and all 8 entries of efelder2 (0
        ' to 7) to the same fixed template, so no content from a previous valve carries over.
        efelder1(0) = "A-          -          -  -  "
        efelder1(1) = "A-          -          -  -  "
        efelder1(2) = "A-          -          -  -  "
        efelder1(3) = "A-          -          -  -  "
        efelder1(4) = "A-          -          -  -  "
        efelder1(5) = "A-          -          -  -  "
        efelder1(6) = "A-          -          -  -  "
        efelder1(7) = "A-          -          -  -  "
        efelder1(8) = "A-          -          -  -  "
        efelder1(9) = "A-          -          -  -  "
        efelder1(10) = "A-          -          -  -  "
        efelder1(11) = "A-          -          -  -  "
        efelder1(12) = "A-          -          -  -  "

        efelder2(0) = "A-          -          -  -  "
        efelder2(1) = "A-          -          -  -  "
        efelder2(2) = "A-          -          -  -  "
        efelder2(3) = "A-          -          -  -  "
        efelder2(4) = "A-          -          -  -  "
        efelder2(5) = "A-          -          -  -  "
        efelder2(6) = "A-          -          -  -  "
        efelder2(7) = "A-          -          -  -  "

        ' The erlaubt arrays are cleared over the same index ranges as efelder1 and efelder2.
        erlaubt1(0) = ""
        erlaubt1(1) = ""
        erlaubt1(2) = ""
        erlaubt1(3) = ""
        erlaubt1(4) = ""
        erlaubt1(5) = ""
        erlaubt1(6) = ""
        erlaubt1(7) = ""
        erlaubt1(8) = ""
        erlaubt1(9) = ""
        erlaubt1(10) = ""
        erlaubt1(11) = ""
        erlaubt1(12) = ""

        erlaubt2(0) = ""
        erlaubt2(1) = ""
        erlaubt2(2) = ""
        erlaubt2(3) = ""
        erlaubt2(4) = ""
        erlaubt2(5) = ""
        erlaubt2(6) = ""
        erlaubt2(7) = ""

        ' The quantity label joins the count with a localized text from MDIALOG(30, 2).
        LabelStueckzahl.Text = CStr(bau.form1_VentilMenge) & " " & MDIALOG(30, 2)
        LabelSerie.Text = bau.form1_VentilSerie
        LabelHaube.Text = bau.form1_VentilHaube
        LabelDS.Text = Trim(bau.form1_VentilDS)
        LabelSKB.Text = bau.form1_VentilSKB
        LabelDNE.Text = bau.form1_VentilDNE
        LabelDNA.Text = bau.form1_VentilDNA


        Dim MyStringToolTip As String = MDIALOG(30, 18) & bau.form1_VentilSerieIntern
        ToolTip1.SetToolTip(LabelSerie, MyStringToolTip)

        ' The button is hidden first and shown only when form2_BereichSpezial is -1, the VB True
        ' value. Refilling the form therefore also hides it again.
        ToolBarButton4.Visible = False
        If bau.form2_BereichSpezial = -1 Then
            ToolBarButton4.Visible = True
        End If

        ' The picture is chosen by an exact, case-sensitive match on the status string. Any other
        ' status leaves the previous image in place.
        If bau.form1_VentilStatus = "ERROR" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "NO.BMP")
        ElseIf bau.form1_VentilStatus = "OK" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "OK.BMP")
        ElseIf bau.form1_VentilStatus = "OK1" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "OK1.BMP")
        ElseIf bau.form1_VentilStatus = "WARNUNG" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "WARN.BMP")
        End If

        MyStringToolTip = bau.form1_VentilHaube
        ' Only hood codes "C" and "B" get an expanded tooltip. After the "C" case the string no
        ' longer equals "B", so the second test cannot also fire. Any other code shows the raw
        ' value.
        If MyStringToolTip = "C" Then MyStringToolTip = MDIALOG(30, 12) & MyStringToolTip & MDIALOG(8, 94)
        If MyStringToolTip = "B" Then MyStringToolTip = MDIALOG(30, 12) & MyStringToolTip & MDIALOG(8, 95)
        ToolTip1.SetToolTip(LabelHaube, MyStringToolTip)


        ' The DS tooltip is replaced only for these two internal series. For any other series the
        ' tooltip set earlier stays.
        If UCase(Trim(bau.form1_VentilSerieIntern)) = "SMAPIFF" Then
            MyStringToolTip = MDIALOG(30, 17) & bau.form1_VentilDS & MDIALOG(8, 92)
            MyStringToolTip = MyStringToolTip & bau.form1_VentilClass_E
            ToolTip1.SetToolTip(LabelDS, MyStringToolTip)
        End If

        If UCase(Trim(bau.form1_VentilSerieIntern)) = "SMDINFF" Then
            MyStringToolTip = MDIALOG(30, 17) & bau.form1_VentilDS
            ToolTip1.SetToolTip(LabelDS, MyStringToolTip)
        End If


        ' This is a preliminary SKB tooltip. It is replaced after the area conversion further
        ' down.
        MyStringToolTip = MDIALOG(30, 9) & bau.form1_VentilSKB & " , "
        MyStringToolTip = MyStringToolTip & MDIALOG(30, 13)
        ToolTip1.SetToolTip(LabelSKB, MyStringToolTip)


        ' The bitmap and the heading are inserted at the caret of the freshly cleared box, so they
        ' appear first.
        Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Arial", 10)
        RTB1.SelectedText = MDIALOG(30, 22)
        RTB1.SelectedText = vbCr
        RTB1.Refresh()

        'ohne Berechnung
        Call SMMakeDatenbelegen(Utility_Sprache)

        ' A value of -1 means the final design is already done, so the data is only shown and not
        ' recomputed.
        If bau.form1_iEndauslegung_OK = -1 Then

            'nur Anzeigen
        End If

        Dim GEGEN_KON As Single
        ' Only a value of exactly 0 triggers seeding and recalculation. Seat, cap and flange are
        ' reset to the defaults, and the material code is copied from the form1 data.
        If bau.form1_iEndauslegung_OK = 0 Then
            bau.EndAus_MatCode = bau.form1_VentilMatCode
            bau.EndAus_Seat = sm_def_seat
            bau.EndAus_Cap = sm_def_cap
            bau.EndAus_FlangeE = sm_def_flange

            ' Characters 6 and 7 of the internal series are tested. "GG" replaces the flange
            ' default with sm_def_gew and disables GroupBox8.
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                bau.EndAus_FlangeE = sm_def_gew
                GroupBox8.Enabled = False
            End If

            'neuberechnung
            If bau.form2_u_pansprech = 2 Or bau.form2_u_pansprech = 4 Or bau.form2_u_pansprech = 6 _
            Or bau.form2_u_pansprech = 14 Or bau.form2_u_pansprech = 16 Then
                ' For input units 2, 4, 6, 14 and 16 in group 1, the target unit is one below the
                ' output unit bau.AusgabeUnit(1). Example: AusgabeUnit(1) = 4 gives UNITEinheitNeu
                ' = 3. If AusgabeUnit(1) is none of the five, UNITEinheitNeu keeps its previous
                ' global value.
                UNITGruppe = 1
                If bau.form2_u_pansprech = 2 Then UNITEinheit = 2
                If bau.form2_u_pansprech = 4 Then UNITEinheit = 4
                If bau.form2_u_pansprech = 6 Then UNITEinheit = 6
                If bau.form2_u_pansprech = 14 Then UNITEinheit = 14
                If bau.form2_u_pansprech = 16 Then UNITEinheit = 16

                If bau.AusgabeUnit(UNITGruppe) = 2 Then UNITEinheitNeu = 1
                If bau.AusgabeUnit(UNITGruppe) = 4 Then UNITEinheitNeu = 3
                If bau.AusgabeUnit(UNITGruppe) = 6 Then UNITEinheitNeu = 5
                If bau.AusgabeUnit(UNITGruppe) = 14 Then UNITEinheitNeu = 13
                If bau.AusgabeUnit(UNITGruppe) = 16 Then UNITEinheitNeu = 15

                UNITWert = bau.form2_pansprech
                ' UnitUmrechnen receives the value, the target unit, the group and the source
                ' unit, and writes its result into the last argument.
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITErgebnis = Math.Round(UNITErgebnis, 4)

                UNITWert1 = bau.form2_pgegen_kon
                UNITRcode = UnitUmrechnen(UNITWert1, UNITEinheitNeu, UNITGruppe, UNITEinheit, GEGEN_KON)
                ' A converted back pressure equal to MDEF is treated as zero before rounding to 4
                ' decimals.
                If GEGEN_KON = MDEF Then GEGEN_KON = 0
                GEGEN_KON = Math.Round(GEGEN_KON, 4)
            Else
                ' Other units skip conversion, and the raw set pressure and back pressure are
                ' used.
                UNITErgebnis = bau.form2_pansprech
                GEGEN_KON = bau.form2_pgegen_kon
            End If
            ' For hood "O" or "C" the back pressure is subtracted. Example: 10 minus 2 gives a
            ' cold differential pressure of 8. Any other hood uses the set pressure alone. The
            ' _save copy keeps the value as computed here.
            If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then
                GEGEN_KON = GEGEN_KON
                If GEGEN_KON = MDEF Then GEGEN_KON = 0
                bau.form2_cold_diffUeberdruck = UNITErgebnis - GEGEN_KON
                bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
            Else
                bau.form2_cold_diffUeberdruck = UNITErgebnis
                bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
            End If
            ' The lift-limit flag and the three form27 values are reset before SM_Berechnen2 runs,
            ' so they do not carry over from an earlier calculation.
            bau.form1_iHubblock_OK = 0
            bau.form27_qmerfblock = 3.0E+33
            bau.form27_qverfblock = 3.0E+33
            bau.form27_HubblockInMM = 3.0E+33
            Call SM_Berechnen2()
        End If

        ' UNITra is emptied so the formatted text starts fresh. If iAnschluss is neither 1 nor 2,
        ' UNITEinheitNeu stays as the previous conversion left it.
        UNITra = ""
        UNITWert = bau.form9_vorh_querschnitt
        UNITGruppe = 4
        UNITEinheit = 1 ''vom system aus cmm
        If bau.form1_iAnschluss = 1 Then
            UNITEinheitNeu = 4
        ElseIf bau.form1_iAnschluss = 2 Then
            UNITEinheitNeu = 3
        End If
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        ' The converted area is formatted with the user's decimal separator into UNITra, and
        ' UnitBestimmenText supplies the localized unit name.
        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
        Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")

        ' This replaces the earlier SKB tooltip and appends the formatted area and its unit.
        MyStringToolTip = MDIALOG(30, 9) & bau.form1_VentilSKB & " , "
        MyStringToolTip = MyStringToolTip & MDIALOG(30, 13) & UNITra & " " & UNITText
        ToolTip1.SetToolTip(LabelSKB, MyStringToolTip)

        LabelMatCode.Text = bau.EndAus_MatCode 'richtiger matcode wird eingegeben
        LabelMatCodeM.Text = bau.EndAus_sm_mat_code

        ' When MatcodeEingabe is -1, the code is entered by hand. The check box is ticked, List2_0
        ' is disabled and drawn normally, and LabelMatCodeM replaces LabelMatCode.
        If bau.EndAus_MatcodeEingabe = -1 Then
            Check2.Checked = True
            List2_0.Enabled = False
            LabelMatCode.Visible = False
            LabelMatCodeM.Visible = True
            List2_0.DrawMode = System.Windows.Forms.DrawMode.Normal
        Else
            Check2.Checked = False
            List2_0.Enabled = True
            LabelMatCode.Visible = True
            LabelMatCodeM.Visible = False
            List2_0.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        End If

        ' Check1 and the "X" label always show the same MatcodeMark state.
        If bau.EndAus_MatcodeMark = -1 Then
            LabelMatcodeMark.Text = "X"
            Check1.Checked = True
        Else
            LabelMatcodeMark.Text = ""
            Check1.Checked = False
        End If

        LabelSeat.Text = bau.EndAus_Seat
        LabelCap.Text = bau.EndAus_Cap
        LabelFlangeE.Text = bau.EndAus_FlangeE

        ' These calls run after the EndAus seat, cap and flange values are set and shown, so they
        ' work with the final selection.
        Call sitz_belegen()
        Call kappe_belegen()
        Call eflansch_belegen()
        Call zube_belegen()
        Call mat_belegen()

        Call SMBlowdown()

        ' Each material part is first converted from its Unicode field into the plain string
        ' field, then trimmed into the matching text box, Text1_0 to Text1_12 in order.
        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_code_Unicode, bau.EndAus_sm_mat_code)
        Text1_0.Text = Trim(bau.EndAus_sm_mat_code)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_code_text_Unicode, bau.EndAus_sm_mat_code_text)
        Text1_1.Text = Trim(bau.EndAus_sm_mat_code_text)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_body_Unicode, bau.EndAus_sm_mat_body)
        Text1_2.Text = Trim(bau.EndAus_sm_mat_body)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_bonnet_Unicode, bau.EndAus_sm_mat_bonnet)
        Text1_3.Text = Trim(bau.EndAus_sm_mat_bonnet)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_nozzle_Unicode, bau.EndAus_sm_mat_nozzle)
        Text1_4.Text = Trim(bau.EndAus_sm_mat_nozzle)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_disc_Unicode, bau.EndAus_sm_mat_disc)
        Text1_5.Text = Trim(bau.EndAus_sm_mat_disc)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_bellows_Unicode, bau.EndAus_sm_mat_bellows)
        Text1_6.Text = Trim(bau.EndAus_sm_mat_bellows)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_spring_Unicode, bau.EndAus_sm_mat_spring)
        Text1_7.Text = Trim(bau.EndAus_sm_mat_spring)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_eflange_Unicode, bau.EndAus_sm_mat_eflange)
        Text1_8.Text = Trim(bau.EndAus_sm_mat_eflange)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_egew_Unicode, bau.EndAus_sm_mat_egew)
        Text1_9.Text = Trim(bau.EndAus_sm_mat_egew)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_aflange_Unicode, bau.EndAus_sm_mat_aflange)
        Text1_10.Text = Trim(bau.EndAus_sm_mat_aflange)

        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_agew_Unicode, bau.EndAus_sm_mat_agew)
        Text1_11.Text = Trim(bau.EndAus_sm_mat_agew)

        '"Hubhilfe" und "Water-/Steamfilling" nicht aus Textdatei
        Call UTILITYUnicode_AufString(bau.EndAus_sm_mat_hubhilfe_unicode, bau.EndAus_sm_mat_hubhilfe)
        Text1_12.Text = Trim(bau.EndAus_sm_mat_hubhilfe)

        ' RTB1 is locked again once all inserts are done.
        RTB1.ReadOnly = True
        Cursor.Current = Cursors.Default
        Utility_ErrPos = "99:FormMitWertenBelegen"
    End Function
    ''' <summary>
    ''' Always returns True. The caller tag decides the layout. "TOOLBAR1_FALSE" unlocks the groups
    ''' and hides the special-valve hints. Any other tag locks the groups only when
    ''' EndAus_SpezialVentilAktiviert is -1; otherwise they keep their current state.
    ''' </summary>
    Private Function FormMitWertenBelegenSpezialVentil(ByVal woher As String) As Boolean
        Utility_ErrPos = "01:FormMitWertenBelegenSpezialVentil"
        Cursor.Current = Cursors.WaitCursor
        FormMitWertenBelegenSpezialVentil = True
        woher = Trim(woher.ToUpper())

        LabelSpezialVentilX.Visible = False
        RTB1.ReadOnly = False

        'Spezialventil-Daten
        RTB1.Clear()
        ' Colour and font are set again before every insert so each header line is blue Arial 12.
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 12)
        RTB1.SelectedText = MDIALOG(30, 52) & vbCr
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 12)
        RTB1.SelectedText = MDIALOG(30, 53) & vbCr
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 12)
        RTB1.SelectedText = MDIALOG(30, 54) & vbCr & vbCr
        RTB1.Refresh()

        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 12)
        RTB1.SelectedText = MDIALOG(30, 59) & vbCr
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 12)
        RTB1.SelectedText = MDIALOG(30, 60) & vbCr
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 12)
        RTB1.SelectedText = MDIALOG(30, 61) & vbCr
        RTB1.Refresh()

        ' This branch is the exact reverse of the locking branch below. It re-enables the same
        ' four group boxes and restores owner drawing of List2_1.
        If woher = "TOOLBAR1_FALSE" Then
            LabelSpezialVentilX.Visible = False
            PanelInfo.Visible = False
            LabelInfo2.Visible = False
            GroupBox4.Enabled = True
            GroupBox6.Enabled = True
            GroupBox7.Enabled = True
            GroupBox8.Enabled = True
            List2_1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Else
            'Endauslegung ist als Spezialventil markiert
            If bau.EndAus_SpezialVentilAktiviert = -1 Then
                LabelSpezialVentilX.Visible = True
                ' The info panel appears only for "TOOLBAR1_TRUE", while LabelInfo2 appears for
                ' any tag other than "TOOLBAR1_FALSE".
                If woher = "TOOLBAR1_TRUE" Then PanelInfo.Visible = True
                LabelInfo2.Visible = True

                GroupBox4.Enabled = False
                GroupBox6.Enabled = False
                GroupBox7.Enabled = False
                GroupBox8.Enabled = False
                List2_1.DrawMode = System.Windows.Forms.DrawMode.Normal
            End If

            If bau.EndAus_SpezialVentilAktiviert = -1 Then

                RTB1.SelectedText = vbCr
                ' INFO.BMP marks the start of each note and LEER.BMP indents its second line.
                Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Blue
                RTB1.SelectionFont = New Font("Arial", 12)
                RTB1.SelectedText = MDIALOG(30, 55) & vbCr

                Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB1.SelectionColor = Color.Blue
                RTB1.SelectionFont = New Font("Arial", 12)
                RTB1.SelectedText = MDIALOG(30, 56) & vbCr
                RTB1.Refresh()

                RTB1.SelectedText = vbCr
                Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Blue
                RTB1.SelectionFont = New Font("Arial", 12)
                RTB1.SelectedText = MDIALOG(30, 57) & vbCr

                Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB1.SelectionColor = Color.Blue
                RTB1.SelectionFont = New Font("Arial", 12)
                RTB1.SelectedText = MDIALOG(30, 58) & vbCr
                RTB1.Refresh()

                ' Auslesen must run before the SP_ fields are read below: the designation label
                ' and the DNE/DNA comparison use them.
                Call Auslesen("")
                LabelInfo2.Text = bau.SP_VentilBezEndauslegung

                RTB1.SelectedText = vbCr
                RTB1.SelectionColor = Color.Red
                RTB1.SelectionFont = New Font("Arial", 16)
                RTB1.SelectedText = bau.SP_VentilBezEndauslegung & vbCr

                Dim PROBLEM As Integer = 0

                ' Any mismatch between the trimmed special-valve connection sizes and the form1
                ' sizes sets PROBLEM to -1, and a red warning is added.
                If Trim(bau.SP_VentilDNE) <> Trim(bau.form1_VentilDNE) Then PROBLEM = -1
                If Trim(bau.SP_VentilDNA) <> Trim(bau.form1_VentilDNA) Then PROBLEM = -1
                If PROBLEM = -1 Then
                    RTB1.SelectedText = vbCr
                    RTB1.SelectionColor = Color.Red
                    RTB1.SelectionFont = New Font("Arial", 12)
                    RTB1.SelectedText = MDIALOG(30, 70) & vbCr
                    RTB1.SelectionColor = Color.Red
                    RTB1.SelectionFont = New Font("Arial", 12)
                    RTB1.SelectedText = MDIALOG(30, 71) & vbCr
                    RTB1.SelectionColor = Color.Red
                    RTB1.SelectionFont = New Font("Arial", 12)
                    RTB1.SelectedText = MDIALOG(30, 72) & vbCr

                    If woher = "TOOLBAR1_TRUE" Then
                        'Meldung wird Ausgegeben bei Toolbar1. Sonst ist Zeit zu knapp.

                        Utility_Titel = UDIALOG(0, 1)
                        ' The message box repeats the same three texts joined with Utility_NL.
                        Utility_Meldung = MDIALOG(30, 70) & Utility_NL
                        Utility_Meldung = Utility_Meldung & MDIALOG(30, 71) & Utility_NL
                        Utility_Meldung = Utility_Meldung & MDIALOG(30, 72)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                    End If
                End If
            End If
        End If

        RTB1.ReadOnly = True
    End Function
    ''' <summary>
    ''' Every call sets Global_FormModify to -1. Special-valve data is blanked only when the
    ''' upper-cased Woher names List1_0, List1_1, List1_2 or List2_1.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()

        Utility_ErrPos = "02:ErgebnisClear"

        Global_FormModify = -1

        Dim Ja As Integer = 0

        If Woher = "LIST1_0" Then Ja = -1
        If Woher = "LIST1_1" Then Ja = -1
        If Woher = "LIST1_2" Then Ja = -1
        If Woher = "LIST2_1" Then Ja = -1


        If Ja = -1 Then
            Call BauBlank("SPEZIALVENTIL")
        End If
    End Sub
    ''' <summary>
    ''' Converts the set pressure to unit 1 of group 1 and the temperature to unit 1 of group 2,
    ''' turning an MDEF result into 0. It hands both values and the calculated final values to
    ''' Ausdampfung_PA_TE, then checks the pressure against the seat table.
    ''' </summary>
    Private Sub sitz_kontrolle()
        Utility_ErrPos = "01:Sitz_Belegen"
        'Zulässiger Druck/Temp-Bereich überprüfen----------------------------------------------------------------------
        UNITGruppe = 1
        UNITEinheitNeu = 1
        UNITEinheit = bau.form2_u_pansprech
        UNITWert = bau.form2_pansprech
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then UNITErgebnis = 0
        Dim pa As Single = UNITErgebnis

        UNITGruppe = 2
        UNITEinheitNeu = 1
        UNITEinheit = bau.form2_u_temp
        UNITWert = bau.form2_temp
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then UNITErgebnis = 0
        Dim te As Single = UNITErgebnis

        Call Ausdampfung_PA_TE(0, bau.EndAus_te_berechnet, bau.EndAus_pa_berechnet, pa, te)

        ' SMSitzRange is called before the scan so sm_sitz holds the range rows.
        Call SMSitzRange()
        Dim i As Integer
        Dim pamax As Single
        Dim pamin As Single
        ' PROBLEM starts at -1, meaning no warning. Only the first row whose first character
        ' equals EndAus_Seat is checked, and if no row matches, no message appears.
        Dim PROBLEM As Integer = -1
        For i = 0 To UBound(sm_sitz)
            If Mid(sm_sitz(i), 1, 1) = bau.EndAus_Seat Then
                ' Characters 56 to 59 give the minimum and 61 to 64 the maximum. Val returns 0 for
                ' text that is not numeric.
                pamin = Val(Mid(sm_sitz(i), 56, 4))
                pamax = Val(Mid(sm_sitz(i), 61, 4))

                ' When both limits are 0, the row sets no range and the pressure is accepted.
                If pamin = 0 And pamax = 0 Then
                    PROBLEM = -1
                    Exit For
                End If


                ' The range includes both ends. Example: with limits 10 and 40, a pressure of 40
                ' passes and 45 sets PROBLEM to 0, which shows the message.
                If pa >= pamin And pa <= pamax Then
                    PROBLEM = -1
                    Exit For
                Else
                    PROBLEM = 0
                    Exit For
                End If
            End If
        Next

        If PROBLEM = 0 Then
            Utility_Titel = MDIALOG(30, 62)
            Utility_Meldung = MDIALOG(30, 63)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If
    End Sub

    ''' <summary>
    ''' The new image is loaded before the old one is released, so the PictureBox never holds a
    ''' disposed image. If FromFile throws, the old picture stays assigned. Disposing the replaced
    ''' image frees its handle and the file lock that Image.FromFile holds.
    ''' </summary>
    Private Sub VentilStatusBildSetzen(ByVal datei As String)
        Dim altesBild As System.Drawing.Image = PBVentilStatus.Image
        PBVentilStatus.Image = System.Drawing.Image.FromFile(datei)
        If altesBild IsNot Nothing Then altesBild.Dispose()
    End Sub

End Class
