Option Strict Off
Option Explicit On

'----------------------------------------------------------------------------------------------
' vdaten1 (Endauslegung VSE): Ereignisroutinen wie sdaten8.8/8.9.vb (SAPI); Werkstoffe aus v_wcode
' in der Spaltenfolge von mat_belegen (Label1_0..9 = Text1_2..11), Stellring über option1_0/1_1.
'----------------------------------------------------------------------------------------------
Partial Class vdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Label1_0..Label1_9 from the selected code's material row, then recomputes the
    ''' designation with Auslesen and clears the results, so a shown result matches the current
    ''' material choice.
    ''' </summary>
    Private Sub List2_0_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles List2_0.SelectedIndexChanged
        Dim W(9) As String
        Dim MatCode As String

        Utility_ErrPos = "01:List2_0.SelectedIndexChanged"
        ' NichtAusfuehren is set by List2_1_MouseUp and C2_0_CheckedChanged around calls that
        ' change controls, so this handler does nothing while they run.
        If NichtAusfuehren = True Then Exit Sub

        ' The code is the first two characters of the item, trimmed: an item "07 ..." gives "07",
        ' an item "7 ..." gives "7".
        MatCode = Trim(Mid(List2_0.SelectedItem.ToString, 1, 2))
        LabelMatCode.Text = MatCode
        ' A blank LabelMatCodeM marks the code as taken from the list rather than typed into
        ' Text1_0.
        LabelMatCodeM.Text = ""

        ' The colour is reset on every selection, so red from an earlier code does not remain; it
        ' turns red below only when the special bellows flag is set and W(4) is not empty.
        Label1_4.ForeColor = Color.Blue
        Call WerkstoffeErmitteln(MatCode, W)
        For i As Integer = 0 To 9
            ' Controls.Find also searches nested containers; the index (0) requires each of
            ' Label1_0..Label1_9 to exist, otherwise an IndexOutOfRangeException is raised.
            Controls.Find("Label1_" & i, True)(0).Text = W(i)
            ToolTip1.SetToolTip(Controls.Find("Label1_" & i, True)(0), W(i))
        Next i
        If bau.EndAus_vse_special_faltenbalg = True And W(4) <> "" Then Label1_4.ForeColor = Color.Red

        ' LabelInfo2 is read after Auslesen so that it shows bau.SP_VentilBezEndauslegung as that
        ' call left it.
        Auslesen("")
        LabelInfo2.Text = bau.SP_VentilBezEndauslegung
        ErgebnisClear("", "")
    End Sub

    '---- Werkstoffe zum Code wie mat_belegen: Spalten 0, 6, 3, 7, 8, 9, 5, 4, 1, 2; Faltenbalg (4)
    '---- nicht bei Haube 0, 1, 2, 4, Sonderwerkstoff vor Spalte 8; Spalte 9 (5) nicht bei Haube 4
    Private Sub WerkstoffeErmitteln(ByVal MatCode As String, ByRef W() As String)
        ' Spalte maps output position to v_wcode column, W(i) = v_wcode(code, Spalte(i)); for
        ' example i = 1 reads column 6 and i = 4 reads column 8.
        Dim Spalte() As Integer = {0, 6, 3, 7, 8, 9, 5, 4, 1, 2}

        ' With a blank code W is returned as the caller passed it; both callers pass a fresh
        ' array, so all ten entries stay Nothing.
        If Trim(MatCode) = "" Then Exit Sub
        For i As Integer = 0 To 9
            ' Val reads leading digits and gives 0 for non-numeric text, so "07" and "7" both
            ' select row 7 and a code such as "AB" selects row 0.
            W(i) = v_wcode(CInt(Val(MatCode)), Spalte(i))
        Next i
        ' The test for "" is needed because InStr with an empty search string returns 1, which
        ' would clear the bellows for an unset hood; InStr also matches substrings, so "01" or
        ' "24" count as well. The branches are exclusive: hood first, then the special flag with
        ' v_wcode_special, then a non-blank special material; otherwise the table value stays.
        If InStr("0124", bau.form1_VentilHaube) > 0 And bau.form1_VentilHaube <> "" Then
            W(4) = ""
        ElseIf bau.EndAus_vse_special_faltenbalg = True Then
            W(4) = v_wcode_special
        ElseIf Trim(bau.EndAus_vse_special_mat_faltenbalg) <> "" Then
            W(4) = bau.EndAus_vse_special_mat_faltenbalg
        End If
        ' Applied after the bellows branches, so hood "4" ends with both W(4) and W(5) empty.
        If bau.form1_VentilHaube = "4" Then W(5) = ""
    End Sub

    ''' <summary>
    ''' Right-click copies code, product number and the ten materials of the clicked item into the
    ''' manual-input fields without changing the list selection.
    ''' </summary>
    Private Sub List2_0_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles List2_0.MouseUp
        Dim idx As Integer = List2_0.IndexFromPoint(New Point(e.X, e.Y))
        Dim W(9) As String
        Dim Ist, MatCode, ProdNummer As String

        Utility_ErrPos = "01:List2_0.MouseUp"
        If NichtAusfuehren = True Then Exit Sub
        If idx = -1 Then Exit Sub

        '---- rechte Maustaste: Werkstoffe in die Felder der manuellen Eingabe
        If e.Button = MouseButtons.Right Then
            ' Item layout: code in characters 1-2, product number from character 4 up to the first
            ' "|". Example "07 ABC123 | x": MatCode "07", Mid from 4 gives "ABC123 | x", cut
            ' before the bar at position 8 and trimmed to "ABC123".
            Ist = List2_0.Items(idx).ToString
            MatCode = Trim(Mid(Ist, 1, 2))
            ProdNummer = Trim(Mid(Ist, 4))
            If InStr(ProdNummer, "|") > 0 Then ProdNummer = Trim(Mid(ProdNummer, 1, InStr(ProdNummer, "|") - 1))
            ' Items with a blank code leave the product number blank too.
            If MatCode = "" Then ProdNummer = ""
            Call WerkstoffeErmitteln(MatCode, W)
            Text1_0.Text = MatCode
            Text1_1.Text = ProdNummer
            For i As Integer = 0 To 9
                ' Text1_0 and Text1_1 hold code and product number, so W(0) goes to Text1_2 and
                ' W(9) to Text1_11.
                Controls.Find("Text1_" & (i + 2), True)(0).Text = W(i)
            Next i
            ErgebnisClear("", "")
        End If
    End Sub

    Private Sub ButtonInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonInfo.Click
        PanelInfo.Visible = False
    End Sub

    Private Sub ButtonInfoAN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonInfoAN.Click, ButtonInfoAN1.Click
        PanelInfo.Visible = True
        RTB1.Select()
    End Sub

    Private Sub List2_1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles List2_1.MouseUp
        Dim idx As Integer = List2_1.IndexFromPoint(New Point(e.X, e.Y))
        Dim Ist As String

        Utility_ErrPos = "01:List2_1.MouseUp"
        If NichtAusfuehren = True Then Exit Sub
        If idx = -1 Then Exit Sub

        Ist = List2_1.Items(idx).ToString
        If e.Button = MouseButtons.Right Then
            '---- rechte Maustaste: ins erste freie Feld von Text2_7 abwärts
            For Each Feld As TextBox In {Text2_7, Text2_6, Text2_5, Text2_4, Text2_3, Text2_2, Text2_1, Text2_0}
                ' Fields are tried from Text2_7 down to Text2_0; the first blank one gets the
                ' first 80 characters of the item, right-trimmed. When all eight are filled
                ' nothing is written.
                If Trim(Feld.Text) = "" Then
                    Feld.Text = RTrim(Mid(Ist, 1, 80))
                    Exit For
                End If
            Next
        Else
            ' The flag stays set while AuswahlKontrolle_Zubehoere and zube_ventilbez run, so
            ' handlers of this form that check it return early; it is cleared again before
            ' Auslesen.
            NichtAusfuehren = True
            AuswahlKontrolle_Zubehoere(List2_1, Ist)
            zube_ventilbez()
            NichtAusfuehren = False
            Auslesen("")
        End If
        ' Reached for both mouse buttons, passing "LIST2_1" as the source.
        ErgebnisClear("LIST2_1", "")
    End Sub

    Private Sub Check2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Check2.CheckedChanged, Check1.CheckedChanged
        Dim [Ctype] As String = sender.name

        Utility_ErrPos = "01:Check2_CheckedChanged"
        If NichtAusfuehren = True Then Exit Sub

        [Ctype] = [Ctype].ToUpper
        If [Ctype] = "CHECK1" Then LabelMatcodeMark.Text = IIf(Check1.Checked, "X", "")

        '---- Check2: Werkstoffcode manuell (Text1_0) statt aus der Liste
        If [Ctype] = "CHECK2" Then
            ' Setting Check1 raises this handler again for CHECK1 when the value changes, which
            ' runs Auslesen and ErgebnisClear before this branch continues; both run once more at
            ' the end.
            Check1.Checked = Check2.Checked
            LabelMatcodeMark.Text = IIf(Check2.Checked, "X", "")
            If Check2.Checked = True Then
                ' If the index changes, List2_0_SelectedIndexChanged runs (the guard is not set)
                ' and fills LabelMatCode from item 0; the next line blanks it, so in manual mode
                ' only LabelMatCodeM shows a code.
                List2_0.SelectedIndex = 0
                LabelMatCode.Text = ""
                LabelMatCodeM.Text = Trim(Text1_0.Text)
                ' Normal drawing while manual mode disables the list turns off the red marking of
                ' List2_0_DrawItem; unchecking restores owner drawing.
                List2_0.DrawMode = DrawMode.Normal
            Else
                LabelMatCode.Text = Trim(Mid(List2_0.SelectedItem.ToString, 1, 2))
                List2_0.DrawMode = DrawMode.OwnerDrawFixed
            End If
            List2_0.Enabled = Not Check2.Checked
            LabelMatCode.Visible = Not Check2.Checked
            LabelMatCodeM.Visible = Check2.Checked
        End If

        Auslesen("")
        LabelInfo2.Text = bau.SP_VentilBezEndauslegung
        ErgebnisClear("", "")
    End Sub

    ''' <summary>
    ''' Looks up the input rules of one text box by name: ERLAUBT gives the allowed characters,
    ''' EFELDER the field mask. Text1_0..Text1_11 use erlaubt1/efelder1, Text2_0..Text2_7 use
    ''' erlaubt2/efelder2, and TextDS has only a fixed EFELDER mask. For any other name or action v1
    ''' is left unchanged, so callers preset it.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        Dim i As Integer

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper()
        TextboxName = TextboxName.ToUpper()
        ' No branch sets an extra decimal place, so the out value is 0 for every box.
        ZusatzNachkommanStelle = 0

        If TextboxName = "TEXTDS" And aktion = "EFELDER" Then v1 = "A-          -          -  -  "
        For i = 0 To 11
            If TextboxName = "TEXT1_" & i Then
                If aktion = "ERLAUBT" Then v1 = erlaubt1(i)
                If aktion = "EFELDER" Then v1 = efelder1(i)
            End If
            If TextboxName = "TEXT2_" & i And i <= 7 Then
                If aktion = "ERLAUBT" Then v1 = erlaubt2(i)
                If aktion = "EFELDER" Then v1 = efelder2(i)
            End If
        Next i
    End Sub

    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_5.KeyDown, Text1_6.KeyDown, Text1_7.KeyDown, Text1_8.KeyDown, Text1_9.KeyDown, Text1_10.KeyDown, Text1_11.KeyDown, TextDS.KeyDown, Text2_0.KeyDown, Text2_1.KeyDown, Text2_2.KeyDown, Text2_3.KeyDown, Text2_4.KeyDown, Text2_5.KeyDown, Text2_6.KeyDown, Text2_7.KeyDown
        Dim TextboxName As String = sender.name

        '---- Delete löst kein KeyPress aus
        If e.KeyCode = Keys.Delete Then
            ' Delete does not raise KeyPress, so clearing results for Text1 edits in manual mode
            ' is also done here.
            If Mid(TextboxName.ToUpper, 1, 5) = "TEXT1" And Check2.Checked = True Then ErgebnisClear("", "")
        End If
    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_7.KeyPress, Text1_8.KeyPress, Text1_9.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, TextDS.KeyPress, Text2_0.KeyPress, Text2_1.KeyPress, Text2_2.KeyPress, Text2_3.KeyPress, Text2_4.KeyPress, Text2_5.KeyPress, Text2_6.KeyPress, Text2_7.KeyPress
        Dim TextboxName As String = sender.name
        Dim v1 As String = ""
        Dim nachkomma As Integer

        If NichtAusfuehren = True Then Exit Sub

        '---- Enter: weiter zum nächsten Feld
        If e.KeyChar = ChrW(13) Then
            ' Enter is swallowed and replaced by a Tab so the focus moves to the next control.
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        TextboxName = TextboxName.ToUpper()
        DatenZurTextboxErmitteln("EFELDER", TextboxName, v1, nachkomma)
        ' A mask starting with "N" marks a numeric field; "." and "," are both turned into
        ' Utility_sdecimal, e.g. with "," as separator a typed "." becomes ",".
        If Mid(v1, 1, 1) = "N" Then
            If e.KeyChar = "." And Utility_sdecimal = "," Then e.KeyChar = Utility_sdecimal
            If e.KeyChar = "," And Utility_sdecimal = "." Then e.KeyChar = Utility_sdecimal
        End If

        ' Reset so the EFELDER mask is not taken as the allowed list when the box has no ERLAUBT
        ' entry.
        v1 = ""
        DatenZurTextboxErmitteln("ERLAUBT", TextboxName, v1, nachkomma)
        If v1 <> "" Then
            ' A non-empty allowed list rejects any character not in it; an empty list accepts all.
            If v1.IndexOf(e.KeyChar) = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If

        If Mid(TextboxName, 1, 5) = "TEXT1" And Check2.Checked = True Then ErgebnisClear("", "")
    End Sub

    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_6.Enter, Text1_7.Enter, Text1_8.Enter, Text1_9.Enter, Text1_10.Enter, Text1_11.Enter, TextDS.Enter, Text2_0.Enter, Text2_1.Enter, Text2_2.Enter, Text2_3.Enter, Text2_4.Enter, Text2_5.Enter, Text2_6.Enter, Text2_7.Enter
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_7.Validating, Text1_8.Validating, Text1_9.Validating, Text1_10.Validating, Text1_11.Validating, TextDS.Validating, Text2_0.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating, Text2_4.Validating, Text2_5.Validating, Text2_6.Validating, Text2_7.Validating
        Dim TextboxName As String = sender.name
        Dim ErrTxT As String = "", v1 As String = "", NewText As String = ""
        Dim Eingabe As String = sender.Text
        Dim err, Dimens As Integer
        Dim zube_direkt As Integer = 0

        TextboxName = TextboxName.ToUpper
        DatenZurTextboxErmitteln("EFELDER", TextboxName, v1, Dimens)
        ' EingabeKontrolle checks Eingabe against the mask and returns err, the message and the
        ' text to keep in NewText.
        Call EingabeKontrolle(err, ErrTxT, v1, Eingabe, NewText, Dimens, -1)

        '---- 1: unplausibel (Feld leeren), 2: außerhalb der Grenzen; der Fokus bleibt
        If err = 1 Or err = 2 Then
            ' err 1 clears the field; err 1 or 2 cancels validation so the focus stays, and the
            ' message is shown without rewriting the text.
            If err = 1 Then sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = ErrTxT
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If

        sender.Text = RTrim(NewText)
        If TextboxName = "TEXT1_0" Then
            LabelMatCodeM.Text = ""
            ' Only in manual mode does the typed code show in LabelMatCodeM; otherwise it stays
            ' blank.
            If Check2.Checked = True Then
                LabelMatCodeM.Text = Trim(Text1_0.Text)
                LabelMatCode.Text = ""
            End If
        End If

        '---- Zubehör manuell: Syntax, dann auswerten (-1 = Haken daneben gesetzt)
        If Mid(TextboxName, 1, 5) = "TEXT2" Then
            ' Mid from 7 takes the part after "TEXT2_", so Text2_3 is paired with C2_3; a ticked
            ' box passes -1.
            If CType(Controls.Find("C2_" & Mid(TextboxName, 7), True)(0), CheckBox).Checked = True Then zube_direkt = -1
            Eingabe = sender.Text
            ' zube_syntax may rewrite Eingabe, which is written back before evaluation; a result
            ' of 0 from AuswertenManuellesZubehoer keeps the focus in the field.
            Call zube_syntax(Eingabe)
            sender.Text = Eingabe
            If AuswertenManuellesZubehoer(Eingabe, zube_direkt, "") = 0 Then e.Cancel = True
        End If
    End Sub

    Private Sub C2_0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles C2_0.CheckedChanged, C2_1.CheckedChanged, C2_2.CheckedChanged, C2_3.CheckedChanged, C2_4.CheckedChanged, C2_5.CheckedChanged, C2_6.CheckedChanged, C2_7.CheckedChanged
        Utility_ErrPos = "01:C2_0_CheckedChanged"
        If NichtAusfuehren = True Then Exit Sub

        ' zube_ventilbez runs under the guard so the control changes it makes do not start the
        ' guarded handlers of this form.
        NichtAusfuehren = True
        zube_ventilbez()
        NichtAusfuehren = False
        ErgebnisClear("", "")
    End Sub

    '---- Einträge, die auch in der Ausschlussliste (List2_0a/List2_1a) stehen, rot
    Private Sub List2_0_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles List2_0.DrawItem, List2_1.DrawItem
        Dim LB As ListBox = sender
        ' One handler draws both lists; each is compared with its own exclusion list.
        Dim LBa As ListBox = IIf(LB Is List2_0, List2_0a, List2_1a)
        Dim ibrush As Brush = Brushes.Black

        LB.DrawMode = DrawMode.OwnerDrawFixed
        e.DrawBackground()
        ' With no item (index -1) only the background is drawn.
        If e.Index < 0 Then Exit Sub

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then ibrush = Brushes.White
        ' FindString is a case-insensitive prefix search, so an item turns red when some exclusion
        ' entry starts with its text; red wins over the white used for a selected item.
        If LBa.FindString(LB.Items(e.Index).ToString) >= 0 Then ibrush = Brushes.Red

        e.Graphics.DrawString(CStr(LB.Items(e.Index)), e.Font, ibrush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()
    End Sub

    Private Sub option1_0_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles option1_0.KeyPress, option1_1.KeyPress, List2_0.KeyPress, List2_1.KeyPress, Check1.KeyPress, Check2.KeyPress
        '---- Enter: weiter zum nächsten Feld
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        End If
    End Sub

    Private Sub option1_0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles option1_0.CheckedChanged, option1_1.CheckedChanged
        Dim was As String = sender.name

        Utility_ErrPos = "01:Option1_0.CheckedChanged"
        If NichtAusfuehren = True Then Exit Sub

        '---- "R" Stellring, "E" wie FormMitWertenBelegen
        was = was.ToUpper
        ' The letter depends only on which button raised the event; it is stored in
        ' bau.EndAus_StellringGewaehlt and the sender name is passed to ErgebnisClear.
        If was = "OPTION1_0" Then LabelStellring.Text = "R"
        If was = "OPTION1_1" Then LabelStellring.Text = "E"
        bau.EndAus_StellringGewaehlt = LabelStellring.Text
        ErgebnisClear(was, "")
    End Sub

End Class
