''' <summary>
''' Edits the hub blocking of a valve design held in the shared bau object. The user gives either a
''' flow (mass or volume, as bau.form27_m_oder_v selects) or a blocked hub, and SMBerechnen yields
''' the other. Loading fills the boxes from bau, builds each box's range string in efelder1 and runs
''' SM_Berechnen3MinMaxHub, whose min and max hub feed those strings and the RTB1 report. Button1
''' reads the boxes, recomputes min and max, then runs SM_Berechnen3 for a given flow or
''' SM_Berechnen3QausHub for a given hub. Both store their results in bau, set
''' bau.form1_iHubblock_OK and call SM_Zubehoer150, and any edit resets that flag through
''' ErgebnisClear.
''' </summary>
Public Class smhubblock

    ''' <summary>
    ''' Upper bound for the ReDim of efelder1 and erlaubt1 in the Load handler. VB array bounds are
    ''' inclusive, so 3 gives four entries, indices 0 to 3, one for each of the boxes Text1_0 to
    ''' Text1_3, which DatenZurTextboxErmitteln matches by name.
    ''' </summary>
    Private Const eanz1 As Short = 3
    ''' <summary>
    ''' Per-box field descriptors used by WertAufbereiten1 and handed to EingabeKontrolle. As built
    ''' in FormMitWertenBelegen, each has a type letter at position 1, a ten-character field at
    ''' positions 3 to 12, another at 14 to 23, a two-digit unit group at 25 and a two-digit unit at
    ''' 28, all separated by dashes. "N-     0.001-     10.00-03-03", for example, carries group 3
    ''' and unit 3.
    ''' </summary>
    Private efelder1() As String
    ''' <summary>
    ''' Per-box sets of allowed keystroke characters, looked up by Text1_0_KeyPress. Each set holds
    ''' the digits, a space, the current decimal separator and Chr(8), the backspace character, so
    ''' that deleting with backspace passes the filter.
    ''' </summary>
    Private erlaubt1() As String
    ''' <summary>
    ''' Guard for the event handlers. It stays True while the Load handler fills the controls, so
    ''' that CheckedChanged and KeyPress raised by that programmatic filling return at once instead
    ''' of clearing results. Load sets it to False at its end.
    ''' </summary>
    Private NichtAusfuehren As Boolean = True

    ''' <summary>
    ''' Eleven-element array, indices 0 to 10, handed to each SMBerechnen call in this form and kept
    ''' on the form between calls.
    ''' </summary>
    Private SM_Info(10) As String

    ' *********************************************************************************************
    ' *
    ' * SMHubBlock()             Dateiname: frmSMHubBlock.frm
    ' * Form laden und initialisieren
    ' *
    ' *********************************************************************************************
    Private Sub smhubblock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utility.Utility_ErrPos = "01:SMHUBBLOCK"
        ' The arrays must exist before FormMitWertenBelegen writes entries 0 to 3 of both. ReDim
        ' without Preserve also discards any descriptors left from an earlier showing of the form.
        ReDim efelder1(eanz1)
        ReDim erlaubt1(eanz1)

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        HelpProvider1.HelpNamespace = Utility.Utility_ProgPfadSystemHilfe & Utility.Utility_HilfeDatei
        ' Setting Check1.Checked inside FormMitWertenBelegen raises Check1_CheckedChanged. While
        ' this flag is True that handler returns before ErgebnisClear, so loading neither resets
        ' bau.form1_iHubblock_OK nor wipes RTB1.
        NichtAusfuehren = True
        ' The form starts as unmodified. ErgebnisClear sets Global_FormModify to True as soon as
        ' the user types into a box, deletes a value or toggles the check box.
        Global_FormModify = False
        Me.KeyPreview = True

        ' Captions are set before FormMitWertenBelegen fills the values and writes RTB1.
        ' FormPosition runs last to fix size and position and to lay the paired group boxes over
        ' each other.
        FormBeschriftung()
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        FormPosition()

        ' From here on, keystrokes and check box changes are processed normally and invalidate the
        ' results.
        NichtAusfuehren = False
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ' *********************************************************************************************
    ' *
    ' * FormBeschriftung()
    ' * Form mit Labeltexten versehen
    ' *
    ' *
    ' *********************************************************************************************
    Sub FormBeschriftung()                  ' frmSMHubBlock.frm

        ' Captions come from the MDIALOG text table: section 27 holds this form's own texts and
        ' section 0 the three toolbar hints. Indices 7, 8 and 14 are each used for two controls.
        Me.Text = MDIALOG(27, 1)
        Me.Check1.Text = MDIALOG(27, 2)
        Me.Label1_4.Text = MDIALOG(27, 3)
        Me.Label1_5.Text = MDIALOG(27, 4)
        Me.Label1_10.Text = MDIALOG(27, 5)
        Me.Label1_11.Text = MDIALOG(27, 6)
        Me.GroupBox2.Text = MDIALOG(27, 7)
        Me.GroupBox3.Text = MDIALOG(27, 8)
        ' GroupBox4 and GroupBox5 repeat the captions of GroupBox2 and GroupBox3. FormPosition
        ' places each over its partner, and FormMitWertenBelegen hides one of each pair according
        ' to the mass or volume mode.
        Me.GroupBox4.Text = MDIALOG(27, 7)
        Me.GroupBox5.Text = MDIALOG(27, 8)
        Me.Label1_0.Text = MDIALOG(27, 9)
        Me.Label1_1.Text = MDIALOG(27, 10)

        Me.Label1_2.Text = MDIALOG(27, 14)
        Me.Label1_3.Text = MDIALOG(27, 14)
        Me.Button1.Text = MDIALOG(27, 12)

        Me.ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        Me.ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        Me.ToolBarButton3.ToolTipText = MDIALOG(0, 52)

        ' Tooltip 15 is shared by Text1_0 and Text1_2, the flow and hub boxes of mass mode.
        ' Tooltip 16 is shared by Text1_1 and Text1_3, the same pair in volume mode.
        ToolTip1.SetToolTip(Me.Text1_0, MDIALOG(27, 15))
        ToolTip1.SetToolTip(Me.Text1_2, MDIALOG(27, 15))
        ToolTip1.SetToolTip(Me.Text1_1, MDIALOG(27, 16))
        ToolTip1.SetToolTip(Me.Text1_3, MDIALOG(27, 16))

        ' Label1_6 and Label1_12 hold the flow taken from bau.form2_massenstrom or
        ' bau.form2_volumenstrom, filled in FormMitWertenBelegen for mass and volume mode
        ' respectively.
        ToolTip1.SetToolTip(Me.Label1_6, MDIALOG(27, 17))
        ToolTip1.SetToolTip(Me.Label1_12, MDIALOG(27, 18))

    End Sub

    ' *********************************************************************************************
    ' *
    ' * FormPosition()
    ' * Festlegen der Bildschirmposition nach entsprechender Berechnung beim Start
    ' *
    ' *********************************************************************************************
    Private Sub FormPosition()      ' frmSMHubBlock.frm

        ' On Error Resume Next skips any property assignment that throws and carries on with the
        ' next one, so a layout failure does not stop the load.
        On Error Resume Next
        Me.Width = 500
        Me.Height = 510

        GroupBox1.Width = 476
        GroupBox1.Height = 396
        Utility.Utility_ErrPos = "01:FormPosition"

        StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation

        Dim MaxSize As System.Drawing.Size
        MaxSize.Width = 500
        MaxSize.Height = 510
        ' The form is fixed at 500 by 510 pixels. MaximumSize caps any larger size, so the
        ' DesktopBounds rectangle below, although it asks for the full work-area size, is clipped
        ' and in effect only sets the top-left corner from Global_FormLinks and Global_FormOben.
        Me.MaximumSize = MaxSize
        Me.Size = MaxSize

        Dim myRectangle As System.Drawing.Rectangle

        myRectangle.X = Global_FormLinks
        myRectangle.Y = Global_FormOben
        myRectangle.Width = Utility.Utility_Arbeitsflaeche.Width
        myRectangle.Height = Utility.Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = myRectangle

        Me.AutoScroll = False
        ' GroupBox4 is placed exactly over GroupBox2 and GroupBox5 over GroupBox3. Which member of
        ' each pair the user sees is decided in FormMitWertenBelegen by bau.form27_m_oder_v.
        GroupBox4.Top = GroupBox2.Top
        GroupBox4.Left = GroupBox2.Left
        GroupBox5.Top = GroupBox3.Top
        GroupBox5.Left = GroupBox3.Left


        Panel1.BorderStyle = BorderStyle.None
        Panel1.Left = 0
        Panel1.Top = 51

    End Sub

    ' *********************************************************************************************
    ' *
    ' * ToolBar1_ButtonClick()
    ' * Toolbar zum Blättern
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick     ' frmSMHubBlock.frm

        Dim X As Integer

        Dim rcode As Integer
        ' Only the first three toolbar buttons are acted on. A click that reports any other index
        ' returns without reading or validating anything.
        X = ToolBar1.Buttons.IndexOf(e.Button)
        Select Case X
            Case 0, 1, 2
            Case Else
                Exit Sub
        End Select

        ' Global_Navigator records which button was used: empty for index 0, "Z" for 1 and "V" for
        ' 2. It is set before validation, so it holds the choice even when a range check then
        ' keeps the form open.
        If (ToolBar1.Buttons.IndexOf(e.Button) = 0) Then Global_Navigator = ""
        If (ToolBar1.Buttons.IndexOf(e.Button) = 1) Then Global_Navigator = "Z"
        If (ToolBar1.Buttons.IndexOf(e.Button) = 2) Then Global_Navigator = "V"

        ' Auslesen copies the boxes and the check box into bau first. When hub blocking is
        ' switched off, the entries are then reset to MDEF, the stored flows are reset to MDEF and
        ' qm_oder_hub falls back to 1, so a disabled dialog leaves no stale input in bau.
        Auslesen()
        If bau.form2_HubblockAktiviert = 0 Then
            bau.form27_werte1(0) = MDEF
            bau.form27_werte1(1) = MDEF
            bau.form27_werte1(2) = MDEF
            bau.form27_werte1(3) = MDEF
            bau.form27_qmerfblock = MDEF
            bau.form27_qverfblock = MDEF
            bau.form27_qm_oder_hub = 1
        End If

        ' rcode starts at -1, meaning all checks passed. Any box that fails its range check sets
        ' it to 0.
        rcode = 0 - 1


        ' The four boxes are checked one after another with no early exit, so one message can
        ' appear for each failing box. Disabled boxes of the inactive mode are checked as well.
        If NochmalRangeKontrolle(Text1_0) = False Then rcode = 0
        If NochmalRangeKontrolle(Text1_1) = False Then rcode = 0
        If NochmalRangeKontrolle(Text1_2) = False Then rcode = 0
        If NochmalRangeKontrolle(Text1_3) = False Then rcode = 0


        ' The final adjustment and the DialogResult only happen when every box passed. Setting
        ' DialogResult closes a form shown with ShowDialog; otherwise the form stays open for
        ' correction.
        If rcode = -1 Then
            EndKontrolle()
            Me.DialogResult = System.Windows.Forms.DialogResult.No
        End If


    End Sub

    ' *********************************************************************************************
    ' *
    ' * EndKontrolle()
    ' * Ueberpruefung der Eingaben auf Vollstaendigkeit und weitere fehlerhafte Eingaben
    ' *
    ' *
    ' *********************************************************************************************
    Public Sub EndKontrolle(Optional ByVal woher As String = "")        ' frmSMHubBlock.frm

        On Error Resume Next
        Utility.Utility_ErrPos = "01:EndKontrolle"
        woher = woher.ToUpper()


        ' The only work done here is SM_Zubehoer150, which tags the valve descriptions when hub
        ' blocking is on and a calculation has been marked valid.
        SM_Zubehoer150()

    End Sub

    ' *********************************************************************************************
    ' *
    ' * sm_zubehoer150()
    ' * Wenn HubblockierungsUberprufung ausgefuhrt wurde
    ' *
    ' *   -Sonderscodeheit 150 --> blockierung abgespruft
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub SM_Zubehoer150() 'frmSMHubBlock.frm

        Dim tstrZubehoer As String
        Dim [cstr] As String

        tstrZubehoer = ""
        [cstr] = ""
        'Hub-Blockierung
        If (bau.form2_HubblockAktiviert = -1 And bau.form1_iHubblock_OK = -1) Then

            tstrZubehoer = bau.form1_VentilBezEndauslegung
            ' The nine replacements, from ten blanks down to two, shrink runs of blanks to single
            ' blanks before the tag check. A run of three blanks, for instance, matches only the
            ' second-to-last step and leaves one blank.
            UTILITYStringReplace("          ", " ", tstrZubehoer)
            UTILITYStringReplace("         ", " ", tstrZubehoer)
            UTILITYStringReplace("        ", " ", tstrZubehoer)
            UTILITYStringReplace("       ", " ", tstrZubehoer)
            UTILITYStringReplace("      ", " ", tstrZubehoer)
            UTILITYStringReplace("     ", " ", tstrZubehoer)
            UTILITYStringReplace("    ", " ", tstrZubehoer)
            UTILITYStringReplace("   ", " ", tstrZubehoer)
            UTILITYStringReplace("  ", " ", tstrZubehoer)
            ' The tag is the first five characters of sm_sonderheit_150. InStr returns 0 only when
            ' the tag is absent, so it is appended once, after a blank, and repeated calls from
            ' EndKontrolle and both calculations do not add it twice.
            [cstr] = Mid(sm_sonderheit_150, 1, 5)
            If InStr(tstrZubehoer, [cstr]) = 0 Then
                tstrZubehoer = tstrZubehoer & " " & [cstr]
            End If
            bau.form1_VentilBezEndauslegung = tstrZubehoer
            Dim tisonderventil As Integer

            tisonderventil = bau.EndAus_SpezialVentilAktiviert
            ' When the special valve is active, its own description in
            ' bau.SP_VentilBezEndauslegung gets the same cleanup and tag. It is first trimmed of
            ' leading and trailing blanks.
            If tisonderventil = -1 Then
                tstrZubehoer = Trim(bau.SP_VentilBezEndauslegung)
                UTILITYStringReplace("          ", " ", tstrZubehoer)
                UTILITYStringReplace("         ", " ", tstrZubehoer)
                UTILITYStringReplace("        ", " ", tstrZubehoer)
                UTILITYStringReplace("       ", " ", tstrZubehoer)
                UTILITYStringReplace("      ", " ", tstrZubehoer)
                UTILITYStringReplace("     ", " ", tstrZubehoer)
                UTILITYStringReplace("    ", " ", tstrZubehoer)
                UTILITYStringReplace("   ", " ", tstrZubehoer)
                UTILITYStringReplace("  ", " ", tstrZubehoer)
                [cstr] = Mid(sm_sonderheit_150, 1, 5)
                If InStr(tstrZubehoer, [cstr]) = 0 Then
                    tstrZubehoer = tstrZubehoer & " " & [cstr]
                End If
                bau.SP_VentilBezEndauslegung = tstrZubehoer

                ' String als Unicode ablegen
                Dim unicodeEncoding As New System.Text.UnicodeEncoding()
                ' The tagged text is also kept as UTF-16 bytes, two per ordinary character.
                ' GetBytes returns an array sized to the text, and that array is what the field
                ' holds afterwards.
                ReDim bau.SP_VentilBezEndauslegung_Unicode(300)
                bau.SP_VentilBezEndauslegung_Unicode = unicodeEncoding.GetBytes(bau.SP_VentilBezEndauslegung)
            End If

        End If

    End Sub

    ' *********************************************************************************************
    ' *
    ' * NochmalRangeKontrolle()
    ' * Aufruf der RangeFunktion, um Textbox-Werte auf Vollstaendigkeit zu ueberpruefen
    ' *
    ' *
    ' *********************************************************************************************
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean       ' frmSMHubBlock.frm

        Dim retcode As Integer
        Dim meldung As String = ""
        Dim Efeld As String = ""
        Dim txtFieldName As String = ""
        Dim txtFieldValue As String = ""
        Dim retwert As String = ""

        On Error Resume Next
        ' The result starts as True, and only a retcode of 1 or 2 from EingabeKontrolle turns it
        ' False. Under On Error Resume Next a failing step is skipped, and the result then keeps
        ' whatever value it had.
        NochmalRangeKontrolle = True

        ' sender is read late-bound, so any control with Name and Text properties works here. The
        ' name, compared without regard to case, picks the descriptor in efelder1.
        txtFieldName = sender.name
        txtFieldValue = sender.text

        ' The box's descriptor and ters4, which DatenZurTextboxErmitteln always sets to 0, go to
        ' EingabeKontrolle together with the box text. This is the same check that
        ' Text1_0_Validating makes, but a failure here leaves the text unchanged.
        Dim ters4 As Integer
        ' Eingabe auf Vollstaendigkeit untersuchen
        DatenZurTextboxErmitteln("EFELDER", txtFieldName, Efeld, ters4)

        'aufruf der Rangekontrolle
        EingabeKontrolle(retcode, meldung, Efeld, txtFieldValue, retwert, ters4, 0)

        ' Return codes 1 and 2 both count as a failure and show EingabeKontrolle's message under
        ' the UDIALOG(0, 0) title. Any other code is taken as a pass.
        If retcode = 1 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End If
        If retcode = 2 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End If
    End Function

    ' *********************************************************************************************
    ' *
    ' * Auslesen()
    ' * Anwenderwerte an zugehoerige Variablen uebergeben
    ' *
    ' *
    ' *********************************************************************************************
    Public Sub Auslesen(Optional ByVal woher As String = "")         ' frmSMHubBlock.frm

        On Error Resume Next

        Utility.Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper()

        ' Each box is read through WertAuslesen: an empty or all-blank box gives MDEF, and any
        ' other text is converted to Single. A conversion error is skipped by On Error Resume
        ' Next, which leaves that bau entry at its previous value.
        WertAuslesen(Text1_0, bau.form27_werte1(0))
        WertAuslesen(Text1_1, bau.form27_werte1(1))
        WertAuslesen(Text1_2, bau.form27_werte1(2))
        WertAuslesen(Text1_3, bau.form27_werte1(3))
        ' Checked becomes -1 when True and 0 when False in this numeric field; these are the two
        ' values the other methods here test.
        bau.form2_HubblockAktiviert = Check1.Checked
        ' In mass mode (1) the pair is werte1(0), the flow, and werte1(2), the hub. Exactly one
        ' filled entry decides qm_oder_hub: 1 when the flow is given and 2 when the hub is given.
        ' If both or neither are filled, nothing here changes and qm_oder_hub keeps its earlier
        ' value.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) <> MDEF And _
               bau.form27_werte1(2) = MDEF Then
                bau.form27_qm_oder_hub = 1
                bau.form27_qmerfblock = bau.form27_werte1(0)
                bau.form27_qverfblock = bau.form27_werte1(1)
            End If
            ' With a given hub, the flows to keep come from LabelQM and LabelQV, whose text
            ' SM_Berechnen3QausHub sets. The implicit conversion turns their default text "3E33"
            ' into the Single value 3E33.
            If bau.form27_werte1(0) = MDEF And _
               bau.form27_werte1(2) <> MDEF Then
                bau.form27_qm_oder_hub = 2
                bau.form27_qmerfblock = LabelQM.Text
                bau.form27_qverfblock = LabelQV.Text
            End If
        Else
            ' Volume mode (2) applies the same rule to werte1(1) and werte1(3). With any other
            ' mode value, only the four entries and the activation flag are updated.
            If bau.form27_m_oder_v = 2 Then
                If bau.form27_werte1(1) <> MDEF And _
                   bau.form27_werte1(3) = MDEF Then
                    bau.form27_qm_oder_hub = 1
                    bau.form27_qmerfblock = bau.form27_werte1(0)
                    bau.form27_qverfblock = bau.form27_werte1(1)
                End If
                If bau.form27_werte1(1) = MDEF And _
                   bau.form27_werte1(3) <> MDEF Then
                    bau.form27_qm_oder_hub = 2
                    bau.form27_qmerfblock = LabelQM.Text
                    bau.form27_qverfblock = LabelQV.Text
                End If
            End If
        End If


    End Sub

    ' *********************************************************************************************
    ' *
    ' * FormMitWertenBelegen()
    ' * Formular mit den bereits vorhandenen Werten belegen
    ' *
    ' *
    ' *********************************************************************************************
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean     ' frmSMHubBlock.frm

        Dim qm As String = ""
        Dim qv As String = ""
        Dim molmasse, Rechn_mittTemp, bez_rho_gas, hteil1 As Single, _
             hteil2 As Single

        Dim lbl As String = ""

        Utility.Utility_ErrPos = "01:FormMitWertenBelegen"
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The result is set to True here and no later line sets it to False.
        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper)

        ' The flow descriptor's unit group is 16 for medium 1 and 7 otherwise, and its unit is the
        ' user's mass-flow unit in two digits. With bau.form2_u_massenstrom = 5 the string ends in
        ' "-16-05", which WertAufbereiten1 reads back as group 16, unit 5.
        If bau.form2_imedium = 1 Then
            efelder1(0) = "N-      0.00-   9999999-16-" & Format(bau.form2_u_massenstrom, "00")
        Else
            efelder1(0) = "N-      0.00-   9999999-07-" & Format(bau.form2_u_massenstrom, "00")
        End If
        ' The volume-flow box uses group 8 with the user's volume unit for every medium.
        efelder1(1) = "N-      0.00-   9999999-08-" & Format(bau.form2_u_volumenstrom, "00")
        ' Both hub descriptors use group 3 and unit 3. Their two ten-character fields are
        ' overwritten near the end of this function, once SM_Berechnen3MinMaxHub has produced the
        ' hub limits.
        efelder1(2) = "N-     0.001-     10.00-03-03"
        efelder1(3) = "N-     0.001-     10.00-03-03"

        ' All four boxes accept the same characters. The set is built from the current
        ' Utility_sdecimal, so the filter follows the decimal separator in force when the form
        ' loads.
        erlaubt1(0) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(1) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(2) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(3) = "0123456789 " & Utility_sdecimal & Chr(8)


        ' In mass mode, when neither the flow nor the hub holds a value, the flow defaults to
        ' bau.form2_massenstrom. The volume entries are set to MDEF, so only the mass pair can
        ' carry input. qm_oder_hub is then derived by the same rule as in Auslesen.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) = MDEF And _
                   bau.form27_werte1(2) = MDEF Then
                bau.form27_werte1(0) = bau.form2_massenstrom
            End If
            bau.form27_werte1(1) = MDEF
            bau.form27_werte1(3) = MDEF
            If bau.form27_werte1(0) <> MDEF And _
               bau.form27_werte1(2) = MDEF Then
                bau.form27_qm_oder_hub = 1
            End If
            If bau.form27_werte1(0) = MDEF And _
               bau.form27_werte1(2) <> MDEF Then
                bau.form27_qm_oder_hub = 2
            End If
        Else
            ' Volume mode mirrors this with werte1(1) and werte1(3): the flow defaults to
            ' bau.form2_volumenstrom and the mass pair is cleared. Any other value of
            ' bau.form27_m_oder_v leaves all four entries as they are.
            If bau.form27_m_oder_v = 2 Then
                bau.form27_werte1(0) = MDEF
                bau.form27_werte1(2) = MDEF
                If bau.form27_werte1(1) = MDEF And _
                       bau.form27_werte1(3) = MDEF Then
                    bau.form27_werte1(1) = bau.form2_volumenstrom
                End If
                If bau.form27_werte1(1) <> MDEF And _
                   bau.form27_werte1(3) = MDEF Then
                    bau.form27_qm_oder_hub = 1
                End If
                If bau.form27_werte1(1) = MDEF And _
                   bau.form27_werte1(3) <> MDEF Then
                    bau.form27_qm_oder_hub = 2
                End If
            End If
        End If


        ' The boxes are filled after the defaults above are applied. Each value is formatted with
        ' the group and unit in its descriptor, and an MDEF entry shows as an empty box.
        WertAufbereiten1(bau.form27_werte1(0), efelder1(0), Text1_0)
        WertAufbereiten1(bau.form27_werte1(1), efelder1(1), Text1_1)
        WertAufbereiten1(bau.form27_werte1(2), efelder1(2), Text1_2)
        WertAufbereiten1(bau.form27_werte1(3), efelder1(3), Text1_3)


        ' CBool turns any nonzero flag into True. Check1_CheckedChanged returns early while
        ' NichtAusfuehren is True, so the group box is enabled or disabled here instead.
        Check1.Checked = CBool(bau.form2_HubblockAktiviert)

        If Check1.Checked = True Then GroupBox1.Enabled = True Else GroupBox1.Enabled = False

        ' These gas properties are used only by UnitUmrechnen1 for medium 1. The other media
        ' convert through UnitUmrechnen without them.
        molmasse = bau.form2_molmasse
        Rechn_mittTemp = bau.form2_MolaresNormvolumen
        bez_rho_gas = bau.form2_bez_rho_gas

        ' First mass figure: bau.form2_massenstrom is converted from the user's unit into the same
        ' unit (through UnitUmrechnen1 for medium 1) and formatted into Label1_6, with its unit
        ' text in Label1_7. An MDEF value leaves both labels empty.
        If bau.form27_m_oder_v = 1 Then
            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            UNITEinheit = bau.form2_u_massenstrom
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = bau.form2_massenstrom
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form17.01:FormMitWertenBelegen", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, _
                        UNITErgebnis, molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, _
                        UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                    UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, _
                    UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_6.Text = UNITra
            Label1_7.Text = UNITText

            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            ' Second mass figure: bau.form9_rechn_massenstrom is taken in unit 1 and multiplied by
            ' bau.form1_VentilMenge before conversion. A computed 200 per valve with two valves,
            ' for example, gives 400, which is converted and shown in Label1_8. The MDEF test
            ' comes first so that the marker itself is never multiplied.
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = bau.form9_rechn_massenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge
            If UNITWert <> MDEF Then

                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form17.02:FormMitWertenBelegen", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, _
                        UNITErgebnis, molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, _
                        UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                    UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, _
                    UNITEinheitNeu, UNITText, "")

            Else
                UNITra = ""
                UNITText = ""
            End If

            Label1_8.Text = UNITra
            Label1_9.Text = UNITText

            ' The volume labels are blanked and GroupBox4 is hidden, so nothing from a volume run
            ' shows in mass mode.
            Label1_12.Text = ""
            Label1_14.Text = ""
            Label1_13.Text = ""
            Label1_15.Text = ""
            GroupBox4.Visible = False

            ' LabelUnit1_0 takes the mass unit text. LabelUnit1_1 copies Label1_14, which was just
            ' cleared, so it stays empty in this mode.
            LabelUnit1_0.Text = Label1_7.Text
            LabelUnit1_1.Text = Label1_14.Text

            ' Only the mass pair stays editable. GroupBox3 is shown and GroupBox5, which lies over
            ' it, is hidden.
            Text1_1.Enabled = False
            Text1_3.Enabled = False
            GroupBox3.Visible = True
            GroupBox5.Visible = False

            ' The two label texts, with commas turned into points, become the ten-character fields
            ' of efelder1(0). As a statement, Mid$ replaces characters in place without changing
            ' the string's length. Padding with ten blanks and cutting to ten keeps the fields
            ' aligned: "12,5" becomes "12.5" plus six blanks at positions 3 to 12.
            qm = Label1_6.Text
            UTILITYStringReplace(",", ".", qm)
            qv = Label1_8.Text
            UTILITYStringReplace(",", ".", qv)

            Mid$(efelder1(0), 3, 10) = Mid$(qm & Space(10), 1, 10)
            Mid$(efelder1(0), 14, 10) = Mid$(qv & Space(10), 1, 10)

        End If

        ' Volume mode repeats these steps with group 8 for every medium and with UnitUmrechnen
        ' only. Label1_12 and Label1_14 come from bau.form2_volumenstrom, and Label1_13 and
        ' Label1_15 from bau.form9_rechn_volumenstrom times bau.form1_VentilMenge. The mass labels
        ' are blanked and GroupBox2 is hidden.
        If bau.form27_m_oder_v = 2 Then
            UNITGruppe = 8
            UNITEinheit = bau.form2_u_volumenstrom
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = bau.form2_volumenstrom
            If UNITWert <> MDEF Then

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, _
                    UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                    UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, _
                    UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_12.Text = UNITra
            Label1_14.Text = UNITText

            UNITGruppe = 8
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = bau.form9_rechn_volumenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge
            If UNITWert <> MDEF Then

                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, _
                    UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                    UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, _
                    UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_13.Text = UNITra
            Label1_15.Text = UNITText

            Label1_6.Text = ""
            Label1_7.Text = ""
            Label1_8.Text = ""
            Label1_9.Text = ""
            GroupBox2.Visible = False

            LabelUnit1_0.Text = Label1_7.Text
            LabelUnit1_1.Text = Label1_14.Text

            ' Here the mass boxes are disabled and GroupBox5 is shown in place of GroupBox3. The
            ' volume labels' values go into the ten-character fields of efelder1(1).
            Text1_0.Enabled = False
            Text1_2.Enabled = False
            GroupBox3.Visible = False
            GroupBox5.Visible = True


            qm = Label1_12.Text
            UTILITYStringReplace(",", ".", qm)
            qv = Label1_13.Text
            UTILITYStringReplace(",", ".", qv)

            Mid$(efelder1(1), 3, 10) = Mid$(qm & Space(10), 1, 10)
            Mid$(efelder1(1), 14, 10) = Mid$(qv & Space(10), 1, 10)
        End If

        ' The hub limits must be computed after the flow labels are filled, because
        ' SM_Berechnen3MinMaxHub reads Label1_6, Label1_8, Label1_12 and Label1_13 as its flows.
        Me.SM_Berechnen3MinMaxHub()

        ' Both limits are formatted in group 21, unit 2, with commas turned into points. They are
        ' written into the ten-character fields of both hub descriptors, which is how the range
        ' check in EingabeKontrolle receives them.
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, qm, 0)
        UTILITYStringReplace(",", ".", qm)
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, qv, 0)
        UTILITYStringReplace(",", ".", qv)
        Mid$(efelder1(2), 3, 10) = Mid$(qm & Space(10), 1, 10)
        Mid$(efelder1(2), 14, 10) = Mid$(qv & Space(10), 1, 10)
        Mid$(efelder1(3), 3, 10) = Mid$(qm & Space(10), 1, 10)
        Mid$(efelder1(3), 14, 10) = Mid$(qv & Space(10), 1, 10)

        ' With hub blocking on, RTB1 is cleared and shows the min and max hub. In each MDIALOG
        ' text the "#" is replaced by the formatted value, and each line follows the INFO.BMP icon
        ' from the local temp folder. ReadOnly is lifted only while writing.
        If bau.form2_HubblockAktiviert = -1 Then

            RTB1.Clear()
            RTB1.ReadOnly = False
            lbl = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, lbl)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = lbl & Chr(13)
            lbl = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, lbl)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = lbl & Chr(13) & Chr(13)
            RTB1.ReadOnly = True
        End If

        ' When a calculation is still marked valid, it is run again in the same direction so that
        ' RTB1 and bau match the current inputs: SM_Berechnen3 for a given flow and
        ' SM_Berechnen3QausHub for a given hub. Both clear RTB1 first, so they replace the min and
        ' max text written above.
        If bau.form2_HubblockAktiviert = -1 Then
            If bau.form1_iHubblock_OK = -1 Then
                If bau.form27_qm_oder_hub = 1 Then
                    SM_Berechnen3()
                Else
                    If bau.form27_qm_oder_hub = 2 Then
                        Me.SM_Berechnen3QausHub()
                    End If
                End If
            End If
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

        Utility.Utility_ErrPos = "99:FormMitWertenBelegen"

    End Function

    ' *********************************************************************************************
    ' *
    ' * WertAufbereiten1()
    ' * Einzelnen Wert aufbereiten
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, _
                                 ByVal C As System.Windows.Forms.Control, Optional ByVal zusatznachkommastelle As Integer = 0)  ' frmSMHubBlock.frm

        Dim qt As String = ""

        qt = ""
        ' An MDEF value yields an empty box. Otherwise the group is read from positions 25 to 26
        ' and the unit from 28 to 29 of the descriptor, so "...-16-05" gives group 16, unit 5.
        ' UnitAufbereiten then formats the value with the current decimal separator, and trailing
        ' blanks are removed.
        If wert <> MDEF Then
            ' This works through the shared UNITGruppe, UNITEinheitNeu, UNITErgebnis and UNITra
            ' variables, so their earlier contents are overwritten on each call.
            UNITGruppe = Val(Mid$(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid$(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            qt = RTrim(UNITra)
        End If
        C.Text = qt
    End Sub

    ' *********************************************************************************************
    ' *
    ' * WertAuslesen()
    ' * Einzelnen Wert auslesen
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub WertAuslesen(ByVal C As System.Windows.Forms.Control, ByRef wert As Single)         ' frmSMHubBlock.frm

        ' Space(Len(text)) equals the text only when the text is empty or all blanks, so "" and "
        ' " both give MDEF.
        If C.Text = Space(Len(C.Text)) Then
            wert = MDEF
        Else
            ' Any other text goes through VB's implicit String-to-Single conversion. That
            ' conversion follows the current culture and throws on text that is not a number; this
            ' routine does not catch the error.
            wert = C.Text
        End If
    End Sub

    ' *********************************************************************************************
    ' *
    ' * SM_BerechnenQausHub()
    ' * Berechnung der Hubblockierungsbezogenen Werte
    ' * von Massenstrom oder Volumenstrom bei vorgegebenen Hub
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub SM_Berechnen3QausHub()       ' frmSMHubBlock.frm

        Dim molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, DP_Ventil, _
            VP_Eintritt, VP_Austritt, VP_Rohr, _
            TP_Eintritt, TP_Austritt, TP_Rohr, _
            DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
            KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
            DR_Eintritt, DR_Austritt, DR_Rohr, _
            Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
            MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
            Zeta_Eintritt, Zeta_Austritt, _
            de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
            DruckverlustRohr_Eintritt, _
            DruckverlustRohr_Austritt, _
            vs, ts, Rs, _
            machzahl_ia, _
            u_daempfung, u_schall, fmittend, faltung As Single

        Dim norm_molmasse, norm_mittTemp, norm_rho_gas As Single
        Dim hubvorgabe As Single
        Dim hub As Single
        Dim maxhub As Integer
        Dim viewvalue As Integer
        Dim schallklasse As Integer
        Dim SM_Rcode As Integer

        Dim invalue As Integer
        Dim ipeigengegendruck As Integer
        Dim a0api_zoll, a0ist_zoll As Single

        Dim rechn_massenstrom, rechn_volumenstrom, vorh_querschnitt, erf_querschnitt, _
            drohr_eintritt, drohr_austritt, iclass_e, iclass_a, _
            baumass_a_m, baumass_b_m, baumass_c_m, baumass_s_m, masse_lbs, masse_kg, _
            rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert, _
            ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, _
            ueberdruck_austritt, reaktionsk_eintritt, reaktionsk_austritt, lwaa, lpaa, _
            lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
            lwa500, lwa1000, lwa2000, lwa4000, lwa8000, _
            lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, _
            lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, _
            teintritt_sattdampf, zetawert_eintritt, zetawert_austritt, ta, formel, _
            reserve1, reserve2, pamax_b_20, _
            f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, _
            f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
            lp30At, lp1At As Single
        Dim f650_bereich As String = ""
        Dim f650_formel89 As String = ""
        Dim dn_eintritt_z As String = ""
        Dim dn_austritt_z As String = ""
        Dim baumass_a_z As String = ""
        Dim baumass_b_z As String = ""
        Dim baumass_c_z As String = ""
        Dim baumass_s_z As String = ""
        Dim irueck As Integer = 0

        Dim Cur As System.Windows.Forms.Cursor
        Dim dstr As String = ""
        Dim qtext As String = ""

        Utility.Utility_ErrPos = "00:SM_Berechnen3QausHub"

        Dim listener As System.Diagnostics.TextWriterTraceListener = Nothing
        Dim debugdatei As String = ""

        ' The debug trace goes to the file named by Global_SM_Berechnen3QausHub. If the file
        ' cannot be created, the error is swallowed and listener stays Nothing.
        Try
            debugdatei = Global_SM_Berechnen3QausHub
            listener = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(debugdatei))
            System.Diagnostics.Debug.Listeners.Add(listener)
        Catch ex As Exception
        End Try

        Try
        Utility.Utility_ErrPos = "01:SM_Berechnen3QausHub"

        ' Werte zur Berechnung belegen
        Cur = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        RTB1.Clear()
        RTB1.ReadOnly = False

        ' Both result labels start with the text "3E33". Further down, the label for the computed
        ' flow gets the formatted value and the other keeps this text, which Auslesen reads back
        ' when the hub is the given value.
        LabelQM.Text = "3E33"
        LabelQV.Text = "3E33"

        ' The given hub comes from the hub box of the active mode, as last read by Auslesen. With
        ' any other mode value, hubvorgabe stays at 0.
        If bau.form27_m_oder_v = 1 Then hubvorgabe = bau.form27_werte1(2)
        If bau.form27_m_oder_v = 2 Then hubvorgabe = bau.form27_werte1(3)
        ' The valid flag is cleared before anything else, so a disabled check box, a failed
        ' calculation or an exception all leave bau.form1_iHubblock_OK at 0. It is set again only
        ' after all results are stored.
        bau.form1_iHubblock_OK = 0
        If bau.form2_HubblockAktiviert = 0 Then
            GoTo m100

        End If

        'Ausfuehrung der Subroutine nur wenn bau.form2_HubblockAktiviert = -1
        Utility.Utility_ErrPos = "02:SM_Berechnen3QausHub"

        ' AlleWerteAufbereiten is given the condition locals declared above before SMBerechnen
        ' uses them. The same list, in the same order, is passed to both calls.
        AlleWerteAufbereiten("SM_Berechnen3QausHub", molmasse, Rechn_mittTemp, bez_rho_gas, _
            hteil1, hteil2, _
            DP_Ventil, _
            VP_Eintritt, VP_Austritt, VP_Rohr, _
            TP_Eintritt, TP_Austritt, TP_Rohr, _
            DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
            KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
            DR_Eintritt, DR_Austritt, DR_Rohr, _
            Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
            MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
            Zeta_Eintritt, Zeta_Austritt, _
            de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
            DruckverlustRohr_Eintritt, _
            DruckverlustRohr_Austritt, _
            vs, ts, Rs, machzahl_ia, _
            u_daempfung, u_schall, fmittend, faltung)

        ' Mode 6 takes the given hub and returns the computed flows, as the trace header states.
        ' maxhub = -1 and schallklasse = 0 are passed the same way in each SMBerechnen call in
        ' this form.
        viewvalue = 6
        schallklasse = 0
        hub = hubvorgabe
        maxhub = -1
        UTILITYDebugAusgabe(listener, "**********************************************************", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Form17.SM_Berechnen3QausHub", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "was = 6 = eingabe ist hub , rückgabe ist qmrech und qvrech", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "**********************************************************", 0, 0, 0)

        Utility.Utility_ErrPos = "03:SM_Berechnen3QausHub"

        SM_Rcode = SMBerechnen(listener, SM_Info, viewvalue, schallklasse, bau.form2_ZetaAktiviert, _
                               bau.form2_SchallAktiviert, _
                               bau.form2_schallnorm, _
                               bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                               bau.form1_iSortiment, bau.form2_iregelwerk, _
                               bau.form2_imedium, _
                               maxhub, Rs, machzahl_ia, _
                               hub, bau.form2_u_visco, _
                               u_daempfung, u_schall, fmittend, faltung, _
                               molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, _
                               DP_Ventil, _
                               VP_Eintritt, VP_Austritt, VP_Rohr, _
                               TP_Eintritt, TP_Austritt, TP_Rohr, _
                               DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
                               KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
                               DR_Eintritt, DR_Austritt, DR_Rohr, _
                               Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
                               MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
                               Zeta_Eintritt, Zeta_Austritt, _
                               de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
                               DruckverlustRohr_Eintritt, _
                               DruckverlustRohr_Austritt, _
                               vs, ts, _
                               bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, _
                               bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                               invalue, ipeigengegendruck, a0api_zoll, a0ist_zoll, _
                               rechn_massenstrom, rechn_volumenstrom, vorh_querschnitt, erf_querschnitt, _
                               drohr_eintritt, drohr_austritt, iclass_e, iclass_a, _
                               baumass_a_m, baumass_b_m, baumass_c_m, baumass_s_m, masse_lbs, masse_kg, _
                               rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert, _
                               ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, _
                               ueberdruck_austritt, reaktionsk_eintritt, reaktionsk_austritt, lwaa, lpaa, _
                               lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
                               lwa500, lwa1000, lwa2000, lwa4000, lwa8000, _
                               lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, _
                               lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, _
                               teintritt_sattdampf, zetawert_eintritt, zetawert_austritt, ta, formel, _
                               reserve1, reserve2, pamax_b_20, _
                               f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, _
                               f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
                               f650_bereich, f650_formel89, dn_eintritt_z, dn_austritt_z, _
                               baumass_a_z, baumass_b_z, baumass_c_z, baumass_s_z, _
                               irueck, lp30At, lp1At)
        ' A return code of 1 aborts the run: nothing is copied to bau, the valid flag stays 0, and
        ' execution jumps to m100, where RTB1 is made read-only again.
        If SM_Rcode = 1 Then GoTo m100


        'Berechnen der Normbedingungen fuer das Typenschild
        Utility.Utility_ErrPos = "04:SM_Berechnen3QausHub"

        ' For medium 1, the conversion uses the gas properties from bau together with the inlet
        ' and outlet densities returned by SMBerechnen; other media need none of them.
        norm_molmasse = bau.form2_molmasse
        norm_mittTemp = bau.form2_MolaresNormvolumen
        norm_rho_gas = bau.form2_bez_rho_gas

        ' In mass mode, rechn_massenstrom (in unit 1) is converted to the user's mass unit for
        ' LabelQM and the result line, and LabelQV keeps "3E33". Volume mode does the same for
        ' rechn_volumenstrom in group 8, with the labels swapped. An MDEF result gives empty text.
        If bau.form27_m_oder_v = 1 Then
            'Über Randbedingungen zum Ergebnis kommen (Massenstrom)
            If bau.form2_imedium = 1 Then ' Dampf
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = rechn_massenstrom
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form17.04:SM_Berechnen3QausHub", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, _
                        UNITErgebnis, norm_molmasse, norm_mittTemp, norm_rho_gas, DichteP_Eintritt, DichteP_Austritt)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, _
                        UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                    UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, _
                    UNITEinheitNeu, UNITText1, "")
            Else
                UNITra1 = ""
                UNITText1 = ""
            End If
            qtext = MDIALOG(27, 24)
            LabelQM.Text = UNITra1
            LabelQV.Text = "3E33"
        End If
        Utility.Utility_ErrPos = "05:SM_Berechnen3QausHub"

        If bau.form27_m_oder_v = 2 Then
            'Über Randbedingungen zum Ergebnis kommen (Volumenstrom)
            UNITGruppe = 8
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = rechn_volumenstrom
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, _
                    UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                    UNITErgebnis, Utility_sdecimal, UNITra1, 0)

                UnitBestimmenText(Utility_Sprache, UNITGruppe, _
                    UNITEinheitNeu, UNITText1, "")
            Else
                UNITra1 = ""
                UNITText1 = ""
            End If
            qtext = MDIALOG(27, 25)
            LabelQV.Text = UNITra1
            LabelQM.Text = "3E33"
        End If
        Utility.Utility_ErrPos = "06:SM_Berechnen3QausHub"


        ' Each result is copied into bau, including the hub that was used.
        ' bau.Geometrie_baumass_as_m and its text form are set to MDEF and an empty string here.
        bau.form27_vorh_querschnitt_a0api_zoll = a0api_zoll
        bau.form27_vorh_querschnitt_a0ist_zoll = a0ist_zoll
        bau.form27_peigengegendruck_status = ipeigengegendruck


        bau.form27_vorh_querschnitt = vorh_querschnitt
        bau.form27_erf_querschnitt = erf_querschnitt
        bau.form27_rechn_massenstrom = rechn_massenstrom
        bau.form27_rechn_volumenstrom = rechn_volumenstrom
        bau.form27_rechn_alphawert = rechn_alphawert
        bau.form27_wirkl_massenstrom = wirkl_massenstrom
        bau.form27_wirkl_volumenstrom = wirkl_volumenstrom
        bau.form27_wirkl_alphawert = wirkl_alphawert
        bau.form27_ueberdruck_eintritt = ueberdruck_eintritt
        bau.form27_max_zeta_eintritt = max_zeta_eintritt
        bau.form27_max_le_de_eintritt = max_le_de_eintritt
        bau.form27_max_le_eintritt = max_le_eintritt
        bau.form27_drohr_eintritt = drohr_eintritt
        bau.form27_drohr_austritt = drohr_austritt
        bau.form27_ueberdruck_austritt = ueberdruck_austritt
        bau.form27_pamax_b_20 = pamax_b_20
        bau.form27_reaktionsk_eintritt = reaktionsk_eintritt
        bau.form27_reaktionsk_austritt = reaktionsk_austritt
        bau.form27_lwaa = lwaa
        bau.form27_lpaa = lpaa
        bau.form27_lwi = lwi
        bau.form27_lwi500 = lwi500
        bau.form27_lwi1000 = lwi1000
        bau.form27_lwi2000 = lwi2000
        bau.form27_lwi4000 = lwi4000
        bau.form27_lwi8000 = lwi8000
        bau.form27_lwa500 = lwa500
        bau.form27_lwa1000 = lwa1000
        bau.form27_lwa2000 = lwa2000
        bau.form27_lwa4000 = lwa4000
        bau.form27_lwa8000 = lwa8000
        bau.form27_lwaa500 = lwaa500
        bau.form27_lwaa1000 = lwaa1000
        bau.form27_lwaa2000 = lwaa2000
        bau.form27_lwaa4000 = lwaa4000
        bau.form27_lwaa8000 = lwaa8000
        bau.form27_lp30 = lp30
        bau.form27_lp1 = lp1
        bau.form27_lp30At = lp30At
        bau.form27_lp1At = lp1At
        bau.form27_pwl = pwl
        bau.form27_pslr = pslr
        bau.form27_druckverl_eintritt_b = druckverl_eintritt_b
        bau.form27_druckverl_eintritt_p = druckverl_eintritt_p
        bau.form27_teintritt_sattdampf = teintritt_sattdampf
        bau.form27_zeta_eintritt = zetawert_eintritt
        bau.form27_zeta_austritt = zetawert_austritt
        bau.form27_ta = ta
        bau.form27_formel = formel
        bau.form27_HubblockInMM = hub
        bau.form27_f01 = f01
        bau.form27_f02 = f02
        bau.form27_f03 = f03
        bau.form27_f04 = f04
        bau.form27_f05 = f05
        bau.form27_f06 = f06
        bau.form27_f07 = f07
        bau.form27_f08 = f08
        bau.form27_f09 = f09
        bau.form27_f10 = f10
        bau.form27_f11 = f11
        bau.form27_f12 = f12
        bau.form27_f13 = f13
        bau.form27_f14 = f14
        bau.form27_f15 = f15
        bau.form27_f16 = f16
        bau.form27_f17 = f17
        bau.form27_f18 = f18
        bau.form27_f19 = f19
        bau.form27_f20 = f20
        bau.form27_f650_bereich = f650_bereich
        bau.form27_f650_formel89 = f650_formel89
        bau.Geometrie_dn_eintritt_m = drohr_eintritt
        bau.Geometrie_dn_austritt_m = drohr_austritt
        bau.Geometrie_iclass_e = iclass_e
        bau.Geometrie_iclass_a = iclass_a
        bau.Geometrie_baumass_a_m = baumass_a_m
        bau.Geometrie_baumass_as_m = MDEF
        bau.Geometrie_baumass_b_m = baumass_b_m
        bau.Geometrie_baumass_c_m = baumass_c_m
        bau.Geometrie_baumass_s_m = baumass_s_m
        bau.Geometrie_masse_lbs = masse_lbs
        bau.Geometrie_masse_kg = masse_kg
        bau.Geometrie_dn_eintritt_z = dn_eintritt_z
        bau.Geometrie_dn_austritt_z = dn_austritt_z
        bau.Geometrie_baumass_a_z = baumass_a_z
        bau.Geometrie_baumass_as_z = ""
        bau.Geometrie_baumass_b_z = baumass_b_z
        bau.Geometrie_baumass_c_z = baumass_c_z
        bau.Geometrie_baumass_s_z = baumass_s_z
        ' True is stored as -1, the value SM_Zubehoer150 and FormMitWertenBelegen test for. It
        ' must be set before SM_Zubehoer150 runs, because that routine adds the tag only while
        ' this flag is -1.
        bau.form1_iHubblock_OK = True
        Call SM_Zubehoer150()

        ' RTB1 receives, in order: a line with the valve count, a text and the valve description;
        ' the min and max hub lines; and then qtext, with "#" replaced by the computed flow and
        ' its unit, after the OK.BMP icon.
        If bau.form2_HubblockAktiviert = -1 Then
            dstr = CStr(bau.form1_VentilMenge) & " " & _
                MDIALOG(27, 13) & " " & bau.form1_VentilBezEndauslegung
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Arial", 10)
            RTB1.SelectedText = dstr & Chr(13) & Chr(13)

            dstr = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, dstr)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = dstr & Chr(13)
            dstr = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, dstr)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = dstr & Chr(13) & Chr(13)

            dstr = qtext
            UTILITYStringReplace("#", UNITra1 & " " & UNITText1, dstr)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = dstr & Chr(13) & Chr(13)
        End If

        ' 13.09.2018 Hub < 30% Prüfung
        bau.form27_Hubblock30ProzentinMM = MDEF
        ' For bau.form2_iregelwerk 4, 5 or 7, the 30 percent limit is recomputed from the max hub:
        ' a max of 12 mm gives 12 / 100 * 30 = 3.6 mm. For other values it stays MDEF and no check
        ' follows.
        If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then
            bau.form27_Hubblock30ProzentinMM = bau.form27_HubblockInMM_Max / 100 * 30

        End If

        ' The check fires only when the given hub is below that limit. The figures go to the trace
        ' file, RTB1 gets two blue lines (the second with "#" replaced by the limit), and if
        ' bau.form1_Bemerkung8 is not blank an information box appears. A hub of 3 mm against a
        ' 3.6 mm limit triggers it; 3.6 mm itself does not.
        If bau.form2_HubblockAktiviert = -1 Then
            If bau.form27_Hubblock30ProzentinMM <> MDEF Then
                If bau.form27_HubblockInMM < bau.form27_Hubblock30ProzentinMM Then

                    UTILITYDebugAusgabe(listener, "/////////////////////////////////////////////", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)

                    UTILITYDebugAusgabe(listener, "Min. einstellbare Hubblockkierung           [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "Eingegeben Hubblockkierung                  [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "30% der maximal einstellbaren Hubblockierung[mm       ] : " & UTILITYMyFormat(bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "/////////////////////////////////////////////", 0, 0, 0)

                    dstr = MDIALOG(27, 30)

                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = dstr & Chr(13)
                    dstr = MDIALOG(27, 31)
                    UNITRcode = UnitAufbereiten(21, 2, bau.form27_Hubblock30ProzentinMM, Utility_sdecimal, UNITra, 0)
                    UTILITYStringReplace("#", UNITra, dstr)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = dstr & Chr(13)


                    ' The remark is first decoded from its stored Unicode bytes into
                    ' bau.form1_Bemerkung8, so the blank test sees the current text.
                    UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)

                    dstr = bau.form1_Bemerkung8
                    If Trim(dstr) <> "" Then
                        Utility_Titel = UDIALOG(0, 1)
                        Utility_Meldung = MDIALOG(27, 29)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, _
                                    Utility_Titel)
                    End If

                End If
            End If
        End If

' Every early exit lands here, so RTB1 is made read-only again whenever a run reaches this label.
m100:
        RTB1.ReadOnly = True

        Finally
        ' The listener is flushed, removed from Debug.Listeners and closed. When it is Nothing,
        ' the resulting exception is caught and ignored, so this cleanup does not raise an error.
        Utility.Utility_ErrPos = "99:SM_Berechnen3QausHub"
        Try
            listener.Flush()
            System.Diagnostics.Debug.Listeners.Remove(listener)
            listener.Close()
        Catch ex As Exception

        End Try
        End Try

        ' With Utility_DebugLog at 0, the trace file is deleted after each run; it remains on disk
        ' only when debug logging is on.
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(debugdatei, "") = True Then
                Kill(debugdatei)
            End If
        End If


        ' The cursor saved at the start is restored. This line comes after the Try block, so it
        ' runs only when no exception escaped it.
        System.Windows.Forms.Cursor.Current = Cur


    End Sub

    ' *********************************************************************************************
    ' *
    ' * SM_Berechnen3MinMaxHub()
    ' * Berechnung der minimal und maximal einstellbaren Hubblockierung Radialventil
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub SM_Berechnen3MinMaxHub()       ' frmSMHubBlock.frm
        Dim molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, DP_Ventil, _
            VP_Eintritt, VP_Austritt, VP_Rohr, _
            TP_Eintritt, TP_Austritt, TP_Rohr, _
            DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
            KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
            DR_Eintritt, DR_Austritt, DR_Rohr, _
            Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
            MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
            Zeta_Eintritt, Zeta_Austritt, _
            de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
            DruckverlustRohr_Eintritt, _
            DruckverlustRohr_Austritt, _
            vs, ts, Rs, _
            machzahl_ia, _
            u_daempfung, u_schall, fmittend, faltung As Single

        Dim invalue As Integer
        Dim ipeigengegendruck As Integer
        Dim a0api_zoll, a0ist_zoll As Single

        Utility.Utility_ErrPos = "00:SM_Berechnen3MinMaxHub"

        Dim Cur As System.Windows.Forms.Cursor
        Dim qm, qv As Single
        Dim SM_Rcode, viewvalue, schallklasse, maxhub As Integer
        Dim hub As Single

        Dim listener As System.Diagnostics.TextWriterTraceListener = Nothing
        Dim debugdatei As String = ""

        Try
            ' The trace file is handled the same way as in SM_Berechnen3QausHub, named here by
            ' Global_SM_Berechnen3MinMaxHub.
            debugdatei = Global_SM_Berechnen3MinMaxHub
            listener = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(debugdatei))
            System.Diagnostics.Debug.Listeners.Add(listener)
        Catch ex As Exception
        End Try

        Try
        Cur = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' 09.01.2012
        bau.form27_HubblockInMM_Min = MDEF
        ' Min, max and the 30 percent limit are reset first, so a failed run leaves all three at
        ' MDEF.
        bau.form27_HubblockInMM_Max = MDEF
        bau.form27_Hubblock30ProzentinMM = MDEF

        Utility.Utility_ErrPos = "01:SM_Berechnen3MinMaxHub"

        ' The stored flows are saved, then replaced by Label1_6 and Label1_12, the flows shown
        ' from bau.form2_massenstrom and bau.form2_volumenstrom. In mass mode Label1_12 is empty
        ' and reads as MDEF; in volume mode Label1_6 is the empty one.
        qm = bau.form27_qmerfblock
        qv = bau.form27_qverfblock

        WertAuslesen(Label1_6, bau.form27_qmerfblock)
        WertAuslesen(Label1_12, bau.form27_qverfblock)


        ' AlleWerteAufbereiten runs while the label flows are in bau, so it prepares the
        ' conditions for the minimum from them.
        AlleWerteAufbereiten("Berechnen3MinMaxHub", molmasse, Rechn_mittTemp, bez_rho_gas, _
              hteil1, hteil2, _
              DP_Ventil, _
              VP_Eintritt, VP_Austritt, VP_Rohr, _
              TP_Eintritt, TP_Austritt, TP_Rohr, _
              DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
              KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
              DR_Eintritt, DR_Austritt, DR_Rohr, _
              Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
              MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
              Zeta_Eintritt, Zeta_Austritt, _
              de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
              DruckverlustRohr_Eintritt, _
              DruckverlustRohr_Austritt, _
              vs, ts, Rs, _
              machzahl_ia, _
              u_daempfung, u_schall, fmittend, faltung)

        ' The saved flows are restored right after the preparation, so the label values are in bau
        ' only while AlleWerteAufbereiten runs.
        bau.form27_qmerfblock = qm
        bau.form27_qverfblock = qv

        ' Mode 4 with hub 0 returns a hub in hub. The constants fill the result slots that other
        ' calls receive into locals, so only hub is kept from this call.
        viewvalue = 4
        schallklasse = 0

        hub = 0
        maxhub = -1
        UTILITYDebugAusgabe(listener, "*********************************************", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Form17.SM_Berechnen3MinMaxHub", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "was = 4 = hubblockierung minimal mm ermitteln", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "*********************************************", 0, 0, 0)
        Utility.Utility_ErrPos = "02:SM_Berechnen3MinMaxHub"

        'Berechnen des minimalen Hubs mit den erforderlichen Massenstrom/Volumenstrom
        SM_Rcode = SMBerechnen(listener, SM_Info, viewvalue, schallklasse, bau.form2_ZetaAktiviert, _
                               bau.form2_SchallAktiviert, _
                               bau.form2_schallnorm, _
                               bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                               bau.form1_iSortiment, bau.form2_iregelwerk, _
                               bau.form2_imedium, _
                               maxhub, Rs, machzahl_ia, _
                               hub, bau.form2_u_visco, _
                               u_daempfung, u_schall, fmittend, faltung, _
                               molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, _
                               DP_Ventil, _
                               VP_Eintritt, VP_Austritt, VP_Rohr, _
                               TP_Eintritt, TP_Austritt, TP_Rohr, _
                               DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
                               KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
                               DR_Eintritt, DR_Austritt, DR_Rohr, _
                               Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
                               MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
                               Zeta_Eintritt, Zeta_Austritt, _
                               de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
                               DruckverlustRohr_Eintritt, _
                               DruckverlustRohr_Austritt, _
                               vs, ts, _
                               bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, _
                               bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                               invalue, ipeigengegendruck, a0api_zoll, a0ist_zoll, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               "", "", "", "", "", "", "", "", _
                               0, MDEF, MDEF)
        ' A return code of 1 skips the rest, leaving min, max and the 30 percent limit at MDEF.
        If SM_Rcode = 1 Then GoTo m100

        ' The hub from this first pass, computed with the flows from bau.form2_massenstrom or
        ' bau.form2_volumenstrom, is stored as the minimum.
        Utility.Utility_ErrPos = "03:SM_Berechnen3MinMaxHub"
        'Wert aufbereiten 09.01.2012
        bau.form27_HubblockInMM_Min = hub

        Utility.Utility_ErrPos = "04:SM_Berechnen3MinMaxHub"

        'mit den wirklichen Massenstrom bzw. Volumenstrom
        qm = bau.form27_qmerfblock
        ' The second pass repeats the swap with Label1_8 and Label1_13, the computed flow times
        ' the valve count, and the hub it yields is stored as the maximum.
        qv = bau.form27_qverfblock

        WertAuslesen(Label1_8, bau.form27_qmerfblock)
        WertAuslesen(Label1_13, bau.form27_qverfblock)

        AlleWerteAufbereiten("Berechnen3MinMaxHub", molmasse, Rechn_mittTemp, bez_rho_gas, _
          hteil1, hteil2, _
          DP_Ventil, _
          VP_Eintritt, VP_Austritt, VP_Rohr, _
          TP_Eintritt, TP_Austritt, TP_Rohr, _
          DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
          KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
          DR_Eintritt, DR_Austritt, DR_Rohr, _
          Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
          MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
          Zeta_Eintritt, Zeta_Austritt, _
          de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
          DruckverlustRohr_Eintritt, _
          DruckverlustRohr_Austritt, _
          vs, ts, Rs, _
          machzahl_ia, _
          u_daempfung, u_schall, fmittend, faltung)

        bau.form27_qmerfblock = qm
        bau.form27_qverfblock = qv

        viewvalue = 4
        schallklasse = 0
        hub = 0
        maxhub = -1
        UTILITYDebugAusgabe(listener, "*********************************************", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Form17.SM_Berechnen3MinMaxHub", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "was = 4 = hubblockierung maximal mm ermitteln", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "*********************************************", 0, 0, 0)

        Utility.Utility_ErrPos = "05:SM_Berechnen3MinMaxHub"

        'Berechnen des maximalen Hubs mit den erforderlichen Massenstrom/Volumenstrom
        SM_Rcode = SMBerechnen(listener, SM_Info, viewvalue, schallklasse, bau.form2_ZetaAktiviert, _
                               bau.form2_SchallAktiviert, _
                               bau.form2_schallnorm, _
                               bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                               bau.form1_iSortiment, bau.form2_iregelwerk, _
                               bau.form2_imedium, _
                               maxhub, Rs, machzahl_ia, _
                               hub, bau.form2_u_visco, _
                               u_daempfung, u_schall, fmittend, faltung, _
                               molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, _
                               DP_Ventil, _
                               VP_Eintritt, VP_Austritt, VP_Rohr, _
                               TP_Eintritt, TP_Austritt, TP_Rohr, _
                               DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
                               KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
                               DR_Eintritt, DR_Austritt, DR_Rohr, _
                               Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
                               MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
                               Zeta_Eintritt, Zeta_Austritt, _
                               de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
                               DruckverlustRohr_Eintritt, _
                               DruckverlustRohr_Austritt, _
                               vs, ts, _
                               bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, _
                               bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                               invalue, ipeigengegendruck, a0api_zoll, a0ist_zoll, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               "", "", "", "", "", "", "", "", _
                               0, MDEF, MDEF)
        ' A failure here keeps the minimum found above but leaves the max and the 30 percent limit
        ' at MDEF.
        If SM_Rcode = 1 Then GoTo m100

        Utility.Utility_ErrPos = "06:SM_Berechnen3MinMaxHub"
        'Wert aufbereiten
        bau.form27_HubblockInMM_Max = hub

        bau.form27_Hubblock30ProzentinMM = MDEF
        ' This is the same 30 percent rule as in SM_Berechnen3QausHub. The value stays in bau,
        ' where SM_Berechnen3 reads it for its own check.
        If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then
            bau.form27_Hubblock30ProzentinMM = bau.form27_HubblockInMM_Max / 100 * 30

        End If

m100:

        Finally
        Utility.Utility_ErrPos = "99:SM_Berechnen3MinMaxHub"
        Try
            listener.Flush()
            System.Diagnostics.Debug.Listeners.Remove(listener)
            listener.Close()
        Catch ex As Exception

        End Try
        End Try

        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(debugdatei, "") = True Then
                Kill(debugdatei)
            End If
        End If

        ' The cursor is restored only when no exception escaped the Try block, as in the other two
        ' calculations.
        System.Windows.Forms.Cursor.Current = Cur

    End Sub

    ' *********************************************************************************************
    ' *
    ' * SM_Berechnen3()
    ' * Berechnung der Hubbezogenen Werte
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub SM_Berechnen3()       ' frmSMHubBlock.frm


        Dim molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, DP_Ventil, _
            VP_Eintritt, VP_Austritt, VP_Rohr, _
            TP_Eintritt, TP_Austritt, TP_Rohr, _
            DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
            KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
            DR_Eintritt, DR_Austritt, DR_Rohr, _
            Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
            MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
            Zeta_Eintritt, Zeta_Austritt, _
            de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
            DruckverlustRohr_Eintritt, _
            DruckverlustRohr_Austritt, _
            vs, ts, Rs, _
            machzahl_ia, _
            u_daempfung, u_schall, fmittend, faltung As Single

        Dim norm_molmasse, norm_mittTemp, norm_rho_gas As Single
        Dim hub As Single
        Dim maxhub As Integer
        Dim viewvalue As Integer
        Dim schallklasse As Integer
        Dim SM_Rcode As Integer

        Dim invalue As Integer
        Dim ipeigengegendruck As Integer
        Dim a0api_zoll, a0ist_zoll As Single

        Dim rechn_massenstrom, rechn_volumenstrom, vorh_querschnitt, erf_querschnitt, _
            drohr_eintritt, drohr_austritt, iclass_e, iclass_a, _
            baumass_a_m, baumass_b_m, baumass_c_m, baumass_s_m, masse_lbs, masse_kg, _
            rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert, _
            ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, _
            ueberdruck_austritt, reaktionsk_eintritt, reaktionsk_austritt, lwaa, lpaa, _
            lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
            lwa500, lwa1000, lwa2000, lwa4000, lwa8000, _
            lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, _
            lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, _
            teintritt_sattdampf, zetawert_eintritt, zetawert_austritt, ta, formel, _
            reserve1, reserve2, pamax_b_20, _
            f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, _
            f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
            lp30At, lp1At As Single
        Dim f650_bereich As String = ""
        Dim f650_formel89 As String = ""
        Dim dn_eintritt_z As String = ""
        Dim dn_austritt_z As String = ""
        Dim baumass_a_z As String = ""
        Dim baumass_b_z As String = ""
        Dim baumass_c_z As String = ""
        Dim baumass_s_z As String = ""
        Dim irueck As Integer = 0

        Dim Cur As System.Windows.Forms.Cursor
        Dim qm As String = ""
        Dim qtext As String = ""

        Utility.Utility_ErrPos = "00:SM_Berechnen3"

        Dim listener As System.Diagnostics.TextWriterTraceListener = Nothing
        Dim debugdatei As String = ""

        Try
            ' The trace goes to the file named by Global_SM_Berechnen3, with the same creation and
            ' cleanup handling as the other two calculations.
            debugdatei = Global_SM_Berechnen3
            listener = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(debugdatei))
            System.Diagnostics.Debug.Listeners.Add(listener)
        Catch ex As Exception
        End Try

        Try
        Utility.Utility_ErrPos = "01:SM_Berechnen3"

        ' Werte zur Berechnung belegen
        Cur = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        RTB1.Clear()
        RTB1.ReadOnly = False

        ' Both result labels are reset to "3E33", and this routine does not write them again. A
        ' later Auslesen that finds a given hub therefore reads this text rather than flows from
        ' an earlier run.
        LabelQM.Text = "3E33"
        LabelQV.Text = "3E33"

        ' Cleared first, as in SM_Berechnen3QausHub, so that only a run that stores all its
        ' results marks them valid.
        bau.form1_iHubblock_OK = 0

        If bau.form2_HubblockAktiviert = 0 Then
            GoTo m100

        End If
        'Ausfuehrung der Subroutine nur wenn bau.form2_HubblockAktiviert = -1
        Utility.Utility_ErrPos = "02:SM_Berechnen3"

        AlleWerteAufbereiten("SM_Berechnen3", molmasse, Rechn_mittTemp, bez_rho_gas, _
            hteil1, hteil2, _
            DP_Ventil, _
            VP_Eintritt, VP_Austritt, VP_Rohr, _
            TP_Eintritt, TP_Austritt, TP_Rohr, _
            DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
            KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
            DR_Eintritt, DR_Austritt, DR_Rohr, _
            Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
            MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
            Zeta_Eintritt, Zeta_Austritt, _
            de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
            DruckverlustRohr_Eintritt, _
            DruckverlustRohr_Austritt, _
            vs, ts, Rs, machzahl_ia, _
            u_daempfung, u_schall, fmittend, faltung)

        ' First call, mode 4 with hub 0: starting from the flows Auslesen left in bau, it returns
        ' the blocked hub, which is stored at once in bau.form27_HubblockInMM.
        viewvalue = 4
        schallklasse = 0
        hub = 0
        maxhub = -1
        UTILITYDebugAusgabe(listener, "*****************************************", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Form17.SM_Berechnen3", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "was = 4 = hubblockierung in mm ermitteln  ", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "*****************************************", 0, 0, 0)
        Utility.Utility_ErrPos = "03:SM_Berechnen3"

        SM_Rcode = SMBerechnen(listener, SM_Info, viewvalue, schallklasse, bau.form2_ZetaAktiviert, _
                               bau.form2_SchallAktiviert, _
                               bau.form2_schallnorm, _
                               bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                               bau.form1_iSortiment, bau.form2_iregelwerk, _
                               bau.form2_imedium, _
                               maxhub, Rs, machzahl_ia, _
                               hub, bau.form2_u_visco, _
                               u_daempfung, u_schall, fmittend, faltung, _
                               molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, _
                               DP_Ventil, _
                               VP_Eintritt, VP_Austritt, VP_Rohr, _
                               TP_Eintritt, TP_Austritt, TP_Rohr, _
                               DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
                               KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
                               DR_Eintritt, DR_Austritt, DR_Rohr, _
                               Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
                               MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
                               Zeta_Eintritt, Zeta_Austritt, _
                               de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
                               DruckverlustRohr_Eintritt, _
                               DruckverlustRohr_Austritt, _
                               vs, ts, _
                               bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, _
                               bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                               invalue, ipeigengegendruck, a0api_zoll, a0ist_zoll, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               "", "", "", "", "", "", "", "", _
                               0, MDEF, MDEF)
        If SM_Rcode = 1 Then GoTo m100

        Utility.Utility_ErrPos = "04:SM_Berechnen3"
        'Speicherung Hubblockierung
        bau.form27_HubblockInMM = hub
        'Berechnen der Normbedingungen nach F1827
        viewvalue = 5
        ' Second call, mode 5, starts from that hub and returns rechn_massenstrom and
        ' rechn_volumenstrom, the only result slots passed as variables. According to the trace
        ' header, these flows are for the type plate.
        schallklasse = 0
        hub = bau.form27_HubblockInMM
        maxhub = -1
        UTILITYDebugAusgabe(listener, "**********************************************************************", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Form17.SM_Berechnen3", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "was = 5 = hubblockierung Typenschild , Rueckgabe von qmrech und qvrech", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "**********************************************************************", 0, 0, 0)

        Utility.Utility_ErrPos = "05:SM_Berechnen3"
        SM_Rcode = SMBerechnen(listener, SM_Info, viewvalue, schallklasse, bau.form2_ZetaAktiviert, _
                               bau.form2_SchallAktiviert, _
                               bau.form2_schallnorm, _
                               bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                               bau.form1_iSortiment, bau.form2_iregelwerk, _
                               bau.form2_imedium, _
                               maxhub, Rs, machzahl_ia, _
                               hub, bau.form2_u_visco, _
                               u_daempfung, u_schall, fmittend, faltung, _
                               molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, _
                               DP_Ventil, _
                               VP_Eintritt, VP_Austritt, VP_Rohr, _
                               TP_Eintritt, TP_Austritt, TP_Rohr, _
                               DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
                               KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
                               DR_Eintritt, DR_Austritt, DR_Rohr, _
                               Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
                               MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
                               Zeta_Eintritt, Zeta_Austritt, _
                               de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
                               DruckverlustRohr_Eintritt, _
                               DruckverlustRohr_Austritt, _
                               vs, ts, _
                               bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, _
                               bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                               invalue, ipeigengegendruck, a0api_zoll, a0ist_zoll, _
                               rechn_massenstrom, rechn_volumenstrom, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                               MDEF, MDEF, MDEF, MDEF, MDEF, _
                               "", "", "", "", "", "", "", "", _
                               0, MDEF, MDEF)
        If SM_Rcode = 1 Then GoTo m100



        'Berechnen der Normbedingungen fuer das Typenschild
        Utility.Utility_ErrPos = "06:SM_Berechnen3"
        ' The norm conversion depends on the medium. Medium 1 converts rechn_massenstrom from unit
        ' 1 to unit 13 through UnitUmrechnen1, with norm_molmasse fixed at 28.96 and norm_rho_gas
        ' at MDEF. Media 2 and 3 convert from unit 1 to unit 4 in group 7, and media 4 to 6
        ' convert rechn_volumenstrom to unit 8 in group 8. Any other medium stores nothing.
        norm_molmasse = 28.96
        norm_rho_gas = MDEF
        norm_mittTemp = bau.form2_MolaresNormvolumen
        If bau.form2_imedium = 1 Then
            UNITGruppe = 16
            UNITEinheit = 1
            UNITEinheitNeu = 13
            UNITWert = rechn_massenstrom
            UNITRcode = UnitUmrechnen1("Form17.06:SM_Berechnen", UNITWert, UNITEinheitNeu, UNITGruppe,
                UNITEinheit, UNITErgebnis, norm_molmasse, norm_mittTemp, norm_rho_gas, DichteP_Eintritt, DichteP_Austritt)
            ' An MDEF result becomes 0. Formatting and then parsing back with CSng keeps only the
            ' digits UnitAufbereiten shows, so the stored norm value has exactly the displayed
            ' precision.
            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = CSng(UNITra)
            bau.form27_rechn_massenstrom_norm = UNITErgebnis


        ElseIf bau.form2_imedium = 2 Then
            ' Media 2 and 3 store the unformatted conversion result, with no MDEF replacement or
            ' rounding.
            UNITGruppe = 7
            UNITEinheit = 1
            UNITEinheitNeu = 4
            UNITWert = rechn_massenstrom
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe,
                UNITEinheit, UNITErgebnis)
            bau.form27_rechn_massenstrom_norm = UNITErgebnis

        ElseIf bau.form2_imedium = 3 Then
            UNITGruppe = 7
            UNITEinheit = 1
            UNITEinheitNeu = 4
            UNITWert = rechn_massenstrom
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe,
                UNITEinheit, UNITErgebnis)
            bau.form27_rechn_massenstrom_norm = UNITErgebnis

        ElseIf bau.form2_imedium = 4 Or bau.form2_imedium = 5 Or bau.form2_imedium = 6 Then
            ' Media 4, 5 and 6 store a volume figure in bau.form27_rechn_volumenstrom_norm and
            ' leave the mass norm value untouched.
            UNITGruppe = 8
            UNITEinheit = 1
            UNITEinheitNeu = 8
            UNITWert = rechn_volumenstrom
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe,
                UNITEinheit, UNITErgebnis)
            bau.form27_rechn_volumenstrom_norm = UNITErgebnis

        End If

        ' Minimalhub und kleinster Querschnitt
        viewvalue = 4
        ' Third call, again mode 4 with hub 0, this time with all result locals. hub and the flow
        ' locals are passed again, so whatever this call leaves in them is what gets copied to bau
        ' below. The norm values above were taken from the second call's flows.
        schallklasse = 0
        hub = 0
        maxhub = -1

        UTILITYDebugAusgabe(listener, "*************************************", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "Form17.SM_Berechnen3", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "was = 4 = Hubblockierung Endauslegung", 0, 0, 0)
        UTILITYDebugAusgabe(listener, "*************************************", 0, 0, 0)
        Utility.Utility_ErrPos = "07:SM_Berechnen3"

        SM_Rcode = SMBerechnen(listener, SM_Info, viewvalue, schallklasse, bau.form2_ZetaAktiviert, _
                               bau.form2_SchallAktiviert, _
                               bau.form2_schallnorm, _
                               bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                               bau.form1_iSortiment, bau.form2_iregelwerk, _
                               bau.form2_imedium, _
                               maxhub, Rs, machzahl_ia, _
                               hub, bau.form2_u_visco, _
                               u_daempfung, u_schall, fmittend, faltung, _
                               molmasse, Rechn_mittTemp, bez_rho_gas, hteil1, hteil2, _
                               DP_Ventil, _
                               VP_Eintritt, VP_Austritt, VP_Rohr, _
                               TP_Eintritt, TP_Austritt, TP_Rohr, _
                               DichteP_Eintritt, DichteP_Austritt, DichteP_Rohr, _
                               KinViskP_Eintritt, KinViskP_Austritt, KinViskP_Rohr, _
                               DR_Eintritt, DR_Austritt, DR_Rohr, _
                               Vf_Eintritt, Vf_Austritt, Vf_Rohr, _
                               MDS_Eintritt, MDS_Austritt, MDS_Rohr, _
                               Zeta_Eintritt, Zeta_Austritt, _
                               de_Eintritt, di_Eintritt, Druckverlust_Eintritt, _
                               DruckverlustRohr_Eintritt, _
                               DruckverlustRohr_Austritt, _
                               vs, ts, _
                               bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, bau.form1_VentilSKB, _
                               bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                               invalue, ipeigengegendruck, a0api_zoll, a0ist_zoll, _
                               rechn_massenstrom, rechn_volumenstrom, vorh_querschnitt, erf_querschnitt, _
                               drohr_eintritt, drohr_austritt, iclass_e, iclass_a, _
                               baumass_a_m, baumass_b_m, baumass_c_m, baumass_s_m, masse_lbs, masse_kg, _
                               rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert, _
                               ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, _
                               ueberdruck_austritt, reaktionsk_eintritt, reaktionsk_austritt, lwaa, lpaa, _
                               lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
                               lwa500, lwa1000, lwa2000, lwa4000, lwa8000, _
                               lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, _
                               lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, _
                               teintritt_sattdampf, zetawert_eintritt, zetawert_austritt, ta, formel, _
                               reserve1, reserve2, pamax_b_20, _
                               f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, _
                               f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
                               f650_bereich, f650_formel89, dn_eintritt_z, dn_austritt_z, _
                               baumass_a_z, baumass_b_z, baumass_c_z, baumass_s_z, _
                               irueck, lp30At, lp1At)
        If SM_Rcode = 1 Then GoTo m100
        Utility.Utility_ErrPos = "08:SM_Berechnen3"
        ' A positive invalue means the run reports a flow: it is converted to the user's unit into
        ' UNITra1 and UNITText1, and qtext picks the mass or volume text. With invalue at 0 or
        ' below these are not set and not used.
        If invalue > 0 Then
            norm_molmasse = bau.form2_molmasse
            norm_mittTemp = bau.form2_MolaresNormvolumen
            norm_rho_gas = bau.form2_bez_rho_gas
            If bau.form27_m_oder_v = 1 Then
                'Über Randbedingungen zum Ergebnis kommen (Massenstrom)
                If bau.form2_imedium = 1 Then
                    UNITGruppe = 16
                Else
                    UNITGruppe = 7
                End If
                UNITEinheit = 1
                UNITEinheitNeu = bau.form2_u_massenstrom
                UNITWert = rechn_massenstrom
                If UNITWert <> MDEF Then
                    If bau.form2_imedium = 1 Then
                        UNITRcode = UnitUmrechnen1("Form17.08:SM_Berechnen3", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, _
                            UNITErgebnis, norm_molmasse, norm_mittTemp, norm_rho_gas, DichteP_Eintritt, DichteP_Austritt)
                    Else
                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, _
                            UNITGruppe, UNITEinheit, UNITErgebnis)
                    End If
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                        UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                    UnitBestimmenText(Utility_Sprache, UNITGruppe, _
                        UNITEinheitNeu, UNITText1, "")
                Else
                    UNITra1 = ""
                    UNITText1 = ""
                End If
                qtext = MDIALOG(27, 24)
            End If

            If bau.form27_m_oder_v = 2 Then
                'Über Randbedingungen zum Ergebnis kommen (Volumenstrom)
                UNITGruppe = 8
                UNITEinheit = 1
                UNITEinheitNeu = bau.form2_u_volumenstrom
                UNITWert = rechn_volumenstrom
                If UNITWert <> MDEF Then

                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, _
                        UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                        UNITErgebnis, Utility_sdecimal, UNITra1, 0)

                    UnitBestimmenText(Utility_Sprache, UNITGruppe, _
                        UNITEinheitNeu, UNITText1, "")

                Else
                    UNITra1 = ""
                    UNITText1 = ""
                End If
                qtext = MDIALOG(27, 25)

            End If
        End If
        Utility.Utility_ErrPos = "09:SM_Berechnen3"


        ' As in SM_Berechnen3QausHub, every result goes into bau. The flag is then set to -1
        ' before SM_Zubehoer150, which needs it to tag the descriptions.
        bau.form27_vorh_querschnitt_a0api_zoll = a0api_zoll
        bau.form27_vorh_querschnitt_a0ist_zoll = a0ist_zoll
        bau.form27_peigengegendruck_status = ipeigengegendruck


        bau.form27_vorh_querschnitt = vorh_querschnitt
        bau.form27_erf_querschnitt = erf_querschnitt
        bau.form27_rechn_massenstrom = rechn_massenstrom
        bau.form27_rechn_volumenstrom = rechn_volumenstrom
        bau.form27_rechn_alphawert = rechn_alphawert
        bau.form27_wirkl_massenstrom = wirkl_massenstrom
        bau.form27_wirkl_volumenstrom = wirkl_volumenstrom
        bau.form27_wirkl_alphawert = wirkl_alphawert
        bau.form27_ueberdruck_eintritt = ueberdruck_eintritt
        bau.form27_max_zeta_eintritt = max_zeta_eintritt
        bau.form27_max_le_de_eintritt = max_le_de_eintritt
        bau.form27_max_le_eintritt = max_le_eintritt
        bau.form27_drohr_eintritt = drohr_eintritt
        bau.form27_drohr_austritt = drohr_austritt
        bau.form27_ueberdruck_austritt = ueberdruck_austritt
        bau.form27_pamax_b_20 = pamax_b_20
        bau.form27_reaktionsk_eintritt = reaktionsk_eintritt
        bau.form27_reaktionsk_austritt = reaktionsk_austritt
        bau.form27_lwaa = lwaa
        bau.form27_lpaa = lpaa
        bau.form27_lwi = lwi
        bau.form27_lwi500 = lwi500
        bau.form27_lwi1000 = lwi1000
        bau.form27_lwi2000 = lwi2000
        bau.form27_lwi4000 = lwi4000
        bau.form27_lwi8000 = lwi8000
        bau.form27_lwa500 = lwa500
        bau.form27_lwa1000 = lwa1000
        bau.form27_lwa2000 = lwa2000
        bau.form27_lwa4000 = lwa4000
        bau.form27_lwa8000 = lwa8000
        bau.form27_lwaa500 = lwaa500
        bau.form27_lwaa1000 = lwaa1000
        bau.form27_lwaa2000 = lwaa2000
        bau.form27_lwaa4000 = lwaa4000
        bau.form27_lwaa8000 = lwaa8000
        bau.form27_lp30 = lp30
        bau.form27_lp1 = lp1
        bau.form27_lp30At = lp30At
        bau.form27_lp1At = lp1At
        bau.form27_pwl = pwl
        bau.form27_pslr = pslr
        bau.form27_druckverl_eintritt_b = druckverl_eintritt_b
        bau.form27_druckverl_eintritt_p = druckverl_eintritt_p
        bau.form27_teintritt_sattdampf = teintritt_sattdampf
        bau.form27_zeta_eintritt = zetawert_eintritt
        bau.form27_zeta_austritt = zetawert_austritt
        bau.form27_ta = ta
        bau.form27_formel = formel
        bau.form27_HubblockInMM = hub
        bau.form27_f01 = f01
        bau.form27_f02 = f02
        bau.form27_f03 = f03
        bau.form27_f04 = f04
        bau.form27_f05 = f05
        bau.form27_f06 = f06
        bau.form27_f07 = f07
        bau.form27_f08 = f08
        bau.form27_f09 = f09
        bau.form27_f10 = f10
        bau.form27_f11 = f11
        bau.form27_f12 = f12
        bau.form27_f13 = f13
        bau.form27_f14 = f14
        bau.form27_f15 = f15
        bau.form27_f16 = f16
        bau.form27_f17 = f17
        bau.form27_f18 = f18
        bau.form27_f19 = f19
        bau.form27_f20 = f20
        bau.form27_f650_bereich = f650_bereich
        bau.form27_f650_formel89 = f650_formel89
        bau.Geometrie_dn_eintritt_m = drohr_eintritt
        bau.Geometrie_dn_austritt_m = drohr_austritt
        bau.Geometrie_iclass_e = iclass_e
        bau.Geometrie_iclass_a = iclass_a
        bau.Geometrie_baumass_a_m = baumass_a_m
        bau.Geometrie_baumass_as_m = MDEF
        bau.Geometrie_baumass_b_m = baumass_b_m
        bau.Geometrie_baumass_c_m = baumass_c_m
        bau.Geometrie_baumass_s_m = baumass_s_m
        bau.Geometrie_masse_lbs = masse_lbs
        bau.Geometrie_masse_kg = masse_kg
        bau.Geometrie_dn_eintritt_z = dn_eintritt_z
        bau.Geometrie_dn_austritt_z = dn_austritt_z
        bau.Geometrie_baumass_a_z = baumass_a_z
        bau.Geometrie_baumass_as_z = ""
        bau.Geometrie_baumass_b_z = baumass_b_z
        bau.Geometrie_baumass_c_z = baumass_c_z
        bau.Geometrie_baumass_s_z = baumass_s_z
        bau.form1_iHubblock_OK = True
        Call SM_Zubehoer150()

        If bau.form2_HubblockAktiviert = -1 Then

            qm = CStr(bau.form1_VentilMenge) & " " & _
                MDIALOG(27, 13) & " " & bau.form1_VentilBezEndauslegung

            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Arial", 10)
            RTB1.SelectedText = qm & Chr(13) & Chr(13)
            qm = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, qm)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = qm & Chr(13)
            qm = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, qm)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = qm & Chr(13) & Chr(13)

            ' After the valve line and the min and max lines, the hub found is shown after the
            ' OK.BMP icon, in a larger font.
            qm = MDIALOG(27, 20)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, qm)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = qm & Chr(13)
            ' 13.09.2018 Hub < 30% Prüfung
            If bau.form27_Hubblock30ProzentinMM <> MDEF Then
                ' The 30 percent check uses the limit stored by SM_Berechnen3MinMaxHub and does
                ' not recompute it, so that routine must run first. Button1_Click and
                ' FormMitWertenBelegen both call it before this routine.
                If bau.form27_HubblockInMM < bau.form27_Hubblock30ProzentinMM Then

                    UTILITYDebugAusgabe(listener, "/////////////////////////////////////////////", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)

                    UTILITYDebugAusgabe(listener, "Min. einstellbare Hubblockkierung           [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "Eingestellte Hubblockkierung                [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "30% der maximal einstellbaren Hubblockierung[mm       ] : " & UTILITYMyFormat(bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(listener, "/////////////////////////////////////////////", 0, 0, 0)

                    qm = MDIALOG(27, 30)

                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = qm & Chr(13)
                    qm = MDIALOG(27, 31)
                    UNITRcode = UnitAufbereiten(21, 2, bau.form27_Hubblock30ProzentinMM, Utility_sdecimal, UNITra, 0)
                    UTILITYStringReplace("#", UNITra, qm)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue
                    RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = qm & Chr(13)


                    UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)

                    qm = bau.form1_Bemerkung8
                    If Trim(qm) <> "" Then
                        Utility_Titel = UDIALOG(0, 1)
                        Utility_Meldung = MDIALOG(27, 29)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, _
                                     Utility_Titel)
                    End If

                End If
            End If

            ' A positive invalue adds a red note, followed by the flow line prepared above.
            If invalue > 0 Then

                qm = MDIALOG(27, 26)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB1.SelectionColor = Color.Red
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = qm & Chr(13)

                qm = qtext
                UTILITYStringReplace("#", UNITra1 & " " & UNITText1, qm)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = qm & Chr(13)

            End If
        End If

m100:
        RTB1.ReadOnly = True

        Finally
        Utility.Utility_ErrPos = "99:SM_Berechnen3"
        Try
            listener.Flush()
            System.Diagnostics.Debug.Listeners.Remove(listener)
            listener.Close()
        Catch ex As Exception

        End Try
        End Try

        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(debugdatei, "") = True Then
                Kill(debugdatei)
            End If
        End If

        System.Windows.Forms.Cursor.Current = Cur


    End Sub

    ' *********************************************************************************************
    ' *
    ' * ErgebnisClear()
    ' * Anzeige loeschen, nachdem eine Eingabe zur Neuberechnung geaendert wurde
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")        ' frmSMHubBlock.frm

        Utility.Utility_ErrPos = "01:ErgebnisClear"

        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()
        Utility.Utility_ErrPos = "02:ErgebnisClear"

        ' Called on each edit. It marks the form as modified, empties the report and clears the
        ' valid flag, so SM_Zubehoer150 stops tagging the descriptions and FormMitWertenBelegen
        ' does not rerun a calculation until a new one succeeds.
        Global_FormModify = True
        RTB1.Clear()
        bau.form1_iHubblock_OK = 0

    End Sub


    ' *********************************************************************************************
    ' *
    ' * Button1_Click()
    ' * Klick auf Button1 um Hubblockierungszubehoer zu ueberpruefen
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click        ' frmSMHubBlock.frm

        Dim berechnung As String = ""
        berechnung = ""
        ' The first read sets qm_oder_hub from whichever box of the active pair is filled; when
        ' both are filled, the earlier value decides. For example, in mass mode with Text1_0 =
        ' 1000, Text1_2 = 2 and qm_oder_hub already 1, berechnung becomes HUB and Text1_2 is
        ' cleared.
        Auslesen("BUTTON1")
        ' If neither box of the mass pair is filled, message MDIALOG(27, 11) appears, focus
        ' returns to the flow box and nothing is computed.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) = MDEF And _
            bau.form27_werte1(2) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(27, 11)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, _
                            Utility_Titel)
                Text1_0.Focus()
                Exit Sub
            Else

                If bau.form27_qm_oder_hub = 2 Then
                    berechnung = "QMAUSHUB"
                    Text1_0.Text = ""
                End If
                If bau.form27_qm_oder_hub = 1 Then
                    berechnung = "HUB"
                    Text1_2.Text = ""
                End If
            End If
        End If
        ' Volume mode applies the same rule to Text1_1 and Text1_3.
        If bau.form27_m_oder_v = 2 Then
            If bau.form27_werte1(1) = MDEF And _
            bau.form27_werte1(3) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(27, 11)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, _
                            Utility_Titel)
                Text1_1.Focus()
                Exit Sub
            Else

                If bau.form27_qm_oder_hub = 2 Then
                    berechnung = "QMAUSHUB"
                    Text1_1.Text = ""
                End If
                If bau.form27_qm_oder_hub = 1 Then
                    berechnung = "HUB"
                    Text1_3.Text = ""
                End If
            End If
        End If

        ' The second read stores the box just cleared as MDEF and sets the flows for the run. In
        ' the example, werte1(2) becomes MDEF and qmerfblock becomes 1000.
        Auslesen("BUTTON1A")

        ' Order matters: ErgebnisClear resets the flag, SM_Berechnen3MinMaxHub renews the limits
        ' and the 30 percent value, and only then does the run in the chosen direction start. With
        ' any other mode value, berechnung stays empty and SM_Berechnen3 runs.
        ErgebnisClear()
        SM_Berechnen3MinMaxHub()

        If berechnung = "QMAUSHUB" Then
            Me.SM_Berechnen3QausHub()
        Else
            SM_Berechnen3()
        End If
    End Sub

    ' *********************************************************************************************
    ' *
    ' * Check1_CheckedChanged()
    ' * Klick auf Checkbox1 Hubblockierung
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged             ' frmSMHubBlock.frm
        Dim lbl As String = ""

        Utility.Utility_ErrPos = "01:Check1_CheckedChanged"
        ' Ignored while the Load handler is filling the controls.
        If NichtAusfuehren = True Then Exit Sub
        If Check1.Checked = True Then GroupBox1.Enabled = True Else GroupBox1.Enabled = False


        ' Toggling the check box clears the results. bau.form2_HubblockAktiviert itself is updated
        ' only when Auslesen next runs. When the box is checked, RTB1 again shows the min and max
        ' from the last SM_Berechnen3MinMaxHub run.
        ErgebnisClear()
        If Check1.Checked = True Then
            RTB1.Clear()
            RTB1.ReadOnly = False
            lbl = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, lbl)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = lbl & Chr(13)
            lbl = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, lbl)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = lbl & Chr(13) & Chr(13)
            RTB1.ReadOnly = True
        End If

    End Sub


    ' *********************************************************************************************
    ' *
    ' * DatenZurTextboxErmitteln()
    ' * Dimensionswerte wahlweise ausgeben an aufrufende Stelle
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, _
            ByRef v1 As String, _
            ByRef ZusatzNachkommanStelle As Integer)  ' frmSMHubBlock.frm

        Utility.Utility_ErrPos = "01:DatenZurTextboxErmitteln"

        ' Action and name are compared in upper case, so "text1_0" and "TEXT1_0" match alike. An
        ' unknown action or name leaves v1 as the caller passed it.
        aktion = aktion.ToUpper()
        TextboxName = TextboxName.ToUpper()

        ' ZusatzNachkommanStelle is set to 0 for every box, so callers always pass zero extra
        ' decimals on to EingabeKontrolle.
        ZusatzNachkommanStelle = 0
        Utility.Utility_ErrPos = "02:DatenZurTextboxErmitteln"

        Utility.Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
        End If

        Utility.Utility_ErrPos = "04:DatenZurTextboxErmitteln"

        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
        End If

    End Sub

    ' *********************************************************************************************
    ' *
    ' * Text1_0_KeyDown()
    ' *  Eingabe loeschen
    ' *
    ' *********************************************************************************************
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles Text1_2.KeyDown, Text1_3.KeyDown, Text1_1.KeyDown, Text1_0.KeyDown      ' frmSMHubBlock.frm
        Dim TextboxName As String = ""

        ' Pressing Delete in a box empties its partner in the same mode (Text1_0 with Text1_2,
        ' Text1_1 with Text1_3) and clears the results. The box's own text is left to the normal
        ' Delete handling.
        TextboxName = sender.name

        TextboxName = TextboxName.ToUpper()
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            If TextboxName = "TEXT1_0" Then Text1_2.Text = ""
            If TextboxName = "TEXT1_1" Then Text1_3.Text = ""
            If TextboxName = "TEXT1_2" Then Text1_0.Text = ""
            If TextboxName = "TEXT1_3" Then Text1_1.Text = ""
            ErgebnisClear()
        End If


    End Sub

    ' *********************************************************************************************
    ' *
    ' * Text1_0_KeyPress()
    ' *  Eingabe lesen und Eingabepruefung aufrufen
    ' *
    ' *********************************************************************************************
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles Text1_2.KeyPress, Text1_3.KeyPress, Text1_1.KeyPress, Text1_0.KeyPress          ' frmSMHubBlock.frm

        Dim TextboxName As String = ""
        Dim retcode As Integer
        Dim Höhe As String = ""
        Dim ters4 As Integer
        Dim txtFieldValue As String = ""

        ' Skipped while the form loads.
        If NichtAusfuehren = True Then Exit Sub

        ' Enter is swallowed and replaced by Tab, which moves focus on and so raises Validating
        ' for the box.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        ' For a descriptor starting with "N", a typed point or comma is replaced by the current
        ' decimal separator before the character filter runs. With Utility_sdecimal = ",", typing
        ' "." enters "," and passes the filter.
        DatenZurTextboxErmitteln("EFELDER", sender.name, Höhe, ters4)
        Dim prot As String = Mid$(Höhe, 1, 1)
        If prot = "N" Then
            txtFieldValue = CStr(e.KeyChar)
            If txtFieldValue = "." And Utility_sdecimal = "," Then
                e.KeyChar = CChar(Utility_sdecimal)
            Else
                If txtFieldValue = "," And Utility_sdecimal = "." Then
                    e.KeyChar = CChar(Utility_sdecimal)
                End If
            End If

        End If
        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper()
        ' Zulaessige Eingabezeichen ermitteln
        DatenZurTextboxErmitteln("ERLAUBT", TextboxName, Höhe, ters4)
        ' Characters outside the box's allowed set beep and are discarded, which leaves the
        ' partner box and the results untouched. An empty set lets every character through.
        If Höhe <> "" Then
            ' Eingabezeichen auf Zulaessigkeit untersuchen
            txtFieldValue = CStr(e.KeyChar)
            retcode = Höhe.IndexOf(txtFieldValue)
            If retcode = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If


        ' bei Eingabe eines Wertes den Wert in der anderen Spalte loeschen
        ' In der Anzeige soll immer und nur eine Spalte ausgefuellt sein
        If TextboxName = "TEXT1_0" Then Text1_2.Text = ""
        If TextboxName = "TEXT1_1" Then Text1_3.Text = ""
        If TextboxName = "TEXT1_2" Then Text1_0.Text = ""
        If TextboxName = "TEXT1_3" Then Text1_1.Text = ""

        ' Any accepted keystroke, backspace included, invalidates the results.
        ErgebnisClear()
    End Sub

    ' *********************************************************************************************
    ' *
    ' * Text1_0_Enter()
    ' * Cursor an den Textbeginn setzen
    ' *
    ' *
    ' *********************************************************************************************
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Text1_2.Enter, Text1_3.Enter, Text1_1.Enter, Text1_0.Enter          ' frmSMHubBlock.frm

        ' Cursor an Textanfang
        sender.SelectionStart = 0
        ' Selecting the full text means the first key typed replaces the old value.
        sender.SelectionLength = Len(sender.Text)
    End Sub


    ' *********************************************************************************************
    ' *
    ' * Text1_0_Validating()
    ' *  Eingabewerte kontrollieren , wenn ok Text angleichen
    ' *
    ' *********************************************************************************************
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles Text1_2.Validating, Text1_3.Validating, Text1_1.Validating, Text1_0.Validating      ' frmSMHubBlock.frm

        Dim TextboxName As String = ""
        Dim Efeld As String = ""
        Dim retcode As Integer
        Dim meldung As String = ""
        Dim retwert As String = ""
        Dim ters4 As Integer
        Dim txtFieldValue As String = ""


        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper()

        ' The same descriptor-based check as in NochmalRangeKontrolle runs when focus leaves a
        ' box.
        DatenZurTextboxErmitteln("EFELDER", TextboxName, Efeld, ters4)

        txtFieldValue = sender.Text
        EingabeKontrolle(retcode, meldung, Efeld, txtFieldValue, retwert, ters4, 0)

        ' Code 1 empties the box and code 2 keeps its text. Both cancel the event, so focus stays
        ' in the box until the entry passes.
        If retcode = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, _
                        Utility_Titel)
        Else
            If retcode = 2 Then
                e.Cancel = True
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = meldung
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, _
                        Utility_Titel)
            Else
                ' On success the box shows the value EingabeKontrolle returned, without trailing
                ' blanks, so the text matches what the check accepted.
                sender.Text = RTrim(retwert)
            End If
        End If

    End Sub

End Class
