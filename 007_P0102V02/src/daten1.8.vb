' Handles the events of a data-entry form: unit buttons, tab switches, radio buttons for the
' pressure mode and connection types, plus checks of pipe dimensions and of temperature and
' pressure. Each shared handler reads the sender's Name in upper case and branches on that string.
' Unit buttons first read the value with WertAuslesen and then call EinheitAusFormWaehlen. When
' that returns -1, the new unit number goes into bau fields, sibling labels and characters 28–29
' of the efelder1 strings, and ErgebnisClear follows. Empty numeric values are held as the
' sentinel 3.0E+33 throughout, and every routine records its position in Utility_ErrPos for error
' messages.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' One handler serves all twelve unit buttons. The buttons fall into five groups, and each
    ''' group shares one unit label. A button only decides which textbox value is read first, so
    ''' ButtonUnit1_0 and ButtonUnit1_10 both change the temperature unit.
    ''' </summary>
    Private Sub ButtonUnit1_0_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonUnit1_0.Click _
   , ButtonUnit1_10.Click _
   , ButtonUnit1_1.Click _
   , ButtonUnit1_11.Click _
   , ButtonUnit1_2.Click _
   , ButtonUnit1_3.Click _
   , ButtonUnit1_4.Click _
   , ButtonUnit1_5.Click _
   , ButtonUnit1_6.Click _
    , ButtonUnit1_7.Click _
   , ButtonUnit1_8.Click _
   , ButtonUnit1_9.Click
        Utility_ErrPos = "01:ButtonUnit1_0_Click"

        Dim was As String
        Dim label1 As System.Windows.Forms.Label
        Dim labtyp As Integer

        ' sender is typed as Object, so .name is resolved late. Upper-casing it makes the string
        ' comparisons below independent of how the control names are cased.
        was = sender.name  ' Button ID
        was = was.ToUpper
        ' einzelne Button
        Dim kontrol As Integer
        Dim inhalt As Integer
        Dim neu As Integer
        Dim h As Single


        ' Temperature group. Text1_0 and Text1_10 share one unit, and a new choice is mirrored to
        ' LabelUnit1_10 and efelder1(10).
        If was = "BUTTONUNIT1_0" Or was = "BUTTONUNIT1_10" Then
            If was = "BUTTONUNIT1_0" Then WertAuslesen(Text1_0, h)
            If was = "BUTTONUNIT1_10" Then WertAuslesen(Text1_10, h)

            label1 = LabelUnit1_0
            labtyp = 0
            ' inhalt picks the slot of bau.AusgabeUnit to update, while labtyp picks the efelder1
            ' entry and unit list passed to the chooser.
            inhalt = 2
            neu = bau.form2_utemp
            ' A return of -1 means a unit was chosen, and kontrol then holds its number. On any
            ' other return nothing on the form or in bau is touched.
            If EinheitAusFormWaehlen(label1, labtyp, inhalt, neu, h, efelder1(labtyp), kontrol) = -1 Then
                bau.AusgabeUnit(inhalt) = kontrol
                bau.form2_utemp = kontrol
                bau.form2_uBetriebstemp = kontrol
                LabelUnit1_10.Text = LabelUnit1_0.Text
                ' The Mid$ statement overwrites characters 28–29 in place with a two-digit unit,
                ' so kontrol 3 becomes "03". Logik_da_di_se reads the unit back from these same
                ' positions with Val(Mid(...,28,2)).
                Mid$(efelder1(10), 28, 2) = Format(kontrol, "00")
                ErgebnisClear(was, "")
            End If
        End If

        '-----------------------------druck
        If was = "BUTTONUNIT1_1" Or was = "BUTTONUNIT1_11" Then
            If was = "BUTTONUNIT1_1" Then WertAuslesen(Text1_1, h)
            If was = "BUTTONUNIT1_11" Then WertAuslesen(Text1_11, h)

            label1 = LabelUnit1_1
            labtyp = 1
            inhalt = 1
            neu = bau.form2_udruck
            ' Pressure group, handled the same way as temperature. Here the second field is
            ' Text1_11, mirrored into LabelUnit1_11 and efelder1(11).
            If EinheitAusFormWaehlen(label1, labtyp, inhalt, neu, h, efelder1(labtyp), kontrol) = -1 Then
                bau.AusgabeUnit(inhalt) = kontrol
                bau.form2_udruck = kontrol
                bau.form2_uBetriebsdruck = kontrol
                LabelUnit1_11.Text = LabelUnit1_1.Text
                Mid$(efelder1(11), 28, 2) = Format(kontrol, "00")
                ErgebnisClear(was, "")
            End If
        End If

        '-----------------------------äusseren durchmesser
        If was = "BUTTONUNIT1_2" Or was = "BUTTONUNIT1_3" Or was = "BUTTONUNIT1_4" Or was = "BUTTONUNIT1_5" Or was = "BUTTONUNIT1_6" Or was = "BUTTONUNIT1_7" Then
            If was = "BUTTONUNIT1_2" Then WertAuslesen(Text1_2, h)
            If was = "BUTTONUNIT1_3" Then WertAuslesen(Text1_3, h)
            If was = "BUTTONUNIT1_4" Then WertAuslesen(Text1_4, h)
            If was = "BUTTONUNIT1_5" Then WertAuslesen(Text1_5, h)
            If was = "BUTTONUNIT1_6" Then WertAuslesen(Text1_6, h)
            If was = "BUTTONUNIT1_7" Then WertAuslesen(Text1_7, h)

            label1 = LabelUnit1_2
            labtyp = 2
            inhalt = 3
            neu = bau.form2_uEAussenD
            If EinheitAusFormWaehlen(label1, labtyp, inhalt, neu, h, efelder1(labtyp), kontrol) = -1 Then
                bau.AusgabeUnit(inhalt) = kontrol
                bau.form2_uEAussenD = kontrol
                bau.form2_uEInnenD = kontrol
                bau.form2_uEWandst = kontrol
                bau.form2_uAAussenD = kontrol
                bau.form2_uAInnenD = kontrol
                bau.form2_uAWandst = kontrol
                LabelUnit1_3.Text = LabelUnit1_2.Text
                LabelUnit1_4.Text = LabelUnit1_2.Text
                LabelUnit1_5.Text = LabelUnit1_2.Text
                LabelUnit1_6.Text = LabelUnit1_2.Text
                LabelUnit1_7.Text = LabelUnit1_2.Text

                ' efelder1(2) itself is not written here; only entries 3 to 7 receive the new
                ' code.
                Mid$(efelder1(3), 28, 2) = Format(kontrol, "00")
                Mid$(efelder1(4), 28, 2) = Format(kontrol, "00")
                Mid$(efelder1(5), 28, 2) = Format(kontrol, "00")
                Mid$(efelder1(6), 28, 2) = Format(kontrol, "00")
                Mid$(efelder1(7), 28, 2) = Format(kontrol, "00")
                ErgebnisClear(was, "")

                ' These result labels show dimensions and take the same unit text as the input
                ' diameters.
                ErgLabelUnit_0.Text = LabelUnit1_2.Text
                ErgLabelUnit_1.Text = LabelUnit1_2.Text
                ErgLabelUnit_6.Text = LabelUnit1_2.Text
                ErgLabelUnit_11.Text = LabelUnit1_2.Text
                ErgLabelUnit_23.Text = LabelUnit1_2.Text
                ErgLabelUnit_26.Text = LabelUnit1_2.Text
            End If
        End If

        '-----------------------------dichte
        If was = "BUTTONUNIT1_8" _
        Then
            If was = "BUTTONUNIT1_8" Then WertAuslesen(Text1_8, h)

            label1 = LabelUnit1_8
            labtyp = 8
            ' Density and mass flow (below) have one field each, so only their own bau unit and
            ' AusgabeUnit slot change.
            inhalt = 14
            neu = bau.form2_uDichte
            If EinheitAusFormWaehlen(label1, labtyp, inhalt, neu, h, efelder1(labtyp), kontrol) = -1 Then
                bau.AusgabeUnit(inhalt) = kontrol
                bau.form2_uDichte = kontrol
                ErgebnisClear(was, "")
            End If
        End If

        '-----------------------------massenstrom
        If was = "BUTTONUNIT1_9" _
        Then
            If was = "BUTTONUNIT1_9" Then WertAuslesen(Text1_9, h)

            label1 = LabelUnit1_9
            labtyp = 9
            inhalt = 7
            neu = bau.form2_uMassenstrom
            If EinheitAusFormWaehlen(label1, labtyp, inhalt, neu, h, efelder1(labtyp), kontrol) = -1 Then
                bau.AusgabeUnit(inhalt) = kontrol
                bau.form2_uMassenstrom = kontrol
                ErgebnisClear(was, "")
            End If
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If NichtAusfuehren Then Exit Sub
        Utility_ErrPos = "01:TabControl1_SelectedIndexChanged"

        ' Form contents are read back with Auslesen before any refill, and the position marker is
        ' updated afterwards.
        Auslesen("")
        Utility_ErrPos = "02:TabControl1_SelectedIndexChanged"

        ' All four tab indices get the same treatment, and any other index only triggers the
        ' read-back above. The refill is skipped while bau.TeilBerechnet_0 equals 2.
        If TabControl1.SelectedIndex = 0 Then
            If Not (bau.TeilBerechnet_0 = 2) Then
                FormMitWertenBelegen("TABCONTROL1")
            End If
        ElseIf TabControl1.SelectedIndex = 1 Then
            If Not (bau.TeilBerechnet_0 = 2) Then
                FormMitWertenBelegen("TABCONTROL1")
            End If
        ElseIf TabControl1.SelectedIndex = 2 Then
            If Not (bau.TeilBerechnet_0 = 2) Then
                FormMitWertenBelegen("TABCONTROL1")
            End If
        ElseIf TabControl1.SelectedIndex = 3 Then
            If Not (bau.TeilBerechnet_0 = 2) Then
                FormMitWertenBelegen("TABCONTROL1")
            End If
        End If

    End Sub

    Private Sub RB1_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RB1_0.CheckedChanged _
    , RB1_1.CheckedChanged _
    , RB2_0.CheckedChanged _
    , RB2_1.CheckedChanged
        Utility_ErrPos = "01:RB1_0_CheckedChanged"
        ' Utility_ErrPos is set before the NichtAusfuehren check, so it changes even when the
        ' handler does nothing.
        If NichtAusfuehren Then Exit Sub

        Dim kontrol As String
        kontrol = sender.name ' RadioButton ID

        kontrol = kontrol.ToUpper
        ' The branches test which button raised the event, not whether it is now checked. When a
        ' choice switches, both buttons of the pair fire, and whichever fires last decides the
        ' final layout.
        If kontrol = "RB1_0" Then
            GB1.Enabled = True
            GB2.Enabled = False
            Label1_16.Text = MDIALOG(2, 135)  ' Gleichdruck
            Label1_13.Visible = False ' differenzdruck
            ErgLabel_3.Visible = False
            Label1_22.Visible = False ' Druckverlusthöhe
            ErgLabel_36.Visible = False
            Label1_23.Visible = False ' Druckverlustrate
            ErgLabel_37.Visible = False
        End If
        ' RB1_1 swaps the enabled group boxes and shows the three result rows that RB1_0 hides.
        If kontrol = "RB1_1" Then
            GB1.Enabled = False
            GB2.Enabled = True
            Label1_16.Text = MDIALOG(2, 136) ' Differenzdruck
            Label1_13.Visible = True
            ErgLabel_3.Visible = True
            Label1_22.Visible = True
            ErgLabel_36.Visible = True
            Label1_23.Visible = True
            ErgLabel_37.Visible = True
        End If
        ' RB2_0 and RB2_1 work independently of RB1_x, toggling GB3/GB4. Note that Label1_16 is
        ' used by both pairs: RB1_x set its text, and RB2_x set its visibility.
        If kontrol = "RB2_0" Then
            GB3.Enabled = True
            GB4.Enabled = False
            Label1_16.Visible = True
            ErgLabel_4.Visible = True
            Label1_21.Visible = True
            ErgLabel_35.Visible = True
        End If
        If kontrol = "RB2_1" Then
            GB3.Enabled = False
            GB4.Enabled = True
            Label1_16.Visible = False
            ErgLabel_4.Visible = False
            Label1_21.Visible = False
            ErgLabel_35.Visible = False
        End If

        ' ErgebnisClear runs both before and after the reload, and InitListView comes last, once
        ' the page has been refilled.
        ErgebnisClear(kontrol, "")
        ' wegen neuem Ergebnistext und ADList muß das TabPage1 neu geladen werden.
        Auslesen("")
        FormMitWertenBelegen("TABPAGE1")
        ErgebnisClear(kontrol, "")
        InitListView()
    End Sub

    ''' <summary>
    ''' Thirteen radio buttons share this handler. The RB3_x buttons select the inlet connection and
    ''' the RB4_x buttons the outlet. aktiv is a -1 flag that routes each name to its evaluator.
    ''' </summary>
    Private Sub RB3_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles RB3_0.CheckedChanged _
    , RB3_1.CheckedChanged _
    , RB3_2.CheckedChanged _
    , RB3_3.CheckedChanged _
    , RB3_4.CheckedChanged _
    , RB3_5.CheckedChanged _
    , RB4_0.CheckedChanged _
    , RB4_1.CheckedChanged _
    , RB4_2.CheckedChanged _
    , RB4_3.CheckedChanged _
    , RB4_4.CheckedChanged _
    , RB4_5.CheckedChanged _
    , RB4_6.CheckedChanged

        Utility_ErrPos = "01:RB3_0_CheckedChanged"
        If NichtAusfuehren Then Exit Sub
        Dim kontrol As String
        Dim aktiv As Integer
        kontrol = sender.name ' RadioButton ID

        kontrol = kontrol.ToUpper
        aktiv = 0

        If kontrol = "RB3_0" Then aktiv = -1
        If kontrol = "RB3_1" Then aktiv = -1
        If kontrol = "RB3_2" Then aktiv = -1
        If kontrol = "RB3_3" Then aktiv = -1
        If kontrol = "RB3_4" Then aktiv = -1
        If kontrol = "RB3_5" Then aktiv = -1

        If aktiv = -1 Then
            AuswertenAnschlussEintritt(kontrol)
        End If

        aktiv = 0
        If kontrol = "RB4_0" Then aktiv = -1
        If kontrol = "RB4_1" Then aktiv = -1
        If kontrol = "RB4_2" Then aktiv = -1
        If kontrol = "RB4_3" Then aktiv = -1
        If kontrol = "RB4_4" Then aktiv = -1
        If kontrol = "RB4_5" Then aktiv = -1
        If kontrol = "RB4_6" Then aktiv = -1

        If aktiv = -1 Then
            AuswertenAnschlussAustritt(kontrol)
        End If

        ErgebnisClear(kontrol, "")
        InitListView()

    End Sub

    ' Eintritt
    Private Sub AuswertenAnschlussEintritt(ByVal kontrol As String)
        Utility_ErrPos = "01:AuswertenAnschlussEintritt"
        ' All nine inlet group boxes are hidden first, so at most one is visible afterwards.
        GBEintrittSchweissende.Visible = False
        GBEintrittDINFlansche.Visible = False
        GBEintrittANSIFlansche.Visible = False
        GBEintrittDINSchweissendeNorm.Visible = False
        GBEintrittANSISchweissendeNorm.Visible = False
        GBEintrittDINNennweiten.Visible = False
        GBEintrittANSINennweiten.Visible = False
        GBEintrittDINMuffen.Visible = False
        GBEintrittANSIMuffen.Visible = False
        If kontrol = "RB3_0" Then GBEintrittSchweissende.Visible = True
        ' For flanges, standard weld ends, nominal sizes and sockets, the DIN box is shown when
        ' RB1_0 is checked, otherwise the ANSI box. RB3_0 has one box for both, and RB3_5 leaves
        ' every box hidden.
        If kontrol = "RB3_1" Then
            If RB1_0.Checked Then GBEintrittDINFlansche.Visible = True Else GBEintrittANSIFlansche.Visible = True
        End If
        If kontrol = "RB3_2" Then
            If RB1_0.Checked Then GBEintrittDINSchweissendeNorm.Visible = True Else GBEintrittANSISchweissendeNorm.Visible = True
        End If
        If kontrol = "RB3_3" Then
            If RB1_0.Checked Then GBEintrittDINNennweiten.Visible = True Else GBEintrittANSINennweiten.Visible = True
        End If
        If kontrol = "RB3_4" Then
            If RB1_0.Checked Then GBEintrittDINMuffen.Visible = True Else GBEintrittANSIMuffen.Visible = True
        End If
        If kontrol = "RB3_5" Then
        End If

    End Sub

    ' Austritt
    Private Sub AuswertenAnschlussAustritt(ByVal kontrol As String)
        Utility_ErrPos = "01:AuswertenAnschlussAustritt"
        GBAustrittSchweissende.Visible = False
        GBAustrittDINFlansche.Visible = False
        GBAustrittANSIFlansche.Visible = False
        GBAustrittDINSchweissendeNorm.Visible = False
        GBAustrittANSISchweissendeNorm.Visible = False
        GBAustrittDINNennweiten.Visible = False
        GBAustrittANSINennweiten.Visible = False
        GBAustrittDINMuffen.Visible = False
        GBAustrittANSIMuffen.Visible = False
        ' PanelAustritt is made visible for every outlet choice except RB4_6, which hides it again
        ' further down. RB4_5, like RB3_5, shows no group box.
        If PanelAustritt.Visible = False And kontrol <> "RB4_6" Then PanelAustritt.Visible = True
        If kontrol = "RB4_0" Then GBAustrittSchweissende.Visible = True
        If kontrol = "RB4_1" Then
            If RB1_0.Checked Then GBAustrittDINFlansche.Visible = True Else GBAustrittANSIFlansche.Visible = True
        End If
        If kontrol = "RB4_2" Then
            If RB1_0.Checked Then GBAustrittDINSchweissendeNorm.Visible = True Else GBAustrittANSISchweissendeNorm.Visible = True
        End If
        If kontrol = "RB4_3" Then
            If RB1_0.Checked Then GBAustrittDINNennweiten.Visible = True Else GBAustrittANSINennweiten.Visible = True
        End If
        If kontrol = "RB4_4" Then
            If RB1_0.Checked Then GBAustrittDINMuffen.Visible = True Else GBAustrittANSIMuffen.Visible = True
        End If
        If kontrol = "RB4_5" Then
        End If
        If kontrol = "RB4_6" Then PanelAustritt.Visible = False

    End Sub

    ' --------------------------------------------------------------------------------------
    ' Durchmesser "Da, Di" und Wandstärke eines Ein- oder Austrittes überprüfen
    ' übergabe von L=Eintritt oder R=Austritt
    Private Sub Logik_da_di_se(ByVal was As String, ByRef fehler As Integer)
        ' Any runtime error jumps to the handler at the end. After the message, execution resumes
        ' with the statement following the one that failed.
        On Error GoTo fehler_aufgetreten
        Utility_ErrPos = "01:Logik_da_di_se"

        fehler = 0
        Dim da, di, se As Single
        ' Any was other than "L" or "R" leaves da, di and se at 0. In that case no branch applies,
        ' and the sentinel is written nowhere.
        If was = "L" Then
            da = bau.form2_EAussenD
            di = bau.form2_EInnenD
            se = bau.form2_EWandst
        ElseIf was = "R" Then
            da = bau.form2_AAussenD
            di = bau.form2_AInnenD
            se = bau.form2_AWandst
        End If
        ' The 3.0E+33 sentinel is turned into 0 so the > 0 tests below can tell given values from
        ' missing ones. It is restored before the values are stored back.
        If da = 3.0E+33F Then da = 0
        If di = 3.0E+33F Then di = 0
        If se = 3.0E+33F Then se = 0

        Dim n As Integer
        Dim b, k As Integer
        Dim wert As Single
        Dim uop As Integer
        Dim x As String
        ' Exactly one missing value is derived from the other two. If two or more are missing,
        ' nothing is computed and the values are stored back unchanged.
        If di > 0 And da > 0 And se > 0 Then
            Dim xxx1, xxx2, xxx3 As Long
            ' Values are compared as whole thousandths. For example, da 60.3, di 54.5 and se 2.9
            ' give 60300, 54500 and 2900, and (60300−54500)/2 = 2900 passes. A wall of 3.0 would
            ' set fehler 1.
            xxx1 = da * 1000
            xxx2 = di * 1000
            xxx3 = se * 1000
            If (xxx1 - xxx2) / 2 = xxx3 Then
            Else
                ' Fehler
                fehler = 1
                Exit Sub
            End If
        ElseIf di > 0 And da > 0 And se <= 0 Then
            ' wert für se errechnen
            If (da - di) / 2 <= 0 Then
                ' Fehler
                fehler = 2
                Exit Sub
            End If
            se = (da - di) / 2
            ' Ausgabefenster für se errechnen
            If was = "L" Then n = 4
            If was = "R" Then n = 7
            ' b and k are the two-digit codes at characters 25–26 and 28–29 of the field's
            ' efelder1 entry. UnitAufbereiten formats the derived value into x for the matching
            ' textbox.
            b = Val(Mid(efelder1(n), 25, 2))
            k = Val(Mid(efelder1(n), 28, 2))
            wert = se
            uop = UnitAufbereiten(b, k, wert, Utility_sdecimal, x, 1)
            If was = "L" Then Text1_4.Text = Trim(x)
            If was = "R" Then Text1_7.Text = Trim(x)
        ElseIf di > 0 And da <= 0 And se > 0 Then
            ' wert für da errechnen
            da = di + (2 * se)
            ' Ausgabefenster für da errechnen
            If was = "L" Then n = 2
            If was = "R" Then n = 5
            b = Val(Mid(efelder1(n), 25, 2))
            k = Val(Mid(efelder1(n), 28, 2))
            wert = da
            uop = UnitAufbereiten(b, k, wert, Utility_sdecimal, x, 0)
            If was = "L" Then Text1_2.Text = Trim(x)
            If was = "R" Then Text1_5.Text = Trim(x)
        ElseIf di <= 0 And da > 0 And se > 0 Then
            ' wert für di errechnen
            If da - (2 * se) <= 0 Then
                ' Fehler
                fehler = 3
                Exit Sub
            End If
            di = da - (2 * se)
            ' Ausgabefenster für di errechnen
            If was = "L" Then n = 3
            If was = "R" Then n = 6
            b = Val(Mid(efelder1(n), 25, 2))
            k = Val(Mid(efelder1(n), 28, 2))
            wert = di
            uop = UnitAufbereiten(b, k, wert, Utility_sdecimal, x, 0)
            If was = "L" Then Text1_3.Text = Trim(x)
            If was = "R" Then Text1_6.Text = Trim(x)
        End If

        ' A derived value is positive, so only values that were missing turn back into the
        ' sentinel before bau is updated.
        If da = 0 Then da = 3.0E+33F
        If di = 0 Then di = 3.0E+33F
        If se = 0 Then se = 3.0E+33F
        If was = "L" Then
            bau.form2_EAussenD = da
            bau.form2_EInnenD = di
            bau.form2_EWandst = se
        ElseIf was = "R" Then
            bau.form2_AAussenD = da
            bau.form2_AInnenD = di
            bau.form2_AWandst = se
        End If

        On Error GoTo 0   ' Reset
        Exit Sub
fehler_aufgetreten:
        ' The title carries the position last stored in Utility_ErrPos, and the text carries the
        ' error. Any fehler code already set stays unchanged.
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & Err.ToString
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        Resume Next
    End Sub

    Private Sub KON_Temp_Druck(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByRef fehler As Integer, ByRef tempr As Single, ByRef druckr As Single)
        On Error GoTo fehler_aufgetreten
        Utility_ErrPos = "01:KON_Temp_Druck"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)
        ' Both outputs start as the sentinel. When bau.form2_iausleg(0) is not -1, they stay that
        ' way and fehler is not written at all.
        tempr = 3.0E+33F
        druckr = 3.0E+33F
        ' fehler is only ever set here, never cleared, so the caller's starting value survives a
        ' clean run.
        If bau.form2_iausleg(0) = -1 Then
            ' Temperatur im SI prüfen
            If bau.form2_temp = 3.0E+33F Then
                TabControl1.SelectedIndex = 0
                Text1_0.Focus()

                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(2, 56)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                fehler = 1
            Else
                Dim uWIn_altalt As Integer = 0      ' Einheit in SI
                Dim wIn As Single
                uWIn_altalt = bau.form2_utemp
                wIn = bau.form2_temp
                Dim uop As Integer

                ' The stored temperature is converted from its current unit bau.form2_utemp, with
                ' the result in tempr. The returned code uop is not examined.
                uop = UnitUmrechnen(wIn, 1, 2, uWIn_altalt, tempr)

                ' Druck im SI prüfen
                If bau.form2_druck = 3.0E+33F Then
                    TabControl1.SelectedIndex = 0
                    Text1_1.Focus()
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(2, 57)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    fehler = 2
                Else
                    Dim uWDi_altalt As Integer = 0      ' Einheit in SI
                    Dim WDi As Single
                    uWDi_altalt = bau.form2_udruck
                    WDi = bau.form2_druck

                    ' Pressure is converted from bau.form2_udruck into druckr, mirroring the
                    ' temperature call with 1 instead of 2 as the third argument.
                    uop = UnitUmrechnen(WDi, 1, 1, uWDi_altalt, druckr)


                End If
            End If
        End If


        ' A second trace line marks the normal end, pairing with the entry trace at the start.
        Utility_ErrPos = "99:KON_Temp_Druck"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0   ' Reset
        Exit Sub
fehler_aufgetreten:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & Err.ToString
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

End Class
