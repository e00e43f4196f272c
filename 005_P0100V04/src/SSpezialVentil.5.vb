' Shared event handlers for the form's text boxes and combo boxes keep paired controls in step,
' put a dash into fields left blank, turn Enter into Tab, and clear the results after each edit.
' Nearly every handler first records its name in Utility_ErrPos and returns at once while
' NichtAusfuehren is True, so code that fills the controls can set that flag to stop the handlers
' from reacting. Text1_10, Text1_9 and Text1_8 are paired with Combo4, Combo6 and Combo7. Typing
' in a box selects a matching combo item, and picking an item writes its first character back into
' the box. Option Strict Off lets the handlers read sender.name and sender.text late-bound.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Partial Public Class SSpezialVentil
    Inherits System.Windows.Forms.Form

    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Text1_4.Validating, Text1_3.Validating, Text1_2.Validating, Text1_1.Validating, Text1_0.Validating, Text2_9.Validating, Text2_8.Validating, Text2_7.Validating, Text2_6.Validating, Text2_5.Validating, Text2_4.Validating, Text2_3.Validating, Text2_2.Validating, Text2_1.Validating, Text2_0.Validating, Text3_7.Validating, Text3_6.Validating, Text3_5.Validating, Text3_4.Validating, Text3_3.Validating, Text3_2.Validating, Text3_1.Validating, Text3_0.Validating, Text4_0.Validating, Text4_1.Validating, Text4_2.Validating, Text4_3.Validating, Text1_7.Validating, Text1_10.Validating, Text1_9.Validating, Text1_8.Validating

        Utility_ErrPos = "01:Text1_0_Validating"
        If NichtAusfuehren = True Then Exit Sub

        Dim index As String = sender.name
        index = index.ToUpper

        ' Blank or whitespace-only text becomes "-" when the field is left. e.Cancel is never set,
        ' so validation never keeps focus in the field.
        If Trim(sender.text) = "" Then sender.text = "-"
    End Sub
    Private Sub Text1_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1_4.TextChanged, Text1_3.TextChanged, Text1_2.TextChanged, Text1_1.TextChanged, Text1_0.TextChanged, Text2_9.TextChanged, Text2_8.TextChanged, Text2_7.TextChanged, Text2_6.TextChanged, Text2_5.TextChanged, Text2_4.TextChanged, Text2_3.TextChanged, Text2_2.TextChanged, Text2_1.TextChanged, Text2_0.TextChanged, Text3_7.TextChanged, Text3_6.TextChanged, Text3_5.TextChanged, Text3_4.TextChanged, Text3_3.TextChanged, Text3_2.TextChanged, Text3_1.TextChanged, Text3_0.TextChanged, Text4_0.TextChanged, Text4_1.TextChanged, Text4_2.TextChanged, Text4_3.TextChanged, Text1_7.TextChanged, Text1_10.TextChanged, Text1_9.TextChanged, Text1_8.TextChanged
        Dim index As String

        Utility_ErrPos = "01:Text1_0_TextChanged"
        If NichtAusfuehren = True Then Exit Sub

        index = sender.name
        index = index.ToUpper

        ' Text1_4 is mirrored into Text4_0. That assignment raises TextChanged for Text4_0, which
        ' runs this handler again and reaches ErgebnisClear.
        If index = "TEXT1_4" Then
            Text4_0.Text = Text1_4.Text
        ElseIf index = "TEXT1_10" Then
            Dim i As Integer
            If Trim(Text1_10.Text) <> "" Then
                ' FindString returns the first item whose text starts with the typed text,
                ' ignoring case, or -1 if none does. In that case the selection is left unchanged.
                ' Setting SelectedIndex raises Combo4_SelectedIndexChanged, which writes the
                ' item's first character back here.
                i = Combo4.FindString(Text1_10.Text)
                If i >= 0 Then Combo4.SelectedIndex = i
            End If
        ElseIf index = "TEXT1_9" Then
            Dim i As Integer
            If Trim(Text1_9.Text) <> "" Then
                i = Combo6.FindString(Text1_9.Text)
                If i >= 0 Then Combo6.SelectedIndex = i
            End If
        ElseIf index = "TEXT1_8" Then
            Dim i As Integer
            If Trim(Text1_8.Text) <> "" Then
                i = Combo7.FindString(Text1_8.Text)
                If i >= 0 Then Combo7.SelectedIndex = i
            End If
        End If

        ' Any edit in any of these boxes clears the results, whether or not the box is paired with
        ' a combo.
        ErgebnisClear("", "")
    End Sub
    Private Sub Combo4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo5.TextChanged, Combo4.TextChanged, Combo7.TextChanged, Combo6.TextChanged
        Dim index As String

        Utility_ErrPos = "01:Combo4_TextChanged"
        If NichtAusfuehren = True Then Exit Sub

        index = sender.name
        index = index.ToUpper

        ' Combo5 has no paired text box, so for it this clearing is the only effect of a text
        ' change.
        ErgebnisClear("", "")
    End Sub
    Private Sub Combo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged, Combo4.SelectedIndexChanged, Combo7.SelectedIndexChanged, Combo6.SelectedIndexChanged
        Dim index As String
        Dim Text As String

        Utility_ErrPos = "01:Combo4_SelectedIndexChanged"
        If NichtAusfuehren = True Then Exit Sub

        index = sender.name
        index = index.ToUpper

        If index = "COMBO4" Then
            Text = Combo4.SelectedItem.ToString
            ' Only the first character of the chosen item is kept. For example, an item "X abc"
            ' puts "X" into Text1_10. The round trip through Text1_0_TextChanged then selects the
            ' first item starting with "X".
            Text = Mid(Text, 1, 1)
            Text1_10.Text = Text
        ElseIf index = "COMBO6" Then
            Text = Combo6.SelectedItem.ToString
            Text = Mid(Text, 1, 1)
            Text1_9.Text = Text
        ElseIf index = "COMBO7" Then
            Text = Combo7.SelectedItem.ToString
            Text = Mid(Text, 1, 1)
            Text1_8.Text = Text
        End If

        ErgebnisClear("", "")
    End Sub
    Private Sub Combo4_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Combo5.Validating, Combo4.Validating, Combo7.Validating, Combo6.Validating

        Utility_ErrPos = "01:Combo4_Validating"
        If NichtAusfuehren = True Then Exit Sub

        Dim index As String = sender.name
        index = index.ToUpper

        ' Combo boxes get the same rule as the text boxes: an empty entry becomes "-" on leaving.
        If Trim(sender.text) = "" Then sender.text = "-"
    End Sub
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_4.KeyPress, Text1_3.KeyPress, Text1_2.KeyPress, Text1_1.KeyPress, Text1_0.KeyPress, Text2_9.KeyPress, Text2_8.KeyPress, Text2_7.KeyPress, Text2_6.KeyPress, Text2_5.KeyPress, Text2_4.KeyPress, Text2_3.KeyPress, Text2_2.KeyPress, Text2_1.KeyPress, Text2_0.KeyPress, Text3_7.KeyPress, Text3_6.KeyPress, Text3_5.KeyPress, Text3_4.KeyPress, Text3_3.KeyPress, Text3_2.KeyPress, Text3_1.KeyPress, Text3_0.KeyPress, Text4_0.KeyPress, Text4_1.KeyPress, Text4_2.KeyPress, Text4_3.KeyPress, Text1_7.KeyPress, Text1_10.KeyPress, Text1_9.KeyPress, Text1_8.KeyPress

        Utility_ErrPos = "01:Text1_0_KeyPress"
        If NichtAusfuehren = True Then Exit Sub
        ' Chr(13) is the Enter key. Marking it handled stops the default handling of Enter. The
        ' simulated Tab moves focus to the next control in tab order, which also raises Validating
        ' on the control being left.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            '         send a tab to move focus
            SendKeys.SendWait("{TAB}")
        End If
        Return
    End Sub
    Private Sub Combo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Check1.KeyPress, Combo5.KeyPress, Combo4.KeyPress, Combo7.KeyPress, Combo6.KeyPress
        ' Unlike the other handlers, this one has no NichtAusfuehren check. Enter still moves
        ' focus while that flag is set, and Check1 is included here as well.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            '         send a tab to move focus
            SendKeys.SendWait("{TAB}")
        End If
        Return
    End Sub

End Class
