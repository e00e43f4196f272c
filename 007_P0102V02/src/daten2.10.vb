Partial Public Class daten2

    ''' <summary>
    ''' Text0_i to Text3_i hold the same value i on the four drive tabs (AlleEingabeFelderBelegen), so the
    ''' descriptor is erlaubt1(i) or efelder1(i); values 4 and 5 carry one more decimal.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        Dim i As Integer
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        i = Val(Mid(TextboxName, InStr(TextboxName, "_") + 1))
        ZusatzNachkommanStelle = 0
        If i = 4 Or i = 5 Then ZusatzNachkommanStelle = 1
        If UCase(aktion) = "ERLAUBT" Then v1 = erlaubt1(i)
        If UCase(aktion) = "EFELDER" Then v1 = efelder1(i)
    End Sub

    ''' <summary>
    ''' Every input change drops the drive results (as daten1 does for the size): steps 3 and 4 count as
    ''' not calculated, the result lists and values are emptied; with RTB1.NOCLEAR in aktion the report stays.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        Dim c As Control
        Utility_ErrPos = "01:ErgebnisClear"
        Global_FormModify = True
        bau.TeilBerechnet_3 = 1
        bau.TeilBerechnet_4 = 1
        If InStr(UCase(aktion), "RTB1.NOCLEAR") = 0 Then RTB1.Clear()
        List2_0.Items.Clear()
        List2_1.Items.Clear()
        List2_2.Items.Clear()
        For Each c In New Control() {GBErgKraft, GBErgHandrad, GBErgAUMA, GBErgEMG}
            For Each l As Control In c.Controls
                If l.Name Like "LabelErg#_#" Then l.Text = ""
            Next l
        Next c
    End Sub

    ''' <summary>
    ''' Shows the drive results that BerechGlobal left in bau on the result tab of the chosen drive:
    ''' forces and torques (Agew 5), hand wheel (0), AUMA (1) or EMG (2); nothing when BerechFehler is set.
    ''' </summary>
    Private Sub ErgBelegen(ByVal woher As String, ByVal spr As String, ByRef BerechFehler As Integer)
        Utility_ErrPos = "01:ErgBelegen"
        If BerechFehler <> 0 Then Exit Sub
        If bau.form7_Agew = 5 Then
            ErgWert(LabelErg0_0, bau.form7_fserf) : ErgWert(LabelErg0_1, bau.form7_foerf)
            ErgWert(LabelErg0_2, bau.form7_mserf) : ErgWert(LabelErg0_3, bau.form7_moerf)
        ElseIf bau.form7_Agew = 0 Then
            ErgWert(LabelErg1_0, bau.form7_dhandrad) : ErgWert(LabelErg1_1, bau.form7_fhzul) : ErgWert(LabelErg1_2, bau.form7_fhvorh)
            LabelErg1_3.Text = RTrim(bau.form7_getriebe) : ErgWert(LabelErg1_4, bau.form7_uebersetzung)
        ElseIf bau.form7_Agew = 1 Then
            ErgWert(LabelErg2_0, bau.form7_drehzahl) : ErgWert(LabelErg2_1, bau.form7_tsvorh)
            ErgWert(LabelErg2_2, bau.form7_msein) : ErgWert(LabelErg2_3, bau.form7_moein) : ErgWert(LabelErg2_4, bau.form7_UHub)
            LabelErg2_5.Text = RTrim(bau.form7_antrieb) : LabelErg2_6.Text = RTrim(bau.form7_getriebe) : ErgWert(LabelErg2_7, bau.form7_uebersetzung)
        ElseIf bau.form7_Agew = 2 Then
            ErgWert(LabelErg3_0, bau.form7_drehzahl) : ErgWert(LabelErg3_1, bau.form7_tsvorh)
            ErgWert(LabelErg3_2, bau.form7_msein) : ErgWert(LabelErg3_3, bau.form7_moein) : ErgWert(LabelErg3_4, bau.form7_UHub)
            LabelErg3_5.Text = RTrim(bau.form7_antrieb) : LabelErg3_6.Text = RTrim(bau.form7_getriebe) : ErgWert(LabelErg3_7, bau.form7_uebersetzung)
        End If
    End Sub

    '---- a result value, "-/-" for the no-value marker 3.0E+33
    Private Sub ErgWert(ByVal l As Control, ByVal wert As Single)
        If wert = 3.0E+33F Then l.Text = "-/-" Else l.Text = Format(wert, "######0.00")
    End Sub

End Class
