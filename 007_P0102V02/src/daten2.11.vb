Partial Public Class daten2

    ''' <summary>
    ''' As daten1_Load: the valve chosen in step 1 (norm, and type, DS, DN, seat as ZerlegenArmatur splits
    ''' it, the keys of its VDATEN row), the defaults of operating time (the valve's, VDATEN column 44) and
    ''' rated voltage (100 %), the input descriptors (unit group and unit as in the Word output), the lists
    ''' from the drive texts and the drive data pool, the record's choices selected, then the values; the
    ''' data-pool tab is kept aside.
    ''' </summary>
    Private Sub daten2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String = "D", a As Integer
        Utility_ErrPos = "01:DATEN2"
        Cursor.Current = Cursors.WaitCursor
        ' NichtAusfuehren = True blocks the change handlers while the lists and selections below
        ' are filled. This covers the radio buttons, the tab control, the list boxes and KeyPress.
        ' Without it, loading would call ErgebnisClear, mark steps 3 and 4 as not calculated and
        ' set Global_FormModify. The flag is reset at the end of the load.
        NichtAusfuehren = True
        ' KeyPreview lets the form's KeyDown handler see F5 before the focused text box or list
        ' box handles it.
        KeyPreview = True
        MyWait = New WAIT
        MyWait.Show()
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe + Utility_HilfeDatei
        If Utility_Sprache = 2 Then s = "E"
        ' The arrays get eanz1 + 1 entries. Because efelder1 is filled up to index 8 below, eanz1
        ' must be at least 8 or the assignments run out of range.
        ReDim efelder1(eanz1), erlaubt1(eanz1), dmeld(9), emeld(9)
        ZerlegenArmatur("NORM", GewNorm, "", "", "", "", "")
        ' Type, DS, DN and seat are split off only when the valve has an internal designation.
        ' Otherwise the Gew variables keep whatever they held before.
        If Trim(bau.form2_armaturintern) <> "" Then ZerlegenArmatur("ZERLEGEN", GewTyp, "", GewDS, GewDN, GewSitz, "")
        ' Val reads the five characters from column 44 of the valve's VDATEN row. For example, "
        ' 30" gives 30, and a field that does not start with a number gives 0.
        defaultstellzeit = Val(Mid(VDATEN(bau.form2_vdatenpos), 44, 5)) : defaultnennspannung = 100
        ' The Format "00" pads the stored unit to two digits, so unit 3 becomes "03" and every
        ' descriptor keeps the same fixed-width layout. Entries 6 and 7 carry fixed units 01 and
        ' 09 instead of a unit from the record.
        efelder1(0) = "N-   -273.00-      1000-02-" + Format(bau.form7_unit_0, "00")
        efelder1(1) = "N-      0.00-      1000-01-" + Format(bau.form7_unit_1, "00")
        efelder1(2) = "N-      0.00-      1000-01-" + Format(bau.form7_unit_2, "00")
        efelder1(3) = "N-      0.00-      1000-01-" + Format(bau.form7_unit_3, "00")
        efelder1(4) = "N-      0.00-   9999999-17-" + Format(bau.form7_unit_4, "00")
        efelder1(5) = "N-      0.00-   9999999-17-" + Format(bau.form7_unit_5, "00")
        efelder1(6) = "N-      0.00-   9999999-21-01"
        efelder1(7) = "N-      0.00-   9999999-21-09"
        efelder1(8) = "N-      0.00-   9999999-10-" + Format(bau.form7_unit_8, "00")
        ' Every field accepts digits, space, the configured decimal separator and Chr(8), so that
        ' backspace passes the KeyPress filter. Only value 0 also accepts a minus sign, which
        ' matches its negative value -273.00 in efelder1(0).
        For a = 0 To eanz1
            erlaubt1(a) = "0123456789 " + Utility_sdecimal + Chr(&H8)
        Next a
        erlaubt1(0) = erlaubt1(0) + "-"

        ' The data-pool page is remembered in TabPageDaten before it is removed.
        ' GroupBoxErgebnis_Click can then add it back later.
        TabPageDaten = TabPageDatenpool
        TabControl1.TabPages.Remove(TabPageDatenpool)
        FormBeschriftung()
        FormPosition()

        Utility_ErrPos = "02:DATEN2"
        ' Each drive tab gets its own copy of the same list in the same order. This lets the
        ' selection step below pick the same code on every tab.
        For a = 0 To UBound(M_deu)
            For Each LB As ListBox In New ListBox() {LBMediumKraft, LBMediumHR, LBMediumAUMA, LBMediumEMG}
                LB.Items.Add(If(s = "D", M_deu(a), M_eng(a)))
            Next LB
        Next a
        For a = 0 To UBound(G_deu)
            For Each LB As ListBox In New ListBox() {LBGetriebeTypHR, LBGetriebeTypAUMA, LBGetriebeTypEMG}
                LB.Items.Add(If(s = "D", G_deu(a), G_eng(a)))
            Next LB
        Next a
        For a = 0 To UBound(Gopt1_deu)
            For Each LB As ListBox In New ListBox() {LBGetriebeHR, LBGetriebeAUMA, LBGetriebeEMG}
                LB.Items.Add(If(s = "D", Gopt1_deu(a), Gopt1_eng(a)))
            Next LB
        Next a
        ' The AUMA and EMG option lists share the Gopt2 texts, and both are later set from the
        ' same form7_gopt2.
        For a = 0 To UBound(Gopt2_deu)
            LBAntriebsOptionAUMA.Items.Add(If(s = "D", Gopt2_deu(a), Gopt2_eng(a)))
            LBAntriebsOptionEMG.Items.Add(If(s = "D", Gopt2_deu(a), Gopt2_eng(a)))
        Next a
        For a = 0 To UBound(Hopt1_deu)
            LBAntriebHR.Items.Add(If(s = "D", Hopt1_deu(a), Hopt1_eng(a)))
        Next a
        ' The drive-head and data-pool lists must be filled before the selection block below,
        ' because LBWaehlen and SelectedIndex do nothing useful on an empty list.
        AntriebsKopfBelegen(s)
        DatenpoolBelegen()
        AusDatenpoolAntriebSF("AUMA", s, LBAntriebAUMA, LVAUMA)
        AusDatenpoolAntriebSF("EMG", s, LBAntriebEMG, LVEMG)

        Utility_ErrPos = "03:DATEN2"
        ' Codes are compared as three-digit text. For example, form7_imedium = 7 becomes "007" and
        ' is matched from column 32 of each entry.
        For Each LB As ListBox In New ListBox() {LBMediumKraft, LBMediumHR, LBMediumAUMA, LBMediumEMG}
            LBWaehlen(LB, Format(bau.form7_imedium, "000"))
        Next LB
        For Each LB As ListBox In New ListBox() {LBGetriebeTypHR, LBGetriebeTypAUMA, LBGetriebeTypEMG}
            LBWaehlen(LB, Format(bau.form7_Ggew, "000"))
        Next LB
        For Each LB As ListBox In New ListBox() {LBGetriebeHR, LBGetriebeAUMA, LBGetriebeEMG}
            LBWaehlen(LB, Format(bau.form7_gopt1, "000"))
        Next LB
        For Each LB As ListBox In New ListBox() {LBAntriebskopfHR, LBAntriebskopfAUMA, LBAntriebskopfEMG}
            ' The drive head is matched by its trimmed stored text rather than by a three-digit
            ' code.
            LBWaehlen(LB, Trim(bau.form7_AKgew))
        Next LB
        LBWaehlen(LBAntriebsOptionAUMA, Format(bau.form7_gopt2, "000"))
        LBWaehlen(LBAntriebsOptionEMG, Format(bau.form7_gopt2, "000"))
        LBWaehlen(LBAntriebHR, Format(bau.form7_aopt1, "000"))
        For Each LB As ListBox In New ListBox() {LBAntriebAUMA, LBAntriebEMG}
            ' The stored index is used only when it lies inside the list. For example, index 5 in
            ' a three-item list falls back to the first entry.
            If LB.Items.Count > 0 Then LB.SelectedIndex = If(Val(bau.form7_LBAntriebIndex) < LB.Items.Count, Val(bau.form7_LBAntriebIndex), 0)
        Next LB
        ' Agew 5, 0, 1 and 2 map to the four radio buttons. Since their CheckedChanged handler is
        ' blocked during loading, the tab is selected explicitly through RBTab.
        RB1_0.Checked = (bau.form7_Agew = 5) : RB1_1.Checked = (bau.form7_Agew = 0)
        RB1_2.Checked = (bau.form7_Agew = 1) : RB1_3.Checked = (bau.form7_Agew = 2)
        TabControl1.SelectedIndex = RBTab(bau.form7_Agew)
        ' The field values are written last, after all list selections are in place.
        AlleEingabeFelderBelegen()

        MyWait.Close()
        NichtAusfuehren = False
        Cursor.Current = Cursors.Default
    End Sub

    '---- Eintrag der Liste wählen, dessen Code ab Spalte 32 code ist (sonst den ersten)
    Private Sub LBWaehlen(ByVal LB As ListBox, ByVal code As String)
        Dim i As Integer
        ' An empty list keeps no selection. Otherwise the first entry is the default, and it is
        ' replaced by the first entry whose text from column 32 begins with code. For example,
        ' code "012" is compared with Mid(text, 32, 3). An empty code never matches.
        If LB.Items.Count = 0 Then Exit Sub
        LB.SelectedIndex = 0
        For i = 0 To LB.Items.Count - 1
            If Mid(LB.Items(i).ToString, 32, Len(code)) = code And code <> "" Then LB.SelectedIndex = i : Exit For
        Next i
    End Sub

    '---- Seite des Antriebs: Agew 5 Kraft (0), 0 Handrad (1), 1 AUMA (2), 2 EMG (3)
    Private Function RBTab(ByVal agew As Integer) As Integer
        ' Any Agew other than 5, 1 or 2, including 0 for the hand wheel, gives tab 1.
        If agew = 5 Then Return 0
        If agew = 1 Or agew = 2 Then Return agew + 1
        Return 1
    End Function

    Private Sub daten2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only a bare F5 starts the calculation; F5 with Shift, Ctrl or Alt is ignored.
        If e.KeyCode = Keys.F5 AndAlso e.Modifiers = Keys.None Then
            Call Schaltknoepfe("BERECHNEN")
        End If
    End Sub

    Private Sub ToolStripEXIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripEXIT.Click, ToolStripBerechnen.Click
        ' One handler serves both tool-strip buttons, so the upper-cased sender name decides the
        ' action.
        Dim Name As String = UCase(sender.name)
        Dim las As Integer = -1
        Utility_ErrPos = "01:" & Name
        If Name = "TOOLSTRIPEXIT" Then
            ' The fields are read into the record first, then each text box is checked again. las
            ' stays -1 only when every box passes. Otherwise DialogResult is left unchanged.
            Auslesen("")
            For Each c As Control In New Control() {Text0_0, Text0_1, Text0_2, Text0_3, Text0_4, Text0_5, Text1_0, Text1_1, Text1_2, Text1_3, Text1_4, Text1_5, Text1_8,
                    Text2_0, Text2_1, Text2_2, Text2_3, Text2_4, Text2_5, Text2_6, Text2_7, Text3_0, Text3_1, Text3_2, Text3_3, Text3_4, Text3_5, Text3_6, Text3_7}
                If Not NochmalRangeKontrolle(c) Then las = 0
            Next c
            If las = -1 Then Me.DialogResult = System.Windows.Forms.DialogResult.No
        ElseIf Name = "TOOLSTRIPBERECHNEN" Then
            Schaltknoepfe("BERECHNEN")
        End If
    End Sub

    '---- die Art des Antriebs: zugehörige Seite, Ergebnisse löschen
    Private Sub RB1_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB1_0.CheckedChanged, RB1_1.CheckedChanged, RB1_2.CheckedChanged, RB1_3.CheckedChanged
        Utility_ErrPos = "01:RB1_0_CheckedChanged"
        ' Checking one button also raises CheckedChanged for the button being unchecked, and that
        ' call is skipped here. The tab index comes from the name: "RB1_2" gives Mid from
        ' character 5, "2", so tab 2 is shown.
        If NichtAusfuehren Or Not sender.Checked Then Exit Sub
        TabControl1.SelectedIndex = Val(Mid(sender.name, 5))
        ErgebnisClear(sender.name, "")
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The flag keeps the control events raised while the fields are refilled from clearing the
        ' results. Auslesen reads the page being left and AlleEingabeFelderBelegen writes the page
        ' being shown, because each value appears on all four tabs.
        If NichtAusfuehren Then Exit Sub
        Utility_ErrPos = "01:TabControl1_SelectedIndexChanged"
        NichtAusfuehren = True
        Auslesen("")
        AlleEingabeFelderBelegen()
        NichtAusfuehren = False
    End Sub

    Private Sub LBMediumKraft_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBMediumKraft.SelectedIndexChanged, LBMediumHR.SelectedIndexChanged,
            LBMediumAUMA.SelectedIndexChanged, LBMediumEMG.SelectedIndexChanged, LBAntriebHR.SelectedIndexChanged, LBAntriebsOptionAUMA.SelectedIndexChanged, LBAntriebsOptionEMG.SelectedIndexChanged,
            LBAntriebskopfAUMA.SelectedIndexChanged, LBAntriebskopfEMG.SelectedIndexChanged, LBAntriebskopfHR.SelectedIndexChanged, LBGetriebeAUMA.SelectedIndexChanged, LBGetriebeEMG.SelectedIndexChanged,
            LBGetriebeHR.SelectedIndexChanged, LBGetriebeTypAUMA.SelectedIndexChanged, LBGetriebeTypEMG.SelectedIndexChanged, LBGetriebeTypHR.SelectedIndexChanged
        Utility_ErrPos = "01:LB_SelectedIndexChanged"
        ' No clearing happens while the form loads or a tab is refilled.
        If NichtAusfuehren Then Exit Sub
        ErgebnisClear(sender.name, "")
    End Sub

    '---- die drei Ergebnislisten zeigen dieselbe Zeile
    Private Sub List2_0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List2_0.SelectedIndexChanged, List2_1.SelectedIndexChanged, List2_2.SelectedIndexChanged
        For Each LB As ListBox In New ListBox() {List2_0, List2_1, List2_2}
            ' Only lists that hold that row and show a different one are set. When those lists
            ' raise this event in turn, all indices are already equal, so the mirroring stops
            ' after one pass.
            If LB IsNot sender And sender.SelectedIndex < LB.Items.Count And LB.SelectedIndex <> sender.SelectedIndex Then LB.SelectedIndex = sender.SelectedIndex
        Next LB
    End Sub

    '---- Ergebnisfeld groß über die Seite und zurück
    Private Sub ButtonErgGross_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonErgGross.Click
        ' The Static variable keeps the normal bounds between clicks. A Top of 0 is taken as the
        ' enlarged state, so the next click restores the saved bounds.
        Static normal As Rectangle
        If RTB1.Top = 0 Then
            RTB1.Bounds = normal
        Else
            normal = RTB1.Bounds
            RTB1.Bounds = New Rectangle(0, 0, RTB1.Parent.ClientSize.Width, RTB1.Parent.ClientSize.Height)
            RTB1.BringToFront()
        End If
    End Sub

    Private Sub GroupBoxErgebnis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBoxErgebnis.Click
        ' The Static i makes sure the data-pool page is added at most once per form instance. The
        ' permission is checked on every click.
        Static i As Integer = 0
        If UTILITYErlaubteFunktionen("P0102", "DATENPOOL") = False Then Exit Sub
        If i = 0 Then
            i = -1
            TabControl1.TabPages.Add(TabPageDaten)
        End If
    End Sub

    Private Sub Text0_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text0_0.Enter, Text0_1.Enter, Text0_2.Enter, Text0_3.Enter, Text0_4.Enter, Text0_5.Enter,
            Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_8.Enter, Text2_0.Enter, Text2_1.Enter, Text2_2.Enter, Text2_3.Enter, Text2_4.Enter, Text2_5.Enter, Text2_6.Enter, Text2_7.Enter,
            Text3_0.Enter, Text3_1.Enter, Text3_2.Enter, Text3_3.Enter, Text3_4.Enter, Text3_5.Enter, Text3_6.Enter, Text3_7.Enter
        ' The whole text is selected on entry, so typing replaces the value instead of appending
        ' to it.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub Text0_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text0_0.KeyDown, Text0_1.KeyDown, Text0_2.KeyDown, Text0_3.KeyDown, Text0_4.KeyDown, Text0_5.KeyDown,
            Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_5.KeyDown, Text1_8.KeyDown, Text2_0.KeyDown, Text2_1.KeyDown, Text2_2.KeyDown, Text2_3.KeyDown, Text2_4.KeyDown, Text2_5.KeyDown, Text2_6.KeyDown, Text2_7.KeyDown,
            Text3_0.KeyDown, Text3_1.KeyDown, Text3_2.KeyDown, Text3_3.KeyDown, Text3_4.KeyDown, Text3_5.KeyDown, Text3_6.KeyDown, Text3_7.KeyDown
        ' Delete raises no KeyPress event, so the results are cleared here instead.
        If e.KeyCode = Keys.Delete Then ErgebnisClear("KEYDOWN")
    End Sub

    Private Sub Text0_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text0_0.KeyPress, Text0_1.KeyPress, Text0_2.KeyPress, Text0_3.KeyPress, Text0_4.KeyPress, Text0_5.KeyPress,
            Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_8.KeyPress, Text2_0.KeyPress, Text2_1.KeyPress, Text2_2.KeyPress, Text2_3.KeyPress, Text2_4.KeyPress, Text2_5.KeyPress, Text2_6.KeyPress, Text2_7.KeyPress,
            Text3_0.KeyPress, Text3_1.KeyPress, Text3_2.KeyPress, Text3_3.KeyPress, Text3_4.KeyPress, Text3_5.KeyPress, Text3_6.KeyPress, Text3_7.KeyPress
        Dim EinzelErlaubt As String = "", ZusatzNachkommaStelle As Integer
        If NichtAusfuehren = True Then Exit Sub
        ' Enter is swallowed and turned into TAB, which moves the focus to the next field and
        ' triggers Validating.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If
        ' Both "." and "," are converted to the configured separator, so either key enters a
        ' decimal point.
        If e.KeyChar = "." And Utility_sdecimal = "," Then e.KeyChar = Utility_sdecimal
        If e.KeyChar = "," And Utility_sdecimal = "." Then e.KeyChar = Utility_sdecimal
        DatenZurTextboxErmitteln("ERLAUBT", sender.name, EinzelErlaubt, ZusatzNachkommaStelle)
        ' An empty allowed string accepts any character. A rejected key beeps and is swallowed
        ' without clearing the results.
        If EinzelErlaubt <> "" And InStr(EinzelErlaubt, e.KeyChar) = 0 Then
            Beep() : e.Handled = True : Exit Sub
        End If
        ' An accepted key changes the input, so the drive results are dropped.
        ErgebnisClear("KEYPRESS")
    End Sub

    Private Sub Text0_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text0_0.Validating, Text0_1.Validating, Text0_2.Validating, Text0_3.Validating, Text0_4.Validating, Text0_5.Validating,
            Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_8.Validating, Text2_0.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating, Text2_4.Validating, Text2_5.Validating, Text2_6.Validating, Text2_7.Validating,
            Text3_0.Validating, Text3_1.Validating, Text3_2.Validating, Text3_3.Validating, Text3_4.Validating, Text3_5.Validating, Text3_6.Validating, Text3_7.Validating
        Dim Erlaubt As String = "", Nachkomma As Integer, ok As Integer, Meldung As String = "", NeuerWert As String = ""
        ' ok = 1 or 2 means the value is rejected. ok = 1 also empties the field, and e.Cancel
        ' keeps the focus there. For a valid, non-blank value the text is replaced by NeuerWert,
        ' formatted with the extra decimal that values 4 and 5 carry. A blank field is left as it
        ' is.
        DatenZurTextboxErmitteln("EFELDER", sender.name, Erlaubt, Nachkomma)
        EingabeKontrolle(ok, Meldung, Erlaubt, sender.Text, NeuerWert, Nachkomma)
        If ok = 1 Or ok = 2 Then
            If ok = 1 Then sender.Text = ""
            e.Cancel = True : Utility_Titel = UDIALOG(0, 0) : Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        ElseIf Trim(sender.Text) <> "" Then
            sender.Text = RTrim(NeuerWert)
        End If
    End Sub

End Class
