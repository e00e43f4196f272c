Partial Public Class START
    Inherits System.Windows.Forms.Form

    '***************************************************************
    Public Sub FormBeschriftung()
        'Alle Formularbeschriftungen erfolgen hier
        'Ergebnissymbole
        Try
            ' The images are loaded in their own Try. A missing file stops the remaining images,
            ' but the labels and tooltips below are still set.
            PBErgebnisOK.Image = Bitmap.FromFile(Utility_ProgPfadSystemBilder & "OK.BMP")
            PBErgebnisNO.Image = Bitmap.FromFile(Utility_ProgPfadSystemBilder & "NO.BMP")
            PBErgebnisINFO.Image = Bitmap.FromFile(Utility_ProgPfadSystemBilder & "INFO.BMP")
            PBergebnisWARN.Image = Bitmap.FromFile(Utility_ProgPfadSystemBilder & "WARN.BMP")
        Catch
        End Try
        Try
            ' The result legend texts and tooltips come from the shared UDIALOG table, and any
            ' error there is skipped without affecting the module texts below.
            LabelErgebnisOK.Text = UDIALOG(0, 75)
            LabelErgebnisNO.Text = UDIALOG(0, 76)
            LabelErgebnisINFO.Text = UDIALOG(0, 79)
            LabelErgebnisWARN.Text = UDIALOG(0, 81)

            ToolTip1.SetToolTip(PBErgebnisOK, UDIALOG(0, 77))
            ToolTip1.SetToolTip(LabelErgebnisOK, UDIALOG(0, 77))
            ToolTip1.SetToolTip(PBErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(LabelErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(PBErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(LabelErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(PBergebnisWARN, UDIALOG(0, 82))
            ToolTip1.SetToolTip(LabelErgebnisWARN, UDIALOG(0, 82))
        Catch
        End Try

        ' Reads MDIALOG, so DiaText.Dialogbelegen must have run before this method, or the
        ' captions would be empty.
        Me.Text = MDIALOG(1, 1)
        Label0_0.Text = MDIALOG(1, 2)
        Label1_0.Text = MDIALOG(1, 11)
        Label1_1.Text = MDIALOG(1, 12)
        GroupBox1.Text = MDIALOG(1, 5)
        GroupBox3.Text = MDIALOG(1, 13)
        Button1.Text = MDIALOG(1, 14)

        ' Shows the label text followed by the name of the current print language, with
        ' Utility_DruckSprache as the column index.
        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)  'Ausgabesprache

        ToolTip1.SetToolTip(ButtonErgGross, UDIALOG(0, 106))
        ' The buttons do not follow the MDIALOG order: button 4 takes index 16 (print), button 5
        ' takes 15 (global settings), button 6 takes 13 (create Word document), button 8 takes 17
        ' and button 9 takes 18.
        ToolBarButton1.ToolTipText = MDIALOG(0, 10)
        ToolBarButton2.ToolTipText = MDIALOG(0, 11)
        ToolBarButton3.ToolTipText = MDIALOG(0, 12)
        ToolBarButton4.ToolTipText = MDIALOG(0, 16)
        ToolBarButton5.ToolTipText = MDIALOG(0, 15)
        ToolBarButton6.ToolTipText = MDIALOG(0, 13)
        ToolBarButton7.ToolTipText = MDIALOG(0, 14)
        ToolBarButton8.ToolTipText = MDIALOG(0, 17)
        ToolBarButton9.ToolTipText = MDIALOG(0, 18)
        ' Buttons 10 and 11 get MDIALOG(0, 19) and (0, 20). Only the German fill writes these two,
        ' so the English set keeps the German assignment.
        ToolBarButton10.ToolTipText = MDIALOG(0, 19)
        ToolBarButton11.ToolTipText = MDIALOG(0, 20)

        StatusBarPanelDateinamen.ToolTipText = MDIALOG(0, 1)
        StatusBarPanelBerechnungsstatus.ToolTipText = MDIALOG(0, 2)
        StatusBarPanelModulversion.ToolTipText = MDIALOG(0, 3)
        StatusBarPanelSpeicherstatus.ToolTipText = MDIALOG(0, 4)

        ' Every placeholder label below gets the same MDIALOG(1, 28) text.
        ToolTip1.SetToolTip(Text0_0, MDIALOG(1, 3))
        ToolTip1.SetToolTip(Label1_2, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_3, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_4, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_5, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_6, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_7, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_8, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_9, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_10, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_11, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_12, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_13, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_14, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_15, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_16, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_17, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_18, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_19, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_20, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_21, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_22, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_23, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_24, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_25, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_26, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_27, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_28, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_29, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_30, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_31, MDIALOG(1, 28))
        ToolTip1.SetToolTip(Label1_32, MDIALOG(1, 28))
    End Sub

    '*****************************************************
    'DATEN AUS ELEMENTEN HOLEN
    Public Sub Auslesen(Optional ByVal woher As String = "")
        ' Failing statements are skipped. With no Combo1 selection, for example,
        ' SelectedItem.ToString and the statements that follow raise errors and are skipped, so
        ' form1_ivorlage keeps its previous value.
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper()

        ' ReDim Preserve keeps the existing contents and makes sure each array has 1001 elements,
        ' even when a loaded record brought shorter arrays or none.
        ReDim Preserve bau.SingleDummy(1000)
        ReDim Preserve bau.IntegerDummy(1000)
        ReDim Preserve bau.StringDummy(1000)

        ' GetBytes writes UTF-16 little-endian without a byte-order mark, 2 bytes per character.
        ' For example, "Ab" becomes 4 bytes.
        Dim headUnicode As System.Text.UnicodeEncoding = New System.Text.UnicodeEncoding()

        ' The values are stored trimmed, so leading and trailing spaces typed in the form are lost
        ' on save and in the Word output.
        bau.ModulBezeichnung = Trim(Text0_0.Text)
        bau.ModulBezeichnungUnicode = headUnicode.GetBytes(bau.ModulBezeichnung)

        ' Text1_0 and Text1_1 map to the two titles. Text1_2 to Text1_32 map to form1_tm0 to
        ' form1_tm30, an offset of 2.
        bau.form1_titel1 = Trim(Text1_0.Text)
        bau.form1_titel1_unicode = headUnicode.GetBytes(bau.form1_titel1)
        bau.form1_titel2 = Trim(Text1_1.Text)
        bau.form1_titel2_unicode = headUnicode.GetBytes(bau.form1_titel2)
        bau.form1_tm0 = Trim(Text1_2.Text)
        bau.form1_tm0_unicode = headUnicode.GetBytes(bau.form1_tm0)
        bau.form1_tm1 = Trim(Text1_3.Text)
        bau.form1_tm1_unicode = headUnicode.GetBytes(bau.form1_tm1)
        bau.form1_tm2 = Trim(Text1_4.Text)
        bau.form1_tm2_unicode = headUnicode.GetBytes(bau.form1_tm2)
        bau.form1_tm3 = Trim(Text1_5.Text)
        bau.form1_tm3_unicode = headUnicode.GetBytes(bau.form1_tm3)
        bau.form1_tm4 = Trim(Text1_6.Text)
        bau.form1_tm4_unicode = headUnicode.GetBytes(bau.form1_tm4)
        bau.form1_tm5 = Trim(Text1_7.Text)
        bau.form1_tm5_unicode = headUnicode.GetBytes(bau.form1_tm5)
        bau.form1_tm6 = Trim(Text1_8.Text)
        bau.form1_tm6_unicode = headUnicode.GetBytes(bau.form1_tm6)
        bau.form1_tm7 = Trim(Text1_9.Text)
        bau.form1_tm7_unicode = headUnicode.GetBytes(bau.form1_tm7)
        bau.form1_tm8 = Trim(Text1_10.Text)
        bau.form1_tm8_unicode = headUnicode.GetBytes(bau.form1_tm8)
        bau.form1_tm9 = Trim(Text1_11.Text)
        bau.form1_tm9_unicode = headUnicode.GetBytes(bau.form1_tm9)
        bau.form1_tm10 = Trim(Text1_12.Text)
        bau.form1_tm10_unicode = headUnicode.GetBytes(bau.form1_tm10)
        bau.form1_tm11 = Trim(Text1_13.Text)
        bau.form1_tm11_unicode = headUnicode.GetBytes(bau.form1_tm11)
        bau.form1_tm12 = Trim(Text1_14.Text)
        bau.form1_tm12_unicode = headUnicode.GetBytes(bau.form1_tm12)
        bau.form1_tm13 = Trim(Text1_15.Text)
        bau.form1_tm13_unicode = headUnicode.GetBytes(bau.form1_tm13)
        bau.form1_tm14 = Trim(Text1_16.Text)
        bau.form1_tm14_unicode = headUnicode.GetBytes(bau.form1_tm14)
        bau.form1_tm15 = Trim(Text1_17.Text)
        bau.form1_tm15_unicode = headUnicode.GetBytes(bau.form1_tm15)
        bau.form1_tm16 = Trim(Text1_18.Text)
        bau.form1_tm16_unicode = headUnicode.GetBytes(bau.form1_tm16)
        bau.form1_tm17 = Trim(Text1_19.Text)
        bau.form1_tm17_unicode = headUnicode.GetBytes(bau.form1_tm17)
        bau.form1_tm18 = Trim(Text1_20.Text)
        bau.form1_tm18_unicode = headUnicode.GetBytes(bau.form1_tm18)
        bau.form1_tm19 = Trim(Text1_21.Text)
        bau.form1_tm19_unicode = headUnicode.GetBytes(bau.form1_tm19)
        bau.form1_tm20 = Trim(Text1_22.Text)
        bau.form1_tm20_unicode = headUnicode.GetBytes(bau.form1_tm20)
        bau.form1_tm21 = Trim(Text1_23.Text)
        bau.form1_tm21_unicode = headUnicode.GetBytes(bau.form1_tm21)
        bau.form1_tm22 = Trim(Text1_24.Text)
        bau.form1_tm22_unicode = headUnicode.GetBytes(bau.form1_tm22)
        bau.form1_tm23 = Trim(Text1_25.Text)
        bau.form1_tm23_unicode = headUnicode.GetBytes(bau.form1_tm23)
        bau.form1_tm24 = Trim(Text1_26.Text)
        bau.form1_tm24_unicode = headUnicode.GetBytes(bau.form1_tm24)
        bau.form1_tm25 = Trim(Text1_27.Text)
        bau.form1_tm25_unicode = headUnicode.GetBytes(bau.form1_tm25)
        bau.form1_tm26 = Trim(Text1_28.Text)
        bau.form1_tm26_unicode = headUnicode.GetBytes(bau.form1_tm26)
        bau.form1_tm27 = Trim(Text1_29.Text)
        bau.form1_tm27_unicode = headUnicode.GetBytes(bau.form1_tm27)
        bau.form1_tm28 = Trim(Text1_30.Text)
        bau.form1_tm28_unicode = headUnicode.GetBytes(bau.form1_tm28)
        bau.form1_tm29 = Trim(Text1_31.Text)
        bau.form1_tm29_unicode = headUnicode.GetBytes(bau.form1_tm29)
        bau.form1_tm30 = Trim(Text1_32.Text)
        bau.form1_tm30_unicode = headUnicode.GetBytes(bau.form1_tm30)

        'Vorlagenauswahl
        Dim w As String
        ' The entry is expected in the form "text|NNNN". The four characters after the first "|"
        ' are read with Val, so "Vorlage|0003" gives Substring "0003" and template number 3.
        w = Combo1.SelectedItem.ToString()
        Dim i As Integer
        i = w.IndexOf("|")
        If i >= 0 Then
            bau.form1_ivorlage = CInt(Val(Trim(w.Substring(i + 1, 4))))
        Else
            ' An entry without "|" selects template 0.
            bau.form1_ivorlage = 0
        End If

    End Sub

    '***************************************************************
    'FORMULARWERTE EINTRAGEN
    Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim ii As Integer
        Utility_ErrPos = "01:FormMitWertenBelegen"

        ' This is the only assignment to the result, so the function returns True whenever it ends
        ' normally.
        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper())

        ' The result area is cleared first, so only the results rebuilt below for a calculated
        ' record appear in it.
        RTB1.Clear()

        Utility_ErrPos = "02:FormMitWertenBelegen"
        ' "T" and "F" match the meaning of MDIALOG(0, 4): T means the module was changed and must
        ' be saved.
        If Utility_MussModulGespeichertWerden = True Then
            StatusBarPanelSpeicherstatus.Text = "T"
        Else
            StatusBarPanelSpeicherstatus.Text = "F"
        End If
        ' Berechnet values outside 0 to 2 leave the status panel text unchanged.
        If bau.Berechnet = 0 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 17)
        If bau.Berechnet = 1 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        If bau.Berechnet = 2 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)

        ' Alle Felder sind Text (Typ "A") ohne Zeichenvorgabe.
        Utility_ErrPos = "03:FormMitWertenBelegen"
        efelder0(0) = "A-          -          -  -  "
        erlaubt0(0) = ""
        ' The loop runs from 0 to eanz1 inclusive, so eanz1 + 1 entry fields get the plain text
        ' format with no allowed-character list.
        For ii = 0 To eanz1
            efelder1(ii) = "A-          -          -  -  "
            erlaubt1(ii) = ""
        Next

        'Unicode --> String
        Utility_ErrPos = "06:FormMitWertenBelegen"
        ' Each string is rebuilt from its stored UTF-16 bytes before it is shown, so the byte copy
        ' written by Auslesen decides what appears. Only Text0_0 is trimmed here.
        UTILITYUnicode_AufString(bau.ModulBezeichnungUnicode, bau.ModulBezeichnung)
        Text0_0.Text = Trim(bau.ModulBezeichnung)

        UTILITYUnicode_AufString(bau.form1_titel1_unicode, bau.form1_titel1)
        Text1_0.Text = bau.form1_titel1
        UTILITYUnicode_AufString(bau.form1_titel2_unicode, bau.form1_titel2)
        Text1_1.Text = bau.form1_titel2
        UTILITYUnicode_AufString(bau.form1_tm0_unicode, bau.form1_tm0)
        Text1_2.Text = bau.form1_tm0
        UTILITYUnicode_AufString(bau.form1_tm1_unicode, bau.form1_tm1)
        Text1_3.Text = bau.form1_tm1
        UTILITYUnicode_AufString(bau.form1_tm2_unicode, bau.form1_tm2)
        Text1_4.Text = bau.form1_tm2
        UTILITYUnicode_AufString(bau.form1_tm3_unicode, bau.form1_tm3)
        Text1_5.Text = bau.form1_tm3
        UTILITYUnicode_AufString(bau.form1_tm4_unicode, bau.form1_tm4)
        Text1_6.Text = bau.form1_tm4
        UTILITYUnicode_AufString(bau.form1_tm5_unicode, bau.form1_tm5)
        Text1_7.Text = bau.form1_tm5
        UTILITYUnicode_AufString(bau.form1_tm6_unicode, bau.form1_tm6)
        Text1_8.Text = bau.form1_tm6
        UTILITYUnicode_AufString(bau.form1_tm7_unicode, bau.form1_tm7)
        Text1_9.Text = bau.form1_tm7
        UTILITYUnicode_AufString(bau.form1_tm8_unicode, bau.form1_tm8)
        Text1_10.Text = bau.form1_tm8
        UTILITYUnicode_AufString(bau.form1_tm9_unicode, bau.form1_tm9)
        Text1_11.Text = bau.form1_tm9
        UTILITYUnicode_AufString(bau.form1_tm10_unicode, bau.form1_tm10)
        Text1_12.Text = bau.form1_tm10
        UTILITYUnicode_AufString(bau.form1_tm11_unicode, bau.form1_tm11)
        Text1_13.Text = bau.form1_tm11
        UTILITYUnicode_AufString(bau.form1_tm12_unicode, bau.form1_tm12)
        Text1_14.Text = bau.form1_tm12
        UTILITYUnicode_AufString(bau.form1_tm13_unicode, bau.form1_tm13)
        Text1_15.Text = bau.form1_tm13
        UTILITYUnicode_AufString(bau.form1_tm14_unicode, bau.form1_tm14)
        Text1_16.Text = bau.form1_tm14
        UTILITYUnicode_AufString(bau.form1_tm15_unicode, bau.form1_tm15)
        Text1_17.Text = bau.form1_tm15
        UTILITYUnicode_AufString(bau.form1_tm16_unicode, bau.form1_tm16)
        Text1_18.Text = bau.form1_tm16
        UTILITYUnicode_AufString(bau.form1_tm17_unicode, bau.form1_tm17)
        Text1_19.Text = bau.form1_tm17
        UTILITYUnicode_AufString(bau.form1_tm18_unicode, bau.form1_tm18)
        Text1_20.Text = bau.form1_tm18
        UTILITYUnicode_AufString(bau.form1_tm19_unicode, bau.form1_tm19)
        Text1_21.Text = bau.form1_tm19
        UTILITYUnicode_AufString(bau.form1_tm20_unicode, bau.form1_tm20)
        Text1_22.Text = bau.form1_tm20
        UTILITYUnicode_AufString(bau.form1_tm21_unicode, bau.form1_tm21)
        Text1_23.Text = bau.form1_tm21
        UTILITYUnicode_AufString(bau.form1_tm22_unicode, bau.form1_tm22)
        Text1_24.Text = bau.form1_tm22
        UTILITYUnicode_AufString(bau.form1_tm23_unicode, bau.form1_tm23)
        Text1_25.Text = bau.form1_tm23
        UTILITYUnicode_AufString(bau.form1_tm24_unicode, bau.form1_tm24)
        Text1_26.Text = bau.form1_tm24
        UTILITYUnicode_AufString(bau.form1_tm25_unicode, bau.form1_tm25)
        Text1_27.Text = bau.form1_tm25
        UTILITYUnicode_AufString(bau.form1_tm26_unicode, bau.form1_tm26)
        Text1_28.Text = bau.form1_tm26
        UTILITYUnicode_AufString(bau.form1_tm27_unicode, bau.form1_tm27)
        Text1_29.Text = bau.form1_tm27
        UTILITYUnicode_AufString(bau.form1_tm28_unicode, bau.form1_tm28)
        Text1_30.Text = bau.form1_tm28
        UTILITYUnicode_AufString(bau.form1_tm29_unicode, bau.form1_tm29)
        Text1_31.Text = bau.form1_tm29
        UTILITYUnicode_AufString(bau.form1_tm30_unicode, bau.form1_tm30)
        Text1_32.Text = bau.form1_tm30

        Utility_ErrPos = "07:FormMitWertenBelegen"
        Try
            ' BeginUpdate holds off repainting while the list is refilled and the loop below walks
            ' the selection across the entries.
            Combo1.BeginUpdate()
            Combo1.Items.Clear()
            LeseDeckblattVorlagen(Combo1)

            ' Auf die gespeicherte Vorlage einstellen
            For ii = 0 To Combo1.Items.Count - 1
                ' Each entry is selected in turn until its number matches form1_ivorlage. For
                ' example, with entries "…|0001" and "…|0003" and ivorlage 3, the loop stops at
                ' index 1. If nothing matches, the last entry stays selected.
                Combo1.SelectedIndex = ii
                Dim b As String
                b = Combo1.SelectedItem.ToString()
                ' For an entry without "|", IndexOf gives -1, so the start is 0 and the first four
                ' characters are read as the number.
                b = Trim(b.Substring(b.IndexOf("|") + 1, 4))
                If Val(b) = bau.form1_ivorlage Then
                    Exit For
                End If
            Next

            Combo1.EndUpdate()
        Catch
        End Try

        Utility_ErrPos = "08:FormMitWertenBelegen"
        ' Stored results are shown only right after a load, and only for a record whose status is
        ' 2.
        If woher = "LOAD" Or woher = "DATENLADEN" Then
            If bau.Berechnet = 2 Then
                ErgebnisBelegen("FORMMITWERTENBELEGEN", "")
            End If
        End If

    End Function

    ''' <summary>
    ''' Werkzeugleiste und Tasten: 0 = Modul beenden, 8 = WORD-Dokument zum aktuellen Datendokument anlegen.
    ''' </summary>
    Public Sub Schaltknoepfe(ByVal welcher As Integer)

        If welcher = 0 Then
            ' The form closes first. The whole application ends only when Utility_abbruch is set.
            Me.Close()
            If Utility_abbruch = True Then
                Application.Exit()
            End If
        End If

        If welcher = 8 Then
            ' The form is read into bau first, so the Word document gets the current entries and
            ' the freshly read template number.
            Auslesen("")
            Call WORDDokumentAnlegen(Me, StatusBarPanelDateinamen, bau.form1_ivorlage)
        End If

    End Sub

    Private Sub START_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Utility_ErrPos = "00:START_KeyDown"

        ' The Ctrl+Alt+Shift+A combination needs all three modifiers and writes the whole record
        ' buffer as XML.
        If e.KeyCode = Keys.A AndAlso (e.Alt = True And e.Control = True And e.Shift = True) Then
            UTILITYSchreibeBauteilbufferAlsXML("START_KeyDown", Utility_ProgName_OhneEndung, "")
        End If

        Utility_ErrPos = "01:START_KeyDown"

        ' Hilfe?
        If e.KeyCode = Keys.W And e.Modifiers = Keys.Alt Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 101)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If

        ' Alt+F4 is only marked as handled here. It does not reach Schaltknoepfe, because the F4
        ' line below needs no modifiers.
        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.Alt Then
            e.Handled = True
        End If
        ' F4 on its own runs the same path as the end button, and F5 runs the Word-document path,
        ' including reading the form first.
        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.None Then Schaltknoepfe(0)
        If e.KeyCode = Keys.F5 AndAlso e.Modifiers = Keys.None Then Schaltknoepfe(8)

    End Sub

    Private Sub Combo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress

        ' While NichtAusfuehren is set, Enter is not turned into Tab.
        If NichtAusfuehren = True Then Exit Sub

        ' Enter springt wie Tab ins nächste Feld.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ' SendWait returns only after the Tab key has been processed, so focus has already
            ' moved when the handler ends.
            SendKeys.SendWait("{TAB}")
        End If

    End Sub

    Private Sub ButtonErgGross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonErgGross.Click
        ErgebnisfeldGross(Me, RTB1, GroupBoxErgebnis)
    End Sub

    Private Sub ButtonModulBezAlle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModulBezAlle.Click
        Utility_ErrPos = "01:ButtonModulBezAlle"
        ' Reads the form into bau first, so the dialog works with the current designation.
        Auslesen("")

        Dim f As New ModulBezAlle
        ' The dialog result is not checked. An edit is reported only through
        ' Utility_ModulBezAlleBearbeitet = "JA".
        Utility_Result = f.ShowDialog()
        f.Dispose()

        If Trim(UCase(Utility_ModulBezAlleBearbeitet)) = "JA" Then
            ' The flag is reset to "NEIN" so that the next dialog run starts unmarked. The record
            ' is then flagged as needing a save, and the status panel shows "T".
            Utility_ModulBezAlleBearbeitet = "NEIN"
            Utility_MussModulGespeichertWerden = True
            StatusBarPanelSpeicherstatus.Text = "T"
        End If
    End Sub

End Class
