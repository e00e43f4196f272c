Option Strict Off
Option Explicit On

Imports System.ComponentModel

Partial Public Class SMSpezialVentil
    Inherits System.Windows.Forms.Form

    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged

        Utility_ErrPos = "01:Check1_CheckedChanged"
        ' While NichtAusfuehren is True, none of the handlers in this form acts, so values set in
        ' code trigger no toggling and no ErgebnisClear.
        If NichtAusfuehren = True Then Exit Sub

        ' The checkbox enables the input group and toolbar button 2 together.
        GroupBox1.Enabled = Check1.Checked
        ToolBarButton2.Enabled = Check1.Checked

        ErgebnisClear("", "")
    End Sub
    ''' <summary>
    ''' One handler serves all these fields; Text1_7 is not among them. A blank field is set to "-",
    ''' and Cancel is never set, so focus always moves on.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_8.Validating, Text1_9.Validating, Text1_10.Validating, Text2_0.Validating, Text2_1.Validating, Text2_2.Validating, Text2_3.Validating, Text2_4.Validating, Text2_5.Validating, Text2_6.Validating, Text2_7.Validating, Text2_8.Validating, Text2_9.Validating, Text3_0.Validating, Text3_1.Validating, Text3_2.Validating, Text3_3.Validating, Text3_4.Validating, Text3_5.Validating, Text3_6.Validating, Text3_7.Validating, Text4_0.Validating, Text4_1.Validating, Text4_2.Validating, Text4_3.Validating

        Utility_ErrPos = "01:Text1_0_Validating"
        If NichtAusfuehren = True Then Exit Sub

        If Trim(sender.text) = "" Then sender.text = "-"
    End Sub
    ''' <summary>
    ''' The handler dispatches on the upper-cased control name of sender. Each code field is paired
    ''' with a combo: Text1_10 with Combo4, Text1_9 with Combo6, Text1_8 with Combo7.
    ''' </summary>
    Private Sub Text1_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1_0.TextChanged, Text1_1.TextChanged, Text1_2.TextChanged, Text1_3.TextChanged, Text1_4.TextChanged, Text1_5.TextChanged, Text1_6.TextChanged, Text1_8.TextChanged, Text1_9.TextChanged, Text1_10.TextChanged, Text2_0.TextChanged, Text2_1.TextChanged, Text2_2.TextChanged, Text2_3.TextChanged, Text2_4.TextChanged, Text2_5.TextChanged, Text2_6.TextChanged, Text2_7.TextChanged, Text2_8.TextChanged, Text2_9.TextChanged, Text3_0.TextChanged, Text3_1.TextChanged, Text3_2.TextChanged, Text3_3.TextChanged, Text3_4.TextChanged, Text3_5.TextChanged, Text3_6.TextChanged, Text3_7.TextChanged, Text4_0.TextChanged, Text4_1.TextChanged, Text4_2.TextChanged, Text4_3.TextChanged
        Dim index As String
        Dim i As Integer

        Utility_ErrPos = "01:Text1_0_TextChanged"
        If NichtAusfuehren = True Then Exit Sub

        index = sender.name
        index = index.ToUpper

        If index = "TEXT1_4" Then
            Text4_0.Text = Text1_4.Text
        ElseIf index = "TEXT1_10" And Trim(Text1_10.Text) <> "" Then
            ' FindString picks the first item that starts with the typed text. Selecting it fires
            ' Combo4_SelectedIndexChanged, which writes the item's first letter back. For a
            ' one-letter code that is the same text, so TextChanged does not fire again.
            i = Combo4.FindString(Text1_10.Text)
            If i >= 0 Then Combo4.SelectedIndex = i
        ElseIf index = "TEXT1_9" And Trim(Text1_9.Text) <> "" Then
            i = Combo6.FindString(Text1_9.Text)
            If i >= 0 Then Combo6.SelectedIndex = i
        ElseIf index = "TEXT1_8" And Trim(Text1_8.Text) <> "" Then
            i = Combo7.FindString(Text1_8.Text)
            If i >= 0 Then Combo7.SelectedIndex = i
        End If

        ErgebnisClear("", "")
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Massbild (Ein-/Austritt Flansch oder Gewinde, Code nach "|"): Gewindetexte der Seiten wie in
    ' FormMitWertenBelegen für "GG", sonst "-".
    '----------------------------------------------------------------------------------------------
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Dim Muster As String
        Dim Text As String

        Utility_ErrPos = "01:Combo1_SelectedIndexChanged"
        If NichtAusfuehren = True Then Exit Sub

        ' The code is whatever follows the first "|". Without a "|", InStr gives 0 and the whole
        ' item is taken. Character 1 is for the inlet and character 2 for the outlet: "G" shows
        ' the formatted thread size, and anything else shows "-".
        Muster = Trim(Mid(Combo1.SelectedItem.ToString, InStr(Combo1.SelectedItem.ToString, "|") + 1))
        Text1_5.Text = "-"
        If Mid(Muster, 1, 1) = "G" Then
            Text = bau.Geometrie_dn_eintritt_z
            Aufbereiten_SM_Gewinde(Text)
            Text1_5.Text = Trim(Text)
        End If
        Text1_6.Text = "-"
        If Mid(Muster, 2, 1) = "G" Then
            Text = bau.Geometrie_dn_austritt_z
            Aufbereiten_SM_Gewinde(Text)
            Text1_6.Text = Trim(Text)
        End If

        ErgebnisClear("", "")
    End Sub
    Private Sub Combo2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.TextChanged, Combo3.TextChanged
        Dim index As String
        Dim str1 As String = ""
        Dim str2 As String = ""

        Utility_ErrPos = "01:Combo2_TextChanged"
        If NichtAusfuehren = True Then Exit Sub

        ' Auslesen("") runs before bau.form1_VentilSerieIntern and the class values are read
        ' below.
        Call Auslesen("")

        index = sender.name
        index = index.ToUpper

        ' Klasse und Flansch nur bei Flanschventilen ("FF"), wie in FormMitWertenBelegen
        If index = "COMBO2" Then
            Text3_1.Text = Combo2.Text
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Aufbereiten_Class(str1, str2)
                Text3_2.Text = str1
                Aufbereiten_SM_WahlFlansch(str1, str2)
                Combo4.Text = str1
            End If
        ElseIf index = "COMBO3" Then
            Text3_5.Text = Combo3.Text
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Aufbereiten_Class(str1, str2)
                Text3_6.Text = str2
                Aufbereiten_SM_WahlFlansch(str1, str2)
                Combo5.Text = str2
            End If
        End If

        ErgebnisClear("", "")
    End Sub
    ''' <summary>
    ''' These combos only mark the form modified when their text changes. Setting Combo4.Text or
    ''' Combo5.Text in code also lands here, unless NichtAusfuehren is set.
    ''' </summary>
    Private Sub Combo4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo4.TextChanged, Combo5.TextChanged, Combo6.TextChanged, Combo7.TextChanged

        Utility_ErrPos = "01:Combo4_TextChanged"
        If NichtAusfuehren = True Then Exit Sub

        ErgebnisClear("", "")
    End Sub
    Private Sub Combo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo4.SelectedIndexChanged, Combo5.SelectedIndexChanged, Combo6.SelectedIndexChanged, Combo7.SelectedIndexChanged
        Dim index As String

        Utility_ErrPos = "01:Combo4_SelectedIndexChanged"
        If NichtAusfuehren = True Then Exit Sub

        index = sender.name
        index = index.ToUpper

        ' Nur der erste Buchstabe des Eintrags geht in das Codefeld
        If index = "COMBO4" Then
            Text1_10.Text = Mid(Combo4.SelectedItem.ToString, 1, 1)
        ElseIf index = "COMBO6" Then
            Text1_9.Text = Mid(Combo6.SelectedItem.ToString, 1, 1)
        ElseIf index = "COMBO7" Then
            Text1_8.Text = Mid(Combo7.SelectedItem.ToString, 1, 1)
        End If

        ErgebnisClear("", "")
    End Sub
    Private Sub Combo4_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Combo4.Validating, Combo5.Validating, Combo6.Validating, Combo7.Validating

        Utility_ErrPos = "01:Combo4_Validating"
        If NichtAusfuehren = True Then Exit Sub

        ' This is the same blank-to-"-" rule as for the text fields.
        If Trim(sender.text) = "" Then sender.text = "-"
    End Sub
    ''' <summary>
    ''' Enter is swallowed, and SendWait sends a Tab, which moves focus to the next control in tab
    ''' order.
    ''' </summary>
    Private Sub Combo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Check1.KeyPress, Combo2.KeyPress, Combo3.KeyPress, Combo4.KeyPress, Combo5.KeyPress, Combo6.KeyPress, Combo7.KeyPress
        ' Enter wirkt wie Tab
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        End If
    End Sub

End Class
