' Handles user input on this form: choosing a material code, seat, cap, flange and accessory
' entries from list boxes, switching to a manual material code, and filtering and validating
' keystrokes in two groups of eight text boxes (Text1_0..Text1_7 and Text2_0..Text2_7). The shared
' NichtAusfuehren flag makes every handler that checks it return at once; code that changes
' controls or calls zube_ventilbez sets it True first and False afterward, so the events this
' raises are ignored. List picks take a fixed-width prefix of the item text and copy it into
' labels or text boxes. Most handlers end by calling Auslesen and/or ErgebnisClear, and
' Utility_ErrPos is overwritten with a step tag along the way.
Partial Public Class sdaten8
    Inherits System.Windows.Forms.Form

    '############################################################################################################

    Private Sub List2_0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List2_0.SelectedIndexChanged

        Dim Ist As String = ""
        Dim MatCode As String = ""


        ' Records the current step in the shared Utility_ErrPos so that an error can be traced to
        ' this handler.
        Utility_ErrPos = "01:List2_0.SelectedIndexChanged"

        ' Returns at once while another routine is setting controls programmatically.
        If NichtAusfuehren = True Then Exit Sub


        Ist = List2_0.SelectedItem.ToString
        ' The material code is the first two characters of the item, trimmed; for an item "12 ABC"
        ' it is "12", and Val turns it into row 12 of s_wcode.
        MatCode = Trim(Mid(Ist, 1, 2))

        LabelMatCode.Text = MatCode
        ' LabelMatCodeM holds the manually entered code (set from Text1_0 by the Check2 and
        ' Validating handlers), so a list pick empties it.
        LabelMatCodeM.Text = ""

        ' Columns 0 to 5 of the s_wcode row for the numeric code fill Label1_0..Label1_5; an empty
        ' code blanks all six.
        If Trim(MatCode) <> "" Then
            Label1_0.Text = s_wcode(Val(MatCode), 0)
            Label1_1.Text = s_wcode(Val(MatCode), 1)
            Label1_2.Text = s_wcode(Val(MatCode), 2)
            Label1_3.Text = s_wcode(Val(MatCode), 3)
            Label1_4.Text = s_wcode(Val(MatCode), 4)
            Label1_5.Text = s_wcode(Val(MatCode), 5)
        Else
            Label1_0.Text = ""
            Label1_1.Text = ""
            Label1_2.Text = ""
            Label1_3.Text = ""
            Label1_4.Text = ""
            Label1_5.Text = ""
        End If

        Label1_4.ForeColor = Color.Blue
        ' For VentilHaube "O" or "C" the column-4 value is hidden even when a code is picked.
        If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then Label1_4.Text = ""

        ' Auslesen runs after the labels are set, and LabelInfo2 then shows
        ' bau.SP_VentilBezEndauslegung as it stands after that call.
        Auslesen("")

        LabelInfo2.Text = bau.SP_VentilBezEndauslegung

        ErgebnisClear("", "")

    End Sub

    Private Sub List2_0_MouseUp(sender As Object, e As MouseEventArgs) Handles List2_0.MouseUp

        Dim lb As ListBox = sender
        Dim mp As New Point(e.X, e.Y)
        ' IndexFromPoint returns -1 when the click is not on an item, which the check below uses
        ' to ignore it.
        Dim idx As Integer = lb.IndexFromPoint(mp)

        Dim Ist As String = ""
        Dim MatCode As String = ""
        Dim ProdNummer As String = ""
        Dim k As Integer


        Utility_ErrPos = "01:List2_0.MouseUp"

        If NichtAusfuehren = True Then Exit Sub

        If idx = -1 Then Exit Sub


        ' Only a right click copies the item under the pointer into the Text1 boxes; it leaves the
        ' list selection unchanged.
        If e.Button = MouseButtons.Right Then

            Ist = List2_0.Items(idx).ToString
            MatCode = Trim(Mid(Ist, 1, 2))
            ' The product number is everything from character 4 on, cut before the first "|"; for
            ' "12 ABC-5 | text" the code is "12" and the product number "ABC-5".
            ProdNummer = Trim(Mid(Ist, 4))
            k = InStr(ProdNummer, "|", CompareMethod.Binary)
            If k > 0 Then ProdNummer = Trim(Mid(ProdNummer, 1, k - 1))

            If Trim(MatCode) <> "" Then
                ' Text1_2..Text1_7 receive s_wcode columns 0..5, the same values a normal
                ' selection shows in Label1_0..Label1_5.
                Text1_0.Text = MatCode
                Text1_1.Text = ProdNummer
                Text1_2.Text = s_wcode(Val(MatCode), 0)
                Text1_3.Text = s_wcode(Val(MatCode), 1)
                Text1_4.Text = s_wcode(Val(MatCode), 2)
                Text1_5.Text = s_wcode(Val(MatCode), 3)
                Text1_6.Text = s_wcode(Val(MatCode), 4)
                Text1_7.Text = s_wcode(Val(MatCode), 5)
            Else
                Text1_0.Text = ""
                Text1_1.Text = ""
                Text1_2.Text = ""
                Text1_3.Text = ""
                Text1_4.Text = ""
                Text1_5.Text = ""
                Text1_6.Text = ""
                Text1_7.Text = ""
            End If

            ' Same rule as for Label1_4: column 4 (Text1_6) is blanked for VentilHaube "O" or "C".
            If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then Text1_6.Text = ""

            ErgebnisClear("", "")

        End If

    End Sub

    ''' <summary>
    ''' Shared handler for three lists; the upper-cased sender name tells which one fired, and the
    ''' first character of its item goes to LabelSeat, LabelCap or LabelFlangeE.
    ''' </summary>
    Private Sub List1_0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List1_0.SelectedIndexChanged, List1_1.SelectedIndexChanged, List1_2.SelectedIndexChanged

        Dim [Ctype] As String = ""
        Dim Ist As String = ""
        Dim Zeichen As String = ""


        Utility_ErrPos = "01:List1_0.SelectedIndexChanged"

        If NichtAusfuehren = True Then Exit Sub


        [Ctype] = sender.name
        [Ctype] = [Ctype].ToUpper


        If [Ctype] = "LIST1_0" Then

            Ist = List1_0.SelectedItem.ToString
            Zeichen = Trim(Mid(Ist, 1, 1))
            LabelSeat.Text = Zeichen

        End If


        If [Ctype] = "LIST1_1" Then

            Ist = List1_1.SelectedItem.ToString
            Zeichen = Trim(Mid(Ist, 1, 1))
            LabelCap.Text = Zeichen

        End If


        If [Ctype] = "LIST1_2" Then

            Ist = List1_2.SelectedItem.ToString
            Zeichen = Trim(Mid(Ist, 1, 1))
            LabelFlangeE.Text = Zeichen

            ' Only the flange list runs Auslesen and then passes the full item text, as both text
            ' arguments, to SAusschlussKontrolle1 under the key "EFLANSCH".
            Auslesen("")

            Ist = List1_2.SelectedItem.ToString
            SAusschlussKontrolle1("EFLANSCH", Ist, Ist)

        End If


        ' The upper-case list name is passed to ErgebnisClear here, where most other handlers pass
        ' an empty string.
        ErgebnisClear([Ctype], "")

    End Sub

    Private Sub ButtonInfo_Click(sender As Object, e As EventArgs) Handles ButtonInfo.Click

        PanelInfo.Visible = False

    End Sub

    Private Sub ButtonInfoAN_Click(sender As Object, e As EventArgs) Handles ButtonInfoAN.Click, ButtonInfoAN1.Click

        PanelInfo.Visible = True
        RTB1.Select()

    End Sub

    Private Sub List2_1_MouseUp(sender As Object, e As MouseEventArgs) Handles List2_1.MouseUp

        Dim Ist As String = ""
        Dim lb As ListBox = sender
        Dim mp As New Point(e.X, e.Y)
        Dim idx As Integer = lb.IndexFromPoint(mp)
        Dim k As Integer
        Dim Feld As TextBox = Nothing


        Utility_ErrPos = "01:List2_1.MouseUp"

        If NichtAusfuehren = True Then Exit Sub

        If idx = -1 Then Exit Sub

        If e.Button = MouseButtons.Right Then

            Ist = List2_1.Items(idx).ToString
            ' Only the first 80 characters of the item are kept, with trailing spaces removed.
            Ist = RTrim(Mid(Ist, 1, 80))

            ' A right click fills the first empty box searching from Text2_7 down to Text2_0; if
            ' all eight hold text, nothing is written. With Text2_7 and Text2_6 filled and Text2_5
            ' blank, the item goes to Text2_5.
            k = 7
            Do

                If k = 0 Then Feld = Text2_0
                If k = 1 Then Feld = Text2_1
                If k = 2 Then Feld = Text2_2
                If k = 3 Then Feld = Text2_3
                If k = 4 Then Feld = Text2_4
                If k = 5 Then Feld = Text2_5
                If k = 6 Then Feld = Text2_6
                If k = 7 Then Feld = Text2_7

                If Trim(Feld.Text) = "" Then
                    Feld.Text = Ist
                    Exit Do
                End If

                k = k - 1

            Loop Until k < 0

            ErgebnisClear("LIST2_1", "")

        Else

            ' A left click runs AuswahlKontrolle_Zubehoere and zube_ventilbez with NichtAusfuehren
            ' set, so the control events they raise return immediately.
            Ist = List2_1.Items(idx).ToString
            NichtAusfuehren = True
            AuswahlKontrolle_Zubehoere(List2_1, Ist)
            NichtAusfuehren = False


            Utility_ErrPos = "02:List2_1.MouseUp"
            NichtAusfuehren = True
            zube_ventilbez()
            NichtAusfuehren = False

            Auslesen("")

            ' As in the flange-list branch, the currently selected flange item is checked again
            ' under "EFLANSCH" after the accessory change.
            Ist = List1_2.SelectedItem.ToString
            SAusschlussKontrolle1("EFLANSCH", Ist, Ist)

            ErgebnisClear("LIST2_1", "")

        End If

    End Sub

    Private Sub Check2_CheckedChanged(sender As Object, e As EventArgs) Handles Check2.CheckedChanged, Check1.CheckedChanged

        Dim Ist As String = ""
        Dim MatCode As String = ""
        Dim [Ctype] As String = ""


        Utility_ErrPos = "01:Check2_CheckedChanged"

        If NichtAusfuehren = True Then Exit Sub

        [Ctype] = sender.name
        [Ctype] = [Ctype].ToUpper


        ' Check1 only toggles the "X" marker.
        If [Ctype] = "CHECK1" Then
            If Check1.Checked = True Then
                LabelMatcodeMark.Text = "X"
            Else
                LabelMatcodeMark.Text = ""
            End If
        End If

        ' Checking Check2 switches to a manual material code: Check1 is checked too (its handler
        ' runs as well, since NichtAusfuehren is not set), List2_0 is locked on item 0, and
        ' Text1_0's trimmed text is shown in LabelMatCodeM instead of LabelMatCode.
        If [Ctype] = "CHECK2" Then
            If Check2.Checked = True Then
                Check1.Checked = True
                LabelMatcodeMark.Text = "X"
                ' If the index changes, List2_0_SelectedIndexChanged runs here and sets
                ' LabelMatCode and empties LabelMatCodeM; the label assignments below must stay
                ' after this line to overwrite that.
                List2_0.SelectedIndex = 0
                List2_0.Enabled = False
                LabelMatCode.Text = ""
                LabelMatCodeM.Text = Trim(Text1_0.Text)
                LabelMatCode.Visible = False
                LabelMatCodeM.Visible = True
                ' Owner drawing is off while the list is locked; unchecking restores
                ' OwnerDrawFixed.
                List2_0.DrawMode = DrawMode.Normal

            End If
            If Check2.Checked = False Then
                ' Unchecking also unchecks Check1 and restores the code from the selected List2_0
                ' item, read the same way as in List2_0_SelectedIndexChanged.
                Check1.Checked = False
                LabelMatcodeMark.Text = ""
                List2_0.Enabled = True
                Ist = List2_0.SelectedItem.ToString
                MatCode = Trim(Mid(Ist, 1, 2))
                LabelMatCode.Text = MatCode
                LabelMatCode.Visible = True
                LabelMatCodeM.Visible = False
                List2_0.DrawMode = DrawMode.OwnerDrawFixed
            End If
        End If


        Auslesen("")

        LabelInfo2.Text = bau.SP_VentilBezEndauslegung

        ErgebnisClear("", "")

    End Sub

    ''' <summary>
    ''' Looks up, by upper-cased box name, an entry of erlaubt1/erlaubt2 for action "ERLAUBT" or
    ''' efelder1/efelder2 for "EFELDER" and returns it in v1; TEXT1_n maps to index n of the first
    ''' array, TEXT2_n to index n of the second. For any other name or action v1 keeps the value the
    ''' caller passed in.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)

        '------------------------------------
        'Ermittlung der zulässigen Zeichen
        '------------------------------------

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"

        aktion = aktion.ToUpper()

        TextboxName = TextboxName.ToUpper()


        ' Callers pass their decimal-places variable here, so it is 0 after every call; the
        ' Validating handler hands that 0 on to EingabeKontrolle.
        ZusatzNachkommanStelle = 0


        '------------------------
        'sonstige Textboxen
        '------------------------

        Utility_ErrPos = "02:DatenZurTextboxErmitteln"


        Utility_ErrPos = "03:DatenZurTextboxErmitteln"

        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
            If TextboxName = "TEXT1_4" Then v1 = erlaubt1(4)
            If TextboxName = "TEXT1_5" Then v1 = erlaubt1(5)
            If TextboxName = "TEXT1_6" Then v1 = erlaubt1(6)
            If TextboxName = "TEXT1_7" Then v1 = erlaubt1(7)
            If TextboxName = "TEXT2_0" Then v1 = erlaubt2(0)
            If TextboxName = "TEXT2_1" Then v1 = erlaubt2(1)
            If TextboxName = "TEXT2_2" Then v1 = erlaubt2(2)
            If TextboxName = "TEXT2_3" Then v1 = erlaubt2(3)
            If TextboxName = "TEXT2_4" Then v1 = erlaubt2(4)
            If TextboxName = "TEXT2_5" Then v1 = erlaubt2(5)
            If TextboxName = "TEXT2_6" Then v1 = erlaubt2(6)
            If TextboxName = "TEXT2_7" Then v1 = erlaubt2(7)
        End If

        Utility_ErrPos = "04:DatenZurTextboxErmitteln"

        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
            If TextboxName = "TEXT1_4" Then v1 = efelder1(4)
            If TextboxName = "TEXT1_5" Then v1 = efelder1(5)
            If TextboxName = "TEXT1_6" Then v1 = efelder1(6)
            If TextboxName = "TEXT1_7" Then v1 = efelder1(7)
            If TextboxName = "TEXT2_0" Then v1 = efelder2(0)
            If TextboxName = "TEXT2_1" Then v1 = efelder2(1)
            If TextboxName = "TEXT2_2" Then v1 = efelder2(2)
            If TextboxName = "TEXT2_3" Then v1 = efelder2(3)
            If TextboxName = "TEXT2_4" Then v1 = efelder2(4)
            If TextboxName = "TEXT2_5" Then v1 = efelder2(5)
            If TextboxName = "TEXT2_6" Then v1 = efelder2(6)
            If TextboxName = "TEXT2_7" Then v1 = efelder2(7)
        End If

    End Sub

    Private Sub Text1_0_KeyDown(sender As Object, e As KeyEventArgs) Handles Text1_0.KeyDown, Text1_7.KeyDown, Text1_6.KeyDown, Text1_5.KeyDown, Text1_4.KeyDown, Text1_3.KeyDown, Text1_2.KeyDown, Text1_1.KeyDown, Text2_0.KeyDown, Text2_1.KeyDown, Text2_2.KeyDown, Text2_3.KeyDown, Text2_4.KeyDown, Text2_5.KeyDown, Text2_6.KeyDown, Text2_7.KeyDown

        '-----------------
        'Delete-Taste
        '-----------------

        Dim TextboxName As String = ""
        Dim TextboxRoot As String

        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper

        ' Delete in a Text1 box calls ErgebnisClear only while Check2 is checked; Text2 boxes are
        ' ignored. The first five characters of the name tell the two groups apart.
        If e.KeyCode = Keys.Delete Then

            TextboxRoot = Mid(TextboxName, 1, 5)

            If TextboxRoot = "TEXT1" Then
                If Check2.Checked = True Then ErgebnisClear("", "")
            End If

        End If

    End Sub

    Private Sub Text1_0_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_7.KeyPress, Text1_6.KeyPress, Text1_5.KeyPress, Text1_4.KeyPress, Text1_3.KeyPress, Text1_2.KeyPress, Text1_1.KeyPress, Text2_0.KeyPress, Text2_1.KeyPress, Text2_2.KeyPress, Text2_3.KeyPress, Text2_4.KeyPress, Text2_5.KeyPress, Text2_6.KeyPress, Text2_7.KeyPress


        '------------------------------------
        'Prüfen auf zulässige Eingabezeichen
        '------------------------------------

        Dim v1 As String = ""
        Dim v2 As String
        Dim w1 As String
        Dim w2 As String = ""
        Dim pos1 As Integer
        Dim ZusatzNachkommaStellen As Integer
        Dim TextboxName As String = ""
        Dim TextboxRoot As String
        Dim TextboxAktuell As String

        If NichtAusfuehren = True Then Exit Sub

        '------
        'ENTER
        '------

        If e.KeyChar = ChrW(13) Then
            ' Enter is swallowed and turned into a Tab, so focus moves to the next control.
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If


        '-------------------
        'erlaubte Eingaben
        '-------------------

        DatenZurTextboxErmitteln("EFELDER", sender.name, v1, ZusatzNachkommaStellen)


        '----------------------------
        'Umlaute und Sonderzeichen
        '----------------------------

        w1 = Mid(v1, 1, 1)

        ' When the EFELDER entry starts with "N", "." and "," are both rewritten to the separator
        ' in Utility_sdecimal before the allowed-character check; with "," as separator, typing
        ' "." inserts ",".
        If w1 = "N" Then
            w2 = e.KeyChar
            If w2 = "." And Utility_sdecimal = "," Then
                e.KeyChar = Utility_sdecimal
            ElseIf w2 = "," And Utility_sdecimal = "." Then
                e.KeyChar = Utility_sdecimal
            End If
        End If

        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper()

        ' v1 still holds the EFELDER entry here; the ERLAUBT lookup overwrites it for all sixteen
        ' boxes this handler serves.
        DatenZurTextboxErmitteln("ERLAUBT", TextboxName, v1, ZusatzNachkommaStellen)

        ' An empty allowed-character string accepts every key; otherwise a character not contained
        ' in it beeps and is dropped.
        If v1 <> "" Then
            w2 = e.KeyChar
            pos1 = v1.IndexOf(w2)
            If pos1 = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If

        TextboxRoot = Mid(TextboxName, 1, 5)

        ' As on Delete, a keystroke in a Text1 box calls ErgebnisClear only while Check2 is
        ' checked.
        If TextboxRoot = "TEXT1" Then
            If Check2.Checked = True Then ErgebnisClear("", "")
        End If


    End Sub

    Private Sub Text1_0_Enter(sender As Object, e As EventArgs) Handles Text1_0.Enter, Text1_7.Enter, Text1_6.Enter, Text1_5.Enter, Text1_4.Enter, Text1_3.Enter, Text1_2.Enter, Text1_1.Enter, Text2_0.Enter, Text2_1.Enter, Text2_2.Enter, Text2_3.Enter, Text2_4.Enter, Text2_5.Enter, Text2_6.Enter, Text2_7.Enter

        ' Selects the whole text on entry, so typing replaces it.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)

    End Sub


    Private Sub Text1_0_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating, Text1_7.Validating, Text1_6.Validating, Text1_5.Validating, Text1_4.Validating, Text1_3.Validating, Text1_2.Validating, Text1_1.Validating, Text2_0.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating, Text2_4.Validating, Text2_5.Validating, Text2_6.Validating, Text2_7.Validating

        '-------------------
        'Validiereung
        '-------------------

        Dim ErrTxT As String = ""
        Dim TextboxName As String = ""
        Dim TextboxRoot As String
        Dim v1 As String = ""
        Dim err As Integer
        Dim ErrWert As String = ""
        Dim NewText As String = ""
        Dim Eingabe As String = ""
        Dim Dimens As Integer

        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper


        DatenZurTextboxErmitteln("EFELDER", TextboxName, v1, Dimens)

        Eingabe = sender.Text()
        ' EingabeKontrolle sets err: 1 empties the box and keeps focus, 2 keeps focus and leaves
        ' the text as typed, any other value accepts NewText with trailing spaces removed. Both
        ' error cases show ErrTxT under the UDIALOG(0, 0) title.
        Call EingabeKontrolle(err, ErrTxT, v1, Eingabe, NewText, Dimens, -1)

        If err = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = ErrTxT
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else

            If err = 2 Then
                e.Cancel = True
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = ErrTxT
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Else

                sender.Text = RTrim(NewText)

                ' With Check2 checked, the validated Text1_0 becomes the manual code in
                ' LabelMatCodeM.
                If TextboxName = "TEXT1_0" Then
                    If Check2.Checked = True Then
                        LabelMatCodeM.Text = Trim(Text1_0.Text)
                        LabelMatCode.Text = ""
                    Else
                        LabelMatCodeM.Text = ""
                    End If
                End If


                TextboxRoot = Mid(TextboxName, 1, 5)

                If TextboxRoot = "TEXT2" Then

                    Dim zube_direkt As Integer

                    ' zube_direkt is -1 when the C2 checkbox with the same index as the box is
                    ' checked, otherwise 0.
                    zube_direkt = 0
                    If TextboxName = "TEXT2_0" And C2_0.Checked = True Then zube_direkt = -1
                    If TextboxName = "TEXT2_1" And C2_1.Checked = True Then zube_direkt = -1
                    If TextboxName = "TEXT2_2" And C2_2.Checked = True Then zube_direkt = -1
                    If TextboxName = "TEXT2_3" And C2_3.Checked = True Then zube_direkt = -1
                    If TextboxName = "TEXT2_4" And C2_4.Checked = True Then zube_direkt = -1
                    If TextboxName = "TEXT2_5" And C2_5.Checked = True Then zube_direkt = -1
                    If TextboxName = "TEXT2_6" And C2_6.Checked = True Then zube_direkt = -1
                    If TextboxName = "TEXT2_7" And C2_7.Checked = True Then zube_direkt = -1

                    Eingabe = sender.Text()

                    ' The layout is normalised by zube_syntax and written back to the box before
                    ' evaluation.
                    Call zube_syntax(Eingabe)


                    sender.text = Eingabe

                    ' A result of 0 from AuswertenManuellesZubehoer cancels the focus change and
                    ' leaves the normalised text in the box.
                    If AuswertenManuellesZubehoer(Eingabe, zube_direkt, "") = 0 Then
                        e.Cancel = True
                        Exit Sub
                    End If

                End If

            End If


        End If


    End Sub


    ''' <summary>
    ''' Brings an accessory entry into fixed columns: if its first "." is the third character, a
    ''' leading space is added, and if the text is longer than six characters without a space at
    ''' position 6, one is inserted there. "12.3ABC" becomes " 12.3ABC", which is 8 long with "A" at
    ''' position 6, giving " 12.3 ABC".
    ''' </summary>
    Private Sub zube_syntax(ByRef SWert As String)

        Dim pos As Integer
        Dim Y As String = ""


        Utility_ErrPos = "01:zube_syntax"

        ' Blank input is left as it is, including its spaces.
        If Trim(SWert) = "" Then Exit Sub

        Y = Trim(SWert)

        pos = InStr(Y, ".", CompareMethod.Binary)
        If pos = 3 Then Y = " " + Y


        If Len(Y) > 6 Then
            If Mid(Y, 6, 1) <> " " Then
                Y = Mid(Y, 1, 5) + " " + Mid(Y, 6)
            End If
        End If


        SWert = Y

    End Sub

    Private Sub C2_0_CheckedChanged(sender As Object, e As EventArgs) Handles C2_0.CheckedChanged, C2_1.CheckedChanged, C2_2.CheckedChanged, C2_3.CheckedChanged, C2_4.CheckedChanged, C2_5.CheckedChanged, C2_6.CheckedChanged, C2_7.CheckedChanged

        Dim [Ctype] As String = ""

        Utility_ErrPos = "01:C2_0_CheckedChanged"

        If NichtAusfuehren = True Then Exit Sub

        [Ctype] = sender.name
        [Ctype] = [Ctype].ToUpper

        ' Any of the eight C2 boxes runs zube_ventilbez again with NichtAusfuehren set, then calls
        ' ErgebnisClear.
        NichtAusfuehren = True
        zube_ventilbez()
        NichtAusfuehren = False

        ErgebnisClear("", "")


    End Sub

End Class
