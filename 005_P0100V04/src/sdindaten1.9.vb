' Event handlers for a form where the user picks a material code, seat, cap, end flange and
' accessories from list boxes and edits two rows of eight text boxes (Text1_0..7 and Text2_0..7).
' Selecting an item copies its leading characters into labels and fills labels or text boxes from
' sdin_wcode, or from sdin_wcode_ANSI when iAnsi is -1, then calls Auslesen and ErgebnisClear. The
' shared flag NichtAusfuehren makes the handlers return early while code changes controls, and
' each handler sets Utility_ErrPos first. Keystrokes are filtered against per-box character
' strings from DatenZurTextboxErmitteln, and whole values are checked on Validating by
' EingabeKontrolle.
Imports System.io
Imports ADLabelEx
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class sdindaten1
    Inherits Form

    ''' <summary>
    ''' Takes the first two characters of the chosen item as the code; for an item "05 ..." mc is
    ''' "05" and Val gives 5, the first index into the table, whose columns 0 to 5 fill Label1_0 to
    ''' Label1_5.
    ''' </summary>
    Private Sub List2_0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List2_0.SelectedIndexChanged
        Dim txt As String
        Utility_ErrPos = "01:List2_0.SelectedIndexChanged"
        If NichtAusfuehren = True Then Exit Sub
        txt = List2_0.SelectedItem.ToString
        Dim mc As String
        mc = Trim(Mid(txt, 1, 2))
        LabelMatCode.Text = mc
        ' A code picked from the list replaces any manual code that the Check2 path put into
        ' LabelMatCodeM.
        LabelMatCodeM.Text = ""
        ' A blank code, such as from an item starting with two spaces, clears all six value labels
        ' instead of indexing the table.
        If Trim(mc) <> "" Then
            If iAnsi = -1 Then
                Label1_0.Text = sdin_wcode_ANSI(Val(mc), 0)
                Label1_1.Text = sdin_wcode_ANSI(Val(mc), 1)
                Label1_2.Text = sdin_wcode_ANSI(Val(mc), 2)
                Label1_3.Text = sdin_wcode_ANSI(Val(mc), 3)
                Label1_4.Text = sdin_wcode_ANSI(Val(mc), 4)
                Label1_5.Text = sdin_wcode_ANSI(Val(mc), 5)
            Else
                Label1_0.Text = sdin_wcode(Val(mc), 0)
                Label1_1.Text = sdin_wcode(Val(mc), 1)
                Label1_2.Text = sdin_wcode(Val(mc), 2)
                Label1_3.Text = sdin_wcode(Val(mc), 3)
                Label1_4.Text = sdin_wcode(Val(mc), 4)
                Label1_5.Text = sdin_wcode(Val(mc), 5)
            End If

        Else
            Label1_0.Text = ""
            Label1_1.Text = ""
            Label1_2.Text = ""
            Label1_3.Text = ""
            Label1_4.Text = ""
            Label1_5.Text = ""
        End If
        Label1_4.ForeColor = Color.Blue

        ' For VentilHaube "O" or "C", the column 4 value is blanked after being filled, so
        ' Label1_4 shows nothing in those cases.
        If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then
            Label1_4.Text = ""
        End If

        Auslesen(" ")


        LabelInfo2.Text = bau.SP_VentilBezEndauslegung
        ErgebnisClear(" ", "")
    End Sub

    ''' <summary>
    ''' IndexFromPoint returns -1 when the pointer is not over an item. Only a right click does
    ''' anything here: it copies the item under the pointer into the editable Text1 boxes without
    ''' changing the selection.
    ''' </summary>
    Private Sub List2_0_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles List2_0.MouseUp
        Dim myControl As ListBox = CType(sender, ListBox)
        Dim loc As New Point(e.X, e.Y)
        Dim index As Integer = myControl.IndexFromPoint(loc)
        Utility_ErrPos = "01:List2_0.MouseUp"
        If NichtAusfuehren = True Then Exit Sub
        If index = -1 Then
            Exit Sub

        End If

        If e.Button = MouseButtons.Right Then
            Dim txt As String = List2_0.Items(index).ToString
            Dim mc, mbez As String
            mc = Trim(Mid(txt, 1, 2))
            ' The description runs from character 4 and is cut at the first "|"; for "12 Steel |
            ' extra", mc is "12" and mbez is "Steel".
            mbez = Trim(Mid(txt, 4))
            Dim pos As Integer
            pos = InStr(mbez, "|")
            If pos > 0 Then mbez = Trim(Mid(mbez, 1, pos - 1))
            If Trim(mc) <> "" Then
                If iAnsi = -1 Then
                    Text1_0.Text = mc
                    Text1_1.Text = mbez
                    Text1_2.Text = sdin_wcode_ANSI(Val(mc), 0)
                    Text1_3.Text = sdin_wcode_ANSI(Val(mc), 1)
                    Text1_4.Text = sdin_wcode_ANSI(Val(mc), 2)
                    Text1_5.Text = sdin_wcode_ANSI(Val(mc), 3)
                    Text1_6.Text = sdin_wcode_ANSI(Val(mc), 4)
                    Text1_7.Text = sdin_wcode_ANSI(Val(mc), 5)
                Else
                    Text1_0.Text = mc
                    Text1_1.Text = mbez
                    Text1_2.Text = sdin_wcode(Val(mc), 0)
                    Text1_3.Text = sdin_wcode(Val(mc), 1)
                    Text1_4.Text = sdin_wcode(Val(mc), 2)
                    Text1_5.Text = sdin_wcode(Val(mc), 3)
                    Text1_6.Text = sdin_wcode(Val(mc), 4)
                    Text1_7.Text = sdin_wcode(Val(mc), 5)
                End If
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
            ' Applies the same column 4 blanking as the label path, so the manual boxes match what
            ' the list selection would show.
            If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then
                Text1_6.Text = ""
            End If
            ErgebnisClear(" ", "")
        End If

    End Sub
    ''' <summary>
    ''' Shared by three lists. The upper-cased Name of the sender decides which one fired. This uses
    ''' late binding on an Object, so it relies on Option Strict being off. Each list gives only its
    ''' first character to its label.
    ''' </summary>
    Private Sub List1_0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List1_0.SelectedIndexChanged, List1_1.SelectedIndexChanged, List1_2.SelectedIndexChanged
        Utility_ErrPos = "01:List1_0.SelectedIndexChanged"
        If NichtAusfuehren = True Then Exit Sub
        Dim txt As String
        Dim myname As String
        myname = sender.name
        myname = myname.ToUpper

        If myname = "LIST1_0" Then
            txt = List1_0.SelectedItem.ToString
            Dim pos As String
            pos = Trim(Mid(txt, 1, 1))
            LabelSeat.Text = pos
        End If
        If myname = "LIST1_1" Then
            txt = List1_1.SelectedItem.ToString
            Dim cap As String
            cap = Trim(Mid(txt, 1, 1))
            LabelCap.Text = cap
        End If

        If myname = "LIST1_2" Then
            txt = List1_2.SelectedItem.ToString
            Dim fe As String
            fe = Trim(Mid(txt, 1, 1))
            LabelFlangeE.Text = fe
            ' Only the end flange list runs Auslesen and the EFLANSCH check. The item text goes in
            ' as both arguments, and an iAnsi other than -1 or 0 runs neither check variant.
            Auslesen(" ")

            txt = List1_2.SelectedItem.ToString
            If iAnsi = -1 Then
                P0100_SDBerechnen.SDINAusschlussKontrolle1_ANSI("EFLANSCH", txt, txt)
            End If
            If iAnsi = 0 Then
                P0100_SDBerechnen.SDINAusschlussKontrolle1("EFLANSCH", txt, txt)
            End If
        End If
        ' Passes the upper-cased list name, unlike the single-space argument the other handlers
        ' use.
        ErgebnisClear(myname, "")

    End Sub

    Private Sub ButtonInfo_Click(sender As Object, e As EventArgs) Handles ButtonInfo.Click
        PanelInfo.Visible = False

    End Sub

    Private Sub ButtonInfoAN_Click(sender As Object, e As EventArgs) Handles ButtonInfoAN.Click, ButtonInfoAN1.Click
        PanelInfo.Visible = True
        ' Moves focus into the rich text box once the info panel is shown.
        RTB1.Select()
    End Sub


    ''' <summary>
    ''' A right click puts the item into an empty Text2 box. Any other button re-runs the accessory
    ''' checks and updates LabelDS.
    ''' </summary>
    Private Sub List2_1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles List2_1.MouseUp
        Dim txt As String = ""
        Dim myControl As ListBox = CType(sender, ListBox)
        Dim loc As New Point(e.X, e.Y)
        Dim index As Integer = myControl.IndexFromPoint(loc)
        Dim MyTextbox As TextBox = Nothing
        Dim i As Integer
        Dim ZusatzTest As String = ""
        Utility_ErrPos = "01:List2_1.MouseUp"
        If NichtAusfuehren = True Then Exit Sub
        If index = -1 Then
            Exit Sub

        End If

        If e.Button = MouseButtons.Right Then
            txt = List2_1.Items(index).ToString
            ' Limits the text to 80 characters and drops trailing spaces before storing it.
            txt = RTrim(Mid(txt, 1, 80))
            ' Scans from Text2_7 down and stops at the first blank box, so the highest-numbered
            ' empty box is filled. If Text2_7 and Text2_6 hold text, Text2_5 gets it. If all eight
            ' are filled, nothing is written, but ErgebnisClear still runs.
            For i = 7 To 0 Step -1
                If i = 0 Then MyTextbox = Text2_0
                If i = 1 Then MyTextbox = Text2_1
                If i = 2 Then MyTextbox = Text2_2
                If i = 3 Then MyTextbox = Text2_3
                If i = 4 Then MyTextbox = Text2_4
                If i = 5 Then MyTextbox = Text2_5
                If i = 6 Then MyTextbox = Text2_6
                If i = 7 Then MyTextbox = Text2_7

                If Trim(MyTextbox.Text) = "" Then
                    MyTextbox.Text = txt
                    Exit For
                End If
            Next
            ErgebnisClear("LIST2_1", "")
        Else

            txt = List2_1.Items(index).ToString
            ' The flag is raised around each call so control changes made inside
            ' AuswahlKontrolle_Zubehoere and zube_ventilbez do not re-enter these handlers; it is
            ' lowered again afterwards.
            NichtAusfuehren = True
            AuswahlKontrolle_Zubehoere(List2_1, txt)
            NichtAusfuehren = False
            Utility_ErrPos = "02:List2_1.MouseUp"


            NichtAusfuehren = True
            zube_ventilbez()
            NichtAusfuehren = False

            Auslesen(" ")

            ' Repeats the EFLANSCH check with the current end flange item after the accessory
            ' changes.
            txt = List1_2.SelectedItem.ToString
            If iAnsi = -1 Then
                P0100_SDBerechnen.SDINAusschlussKontrolle1_ANSI("EFLANSCH", txt, txt)
            End If
            If iAnsi = 0 Then
                P0100_SDBerechnen.SDINAusschlussKontrolle1("EFLANSCH", txt, txt)
            End If

            ' ZusatzTest is filled by the call; a "+" anywhere in it makes LabelDS show "..."
            ' instead of a class value.
            Call Kontrolle_SDIN_ZubehoerAufSchweissende(ZusatzTest)
            If InStr(ZusatzTest, "+") > 0 Then
                LabelDS.Text = "..."

            Else
                If iAnsi = -1 Then
                    LabelDS.Text = bau.form1_VentilDS
                Else
                    ' Left-pads the class to three characters, so "3" becomes "003", "15" becomes
                    ' "015" and "300" stays. A trimmed length of 0 or more than 3 leaves LabelDS
                    ' unchanged.
                    If Len(Trim(bau.form1_VentilClass_E)) = 1 Then

                        LabelDS.Text = "00" & bau.form1_VentilClass_E
                    ElseIf Len(Trim(bau.form1_VentilClass_E)) = 2 Then
                        LabelDS.Text = "0" & bau.form1_VentilClass_E
                    ElseIf Len(Trim(bau.form1_VentilClass_E)) = 3 Then
                        LabelDS.Text = bau.form1_VentilClass_E

                    End If
                End If

            End If

            ErgebnisClear("LIST2_1", "")

        End If
    End Sub

    ''' <summary>
    ''' Check1 only sets or clears the "X" mark. Checking Check2 switches to a manually typed code:
    ''' it forces Check1 on, which re-enters this handler for CHECK1, and locks List2_0 on its first
    ''' item. Unchecking it restores the list-driven code.
    ''' </summary>
    Private Sub Check2_CheckedChanged(sender As Object, e As EventArgs) Handles Check1.CheckedChanged, Check2.CheckedChanged
        Dim mc, mc1, mcm As String
        Utility_ErrPos = "01:Check2_CheckedChanged"
        If NichtAusfuehren = True Then Exit Sub
        Dim myname As String
        myname = sender.name
        myname = myname.ToUpper
        If myname = "CHECK1" Then
            If Check1.Checked = True Then
                LabelMatcodeMark.Text = "X"
            Else
                LabelMatcodeMark.Text = ""
            End If
        End If

        If myname = "CHECK2" Then
            If Check2.Checked = True Then
                Check1.Checked = True
                LabelMatcodeMark.Text = "X"

                ' Needs at least one item in List2_0. If the index changes,
                ' List2_0_SelectedIndexChanged runs at once and sets LabelMatCode, so the label
                ' lines below must follow this line to override it.
                List2_0.SelectedIndex = 0
                List2_0.Enabled = False

                ' The manual code in Text1_0 is shown in LabelMatCodeM, and only one of the two
                ' code labels is visible at a time.
                mcm = Trim(Text1_0.Text)
                LabelMatCode.Text = ""
                LabelMatCodeM.Text = mcm
                LabelMatCode.Visible = False
                LabelMatCodeM.Visible = True
                List2_0.DrawMode = DrawMode.Normal
            End If
            If Check2.Checked = False Then
                Check1.Checked = False
                LabelMatcodeMark.Text = ""
                List2_0.Enabled = True

                ' Re-reads the code from the item still selected in the list, in the same
                ' two-character form used by the list handler.
                mc1 = List2_0.SelectedItem.ToString

                mc = Trim(Mid(mc1, 1, 2))
                LabelMatCode.Text = mc
                LabelMatCode.Visible = True
                LabelMatCodeM.Visible = False
                List2_0.DrawMode = DrawMode.OwnerDrawFixed


            End If
        End If

        Auslesen(" ")

        LabelInfo2.Text = bau.SP_VentilBezEndauslegung
        ErgebnisClear(" ", "")

    End Sub


    ''' <summary>
    ''' Maps a text box name, upper-cased so case does not matter, to slot 0 to 7 of
    ''' erlaubt1/erlaubt2 for "ERLAUBT" or efelder1/efelder2 for "EFELDER". ZusatzNachkommanStelle
    ''' is always reset to 0. For an unknown action or name, v1 keeps whatever the caller passed in.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(aktion As String, TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper

        ZusatzNachkommanStelle = 0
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

    ''' <summary>
    ''' Delete does not raise KeyPress, so this handler clears results when Delete edits a Text1 box
    ''' while the manual code mode (Check2) is on.
    ''' </summary>
    Private Sub Text1_0_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text2_7.KeyDown, Text2_6.KeyDown, Text2_5.KeyDown, Text2_4.KeyDown, Text2_3.KeyDown, Text2_2.KeyDown, Text2_1.KeyDown, Text2_0.KeyDown, Text1_7.KeyDown, Text1_6.KeyDown, Text1_5.KeyDown, Text1_4.KeyDown, Text1_3.KeyDown, Text1_2.KeyDown, Text1_1.KeyDown, Text1_0.KeyDown
        Dim myname As String = ""
        myname = sender.name
        myname = myname.ToUpper
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            If Mid(myname, 1, 5) = "TEXT1" Then
                If Check2.Checked = True Then
                    ErgebnisClear(" ", "")
                End If
            End If
        End If
    End Sub

    Private Sub Text1_0_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_7.KeyPress, Text2_0.KeyPress, Text2_1.KeyPress, Text2_2.KeyPress, Text2_3.KeyPress, Text2_4.KeyPress, Text2_5.KeyPress, Text2_6.KeyPress, Text2_7.KeyPress
        Dim i As Integer
        Dim Nachkommastellen As Integer
        Dim myname As String = ""
        Dim ZeichenPruefen As String = ""
        Dim FeldErlaubteZeichen As String = ""
        Dim c As String = ""
        If NichtAusfuehren = True Then Exit Sub
        ' Return is swallowed and turned into Tab, which moves focus to the next control and so
        ' triggers Validating on this box.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        DatenZurTextboxErmitteln("EFELDER", sender.name, FeldErlaubteZeichen, Nachkommastellen)
        Dim ErsteStelle As String = Mid(FeldErlaubteZeichen, 1, 1)
        ' An "N" as the first character of the field format marks a numeric box. Either decimal
        ' sign typed is swapped for Utility_sdecimal, so with "," as separator a typed "." becomes
        ' ",".
        If ErsteStelle = "N" Then
            c = CStr(e.KeyChar)
            If c = "." And Utility_sdecimal = "," Then
                e.KeyChar = Utility_sdecimal
            ElseIf c = "," And Utility_sdecimal = "." Then
                e.KeyChar = Utility_sdecimal
            End If
        End If

        myname = sender.name
        myname = myname.ToUpper
        ' The check runs on the character after any decimal swap. An empty allowed string accepts
        ' every key; otherwise any character not in the string, including control keys such as
        ' Backspace, is rejected with a beep.
        DatenZurTextboxErmitteln("ERLAUBT", myname, FeldErlaubteZeichen, Nachkommastellen)
        If FeldErlaubteZeichen <> "" Then
            ZeichenPruefen = CStr(e.KeyChar)
            i = FeldErlaubteZeichen.IndexOf(ZeichenPruefen)
            If i = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If
        If Mid(myname, 1, 5) = "TEXT1" Then
            If Check2.Checked = True Then
                ErgebnisClear(" ", "")
            End If
        End If
    End Sub

    Private Sub Text1_0_Enter(sender As Object, e As EventArgs) Handles Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_6.Enter, Text1_7.Enter, Text2_0.Enter, Text2_1.Enter, Text2_2.Enter, Text2_3.Enter, Text2_4.Enter, Text2_5.Enter, Text2_6.Enter, Text2_7.Enter
        ' Selects all text on entry, so typing replaces the whole value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    ''' <summary>
    ''' Checks the finished value with EingabeKontrolle against the box's EFELDER format. Meldung 1
    ''' clears the text and Meldung 2 keeps it; in both cases e.Cancel keeps focus in the box and a
    ''' message is shown. Otherwise the text becomes the right-trimmed aw.
    ''' </summary>
    Private Sub Text1_0_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_7.Validating, Text2_0.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating, Text2_4.Validating, Text2_5.Validating, Text2_6.Validating, Text2_7.Validating
        Dim Fehlertext As String = ""
        Dim myname As String = ""
        Dim Meldung As Integer
        Dim aw As String = ""
        Dim ZeichenPruefen As String = ""
        Dim FeldErlaubteZeichenN As String = ""
        Dim ZusatzNachkommanStelle As Integer
        myname = sender.name
        myname = myname.ToUpper

        Call DatenZurTextboxErmitteln("EFELDER", myname, FeldErlaubteZeichenN, ZusatzNachkommanStelle)
        ZeichenPruefen = sender.Text

        Call EingabeKontrolle(Meldung, Fehlertext, FeldErlaubteZeichenN, ZeichenPruefen, aw, ZusatzNachkommanStelle, -1)


        If Meldung = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Fehlertext
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If
        If Meldung = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Fehlertext
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If
        sender.Text = RTrim(aw)

        ' Text1_0 holds the manual code, so in Check2 mode it is mirrored to LabelMatCodeM; no
        ' further checks apply to it.
        If myname = "TEXT1_0" Then
            If Check2.Checked = True Then
                LabelMatCodeM.Text = Trim(Text1_0.Text)
                LabelMatCode.Text = ""
            Else
                LabelMatCodeM.Text = ""
            End If

            Exit Sub
        End If

        If Mid(myname, 1, 5) = "TEXT2" Then
            ' -1 is passed when the C2 check box on the same row as the edited Text2 box is
            ' ticked, and 0 otherwise.
            Dim ZubehoerAnkreuzen As Integer = 0
            If myname = "TEXT2_0" And C2_0.Checked = True Then ZubehoerAnkreuzen = -1
            If myname = "TEXT2_1" And C2_1.Checked = True Then ZubehoerAnkreuzen = -1
            If myname = "TEXT2_2" And C2_2.Checked = True Then ZubehoerAnkreuzen = -1
            If myname = "TEXT2_3" And C2_3.Checked = True Then ZubehoerAnkreuzen = -1
            If myname = "TEXT2_4" And C2_4.Checked = True Then ZubehoerAnkreuzen = -1
            If myname = "TEXT2_5" And C2_5.Checked = True Then ZubehoerAnkreuzen = -1
            If myname = "TEXT2_6" And C2_6.Checked = True Then ZubehoerAnkreuzen = -1
            If myname = "TEXT2_7" And C2_7.Checked = True Then ZubehoerAnkreuzen = -1
            Dim inhalt As String
            inhalt = sender.Text
            Call zube_syntax(inhalt)
            sender.text = inhalt

            ' The box text is normalised by zube_syntax before evaluation. A result of 0 cancels
            ' validation, so focus stays in the box.
            Dim iret As Integer = AuswertenManuellesZubehoer(inhalt, ZubehoerAnkreuzen, "")
            If iret = 0 Then

                e.Cancel = True
                Exit Sub
            End If


        End If

    End Sub
    ''' <summary>
    ''' Normalises accessory text in place. A blank value is returned untouched. A "." at position 3
    ''' gets one leading space, and then, if the text is longer than 6 characters, a space is
    ''' inserted after character 5. "12.3456" becomes " 12.3456" and then " 12.3 456".
    ''' </summary>
    Private Sub zube_syntax(ByRef SWert As String)


        Dim pos As Integer
        Dim InhTemp As String
        Utility_ErrPos = "01:zube_syntax"
        If Trim(SWert) = "" Then Exit Sub
        InhTemp = Trim(SWert)
        pos = InStr(InhTemp, ".")
        If pos = 3 Then InhTemp = " " & InhTemp
        If Len(InhTemp) > 6 Then
            If Mid(InhTemp, 6, 1) <> " " Then InhTemp = Mid(InhTemp, 1, 5) & " " & Mid(InhTemp, 6)
        End If
        SWert = InhTemp

    End Sub

End Class
