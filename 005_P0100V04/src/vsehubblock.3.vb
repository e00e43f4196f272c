' Edits the four stroke-block values of a valve design held in the shared bau record and writes
' the results back into it. FormMitWertenBelegen loads the form: it builds the range strings in
' efelder1 and the allowed characters in erlaubt1, fills Text1_0 to Text1_3, shows the stored and
' computed flows, and runs the calculation picked by form27_qm_oder_hub when the block is active.
' bau.form27_m_oder_v selects the working pair: 1 uses boxes 0 and 2, and 2 uses boxes 1 and 3. A
' toolbar click reads the boxes back through Auslesen and range-checks all four; only when every
' check passes does it update the valve designation through EndKontrolle and set DialogResult.No.
' Unit conversion and formatting go through shared UNIT* variables, and MDEF marks an unset value
' throughout.
Partial Public Class vsehubblock
    Inherits System.Windows.Forms.Form

    Private Sub FormPosition()

        ' With errors resumed, a failing layout step does not stop the ones after it.
        On Error Resume Next

        Me.Width = 500
        Me.Height = 510
        GroupBox1.Width = 476
        GroupBox1.Height = 396


        Utility_ErrPos = "01:FormPosition"


        ' The form is pinned to 500 by 510 through MaximumSize, so the desktop bounds set below
        ' keep their X and Y but are capped to that size whatever the work-area size is.
        StartPosition = FormStartPosition.WindowsDefaultLocation
        With Me
            Dim _maxsize As Size
            _maxsize.Width = 500
            _maxsize.Height = 510
            .MaximumSize = _maxsize
            .Size = _maxsize
        End With


        Dim rec As Rectangle
        rec.X = Global_FormLinks
        rec.Y = Global_FormOben
        rec.Width = Utility_Arbeitsflaeche.Width
        rec.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = rec


        Me.AutoScroll = False

        ' GroupBox4 and GroupBox5 are laid over GroupBox2 and GroupBox3, so the visibility
        ' switches in FormMitWertenBelegen decide which of each overlapping pair is seen.
        GroupBox4.Top = GroupBox2.Top : GroupBox4.Left = GroupBox2.Left
        GroupBox5.Top = GroupBox3.Top : GroupBox5.Left = GroupBox3.Left


        'Position, SIZE und AUFBAU der FELDER
        Panel1.BorderStyle = BorderStyle.None
        Panel1.Left = 0 : Panel1.Top = 51

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Only the first three buttons are handled; any other index leaves the handler with no
        ' state changed.
        Dim _ButtonIndex As Integer = ToolBar1.Buttons.IndexOf(e.Button)

        If (_ButtonIndex < 0) OrElse (_ButtonIndex > 2) Then
            Exit Sub
        End If


        If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then
            Global_Navigator = ""
        End If
        If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then
            Global_Navigator = "Z"
        End If
        If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then
            Global_Navigator = "V"
        End If

        ' Auslesen must run first: it stores the box values and copies the check box into
        ' form2_HubblockAktiviert, which the test below reads.
        Auslesen("")


        ' When the block is switched off, every stored value and result is reset to MDEF and the
        ' input mode goes back to 1, so nothing stale survives.
        If bau.form2_HubblockAktiviert = 0 Then
            'Ergebnisvariablen löschen = NULL Zustand herstellen = was in den Textboxen als +3e33 erkannt wird
            'und dies einer NULL VARIABLEN entspricht
            bau.form27_werte1(0) = MDEF
            bau.form27_werte1(1) = MDEF
            bau.form27_werte1(2) = MDEF
            bau.form27_werte1(3) = MDEF

            bau.form27_qmerfblock = MDEF
            bau.form27_qverfblock = MDEF
            bau.form27_qm_oder_hub = 1
        End If

        'RangeKontrolle Texte und Labels auslesen

        Dim Ok As Integer = -1

        ' Ok starts at -1 and any failed check sets it to 0. All four checks run even after a
        ' failure, so each bad box shows its own message.
        If NochmalRangeKontrolle(Text1_0) = False Then Ok = 0
        If NochmalRangeKontrolle(Text1_1) = False Then Ok = 0
        If NochmalRangeKontrolle(Text1_2) = False Then Ok = 0
        If NochmalRangeKontrolle(Text1_3) = False Then Ok = 0

        ' EndKontrolle and the dialog result are reached only when all four boxes pass.
        If (Ok = -1) Then
            EndKontrolle("")
            DialogResult = System.Windows.Forms.DialogResult.No
            Return
        End If

    End Sub

    Public Sub EndKontrolle(Optional ByVal woher As String = "")

        On Error Resume Next

        Utility_ErrPos = "01:EndKontrolle"

        ' Errors inside VSE_Zubehoer150 are skipped under this handler.
        woher = UCase(woher)

        VSE_Zubehoer150()

    End Sub

    Private Sub VSE_Zubehoer150()


        ' Runs only when the block is switched on (-1, the value CInt gives for a checked box) and
        ' form1_iHubblock_OK is -1.
        If bau.form2_HubblockAktiviert = -1 And bau.form1_iHubblock_OK = -1 Then
            Dim _strtmp As String
            _strtmp = bau.form1_VentilBezEndauslegung
            ' Runs of spaces are shortened longest first, from ten down to two, so wide gaps in
            ' the designation shrink toward single spaces.
            UTILITYStringReplace("          ", " ", _strtmp)
            UTILITYStringReplace("         ", " ", _strtmp)
            UTILITYStringReplace("        ", " ", _strtmp)
            UTILITYStringReplace("       ", " ", _strtmp)
            UTILITYStringReplace("      ", " ", _strtmp)
            UTILITYStringReplace("     ", " ", _strtmp)
            UTILITYStringReplace("    ", " ", _strtmp)
            UTILITYStringReplace("   ", " ", _strtmp)
            UTILITYStringReplace("  ", " ", _strtmp)
            ' The first five characters of v_sonderheit_150 are appended after a space only if the
            ' designation does not already contain them, so repeated calls do not add them twice.
            ' For example, "ABC  DN50" becomes "ABC DN50" followed by a space and those five
            ' characters.
            Dim _tmp As String = Mid(v_sonderheit_150, 1, 5)
            If InStr(_strtmp, _tmp) = 0 Then
                _strtmp = _strtmp & " " & _tmp
            End If
            bau.form1_VentilBezEndauslegung = _strtmp

            ' The special-valve designation gets the same treatment but is trimmed first.
            If bau.EndAus_SpezialVentilAktiviert = -1 Then
                _strtmp = Trim(bau.SP_VentilBezEndauslegung)
                UTILITYStringReplace("          ", " ", _strtmp)
                UTILITYStringReplace("         ", " ", _strtmp)
                UTILITYStringReplace("        ", " ", _strtmp)
                UTILITYStringReplace("       ", " ", _strtmp)
                UTILITYStringReplace("      ", " ", _strtmp)
                UTILITYStringReplace("     ", " ", _strtmp)
                UTILITYStringReplace("    ", " ", _strtmp)
                UTILITYStringReplace("   ", " ", _strtmp)
                UTILITYStringReplace("  ", " ", _strtmp)
                _tmp = Mid(v_sonderheit_150, 1, 5)
                If InStr(_strtmp, _tmp) = 0 Then
                    _strtmp = _strtmp & " " & _tmp
                End If
                bau.SP_VentilBezEndauslegung = _strtmp

                ' UnicodeEncoding writes UTF-16, two bytes for each basic-plane character. The
                ' stored byte array is the one returned by GetBytes, so its length follows the
                ' string.
                Dim utf8 As System.Text.UnicodeEncoding = New System.Text.UnicodeEncoding
                bau.SP_VentilBezEndauslegung_Unicode = New Byte(300) {}
                bau.SP_VentilBezEndauslegung_Unicode = utf8.GetBytes(bau.SP_VentilBezEndauslegung)
            End If

        End If

    End Sub


    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean

        Dim _dok As Integer
        Dim _txt As String = ""
        Dim _hefehler As String = ""
        Dim _Name As String

        Dim _efeld As String = ""
        Dim _RangeOK As String = ""

        On Error Resume Next

        ' The result is set to True before anything else, so if reading the control or a lookup
        ' raises an error that is skipped, the box counts as valid.
        NochmalRangeKontrolle = True

        ' sender is late-bound: any control with name and text works here.
        _Name = sender.name
        _hefehler = sender.text


        Dim _iSprache As Integer

        ' Fetches the range string stored under the box's name; EingabeKontrolle then checks the
        ' text against it. A _dok of 1 or 2 means failure, and _txt holds the message shown.
        DatenZurTextboxErmitteln("EFELDER", _Name, _efeld, _iSprache)

        EingabeKontrolle(_dok, _txt, _efeld, _hefehler, _RangeOK, _iSprache, 0)

        If _dok = 1 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = _txt
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

        If _dok = 2 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = _txt
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

    End Function

    Sub Auslesen(Optional ByVal woher As String = "")

        On Error Resume Next

        ' Records the current position in the shared error-position variable.
        Utility_ErrPos = "01:Auslesen"

        woher = UCase(woher)

        'ALLE FELDER INS ARRAY
        WertAuslesen(Text1_0, bau.form27_werte1(0))
        ' Each box is read into its slot of form27_werte1; blank text becomes MDEF.
        WertAuslesen(Text1_1, bau.form27_werte1(1))
        WertAuslesen(Text1_2, bau.form27_werte1(2))
        WertAuslesen(Text1_3, bau.form27_werte1(3))

        'ALLES KONTROLLIEREN (prinzipiell egal welchen Reitern wir sein mögen)
        bau.form2_HubblockAktiviert = CInt(Check1.Checked)

        ' In mass mode, exactly one of box 0 (flow) and box 2 (stroke) must be set to fix the
        ' input mode. Flow input copies the entered flows; stroke input takes the flows shown in
        ' LabelQM and LabelQV. If both or neither are set, the previous mode and results stay.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) <> MDEF And bau.form27_werte1(2) = MDEF Then
                bau.form27_qm_oder_hub = 1
                bau.form27_qmerfblock = bau.form27_werte1(0)
                bau.form27_qverfblock = bau.form27_werte1(1)
            End If
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) <> MDEF Then
                bau.form27_qm_oder_hub = 2
                bau.form27_qmerfblock = CSng(LabelQM.Text)
                bau.form27_qverfblock = CSng(LabelQV.Text)
            End If
        End If


        ' Volume mode works the same way with box 1 as flow and box 3 as stroke. form27_werte1(0)
        ' is kept at MDEF in this mode by FormMitWertenBelegen, so the mass result copied in flow
        ' mode is MDEF.
        If bau.form27_m_oder_v = 2 Then
            If bau.form27_werte1(1) <> MDEF And bau.form27_werte1(3) = MDEF Then
                bau.form27_qm_oder_hub = 1
                bau.form27_qmerfblock = bau.form27_werte1(0)
                bau.form27_qverfblock = bau.form27_werte1(1)
            End If
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) <> MDEF Then
                bau.form27_qm_oder_hub = 2
                bau.form27_qmerfblock = CSng(LabelQM.Text)
                bau.form27_qverfblock = CSng(LabelQV.Text)
            End If
        End If

    End Sub

    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean

        Dim str1 As String = ""
        Dim str2 As String = ""

        Dim _def As Single
        Dim _ndef As Single
        Dim _rhond As Single

        Dim _dichte As Single
        Dim _viskositaet As Single
        Dim _txt As String = ""


        Utility_ErrPos = "01:FormMitWertenBelegen"

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The result is set True here and not changed later. No error handler is set, so errors
        ' reach the caller.
        FormMitWertenBelegen = True
        woher = Trim(UCase(woher))


        'ALLE FELDER INS ARRAY
        If bau.form2_imedium = 1 Then efelder1(0) = "N-      0.00-   9999999-16-" & Format(bau.form2_u_massenstrom, "00") _
            Else efelder1(0) = "N-      0.00-   9999999-07-" & Format(bau.form2_u_massenstrom, "00")
        ' Each range string is fixed width: minimum in characters 3 to 12, maximum in 14 to 23,
        ' unit group in 25 to 26, unit in 28 to 29. The flow boxes take their group and unit from
        ' the medium and the user's flow units; the stroke boxes use group 3, unit 3.
        efelder1(1) = "N-      0.00-   9999999-08-" & Format(bau.form2_u_volumenstrom, "00")

        efelder1(2) = "N-     0.001-     10.00-03-03"
        efelder1(3) = "N-     0.001-     10.00-03-03"
        ' Allowed input is digits, space, the local decimal separator and Chr(8), the backspace
        ' key.
        erlaubt1(0) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(1) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(2) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(3) = "0123456789 " & Utility_sdecimal & Chr(8)


        'Rücksicherung der beiden Hubblöcke
        If bau.form27_m_oder_v = 1 Then
            ' Mass mode clears the volume pair. If neither flow nor stroke is set, the design mass
            ' flow becomes the starting flow, which makes mode 1 the result of the next line.
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) = MDEF Then bau.form27_werte1(0) = bau.form2_massenstrom
            bau.form27_werte1(1) = MDEF
            bau.form27_werte1(3) = MDEF
            If bau.form27_werte1(0) <> MDEF And bau.form27_werte1(2) = MDEF Then bau.form27_qm_oder_hub = 1
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) <> MDEF Then bau.form27_qm_oder_hub = 2
        ElseIf bau.form27_m_oder_v = 2 Then
            ' Volume mode mirrors this: the mass pair is cleared and the design volume flow seeds
            ' box 1 when both volume values are unset.
            bau.form27_werte1(0) = MDEF
            bau.form27_werte1(2) = MDEF
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) = MDEF Then bau.form27_werte1(1) = bau.form2_volumenstrom
            If bau.form27_werte1(1) <> MDEF And bau.form27_werte1(3) = MDEF Then bau.form27_qm_oder_hub = 1
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) <> MDEF Then bau.form27_qm_oder_hub = 2
        End If

        'Aufbereitung der StützWerte
        WertAufbereiten1(bau.form27_werte1(0), efelder1(0), Text1_0)
        ' Each value is formatted with the group and unit taken from its own range string; an MDEF
        ' value leaves the box empty.
        WertAufbereiten1(bau.form27_werte1(1), efelder1(1), Text1_1)
        WertAufbereiten1(bau.form27_werte1(2), efelder1(2), Text1_2)
        WertAufbereiten1(bau.form27_werte1(3), efelder1(3), Text1_3)


        Check1.Checked = CBool(bau.form2_HubblockAktiviert)
        If Check1.Checked = True Then GroupBox1.Enabled = True Else GroupBox1.Enabled = False


        '*************
        _dichte = bau.form2_molmasse
        ' These three medium values are passed only to UnitUmrechnen1, the converter used when
        ' form2_imedium is 1.
        _viskositaet = bau.form2_MolaresNormvolumen
        _rhond = bau.form2_bez_rho_gas


        'die Labels 1 = erster ist immer auch INPUT (die Zweitaglen mit 2_ im Namen nur AUSGABE)
        If bau.form27_m_oder_v = 1 Then

            'Was ist kg/h    //////////////////////////////////////////////
            If bau.form2_imedium = 1 Then UNITGruppe = 16 Else UNITGruppe = 7

            ' The design mass flow is converted from its own unit to the same unit, so this step
            ' only formats it and fetches its unit text.
            UNITEinheit = bau.form2_u_massenstrom
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = bau.form2_massenstrom

            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form23.01:FormMitWertenBelegen", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, _dichte, _viskositaet, _rhond, _def, _ndef)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                End If

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)

                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If

            Label1_6.Text = UNITra
            Label1_7.Text = UNITText




            'Was ist kg/h und m³/h    //////////////////////////////////////////////////////////////////////////////////////////
            If bau.form2_imedium = 1 Then UNITGruppe = 16 Else UNITGruppe = 7

            ' The computed mass flow is taken in unit 1 and multiplied by form1_VentilMenge before
            ' conversion into the user's mass unit, so Label1_8 shows the total for all valves.
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = bau.form9_rechn_massenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge

            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form23.02:FormMitWertenBelegen", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, _dichte, _viskositaet, _rhond, _def, _ndef)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                End If

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)

                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If


            Label1_8.Text = UNITra
            Label1_9.Text = UNITText

            Label1_12.Text = ""
            Label1_14.Text = ""
            Label1_13.Text = ""
            Label1_15.Text = ""
            GroupBox4.Visible = False

            LabelUnit1_0.Text = Label1_7.Text
            LabelUnit1_1.Text = Label1_14.Text

            ' Only the mass flow box and the mass stroke box stay editable in this mode.
            Text1_1.Enabled = False
            Text1_3.Enabled = False

            GroupBox3.Visible = True
            GroupBox5.Visible = False


            'Kopie GROB
            str1 = Label1_6.Text
            ' The displayed design flow becomes the minimum and the computed total the maximum in
            ' box 0's range string. Commas are turned into dots, and each value is padded or cut
            ' to 10 characters, so "1234,5" is written as "1234.5" plus four spaces.
            UTILITYStringReplace(",", ".", str1)
            str2 = Label1_8.Text
            UTILITYStringReplace(",", ".", str2)
            Mid(efelder1(0), 3, 10) = Mid(str1 & Space(10), 1, 10)
            Mid(efelder1(0), 14, 10) = Mid(str2 & Space(10), 1, 10)

        End If


        If bau.form27_m_oder_v = 2 Then

            'Was ist m³/h   /////////////////////////////////////////////////////////////////////////////////////////////////
            UNITGruppe = 8

            ' Group 8 is used for volume in both steps, with no medium-dependent converter.
            UNITEinheit = bau.form2_u_volumenstrom
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = bau.form2_volumenstrom

            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)

                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If

            Label1_12.Text = UNITra
            Label1_14.Text = UNITText


            'Was ist m³/h und m³/h   //////////////////////////////////////////////////////////////////////////////////////////
            UNITGruppe = 8

            ' As in mass mode, the computed volume flow starts in unit 1 and is scaled by
            ' form1_VentilMenge.
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = bau.form9_rechn_volumenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge

            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)

                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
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

            ' In volume mode only boxes 1 and 3 stay editable, and GroupBox5 takes GroupBox3's
            ' place.
            Text1_0.Enabled = False
            Text1_2.Enabled = False

            GroupBox3.Visible = False
            GroupBox5.Visible = True


            'Kopie GROB
            str1 = Label1_12.Text
            ' Box 1's range becomes the displayed design volume flow up to the computed total,
            ' written into the fixed slots as in mass mode.
            UTILITYStringReplace(",", ".", str1)
            str2 = Label1_13.Text
            UTILITYStringReplace(",", ".", str2)
            Mid(efelder1(1), 3, 10) = Mid(str1 & Space(10), 1, 10)
            Mid(efelder1(1), 14, 10) = Mid(str2 & Space(10), 1, 10)

        End If


        'Hub anpassen ///////////////////////////////////////////////////////////////////////////
        'der HUB kommt in der UNITGruppe=21 zurück

        VSE_Berechnen3MinMaxHub()

        ' The stroke limits come back in group 21 and are formatted in unit 2. Both stroke boxes
        ' get the same minimum and maximum.
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, str1, 0)
        UTILITYStringReplace(",", ".", str1)
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, str2, 0)
        UTILITYStringReplace(",", ".", str2)
        Mid(efelder1(2), 3, 10) = Mid(str1 & Space(10), 1, 10)
        Mid(efelder1(2), 14, 10) = Mid(str2 & Space(10), 1, 10)
        Mid(efelder1(3), 3, 10) = Mid(str1 & Space(10), 1, 10)
        Mid(efelder1(3), 14, 10) = Mid(str2 & Space(10), 1, 10)

        ' The info pane is rebuilt only when the block is active; otherwise its earlier content
        ' stays.
        If bau.form2_HubblockAktiviert = -1 Then

            ' The pane is unlocked while the two lines are inserted and locked again at the end.
            RTB1.Clear()
            RTB1.ReadOnly = False
            '******************************************************************
            _txt = MDIALOG(27, 22)
            ' The "#" in each dialog text is replaced by the formatted stroke limit, minimum in
            ' the first line and maximum in the second.
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, _txt)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = _txt & vbCr
            '******************************************************************
            _txt = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, _txt)

            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = _txt & vbCr & vbCr
            '******************************************************************
            RTB1.ReadOnly = True
        End If


        'FORMEL 3
        If bau.form2_HubblockAktiviert = -1 Then
            ' The calculation runs only when the block is active and form1_iHubblock_OK is -1.
            ' Mode 1 computes from the flow and mode 2 computes the flow from the stroke; any
            ' other mode runs nothing.
            If bau.form1_iHubblock_OK = -1 Then
                If bau.form27_qm_oder_hub = 1 Then
                    VSE_Berechnen3()
                Else
                    If bau.form27_qm_oder_hub = 2 Then
                        VSE_Berechnen3QausHub()
                    End If
                End If
            End If
        End If


        Cursor.Current = System.Windows.Forms.Cursors.Default


        Utility_ErrPos = "99:FormMitWertenBelegen"

    End Function


    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)
        Dim _txt As String = ""

        ' An unset value clears the control. The group and unit come from characters 25 to 26 and
        ' 28 to 29 of the range string, so "N-     0.001-     10.00-03-03" gives group 3, unit 3.
        If wert <> MDEF Then
            UNITGruppe = CInt(Val(Mid(Efeld, 25, 2)))
            UNITEinheitNeu = CInt(Val(Mid(Efeld, 28, 2)))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            _txt = RTrim(UNITra)
        End If

        C.Text = _txt
    End Sub

    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)
        ' Text made only of spaces, including empty text, counts as unset. Anything else goes
        ' through CSng, which uses the local number format. This routine has no handler, so a
        ' conversion error goes to the caller; in Auslesen that error is skipped and the array
        ' slot keeps its previous value.
        If C.Text = Space(Len(C.Text)) Then
            wert = MDEF
        Else
            wert = CSng(C.Text)
        End If
    End Sub


End Class
