Partial Public Class START
    Inherits System.Windows.Forms.Form

    '***************************************************************
    Public Sub FormBeschriftung()
        'Alle Formularbeschriftungen erfolgen hier
        'Ergebnissymbole
        Try
            '''''''''''''''''''''''''''''''''''''''
            PBErgebnisOK.Image = Bitmap.FromFile(Utility_ProgPfadSystemBilder & "OK.BMP")
            PBErgebnisNO.Image = Bitmap.FromFile(Utility_ProgPfadSystemBilder & "NO.BMP")
            PBErgebnisINFO.Image = Bitmap.FromFile(Utility_ProgPfadSystemBilder & "INFO.BMP")
            PBergebnisWARN.Image = Bitmap.FromFile(Utility_ProgPfadSystemBilder & "WARN.BMP")
        Catch
        End Try
        Try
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
        '''''''''''''''''''''''''''''''''''''''
        Me.Text = MDIALOG(1, 1)
        Label0_0.Text = MDIALOG(1, 2)
        Label1_0.Text = MDIALOG(1, 11)
        Label1_1.Text = MDIALOG(1, 12)
        Label1_2.Text = MDIALOG(1, 7)
        Label1_3.Text = MDIALOG(1, 8)
        Label1_4.Text = MDIALOG(1, 15)
        Label1_5.Text = MDIALOG(1, 18)
        Label1_6.Text = MDIALOG(1, 19)
        Label1_7.Text = MDIALOG(1, 20)
        Label1_8.Text = MDIALOG(1, 22)
        Label1_9.Text = MDIALOG(1, 21)
        Label1_10.Text = MDIALOG(1, 23)
        Label1_11.Text = MDIALOG(1, 24)
        Label1_12.Text = MDIALOG(1, 25)
        GroupBox1.Text = MDIALOG(1, 5)
        GroupBox2.Text = MDIALOG(1, 10)
        GroupBox3.Text = MDIALOG(1, 13)
        GroupBox5.Text = MDIALOG(1, 9)

        Button1.Text = MDIALOG(1, 14)
        Label1.Text = MDIALOG(1, 29)
        Label2.Text = MDIALOG(1, 26)
        Label3.Text = MDIALOG(1, 27)
        Label4.Text = MDIALOG(1, 34)
        Label5.Text = MDIALOG(1, 34)

        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)  'Ausgabesprache

        ToolTip1.SetToolTip(ButtonErgGross, UDIALOG(0, 106))
        ToolBarButton1.ToolTipText = MDIALOG(0, 10)
        ToolBarButton2.ToolTipText = MDIALOG(0, 11)
        ToolBarButton3.ToolTipText = MDIALOG(0, 12)
        ToolBarButton4.ToolTipText = MDIALOG(0, 16)
        ToolBarButton5.ToolTipText = MDIALOG(0, 15)
        ToolBarButton6.ToolTipText = MDIALOG(0, 13)
        ToolBarButton7.ToolTipText = MDIALOG(0, 14)
        ToolBarButton8.ToolTipText = MDIALOG(0, 17)
        ToolBarButton9.ToolTipText = MDIALOG(0, 18)
        ToolBarButton10.ToolTipText = MDIALOG(0, 19)
        ToolBarButton11.ToolTipText = MDIALOG(0, 20)

        StatusBarPanelDateinamen.ToolTipText = MDIALOG(0, 1)
        StatusBarPanelBerechnungsstatus.ToolTipText = MDIALOG(0, 2)
        StatusBarPanelModulversion.ToolTipText = MDIALOG(0, 3)
        StatusBarPanelSpeicherstatus.ToolTipText = MDIALOG(0, 4)

        ToolTip1.SetToolTip(Text1_11, MDIALOG(1, 32))
        ToolTip1.SetToolTip(Text1_2, MDIALOG(1, 33))

        ToolTip1.SetToolTip(Text0_0, MDIALOG(1, 3))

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
        ToolTip1.SetToolTip(Button2, MDIALOG(1, 35))

    End Sub

    '*****************************************************
    'DATEN AUS ELEMENTEN HOLEN
    Public Sub Auslesen(Optional ByVal woher As String = "")
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper()

        'Temporäre Variablen vorbelegen
        ReDim Preserve bau.SingleDummy(1000)
        ReDim Preserve bau.IntegerDummy(1000)
        ReDim Preserve bau.StringDummy(1000)
        '********************************************************************************
        Dim headUnicode As System.Text.UnicodeEncoding

        'Daten in Datentypen rückwandeln
        bau.ModulBezeichnung = Trim(Text0_0.Text)
        headUnicode = New System.Text.UnicodeEncoding()
        ReDim bau.ModulBezeichnungUnicode(160)
        bau.ModulBezeichnungUnicode = headUnicode.GetBytes(bau.ModulBezeichnung)

        bau.form1_erstellt = Trim(Text1_0.Text)
        ReDim bau.form1_erstellt_unicode(50)
        bau.form1_erstellt_unicode = headUnicode.GetBytes(bau.form1_erstellt)

        bau.form1_geprueft = Trim(Text1_1.Text)
        ReDim bau.form1_geprueft_unicode(50)
        bau.form1_geprueft_unicode = headUnicode.GetBytes(bau.form1_geprueft)

        bau.form1_kommission = Trim(Text1_2.Text)
        ReDim bau.form1_kommission_unicode(50)
        bau.form1_kommission_unicode = headUnicode.GetBytes(bau.form1_kommission)

        bau.form1_dokunr = Trim(Text1_3.Text)
        ReDim bau.form1_dokunr_unicode(50)
        bau.form1_dokunr_unicode = headUnicode.GetBytes(bau.form1_dokunr)

        bau.form1_titel = Trim(Text1_4.Text)
        ReDim bau.form1_titel_unicode(160)
        bau.form1_titel_unicode = headUnicode.GetBytes(bau.form1_titel)

        bau.form1_anlage_projekt = Trim(Text1_5.Text)
        ReDim bau.form1_anlage_projekt_unicode(160)
        bau.form1_anlage_projekt_unicode = headUnicode.GetBytes(bau.form1_anlage_projekt)

        bau.form1_kunde = Trim(Text1_6.Text)
        ReDim bau.form1_kunde_unicode(160)
        bau.form1_kunde_unicode = headUnicode.GetBytes(bau.form1_kunde)

        bau.form1_bestellnummer = Trim(Text1_7.Text)
        ReDim bau.form1_bestellnummer_unicode(160)
        bau.form1_bestellnummer_unicode = headUnicode.GetBytes(bau.form1_bestellnummer)

        bau.form1_anlagenkennzeichen = Trim(Text1_8.Text)
        UTILITYStringReplace(Chr(13), "{13}", bau.form1_anlagenkennzeichen)
        UTILITYStringReplace(Chr(10), "", bau.form1_anlagenkennzeichen)
        ReDim bau.form1_anlagenkennzeichen_unicode(510)
        bau.form1_anlagenkennzeichen_unicode = headUnicode.GetBytes(bau.form1_anlagenkennzeichen)

        bau.form1_auslegungsdaten = Trim(Text1_9.Text)
        ReDim bau.form1_auslegungsdaten_unicode(160)
        bau.form1_auslegungsdaten_unicode = headUnicode.GetBytes(bau.form1_auslegungsdaten)

        bau.form1_spezifikation = Trim(Text1_10.Text)
        UTILITYStringReplace(Chr(13), "{13}", bau.form1_spezifikation)
        UTILITYStringReplace(Chr(10), "", bau.form1_spezifikation)
        ReDim bau.form1_spezifikation_unicode(510)
        bau.form1_spezifikation_unicode = headUnicode.GetBytes(bau.form1_spezifikation)

        bau.form1_kommission1 = Trim(Text1_11.Text)
        ReDim bau.form1_kommission1_unicode(160)
        bau.form1_kommission1_unicode = headUnicode.GetBytes(bau.form1_kommission1)

        bau.form1_welvenortyp = Trim(Text1_12.Text)
        ReDim bau.form1_welvenortyp_unicode(160)
        bau.form1_welvenortyp_unicode = headUnicode.GetBytes(bau.form1_welvenortyp)

        bau.form1_index1 = Trim(Text1_13.Text)
        ReDim bau.form1_index1_unicode(20)
        bau.form1_index1_unicode = headUnicode.GetBytes(bau.form1_index1)
        bau.form1_index2 = Trim(Text1_15.Text)
        ReDim bau.form1_index2_unicode(20)
        bau.form1_index2_unicode = headUnicode.GetBytes(bau.form1_index2)
        bau.form1_index3 = Trim(Text1_17.Text)
        ReDim bau.form1_index3_unicode(20)
        bau.form1_index3_unicode = headUnicode.GetBytes(bau.form1_index3)
        bau.form1_index4 = Trim(Text1_19.Text)
        ReDim bau.form1_index4_unicode(20)
        bau.form1_index4_unicode = headUnicode.GetBytes(bau.form1_index4)

        bau.form1_revision1 = Trim(Text1_14.Text)
        ReDim bau.form1_revision1_unicode(160)
        bau.form1_revision1_unicode = headUnicode.GetBytes(bau.form1_revision1)
        bau.form1_revision2 = Trim(Text1_16.Text)
        ReDim bau.form1_revision2_unicode(160)
        bau.form1_revision2_unicode = headUnicode.GetBytes(bau.form1_revision2)
        bau.form1_revision3 = Trim(Text1_18.Text)
        ReDim bau.form1_revision3_unicode(160)
        bau.form1_revision3_unicode = headUnicode.GetBytes(bau.form1_revision3)
        bau.form1_revision4 = Trim(Text1_20.Text)
        ReDim bau.form1_revision4_unicode(160)
        bau.form1_revision4_unicode = headUnicode.GetBytes(bau.form1_revision4)

        bau.form1_t1 = Trim(Text1_21.Text)
        ReDim bau.form1_t1_unicode(160)
        bau.form1_t1_unicode = headUnicode.GetBytes(bau.form1_t1)
        bau.form1_t2 = Trim(Text1_23.Text)
        ReDim bau.form1_t2_unicode(160)
        bau.form1_t2_unicode = headUnicode.GetBytes(bau.form1_t2)
        bau.form1_t3 = Trim(Text1_25.Text)
        ReDim bau.form1_t3_unicode(160)
        bau.form1_t3_unicode = headUnicode.GetBytes(bau.form1_t3)
        bau.form1_t4 = Trim(Text1_27.Text)
        ReDim bau.form1_t4_unicode(160)
        bau.form1_t4_unicode = headUnicode.GetBytes(bau.form1_t4)
        bau.form1_t5 = Trim(Text1_29.Text)
        ReDim bau.form1_t5_unicode(160)
        bau.form1_t5_unicode = headUnicode.GetBytes(bau.form1_t5)
        bau.form1_t6 = Trim(Text1_31.Text)
        ReDim bau.form1_t6_unicode(160)
        bau.form1_t6_unicode = headUnicode.GetBytes(bau.form1_t6)

        bau.form1_w1 = Trim(Text1_22.Text)
        ReDim bau.form1_w1_unicode(160)
        bau.form1_w1_unicode = headUnicode.GetBytes(bau.form1_w1)
        bau.form1_w2 = Trim(Text1_24.Text)
        ReDim bau.form1_w2_unicode(160)
        bau.form1_w2_unicode = headUnicode.GetBytes(bau.form1_w2)
        bau.form1_w3 = Trim(Text1_26.Text)
        ReDim bau.form1_w3_unicode(160)
        bau.form1_w3_unicode = headUnicode.GetBytes(bau.form1_w3)
        bau.form1_w4 = Trim(Text1_28.Text)
        ReDim bau.form1_w4_unicode(160)
        bau.form1_w4_unicode = headUnicode.GetBytes(bau.form1_w4)
        bau.form1_w5 = Trim(Text1_30.Text)
        ReDim bau.form1_w5_unicode(160)
        bau.form1_w5_unicode = headUnicode.GetBytes(bau.form1_w5)
        bau.form1_w6 = Trim(Text1_32.Text)
        ReDim bau.form1_w6_unicode(160)
        bau.form1_w6_unicode = headUnicode.GetBytes(bau.form1_w6)

        'Deckblattauswahl
        Dim w As String
        w = Combo1.SelectedItem.ToString()
        Dim i As Integer
        i = w.IndexOf("|")
        If i >= 0 Then
            w = Trim(w.Substring(i + 1, 4))
            bau.form1_ideckblatt = CInt(Val(w))    ' DECKBLATTINDEX
        Else
            bau.form1_ideckblatt = 0
        End If

    End Sub

    '***************************************************************
    'FORMULARWERTE EINTRAGEN
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Utility_ErrPos = "01:FormMitWertenBelegen"

        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper())

        RTB1.Clear()

        Utility_ErrPos = "02:FormMitWertenBelegen"
        'Speicher Status
        If Utility_MussModulGespeichertWerden = True Then
            StatusBarPanelSpeicherstatus.Text = "T"
        End If
        If Utility_MussModulGespeichertWerden = False Then
            StatusBarPanelSpeicherstatus.Text = "F"
        End If
        'Berechnungs-Status
        If bau.Berechnet = 0 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 17)
        If bau.Berechnet = 1 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        If bau.Berechnet = 2 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)

        '***********************************************ELEMENTE EFELDER**************************************************
        Utility_ErrPos = "03:FormMitWertenBelegen"

        efelder0(0) = "A-          -          -  -  "

        efelder1(0) = "A-          -          -  -  "
        efelder1(1) = "A-          -          -  -  "
        efelder1(2) = "A-          -          -  -  "
        efelder1(3) = "A-          -          -  -  "
        efelder1(4) = "A-          -          -  -  "
        efelder1(5) = "A-          -          -  -  "
        efelder1(6) = "A-          -          -  -  "
        efelder1(7) = "A-          -          -  -  "
        efelder1(8) = "A-          -          -  -  "
        efelder1(9) = "A-          -          -  -  "
        efelder1(10) = "A-          -          -  -  "
        efelder1(11) = "A-          -          -  -  "
        efelder1(12) = "A-          -          -  -  "
        efelder1(13) = "A-          -          -  -  "
        efelder1(14) = "A-          -          -  -  "
        efelder1(15) = "A-          -          -  -  "
        efelder1(16) = "A-          -          -  -  "
        efelder1(17) = "A-          -          -  -  "
        efelder1(18) = "A-          -          -  -  "
        efelder1(19) = "A-          -          -  -  "
        efelder1(20) = "A-          -          -  -  "
        efelder1(21) = "A-          -          -  -  "
        efelder1(22) = "A-          -          -  -  "
        efelder1(23) = "A-          -          -  -  "
        efelder1(24) = "A-          -          -  -  "
        efelder1(25) = "A-          -          -  -  "
        efelder1(26) = "A-          -          -  -  "
        efelder1(27) = "A-          -          -  -  "
        efelder1(28) = "A-          -          -  -  "
        efelder1(29) = "A-          -          -  -  "
        efelder1(30) = "A-          -          -  -  "
        efelder1(31) = "A-          -          -  -  "
        efelder1(32) = "A-          -          -  -  "

        Utility_ErrPos = "04:FormMitWertenBelegen"

        '***********************************************ELEMENTE ERLAUBT**************************************************
        Utility_ErrPos = "05:FormMitWertenBelegen"

        erlaubt0(0) = ""


        erlaubt1(0) = ""
        erlaubt1(1) = ""
        erlaubt1(2) = ""
        erlaubt1(3) = ""
        erlaubt1(4) = ""
        erlaubt1(5) = ""
        erlaubt1(6) = ""
        erlaubt1(7) = ""
        erlaubt1(8) = ""
        erlaubt1(9) = ""
        erlaubt1(10) = ""
        erlaubt1(11) = ""
        erlaubt1(12) = ""
        erlaubt1(13) = ""
        erlaubt1(14) = ""
        erlaubt1(15) = ""
        erlaubt1(16) = ""
        erlaubt1(17) = ""
        erlaubt1(18) = ""
        erlaubt1(19) = ""
        erlaubt1(20) = ""
        erlaubt1(21) = ""
        erlaubt1(22) = ""
        erlaubt1(23) = ""
        erlaubt1(24) = ""
        erlaubt1(25) = ""
        erlaubt1(26) = ""
        erlaubt1(27) = ""
        erlaubt1(28) = ""
        erlaubt1(29) = ""
        erlaubt1(30) = ""
        erlaubt1(31) = ""
        erlaubt1(32) = ""
        ''''''''''''''''''''''''''''''''STRING AUS UNICODE FOLGEN'''''''''''''''''''''''''''''''
        'Unicode --> String
        Utility_ErrPos = "06:FormMitWertenBelegen"
        UTILITYUnicode_AufString(bau.ModulBezeichnungUnicode, bau.ModulBezeichnung)
        Text0_0.Text = Trim(bau.ModulBezeichnung)

        UTILITYUnicode_AufString(bau.form1_erstellt_unicode, bau.form1_erstellt)
        Text1_0.Text = Trim(bau.form1_erstellt)

        UTILITYUnicode_AufString(bau.form1_geprueft_unicode, bau.form1_geprueft)
        Text1_1.Text = Trim(bau.form1_geprueft)

        UTILITYUnicode_AufString(bau.form1_kommission_unicode, bau.form1_kommission)
        Text1_2.Text = Trim(bau.form1_kommission)

        UTILITYUnicode_AufString(bau.form1_dokunr_unicode, bau.form1_dokunr)
        Text1_3.Text = Trim(bau.form1_dokunr)

        UTILITYUnicode_AufString(bau.form1_titel_unicode, bau.form1_titel)
        Text1_4.Text = Trim(bau.form1_titel)

        UTILITYUnicode_AufString(bau.form1_anlage_projekt_unicode, bau.form1_anlage_projekt)
        Text1_5.Text = bau.form1_anlage_projekt

        UTILITYUnicode_AufString(bau.form1_kunde_unicode, bau.form1_kunde)
        Text1_6.Text = bau.form1_kunde

        UTILITYUnicode_AufString(bau.form1_bestellnummer_unicode, bau.form1_bestellnummer)
        Text1_7.Text = bau.form1_bestellnummer

        UTILITYUnicode_AufString(bau.form1_anlagenkennzeichen_unicode, bau.form1_anlagenkennzeichen)
        UTILITYStringReplace("{13}", Chr(13) & Chr(10), bau.form1_anlagenkennzeichen)
        Text1_8.Text = bau.form1_anlagenkennzeichen

        UTILITYUnicode_AufString(bau.form1_auslegungsdaten_unicode, bau.form1_auslegungsdaten)
        Text1_9.Text = bau.form1_auslegungsdaten

        UTILITYUnicode_AufString(bau.form1_spezifikation_unicode, bau.form1_spezifikation)
        UTILITYStringReplace("{13}", Chr(13) & Chr(10), bau.form1_spezifikation)
        Text1_10.Text = bau.form1_spezifikation

        UTILITYUnicode_AufString(bau.form1_kommission1_unicode, bau.form1_kommission1)
        Text1_11.Text = bau.form1_kommission1

        UTILITYUnicode_AufString(bau.form1_welvenortyp_unicode, bau.form1_welvenortyp)
        Text1_12.Text = bau.form1_welvenortyp

        UTILITYUnicode_AufString(bau.form1_index1_unicode, bau.form1_index1)
        Text1_13.Text = bau.form1_index1
        UTILITYUnicode_AufString(bau.form1_index2_unicode, bau.form1_index2)
        Text1_15.Text = bau.form1_index2
        UTILITYUnicode_AufString(bau.form1_index3_unicode, bau.form1_index3)
        Text1_17.Text = bau.form1_index3
        UTILITYUnicode_AufString(bau.form1_index4_unicode, bau.form1_index4)
        Text1_19.Text = bau.form1_index4

        UTILITYUnicode_AufString(bau.form1_revision1_unicode, bau.form1_revision1)
        Text1_14.Text = bau.form1_revision1
        UTILITYUnicode_AufString(bau.form1_revision2_unicode, bau.form1_revision2)
        Text1_16.Text = bau.form1_revision2
        UTILITYUnicode_AufString(bau.form1_revision3_unicode, bau.form1_revision3)
        Text1_18.Text = bau.form1_revision3
        UTILITYUnicode_AufString(bau.form1_revision4_unicode, bau.form1_revision4)
        Text1_20.Text = bau.form1_revision4

        UTILITYUnicode_AufString(bau.form1_t1_unicode, bau.form1_t1)
        Text1_21.Text = bau.form1_t1
        UTILITYUnicode_AufString(bau.form1_t2_unicode, bau.form1_t2)
        Text1_23.Text = bau.form1_t2
        UTILITYUnicode_AufString(bau.form1_t3_unicode, bau.form1_t3)
        Text1_25.Text = bau.form1_t3
        UTILITYUnicode_AufString(bau.form1_t4_unicode, bau.form1_t4)
        Text1_27.Text = bau.form1_t4
        UTILITYUnicode_AufString(bau.form1_t5_unicode, bau.form1_t5)
        Text1_29.Text = bau.form1_t5
        UTILITYUnicode_AufString(bau.form1_t6_unicode, bau.form1_t6)
        Text1_31.Text = bau.form1_t6

        UTILITYUnicode_AufString(bau.form1_w1_unicode, bau.form1_w1)
        Text1_22.Text = bau.form1_w1
        UTILITYUnicode_AufString(bau.form1_w2_unicode, bau.form1_w2)
        Text1_24.Text = bau.form1_w2
        UTILITYUnicode_AufString(bau.form1_w3_unicode, bau.form1_w3)
        Text1_26.Text = bau.form1_w3
        UTILITYUnicode_AufString(bau.form1_w4_unicode, bau.form1_w4)
        Text1_28.Text = bau.form1_w4
        UTILITYUnicode_AufString(bau.form1_w5_unicode, bau.form1_w5)
        Text1_30.Text = bau.form1_w5
        UTILITYUnicode_AufString(bau.form1_w6_unicode, bau.form1_w6)
        Text1_32.Text = bau.form1_w6


        Utility_ErrPos = "07:FormMitWertenBelegen"
        Try
            Combo1.BeginUpdate()
            Combo1.Items.Clear()
            LeseDeckblattVorlagen(Combo1)

            Combo1.SelectedIndex = 0    'geht so nicht mehr weil Index ist -1   19.01.2016

            'Auf den Richtigen Index einstellen, damit das Form3 richtig wegschreibt
            Dim ii As Integer
            For ii = 0 To Combo1.Items.Count - 1
                Combo1.SelectedIndex = ii
                Dim b As String
                b = Combo1.SelectedItem.ToString()
                Dim i As Integer
                i = b.IndexOf("|")
                b = Trim(b.Substring(i + 1, 4))
                If Val(b) = bau.form1_ideckblatt Then
                    Exit For
                End If
            Next

            Combo1.EndUpdate()
        Catch
        End Try

        Utility_ErrPos = "08:FormMitWertenBelegen"
        If woher = "LOAD" Or woher = "DATENLADEN" Then
            If bau.Berechnet = 2 Then
                ErgebnisBelegen("FORMMITWERTENBELEGEN", "")
            End If
        End If

    End Function

End Class
