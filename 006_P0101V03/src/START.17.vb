Partial Public Class START
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------
    ' Toolbar
    '------------------------------------------------------------------------------------------------
    Private Sub ToolStripEXIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEXIT.Click
        ' Closing goes through Schaltknoepfe, which may also end the application.
        Call Schaltknoepfe("EXIT")
    End Sub

    Private Sub ToolStripBERECHNEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBERECHNEN.Click
        Utility_ErrPos = "01:ToolStripBERECHNEN"
        ' Auslesen("") runs before Berechnen. The load, save, Word, options and module-start
        ' handlers take the same first step.
        Auslesen("")
        Call Berechnen()
    End Sub

    Private Sub ToolStripLOAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLOAD.Click
        Utility_ErrPos = "01:ToolStripLOAD"
        Auslesen("") 'wegen Änderungsstatus
        ' The rest runs only when loading reports True. NichtAusfuehren is held True while
        ' FormMitWertenBelegen fills the controls, so the CheckedChanged, SelectedIndexChanged and
        ' KeyPress handlers skip their result clearing and list rebuilding. The module is then
        ' marked saved with "F".
        If UTILITYDatenLadenX(Me, StatusBarPanelDateinamen) = True Then
            NichtAusfuehren = True
            If FormMitWertenBelegen("DatenLaden") = True Then
            End If
            NichtAusfuehren = False
            Utility_MussModulGespeichertWerden = False
            StatusBarPanelSpeicherstatus.Text = "F"
        End If
    End Sub

    Private Sub ToolStripSAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSAVE.Click
        Utility_ErrPos = "01:ToolStripSAVE"
        Auslesen("")
        ' Saving is given both status panels, so it can update the save state and the file name.
        Call UTILITYDatenSpeichernX(Me, StatusBarPanelSpeicherstatus, StatusBarPanelDateinamen)
    End Sub

    Private Sub ToolStripWORDNEU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripWORDNEU.Click
        Auslesen("")
        ' The Word document is created from the values that Auslesen has just read.
        WORD_DokumentAnlegen()
    End Sub

    '---- temporäres Word-Dokument: in P0101 nicht freigegeben (WORDDummyErlaubt = 0, Sub New)
    Private Sub ToolStripWORDNEU1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripWORDNEU1.Click
        If WORDDummyErlaubt = 0 Then Exit Sub
    End Sub

    Private Sub ToolStripWORDDRUCKEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripWORDDRUCKEN.Click
        Auslesen("")
        ' The same utility serves printing and showing the document; only the "PRINT" or "OPEN"
        ' argument differs.
        Call UTILITYWORDDokumentDruckenAnzeigen(Me, "PRINT")
    End Sub

    Private Sub ToolStripWORDANZEIGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripWORDANZEIGEN.Click
        Auslesen("")
        Call UTILITYWORDDokumentDruckenAnzeigen(Me, "OPEN")
    End Sub

    Private Sub ToolStripOPTIONEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripOPTIONEN.Click
        Auslesen("")
        ' The options dialog is modal, and its result goes to Utility_Result but does not decide
        ' anything here. The form is then refilled under NichtAusfuehren, as after loading, so the
        ' refill clears no results.
        Dim f As New Optionen
        Utility_Result = f.ShowDialog()
        f.Dispose()
        NichtAusfuehren = True
        If FormMitWertenBelegen("OPTIONEN") = True Then
        End If
        NichtAusfuehren = False
    End Sub

    Private Sub ToolStripMODULGRUNDLAGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMODULGRUNDLAGEN.Click
        ' A form shown with ShowDialog is not disposed when it closes, hence the explicit Dispose
        ' after each modal dialog here.
        Dim f As New ModulGrundlagen
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripINFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripINFO.Click
        ' The info dialog is shown modally and disposed in the same way.
        Dim f As New InfoFQA
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    '------------------------------------------------------------------------------------------------
    ' Button1: verbundenes Modul P0052 starten (Programmdatei aus START_Load in LabelModulStarten01)
    '------------------------------------------------------------------------------------------------
    Private Sub ToolStripMATERIALANZEIGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMATERIALANZEIGEN.Click
        ' The material list is shown modally and disposed after closing.
        Dim f As New WerkstoffListe
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripSPEZIFIKATIONANZEIGEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSPEZIFIKATIONANZEIGEN.Click
        ' The specification list is shown modally and disposed after closing.
        Dim f As New Spezifikationsliste
        Utility_Result = f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Utility_ErrPos = "01:Button1"
        Auslesen("")
        ' The program to start is read from LabelModulStarten01.Text at click time, together with
        ' Utility_ProgName.
        Call UTILITYModulStarten("STARTEN", Utility_ProgName, LabelModulStarten01.Text, "", "")
    End Sub

    '------------------------------------------------------------------------------------------------
    ' ButtonErgGross: Ergebnisfeld über die ganze Fläche und zurück
    '------------------------------------------------------------------------------------------------
    Private Sub ButtonErgGross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonErgGross.Click
        ' The Static bf keeps RTB1's normal bounds between clicks. Top = 0 is taken to mean
        ' "enlarged", so the toggle relies on the normal position of RTB1 not being at the top
        ' edge.
        Static bf As Rectangle

        ' The resize is bracketed by LockWindow True and False on the form handle.
        cLockUpdate.LockWindow(Me.Handle, True)
        If RTB1.Top = 0 Then
            ' Restores the bounds saved by the previous enlarging click.
            RTB1.Bounds = bf
        Else
            bf = RTB1.Bounds
            ' Fills the parent's client area, and BringToFront keeps sibling controls from
            ' covering the box.
            RTB1.Bounds = New Rectangle(0, 0, RTB1.Parent.ClientSize.Width, RTB1.Parent.ClientSize.Height)
            RTB1.BringToFront()
        End If
        cLockUpdate.LockWindow(Me.Handle, False)
    End Sub

    '------------------------------------------------------------------------------------------------
    ' Skizzen: CLICK = grössere Skizze (MDIALOG(0, 0))
    '------------------------------------------------------------------------------------------------
    Private Sub PB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB1.Click, PB801.Click, PB802.Click, PB803alt.Click, PB803neu.Click, PBSkizze.Click, PBSkizze1.Click, PBSkizze2.Click
        Utility_ErrPos = "01:PB_Click"
        ' sender is late-bound; picture boxes without an image are ignored.
        If sender.Image Is Nothing Then Exit Sub
        Dim f As New GrosseSkizze
        f.PB1.Image = sender.Image
        ' Show is non-modal, so each click opens another GrosseSkizze window, each holding a
        ' reference to the same Image.
        f.Show()
    End Sub

    '------------------------------------------------------------------------------------------------
    ' Einheiten der Lastfälle (2_1..2_3) und der Felder Text2_4..Text2_7
    '------------------------------------------------------------------------------------------------
    Private Sub ButtonUnit2_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnit2_1.Click, ButtonUnit2_2.Click, ButtonUnit2_3.Click, ButtonUnit2_4.Click, ButtonUnit2_5.Click, ButtonUnit2_6.Click, ButtonUnit2_7.Click
        ' "ButtonUnit2_" has 12 characters, so Mid from position 13 yields the index:
        ' "ButtonUnit2_3" gives 3.
        Dim i As Integer = Val(Mid(sender.name, 13))
        Dim neu As Integer = bau.form1_unit(i)

        Utility_ErrPos = "01:ButtonUnit2_Click"
        ' The new unit is taken only when EinheitAusFormWaehlen returns -1. The label must exist,
        ' because Find(...)(0) would fail on an empty result. The third argument is the two
        ' characters at position 25 of efelder2(i).
        If EinheitAusFormWaehlen(Controls.Find("LabelUnit2_" & i, True)(0), i, Val(Mid(efelder2(i), 25, 2)), bau.form1_unit(i), efelder2(i), neu) = -1 Then
            bau.form1_unit(i) = neu
            ' Units 1 to 3 are also copied to AusgabeUnit slots 51, 50 and 7. Units 4 to 7 change
            ' only form1_unit.
            If i = 1 Then bau.AusgabeUnit(51) = neu
            If i = 2 Then bau.AusgabeUnit(50) = neu
            If i = 3 Then bau.AusgabeUnit(7) = neu
            ' After a unit change the results are cleared, and Auslesen runs with "BUTTONUNIT".
            Call ErgebnisClear(UCase(sender.name), "")
            Call Auslesen("BUTTONUNIT")
        End If
    End Sub

    '------------------------------------------------------------------------------------------------
    ' Lastfall A..F: die Felder des Lastfalls frei bzw. gesperrt
    '------------------------------------------------------------------------------------------------
    Private Sub CB_A_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_A.CheckedChanged, CB_B.CheckedChanged, CB_C.CheckedChanged, CB_D.CheckedChanged, CB_E.CheckedChanged, CB_F.CheckedChanged
        ' Fields are enabled or disabled even while loading, but results are cleared only outside
        ' NichtAusfuehren.
        LastfallVerwalten(sender, sender.Checked)
        If NichtAusfuehren = False Then ErgebnisClear(UCase(sender.name), "")
    End Sub

    '------------------------------------------------------------------------------------------------
    ' LB1: Abmessungen und Gewicht der gewählten Nennweite (nicht beim Neuaufbau der Liste in Berechnen)
    '------------------------------------------------------------------------------------------------
    Private Sub LB1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LB1.SelectedIndexChanged
        ' VB's Or evaluates every test. The handler does nothing while the form is being filled,
        ' when nothing is selected (-1), or when the selection equals form1_dnpos, which covers
        ' the selection set by MoeglicheKlappenDN_Fuer_LB1.
        If NichtAusfuehren = True Or LB1.SelectedIndex < 0 Or LB1.SelectedIndex = bau.form1_dnpos Then Exit Sub
        InfosAktualiesieren("LB1")
        ErgebnisClear("LB1", "")
    End Sub

    '------------------------------------------------------------------------------------------------
    ' TabControl2: neue Serie - LB1 mit ihren Nennweiten und deren Abmessungen, wie beim Laden
    '------------------------------------------------------------------------------------------------
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ' Auslesen runs before MoeglicheKlappenDN_Fuer_LB1, which picks its table from
        ' bau.form1_GewaehlteSerie and the connection fields. Rebuilding the list can also raise
        ' LB1_SelectedIndexChanged before the explicit update and clear below.
        If NichtAusfuehren = True Then Exit Sub
        Auslesen("")
        MoeglicheKlappenDN_Fuer_LB1()
        InfosAktualiesieren("LB1")
        ErgebnisClear("TABCONTROL2", "")
    End Sub

    '------------------------------------------------------------------------------------------------
    ' Eingabefelder
    '------------------------------------------------------------------------------------------------
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text0_0.Enter, Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_6.Enter, Text1_7.Enter, Text1_8.Enter,
            Text1_9.Enter, Text1_10.Enter, Text1_11.Enter, Text1_12.Enter, Text2_4.Enter, Text2_5.Enter, Text2_6.Enter, Text2_7.Enter, Text3_0.Enter, Text3_1.Enter,
            Text3_2.Enter, Text3_3.Enter, Text3_4.Enter, Text3_5.Enter, Text3_6.Enter, Text3_7.Enter, Text3_8.Enter, Text3_9.Enter, Text3_10.Enter, Text3_11.Enter,
            Text3_12.Enter, Text3_13.Enter, Text3_14.Enter, Text3_15.Enter, Text3_16.Enter, Text3_17.Enter, Text3_18.Enter, Text3_19.Enter, Text3_20.Enter, Text3_21.Enter,
            Text4_6.Enter, Text4_7.Enter, Text4_8.Enter, Text4_9.Enter, Text4_10.Enter, Text4_11.Enter, Text4_12.Enter, Text4_13.Enter, Text4_14.Enter, Text4_15.Enter,
            Text4_16.Enter, Text4_17.Enter, Text4_18.Enter, Text4_19.Enter, Text4_20.Enter, Text4_21.Enter, Text5_7.Enter, Text5_8.Enter, Text5_9.Enter, Text5_10.Enter,
            Text5_11.Enter, Text5_12.Enter, Text5_13.Enter, Text5_14.Enter, Text5_15.Enter, Text5_16.Enter, Text5_17.Enter, Text5_18.Enter, Text5_19.Enter, Text5_20.Enter,
            Text5_21.Enter, Text6_4.Enter, Text6_6.Enter, Text6_7.Enter, Text6_8.Enter, Text6_9.Enter, Text6_10.Enter, Text6_11.Enter, Text6_12.Enter, Text6_13.Enter,
            Text6_14.Enter, Text6_15.Enter, Text6_16.Enter, Text6_17.Enter, Text6_18.Enter, Text6_19.Enter, Text6_20.Enter, TextA_bez.Enter, TextA_pb.Enter, TextA_qm.Enter,
            TextA_tb.Enter, TextB_bez.Enter, TextB_pb.Enter, TextB_qm.Enter, TextB_tb.Enter, TextC_bez.Enter, TextC_pb.Enter, TextC_qm.Enter, TextC_tb.Enter, TextD_bez.Enter,
            TextD_pb.Enter, TextD_qm.Enter, TextD_tb.Enter, TextE_bez.Enter, TextE_pb.Enter, TextE_qm.Enter, TextE_tb.Enter, TextF_bez.Enter, TextF_pb.Enter, TextF_qm.Enter,
            TextF_tb.Enter
        ' Selecting the whole text on entry makes the first typed character replace the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text0_0.KeyPress, Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_7.KeyPress, Text1_8.KeyPress,
            Text1_9.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, Text1_12.KeyPress, Text2_4.KeyPress, Text2_5.KeyPress, Text2_6.KeyPress, Text2_7.KeyPress, Text3_0.KeyPress, Text3_1.KeyPress,
            Text3_2.KeyPress, Text3_3.KeyPress, Text3_4.KeyPress, Text3_5.KeyPress, Text3_6.KeyPress, Text3_7.KeyPress, Text3_8.KeyPress, Text3_9.KeyPress, Text3_10.KeyPress, Text3_11.KeyPress,
            Text3_12.KeyPress, Text3_13.KeyPress, Text3_14.KeyPress, Text3_15.KeyPress, Text3_16.KeyPress, Text3_17.KeyPress, Text3_18.KeyPress, Text3_19.KeyPress, Text3_20.KeyPress, Text3_21.KeyPress,
            Text4_6.KeyPress, Text4_7.KeyPress, Text4_8.KeyPress, Text4_9.KeyPress, Text4_10.KeyPress, Text4_11.KeyPress, Text4_12.KeyPress, Text4_13.KeyPress, Text4_14.KeyPress, Text4_15.KeyPress,
            Text4_16.KeyPress, Text4_17.KeyPress, Text4_18.KeyPress, Text4_19.KeyPress, Text4_20.KeyPress, Text4_21.KeyPress, Text5_7.KeyPress, Text5_8.KeyPress, Text5_9.KeyPress, Text5_10.KeyPress,
            Text5_11.KeyPress, Text5_12.KeyPress, Text5_13.KeyPress, Text5_14.KeyPress, Text5_15.KeyPress, Text5_16.KeyPress, Text5_17.KeyPress, Text5_18.KeyPress, Text5_19.KeyPress, Text5_20.KeyPress,
            Text5_21.KeyPress, Text6_4.KeyPress, Text6_6.KeyPress, Text6_7.KeyPress, Text6_8.KeyPress, Text6_9.KeyPress, Text6_10.KeyPress, Text6_11.KeyPress, Text6_12.KeyPress, Text6_13.KeyPress,
            Text6_14.KeyPress, Text6_15.KeyPress, Text6_16.KeyPress, Text6_17.KeyPress, Text6_18.KeyPress, Text6_19.KeyPress, Text6_20.KeyPress, TextA_bez.KeyPress, TextA_pb.KeyPress, TextA_qm.KeyPress,
            TextA_tb.KeyPress, TextB_bez.KeyPress, TextB_pb.KeyPress, TextB_qm.KeyPress, TextB_tb.KeyPress, TextC_bez.KeyPress, TextC_pb.KeyPress, TextC_qm.KeyPress, TextC_tb.KeyPress, TextD_bez.KeyPress,
            TextD_pb.KeyPress, TextD_qm.KeyPress, TextD_tb.KeyPress, TextE_bez.KeyPress, TextE_pb.KeyPress, TextE_qm.KeyPress, TextE_tb.KeyPress, TextF_bez.KeyPress, TextF_pb.KeyPress, TextF_qm.KeyPress,
            TextF_tb.KeyPress
        Dim FeldName As String = ""
        Dim Eingabemaske As String = ""
        Dim I As Integer

        ' While the form is filled programmatically, keys are neither checked nor do they clear
        ' results.
        If NichtAusfuehren = True Then Exit Sub
        ' Enter is swallowed and sent as Tab, so focus moves on and the field's Validating handler
        ' runs.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        ' numerisch: "." bzw. "," wird zum Dezimaltrennzeichen
        DatenZurTextboxErmitteln("EFELDER", sender.name, Eingabemaske, I)
        ' The replaced character is also what the allowed-character test below checks.
        If Mid(Eingabemaske, 1, 1) = "N" And (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Utility_sdecimal

        FeldName = UCase(sender.name)
        ' A second lookup with the upper-case name reuses Eingabemaske for the allowed characters.
        ' An empty string allows every key; otherwise a key not in the string beeps and is
        ' dropped.
        DatenZurTextboxErmitteln("ERLAUBT", FeldName, Eingabemaske, I)
        If Eingabemaske <> "" Then
            If Eingabemaske.IndexOf(e.KeyChar) = -1 Then
                Beep() : e.Handled = True : Exit Sub
            End If
        End If

        ' Every accepted key clears the results, so any edit forces a new calculation. Enter
        ' returned earlier and clears nothing.
        ErgebnisClear(FeldName & "_KEYPRESS", "")
    End Sub

    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text0_0.Validating, Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_7.Validating, Text1_8.Validating,
            Text1_9.Validating, Text1_10.Validating, Text1_11.Validating, Text1_12.Validating, Text2_4.Validating, Text2_5.Validating, Text2_6.Validating, Text2_7.Validating, Text3_0.Validating, Text3_1.Validating,
            Text3_2.Validating, Text3_3.Validating, Text3_4.Validating, Text3_5.Validating, Text3_6.Validating, Text3_7.Validating, Text3_8.Validating, Text3_9.Validating, Text3_10.Validating, Text3_11.Validating,
            Text3_12.Validating, Text3_13.Validating, Text3_14.Validating, Text3_15.Validating, Text3_16.Validating, Text3_17.Validating, Text3_18.Validating, Text3_19.Validating, Text3_20.Validating, Text3_21.Validating,
            Text4_6.Validating, Text4_7.Validating, Text4_8.Validating, Text4_9.Validating, Text4_10.Validating, Text4_11.Validating, Text4_12.Validating, Text4_13.Validating, Text4_14.Validating, Text4_15.Validating,
            Text4_16.Validating, Text4_17.Validating, Text4_18.Validating, Text4_19.Validating, Text4_20.Validating, Text4_21.Validating, Text5_7.Validating, Text5_8.Validating, Text5_9.Validating, Text5_10.Validating,
            Text5_11.Validating, Text5_12.Validating, Text5_13.Validating, Text5_14.Validating, Text5_15.Validating, Text5_16.Validating, Text5_17.Validating, Text5_18.Validating, Text5_19.Validating, Text5_20.Validating,
            Text5_21.Validating, Text6_4.Validating, Text6_6.Validating, Text6_7.Validating, Text6_8.Validating, Text6_9.Validating, Text6_10.Validating, Text6_11.Validating, Text6_12.Validating, Text6_13.Validating,
            Text6_14.Validating, Text6_15.Validating, Text6_16.Validating, Text6_17.Validating, Text6_18.Validating, Text6_19.Validating, Text6_20.Validating, TextA_bez.Validating, TextA_pb.Validating, TextA_qm.Validating,
            TextA_tb.Validating, TextB_bez.Validating, TextB_pb.Validating, TextB_qm.Validating, TextB_tb.Validating, TextC_bez.Validating, TextC_pb.Validating, TextC_qm.Validating, TextC_tb.Validating, TextD_bez.Validating,
            TextD_pb.Validating, TextD_qm.Validating, TextD_tb.Validating, TextE_bez.Validating, TextE_pb.Validating, TextE_qm.Validating, TextE_tb.Validating, TextF_bez.Validating, TextF_pb.Validating, TextF_qm.Validating,
            TextF_tb.Validating
        Dim Errortext As String = ""
        Dim Eingabemaske As String = ""
        Dim Eingabetestwert As String = ""
        Dim nichterlaubt As Integer = 0
        Dim Nachkomma As Integer = 0

        ' The lookup supplies the mask and the number of decimals, and EingabeKontrolle checks the
        ' field text against them.
        DatenZurTextboxErmitteln("EFELDER", sender.name, Eingabemaske, Nachkomma)
        EingabeKontrolle(nichterlaubt, Errortext, Eingabemaske, sender.Text, Eingabetestwert, Nachkomma)

        ' 1 = keine Zahl (Feld leeren), 2 = ausserhalb des Bereichs: im Feld bleiben
        If nichterlaubt = 1 Or nichterlaubt = 2 Then
            If nichterlaubt = 1 Then sender.Text = ""
            ' e.Cancel keeps focus in the field until valid input is entered. Code 1 has already
            ' emptied it.
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Errortext
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            ' For all other codes the field takes the right-trimmed value that EingabeKontrolle
            ' returned in Eingabetestwert.
            sender.Text = RTrim(Eingabetestwert)
        End If
    End Sub

End Class
