' Holds the input handlers of the special-valve form, where edit boxes and combo boxes are kept in
' step with each other. Each handler returns at once while NichtAusfuehren is set. Code letters
' typed into Text1_8, Text1_9 and Text1_10 select the matching entry in Combo7, Combo6 and Combo4,
' and choosing an entry writes its first character back. Combo2 and Combo3 run Auslesen and then
' fill the total fields through Aufbereiten_PN. The change and selection handlers end by calling
' ErgebnisClear to flag the form as modified, and Enter in a combo box moves focus like Tab.
Partial Public Class SDINSpezialVentil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets Global_FormModify on every call. The handlers in this class pass "", so here it only
    ''' raises that flag, and the blanking branch runs only when the caller passes "TOOLBARBUTTON2"
    ''' in any letter case.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        Utility_ErrPos = "01:ErgebnisClear"
        Dim i As Integer, sPosS As Integer

        ' Upper-casing makes the comparison below ignore case. A Nothing argument would fail here,
        ' so callers rely on the "" default.
        Woher = Woher.ToUpper
        aktion = aktion.ToUpper

        '2012-08-28----------------------------
        Utility_ErrPos = "02:ErgebnisClear"

        Global_FormModify = True
        Utility_ErrPos = "03:ErgebnisClear"

        If Woher = "TOOLBARBUTTON2" Then
            BauBlank("SPEZIALVENTIL")
        End If

    End Sub

    ''' <summary>
    ''' Builds two texts, one from bau.Geometrie_iclass_e and one from bau.Geometrie_iclass_a. Each
    ''' is a DRUCKDIALOG label chosen by iAnsi (entry 127 for 0, entry 140 for -1), a space, and the
    ''' value rounded to a whole number. For any other iAnsi the label stays "" and the text starts
    ''' with a space.
    ''' </summary>
    Private Sub Aufbereiten_PN(ByRef RueckgabeE As String, ByRef RueckgabeA As String)
        Dim DruckMass As Single
        Dim txt As String = ""
        Dim xx As String = ""

        If iAnsi = 0 Then xx = DRUCKDIALOG(127)
        If iAnsi = -1 Then xx = DRUCKDIALOG(140)
        DruckMass = bau.Geometrie_iclass_e
        ' The "#####" format rounds and drops leading zeros. 16.4 gives "16", so the result is the
        ' label plus " 16". A value of 0 gives "", which leaves only the label and a trailing
        ' space.
        txt = Format(DruckMass, "#####")
        txt = xx & " " & Trim(txt)
        RueckgabeE = txt
        DruckMass = bau.Geometrie_iclass_a

        txt = Format(DruckMass, "#####")
        txt = xx & " " & Trim(txt)
        RueckgabeA = txt

    End Sub

    ''' <summary>
    ''' Check1 switches GroupBox1 and ToolBarButton2 on or off together, then marks the form
    ''' modified.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged

        Utility_ErrPos = "01:Check1_CheckedChanged"

        If NichtAusfuehren Then Exit Sub
        If Check1.Checked = True Then
            GroupBox1.Enabled = True
            ToolBarButton2.Enabled = True
        Else
            GroupBox1.Enabled = False
            ToolBarButton2.Enabled = False
        End If

        ErgebnisClear("")

    End Sub


    ''' <summary>
    ''' Shared by all listed edit boxes. A field that is blank or only spaces is set to "-" when it
    ''' loses focus, so no field is left empty. The edit is never cancelled.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_0.Validating, Text1_1.Validating, Text1_7.Validating, Text1_8.Validating, Text1_9.Validating, Text1_10.Validating, Text1_11.Validating,
    Text2_0.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating, Text2_4.Validating, Text2_5.Validating, Text2_6.Validating, Text2_7.Validating, Text2_8.Validating, Text2_9.Validating,
    Text3_0.Validating, Text3_1.Validating, Text3_2.Validating, Text3_3.Validating, Text3_4.Validating, Text3_5.Validating, Text3_6.Validating, Text3_7.Validating, Text4_0.Validating, Text4_1.Validating, Text4_2.Validating, Text4_3.Validating
        'ueberarbeitet 2012-08-28
        'ueberarbeitet 2016-12-02
        Dim xx As String
        Utility_ErrPos = "01:Text1_0_Validating"

        If NichtAusfuehren Then Exit Sub

        xx = sender.name
        xx = xx.ToUpper

        If Trim(sender.text) = "" Then
            sender.text = "-"
        End If

    End Sub

    ''' <summary>
    ''' Text1_4 is mirrored into Text4_0, and the three code boxes drive their combos. Every change
    ''' marks the form modified.
    ''' </summary>
    Private Sub Text1_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1_2.TextChanged, Text1_3.TextChanged, Text1_4.TextChanged, Text1_0.TextChanged, Text1_1.TextChanged, Text1_7.TextChanged, Text1_8.TextChanged, Text1_9.TextChanged, Text1_10.TextChanged, Text1_11.TextChanged,
    Text2_0.TextChanged, Text2_1.TextChanged, Text2_2.TextChanged, Text2_3.TextChanged, Text2_4.TextChanged, Text2_5.TextChanged, Text2_6.TextChanged, Text2_7.TextChanged, Text2_8.TextChanged, Text2_9.TextChanged,
    Text3_0.TextChanged, Text3_1.TextChanged, Text3_2.TextChanged, Text3_3.TextChanged, Text3_4.TextChanged, Text3_5.TextChanged, Text3_6.TextChanged, Text3_7.TextChanged, Text4_0.TextChanged, Text4_1.TextChanged, Text4_2.TextChanged, Text4_3.TextChanged
        'ueberarbeitet 2012-08-28
        'ueberarbeitet 2016-12-02

        Dim xx As String
        Dim n As Integer

        Utility_ErrPos = "01:Text1_0_TextChanged"

        If NichtAusfuehren Then Exit Sub

        xx = sender.name
        xx = xx.ToUpper

        If xx = "TEXT1_4" Then
            Text4_0.Text = Text1_4.Text
        End If

        If xx = "TEXT1_10" Then
            If Trim(Text1_10.Text) <> "" Then
                ' FindString returns the first item that begins with the typed text, ignoring
                ' case, or -1 if none does; on -1 the selection stays as it was. Example: typing
                ' "A" selects an item "A ...". That fires Combo4_SelectedIndexChanged, which
                ' writes "A" back into the box.
                n = Combo4.FindString(Text1_10.Text)
                If n >= 0 Then Combo4.SelectedIndex = n
            End If
        End If

        If xx = "TEXT1_9" Then
            If Trim(Text1_9.Text) <> "" Then
                n = Combo6.FindString(Text1_9.Text)
                If n >= 0 Then Combo6.SelectedIndex = n
            End If
        End If

        If xx = "TEXT1_8" Then
            If Trim(Text1_8.Text) <> "" Then
                n = Combo7.FindString(Text1_8.Text)
                If n >= 0 Then Combo7.SelectedIndex = n
            End If
        End If

        ErgebnisClear("")

    End Sub

    ''' <summary>
    ''' Auslesen runs before the branch, so it runs for both combos.
    ''' </summary>
    Private Sub Combo2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.TextChanged, Combo2.TextChanged
        Dim xx As String = ""
        Dim str1 As String = ""
        Dim str2 As String = ""

        Utility_ErrPos = "01:Combo2_TextChanged"

        If NichtAusfuehren Then Exit Sub

        Call Auslesen("")

        xx = sender.name
        xx = xx.ToUpper

        ' Combo2 fills the inlet side: Text3_1, Text3_2 from the first PN text, and Combo4. Combo3
        ' fills the outlet side from the second outputs into Text3_5, Text3_6 and Combo5.
        If xx = "COMBO2" Then
            Text3_1.Text = Combo2.Text
            Call Aufbereiten_PN(str1, str2)

            Text3_2.Text = str1 'Total Feld

            ' str1 and str2 are passed on after the PN text has already been stored, and Combo4
            ' receives whatever str1 holds when this call returns.
            Call Aufbereiten_SDIN_WahlFlansch(iAnsi, str1, str2)
            Combo4.Text = str1
        End If
        If xx = "COMBO3" Then
            Text3_5.Text = Combo3.Text
            Call Aufbereiten_PN(str1, str2)
            Text3_6.Text = str2 'Total Feld
            Call Aufbereiten_SDIN_WahlFlansch(iAnsi, str1, str2)
            Combo5.Text = str2
        End If

        ErgebnisClear("")

    End Sub
    Private Sub Combo4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo4.TextChanged, Combo5.TextChanged, Combo6.TextChanged, Combo7.TextChanged

        Utility_ErrPos = "01:Combo4_TextChanged"

        If NichtAusfuehren Then Exit Sub

        Dim xx As String
        xx = sender.name
        xx = xx.ToUpper

        ErgebnisClear("")

    End Sub

    ''' <summary>
    ''' Writes the first character of the chosen item into the linked box: Combo4 to Text1_10,
    ''' Combo6 to Text1_9, Combo7 to Text1_8. Combo5 has no linked box. Example: the item "B
    ''' Flansch" becomes "B".
    ''' </summary>
    Private Sub Combo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo4.SelectedIndexChanged, Combo5.SelectedIndexChanged, Combo6.SelectedIndexChanged, Combo7.SelectedIndexChanged
        Dim xx As String
        Dim str1 As String

        Utility_ErrPos = "01:Combo4_SelectedIndexChanged"

        If NichtAusfuehren Then Exit Sub

        xx = sender.name
        xx = xx.ToUpper

        If xx = "COMBO4" Then
            str1 = (Combo4.SelectedItem).ToString
            str1 = Mid(str1, 1, 1)
            Text1_10.Text = str1
        End If

        If xx = "COMBO6" Then
            str1 = (Combo6.SelectedItem).ToString
            str1 = Mid(str1, 1, 1)
            Text1_9.Text = str1
        End If

        If xx = "COMBO7" Then
            str1 = (Combo7.SelectedItem).ToString
            str1 = Mid(str1, 1, 1)
            Text1_8.Text = str1
        End If

        ErgebnisClear("")

    End Sub

    ''' <summary>
    ''' Applies the same rule to the combo boxes: a blank entry becomes "-" when focus leaves.
    ''' </summary>
    Private Sub Combo4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Combo4.Validating, Combo5.Validating, Combo6.Validating, Combo7.Validating

        'ueberarbeitet 2012-08-28
        'ueberarbeitet 2016-12-02

        Dim xx As String

        Utility_ErrPos = "01:Combo4_Validating"

        If NichtAusfuehren Then Exit Sub

        xx = sender.name
        xx = xx.ToUpper

        If Trim(sender.text) = "" Then
            sender.text = "-"
        End If


    End Sub

    ''' <summary>
    ''' Enter (Chr 13) is marked handled and replaced by a Tab keystroke, so focus moves to the next
    ''' control. SendWait waits until that keystroke has been processed.
    ''' </summary>
    Private Sub Combo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Combo4.KeyPress, Combo5.KeyPress, Combo6.KeyPress, Combo7.KeyPress, Combo2.KeyPress, Combo3.KeyPress, Check1.KeyPress
        'ueberarbeitet 2012-08-28

        If e.KeyChar = Chr(13) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
        Else
            'wird offensichtlich nur bei return in den keypress gewandert
            'und das, ohne dass tab gedrueckt werden kann
        End If
    End Sub

End Class
