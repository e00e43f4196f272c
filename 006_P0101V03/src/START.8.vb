' Auslesen copies the current entries of the START form into the shared object bau so that later
' code can work from bau instead of the controls. It reads in a fixed order: the selected tab sets
' the series, combo boxes and LB1 are parsed as text after a "|" separator, the first selected row
' of each of the four list views is copied column by column, and each text field is trimmed and
' also stored as a UTF-16 byte array. Load cases and the numeric value blocks are handed to
' WertAuslesen one control and array slot at a time. Because of On Error Resume Next, a failing
' statement is skipped and its bau field keeps whatever value it had before.
Imports System.Text

Partial Public Class START
    Inherits System.Windows.Forms.Form


#Region "Parameter der Bauteile auslesen:Auslesen"

    ''' <summary>
    ''' Reads every input of the form into bau in one pass; woher is only upper-cased here and does
    ''' not change which fields are read.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")
        ' s is reused as scratch text for every control below, so under On Error Resume Next a
        ' statement that throws before assigning s leaves the previous control's text in it for
        ' the next line.
        Dim s As String = ""
        Dim typ As String = ""
        ' pos serves both as the "|" position from InStr and as the loop index over list view
        ' items.
        Dim pos As Integer
        Dim anzahl As Integer

        ' Created once further down and shared by all text-to-byte conversions.
        Dim Encoding As Text.UnicodeEncoding

        '#########################################################
        ' Daten auslesen 
        '#########################################################
        On Error Resume Next
        ' Records a position marker in Utility_ErrPos before any reads start.
        Utility_ErrPos = "01:Auslesen"

        ' Upper-casing an empty default stays empty.
        woher = woher.ToUpper

        ' auf welcher Karte?
        If Me.TabControl2.SelectedIndex = 0 Then bau.form1_GewaehlteSerie = 1
        ' The mapping is not in tab order: index 0 gives series 1, 1 gives 2, 3 gives 3 and 2
        ' gives 4; any other index leaves form1_GewaehlteSerie unchanged.
        If Me.TabControl2.SelectedIndex = 1 Then bau.form1_GewaehlteSerie = 2
        If Me.TabControl2.SelectedIndex = 3 Then bau.form1_GewaehlteSerie = 3
        If Me.TabControl2.SelectedIndex = 2 Then bau.form1_GewaehlteSerie = 4

        ' Kombobox für 803neu 
        s = Me.ComboAntrieb803neu.SelectedItem.ToString
        ' InStr is 1-based and returns 0 when there is no "|", so the guard below skips the
        ' assignment and the previous drive value stays.
        pos = InStr(s, "|")
        If pos > 0 Then
            ' Takes everything after the first "|", trims it and converts it with Val; for
            ' example, text ending in "| 12" gives Mid " 12", Trim "12" and Val 12, while
            ' non-numeric text after the bar gives 0.
            bau.form1_GewaehlterAntrieb803neu = Val(Trim(Mid(s, pos + 1)))
        End If

        ' Kombobox für 802
        s = Me.ComboAntrieb802.SelectedItem.ToString
        pos = InStr(s, "|")
        If pos > 0 Then
            ' Same "|" parsing as for the 803neu drive, applied to the 802 drive combo.
            bau.form1_GewaehlterAntrieb802 = Val(Trim(Mid(s, pos + 1)))
        End If

        ' Kombobox für 801
        s = Me.ComboAntrieb801.SelectedItem.ToString
        pos = InStr(s, "|")
        If pos > 0 Then
            ' Same "|" parsing, applied to the 801 drive combo.
            bau.form1_GewaehlterAntrieb801 = Val(Trim(Mid(s, pos + 1)))
        End If

        ' WST für Anschluss
        s = Me.Combo1_0.SelectedItem.ToString
        pos = InStr(s, "|")
        If pos > 0 Then
            ' Material number for the connection is the numeric part after the "|" in Combo1_0.
            bau.form1_WSTNRAnschluss = Val(Trim(Mid(s, pos + 1)))
        End If

        ' WST für Gehäuse oder Retourn
        s = Me.Combo1_1.SelectedItem.ToString
        pos = InStr(s, "|")
        If pos > 0 Then
            ' Material number for the housing is parsed the same way from Combo1_1.
            bau.form1_WSTNRGehaeuse = Val(Trim(Mid(s, pos + 1)))
        End If

        ' WST für Entwässerung
        s = Me.Combo1_2.SelectedItem.ToString
        pos = InStr(s, "|")
        If pos > 0 Then
            ' Material number for the drainage is parsed the same way from Combo1_2.
            bau.form1_WSTNREntwaesserung = Val(Trim(Mid(s, pos + 1)))
        End If

        ' Nenndurchmesser auslesen
        s = LB1.SelectedItem.ToString
        pos = InStr(s, "|")
        ' Unlike the combos there is no pos > 0 check: without a "|" pos is 0, Mid(s, 1) returns
        ' the whole line and Val reads only its leading number.
        bau.form1_dnpos = Val(Trim(Mid(s, pos + 1)))

        ' Kontrolle
        bau.form1_dn = Val(Mid(s, 1, 4))
        bau.form1_d0 = Val(Mid(s, 15, 4))

        ' Typ für die neue 803 - gewählten Typ auflisten
        bau.form1_typbez803neu = ""
        ' Scans from the top and stops at the first selected row via Exit For, so with
        ' multi-select only the topmost selected row counts.
        For pos = 0 To LV803neu.Items.Count - 1
            If LV803neu.Items(pos).Selected = True Then
                ' Typbezeichnung
                s = LV803neu.Items(pos).Text
                bau.form1_typbez803neu = Trim(s)
                ' Typ (Nenndruck)
                s = LV803neu.Items(pos).SubItems(4).Text
                ' Column 4 is read numerically with Val; the text columns 8 to 11 below are
                ' trimmed and upper-cased so their stored form does not depend on how the list was
                ' filled.
                bau.form1_GewaehlterTyp803neu = Val(s)
                ' Anschlussart
                s = LV803neu.Items(pos).SubItems(8).Text
                bau.form1_GewaehlterAnschluss803neu = UCase(Trim(s))
                ' ob mit Antrieb
                s = LV803neu.Items(pos).SubItems(9).Text
                bau.form1_GewaehltMitAntrieb803neu = UCase(Trim(s))
                ' ob mit Messumformer
                s = LV803neu.Items(pos).SubItems(10).Text
                bau.form1_GewaehltMitMessumformer803neu = UCase(Trim(s))
                ' Klappentyp
                s = LV803neu.Items(pos).SubItems(11).Text
                ' A row with fewer than 12 subitems throws on the missing column, that statement
                ' is skipped, and the field keeps its previous value.
                bau.form1_GewaehlterKlappentyp803neu = UCase(Trim(s))
                Exit For
            End If
        Next

        ' Typ für die alte 803 - gewählten Typ auflisten
        bau.form1_typbez803alt = ""
        For pos = 0 To LV803alt.Items.Count - 1
            If LV803alt.Items(pos).Selected = True Then
                ' Typbezeichnung
                s = LV803alt.Items(pos).Text
                bau.form1_typbez803alt = Trim(s)
                ' Typ (Nenndruck)
                s = LV803alt.Items(pos).SubItems(4).Text
                bau.form1_GewaehlterTyp803alt = Val(s)
                ' Anschlussart
                s = LV803alt.Items(pos).SubItems(8).Text
                bau.form1_GewaehlterAnschluss803alt = UCase(Trim(s))
                ' ob mit Antrieb
                s = LV803alt.Items(pos).SubItems(9).Text
                bau.form1_GewaehltMitAntrieb803alt = UCase(Trim(s))
                ' ob mit Messumformer
                s = LV803alt.Items(pos).SubItems(10).Text
                bau.form1_GewaehltMitMessumformer803alt = UCase(Trim(s))
                ' Klappentyp
                s = LV803alt.Items(pos).SubItems(11).Text
                bau.form1_GewaehlterKlappentyp803alt = UCase(Trim(s))
                Exit For
            End If
        Next

        ' Typ für die 801 - gewählten Typ auflisten
        bau.form1_typbez801 = ""
        ' Same first-selected-row scan and column layout, applied to the 801 list view.
        For pos = 0 To LV801.Items.Count - 1
            If LV801.Items(pos).Selected = True Then
                ' Typbezeichnung
                s = LV801.Items(pos).Text
                bau.form1_typbez801 = Trim(s)
                ' Typ (Nenndruck)
                s = LV801.Items(pos).SubItems(4).Text
                bau.form1_GewaehlterTyp801 = Val(s)
                ' Anschlussart
                s = LV801.Items(pos).SubItems(8).Text
                bau.form1_GewaehlterAnschluss801 = UCase(Trim(s))
                ' ob mit Antrieb
                s = LV801.Items(pos).SubItems(9).Text
                bau.form1_GewaehltMitAntrieb801 = UCase(Trim(s))
                ' ob mit Messumformer
                s = LV801.Items(pos).SubItems(10).Text
                bau.form1_GewaehltMitMessumformer801 = UCase(Trim(s))
                ' Klappentyp
                s = LV801.Items(pos).SubItems(11).Text
                bau.form1_GewaehlterKlappentyp801 = UCase(Trim(s))
                Exit For
            End If
        Next

        ' Typ für die 802 - gewählten Typ auflisten
        bau.form1_typbez802 = ""
        ' Same first-selected-row scan and column layout, applied to the 802 list view.
        For pos = 0 To LV802.Items.Count - 1
            If LV802.Items(pos).Selected = True Then
                ' Typbezeichnung
                s = LV802.Items(pos).Text
                bau.form1_typbez802 = Trim(s)
                ' Typ (Nenndruck)
                s = LV802.Items(pos).SubItems(4).Text
                bau.form1_GewaehlterTyp802 = Val(s)
                ' Anschlussart
                s = LV802.Items(pos).SubItems(8).Text
                bau.form1_GewaehlterAnschluss802 = UCase(Trim(s))
                ' ob mit Antrieb
                s = LV802.Items(pos).SubItems(9).Text
                bau.form1_GewaehltMitAntrieb802 = UCase(Trim(s))
                ' ob mit Messumformer
                s = LV802.Items(pos).SubItems(10).Text
                bau.form1_GewaehltMitMessumformer802 = UCase(Trim(s))
                ' Klappentyp
                s = LV802.Items(pos).SubItems(11).Text
                bau.form1_GewaehlterKlappentyp802 = UCase(Trim(s))
                Exit For
            End If
        Next

        ' Anlage/Angebot/Kommision/Turbine/Typ/Anschlusswerkstoff/Gehäusewerkstoff/Schweißende/Fugenform/Entwässerung/Flansch
        Encoding = New System.Text.UnicodeEncoding()

        bau.ModulBezeichnung = Trim(Text0_0.Text)
        ' The 161-byte array is replaced at once by the result of GetBytes, so the stored length
        ' is twice the trimmed text length; for example, "AB" ends up as 4 bytes and an empty
        ' field as 0 bytes.
        bau.ModulBezeichnungUnicode = New Byte(160) {}
        bau.ModulBezeichnungUnicode = Encoding.GetBytes(bau.ModulBezeichnung)

        ' Each of the following text fields follows the same pattern: the trimmed text is kept as
        ' a string and as its UTF-16 bytes, and both must be updated together if a field is added.
        bau.form1_Anlage = Trim(Text1_0.Text)
        bau.form1_AnlageUnicode = New Byte(160) {}
        bau.form1_AnlageUnicode = Encoding.GetBytes(bau.form1_Anlage)

        bau.form1_AngebotNummer = Trim(Text1_1.Text)
        bau.form1_AngebotNummerUnicode = New Byte(160) {}
        bau.form1_AngebotNummerUnicode = Encoding.GetBytes(bau.form1_AngebotNummer)

        bau.form1_KommissionNummer = Trim(Text1_2.Text)
        bau.form1_KommissionNummerUnicode = New Byte(160) {}
        bau.form1_KommissionNummerUnicode = Encoding.GetBytes(bau.form1_KommissionNummer)

        bau.form1_BestellNummer = Trim(Text1_3.Text)
        bau.form1_BestellNummerUnicode = New Byte(160) {}
        bau.form1_BestellNummerUnicode = Encoding.GetBytes(bau.form1_BestellNummer)

        bau.form1_TurbinenNummer = Trim(Text1_4.Text)
        bau.form1_TurbinenNummerUnicode = New Byte(160) {}
        bau.form1_TurbinenNummerUnicode = Encoding.GetBytes(bau.form1_TurbinenNummer)

        bau.form1_AngebotPosition = Trim(Text1_5.Text)
        bau.form1_AngebotPositionUnicode = New Byte(160) {}
        bau.form1_AngebotPositionUnicode = Encoding.GetBytes(bau.form1_AngebotPosition)

        bau.form1_KommissionPosition = Trim(Text1_6.Text)
        bau.form1_KommissionPositionUnicode = New Byte(160) {}
        bau.form1_KommissionPositionUnicode = Encoding.GetBytes(bau.form1_KommissionPosition)

        bau.form1_Anschlusswerkstoff = Trim(Text1_7.Text)
        bau.form1_AnschlusswerkstoffUnicode = New Byte(160) {}
        bau.form1_AnschlusswerkstoffUnicode = Encoding.GetBytes(bau.form1_Anschlusswerkstoff)

        bau.form1_GehaeuseWerkstoff = Trim(Text1_8.Text)
        bau.form1_GehaeuseWerkstoffUnicode = New Byte(160) {}
        bau.form1_GehaeuseWerkstoffUnicode = Encoding.GetBytes(bau.form1_GehaeuseWerkstoff)

        bau.form1_Schweissende = Trim(Text1_9.Text)
        bau.form1_SchweissendeUnicode = New Byte(160) {}
        bau.form1_SchweissendeUnicode = Encoding.GetBytes(bau.form1_Schweissende)

        bau.form1_Fugenform = Trim(Text1_10.Text)
        bau.form1_FugenformUnicode = New Byte(160) {}
        bau.form1_FugenformUnicode = Encoding.GetBytes(bau.form1_Fugenform)

        bau.form1_Entwaesserung = Trim(Text1_11.Text)
        bau.form1_EntwaesserungUnicode = New Byte(160) {}
        bau.form1_EntwaesserungUnicode = Encoding.GetBytes(bau.form1_Entwaesserung)

        bau.form1_Flansch = Trim(Text1_12.Text)
        bau.form1_FlanschUnicode = New Byte(160) {}
        bau.form1_FlanschUnicode = Encoding.GetBytes(bau.form1_Flansch)

        ' Text1_13 is read last although it comes after the flange field; its bytes go into the
        ' separate drainage-material byte field.
        bau.form1_EntwaesserungWerkstoff = Trim(Text1_13.Text)
        bau.form1_EntwaesserungWerkstoffUnicode = New Byte(160) {}
        bau.form1_EntwaesserungWerkstoffUnicode = Encoding.GetBytes(bau.form1_EntwaesserungWerkstoff)

        ' Lastfallbezeichnung A
        bau.form1_Lastfall_Bez(1) = Trim(Me.TextA_bez.Text)
        bau.form1_LastfallA_Bez_Unicode = New Byte(160) {}
        bau.form1_LastfallA_Bez_Unicode = Encoding.GetBytes(bau.form1_Lastfall_Bez(1))

        ' Lastfallbezeichnung B
        bau.form1_Lastfall_Bez(2) = Trim(Me.TextB_bez.Text)
        bau.form1_LastfallB_Bez_Unicode = New Byte(160) {}
        bau.form1_LastfallB_Bez_Unicode = Encoding.GetBytes(bau.form1_Lastfall_Bez(2))

        ' Lastfallbezeichnung C
        bau.form1_Lastfall_Bez(3) = Trim(Me.TextC_bez.Text)
        bau.form1_LastfallC_Bez_Unicode = New Byte(160) {}
        bau.form1_LastfallC_Bez_Unicode = Encoding.GetBytes(bau.form1_Lastfall_Bez(3))

        ' Lastfallbezeichnung D
        bau.form1_Lastfall_Bez(4) = Trim(Me.TextD_bez.Text)
        bau.form1_LastfallD_Bez_Unicode = New Byte(160) {}
        bau.form1_LastfallD_Bez_Unicode = Encoding.GetBytes(bau.form1_Lastfall_Bez(4))

        ' Lastfallbezeichnung E
        bau.form1_Lastfall_Bez(5) = Trim(Me.TextE_bez.Text)
        bau.form1_LastfallE_Bez_Unicode = New Byte(160) {}
        bau.form1_LastfallE_Bez_Unicode = Encoding.GetBytes(bau.form1_Lastfall_Bez(5))

        ' Lastfallbezeichnung F
        bau.form1_Lastfall_Bez(6) = Trim(Me.TextF_bez.Text)
        bau.form1_LastfallF_Bez_Unicode = New Byte(160) {}
        bau.form1_LastfallF_Bez_Unicode = Encoding.GetBytes(bau.form1_Lastfall_Bez(6))

        ' Kontrollkästchen
        bau.form1_Lastfall(1) = Me.CB_A.Checked
        bau.form1_Lastfall(2) = Me.CB_B.Checked
        bau.form1_Lastfall(3) = Me.CB_C.Checked
        bau.form1_Lastfall(4) = Me.CB_D.Checked
        bau.form1_Lastfall(5) = Me.CB_E.Checked
        bau.form1_Lastfall(6) = Me.CB_F.Checked


        ' Betriebsdruck, Temperatur, Medium
        WertAuslesen(Me.TextA_pb, bau.form1_Lastfall_pb(1))
        WertAuslesen(Me.TextA_tb, bau.form1_Lastfall_tb(1))
        WertAuslesen(Me.TextA_qm, bau.form1_Lastfall_qm(1))
        WertAuslesen(Me.TextB_pb, bau.form1_Lastfall_pb(2))
        WertAuslesen(Me.TextB_tb, bau.form1_Lastfall_tb(2))
        WertAuslesen(Me.TextB_qm, bau.form1_Lastfall_qm(2))
        WertAuslesen(Me.TextC_pb, bau.form1_Lastfall_pb(3))
        WertAuslesen(Me.TextC_tb, bau.form1_Lastfall_tb(3))
        WertAuslesen(Me.TextC_qm, bau.form1_Lastfall_qm(3))
        WertAuslesen(Me.TextD_pb, bau.form1_Lastfall_pb(4))
        WertAuslesen(Me.TextD_tb, bau.form1_Lastfall_tb(4))
        WertAuslesen(Me.TextD_qm, bau.form1_Lastfall_qm(4))
        WertAuslesen(Me.TextE_pb, bau.form1_Lastfall_pb(5))
        WertAuslesen(Me.TextE_tb, bau.form1_Lastfall_tb(5))
        WertAuslesen(Me.TextE_qm, bau.form1_Lastfall_qm(5))
        WertAuslesen(Me.TextF_pb, bau.form1_Lastfall_pb(6))
        WertAuslesen(Me.TextF_tb, bau.form1_Lastfall_tb(6))
        WertAuslesen(Me.TextF_qm, bau.form1_Lastfall_qm(6))

        ' Allgemeine Werte
        WertAuslesen(Me.Text2_4, bau.form1_werte1(4))
        WertAuslesen(Me.Text2_5, bau.form1_werte1(5))
        WertAuslesen(Me.Text2_6, bau.form1_werte1(6))
        WertAuslesen(Me.Text2_7, bau.form1_werte1(7))
        WertAuslesen(Me.Text2_8, bau.form1_werte1(8))
        WertAuslesen(Me.Text2_9, bau.form1_werte1(9))
        WertAuslesen(Me.Text2_10, bau.form1_werte1(10))
        WertAuslesen(Me.Text2_11, bau.form1_werte1(11))
        WertAuslesen(Me.Text2_12, bau.form1_werte1(12))
        WertAuslesen(Me.Text2_13, bau.form1_werte1(13))
        WertAuslesen(Me.Text2_14, bau.form1_werte1(14))
        WertAuslesen(Me.Text2_15, bau.form1_werte1(15))

        ' Berechnungsmethode
        If RB0.Checked = True Then
            bau.form1_Berechnungsmethode = 0
        ElseIf RB1.Checked = True Then
            bau.form1_Berechnungsmethode = 1
        End If

        ' 803 neu Werte
        If CBAbmessung803neu.Checked = False Then bau.form1_803neu_KMasseFlag = 0
        If CBAbmessung803neu.Checked = True Then bau.form1_803neu_KMasseFlag = -1
        ' Text3_0 to Text3_21 fill form1_werte3 indices 0 to 21, so the box suffix equals the
        ' array index.
        WertAuslesen(Me.Text3_0, bau.form1_werte3(0))
        WertAuslesen(Me.Text3_1, bau.form1_werte3(1))
        WertAuslesen(Me.Text3_2, bau.form1_werte3(2))
        WertAuslesen(Me.Text3_3, bau.form1_werte3(3))
        WertAuslesen(Me.Text3_4, bau.form1_werte3(4))
        WertAuslesen(Me.Text3_5, bau.form1_werte3(5))
        WertAuslesen(Me.Text3_6, bau.form1_werte3(6))
        WertAuslesen(Me.Text3_7, bau.form1_werte3(7))
        WertAuslesen(Me.Text3_8, bau.form1_werte3(8))
        WertAuslesen(Me.Text3_9, bau.form1_werte3(9))
        WertAuslesen(Me.Text3_10, bau.form1_werte3(10))
        WertAuslesen(Me.Text3_11, bau.form1_werte3(11))
        WertAuslesen(Me.Text3_12, bau.form1_werte3(12))
        WertAuslesen(Me.Text3_13, bau.form1_werte3(13))
        WertAuslesen(Me.Text3_14, bau.form1_werte3(14))
        WertAuslesen(Me.Text3_15, bau.form1_werte3(15))
        WertAuslesen(Me.Text3_16, bau.form1_werte3(16))
        WertAuslesen(Me.Text3_17, bau.form1_werte3(17))
        WertAuslesen(Me.Text3_18, bau.form1_werte3(18))
        WertAuslesen(Me.Text3_19, bau.form1_werte3(19))
        WertAuslesen(Me.Text3_20, bau.form1_werte3(20))
        WertAuslesen(Me.Text3_21, bau.form1_werte3(21))

        ' 802 Werte
        If CBAbmessung802.Checked = False Then bau.form1_802_KMasseFlag = 0
        If CBAbmessung802.Checked = True Then bau.form1_802_KMasseFlag = -1
        ' The 802 block reads the Text5_* boxes into form1_werte5, indices 0 to 21, box suffix
        ' equal to index.
        WertAuslesen(Me.Text5_0, bau.form1_werte5(0))
        WertAuslesen(Me.Text5_1, bau.form1_werte5(1))
        WertAuslesen(Me.Text5_2, bau.form1_werte5(2))
        WertAuslesen(Me.Text5_3, bau.form1_werte5(3))
        WertAuslesen(Me.Text5_4, bau.form1_werte5(4))
        WertAuslesen(Me.Text5_5, bau.form1_werte5(5))
        WertAuslesen(Me.Text5_6, bau.form1_werte5(6))
        WertAuslesen(Me.Text5_7, bau.form1_werte5(7))
        WertAuslesen(Me.Text5_8, bau.form1_werte5(8))
        WertAuslesen(Me.Text5_9, bau.form1_werte5(9))
        WertAuslesen(Me.Text5_10, bau.form1_werte5(10))
        WertAuslesen(Me.Text5_11, bau.form1_werte5(11))
        WertAuslesen(Me.Text5_12, bau.form1_werte5(12))
        WertAuslesen(Me.Text5_13, bau.form1_werte5(13))
        WertAuslesen(Me.Text5_14, bau.form1_werte5(14))
        WertAuslesen(Me.Text5_15, bau.form1_werte5(15))
        WertAuslesen(Me.Text5_16, bau.form1_werte5(16))
        WertAuslesen(Me.Text5_17, bau.form1_werte5(17))
        WertAuslesen(Me.Text5_18, bau.form1_werte5(18))
        WertAuslesen(Me.Text5_19, bau.form1_werte5(19))
        WertAuslesen(Me.Text5_20, bau.form1_werte5(20))
        WertAuslesen(Me.Text5_21, bau.form1_werte5(21))

        ' 801 Werte
        If CBAbmessung801.Checked = False Then bau.form1_801_KMasseFlag = 0
        ' Same 0 or -1 flag convention for the 801 dimensions checkbox.
        If CBAbmessung801.Checked = True Then bau.form1_801_KMasseFlag = -1
        ' The 801 block reads the Text4_* boxes into form1_werte4, indices 0 to 21.
        WertAuslesen(Me.Text4_0, bau.form1_werte4(0))
        WertAuslesen(Me.Text4_1, bau.form1_werte4(1))
        WertAuslesen(Me.Text4_2, bau.form1_werte4(2))
        WertAuslesen(Me.Text4_3, bau.form1_werte4(3))
        WertAuslesen(Me.Text4_4, bau.form1_werte4(4))
        WertAuslesen(Me.Text4_5, bau.form1_werte4(5))
        WertAuslesen(Me.Text4_6, bau.form1_werte4(6))
        WertAuslesen(Me.Text4_7, bau.form1_werte4(7))
        WertAuslesen(Me.Text4_8, bau.form1_werte4(8))
        WertAuslesen(Me.Text4_9, bau.form1_werte4(9))
        WertAuslesen(Me.Text4_10, bau.form1_werte4(10))
        WertAuslesen(Me.Text4_11, bau.form1_werte4(11))
        WertAuslesen(Me.Text4_12, bau.form1_werte4(12))
        WertAuslesen(Me.Text4_13, bau.form1_werte4(13))
        WertAuslesen(Me.Text4_14, bau.form1_werte4(14))
        WertAuslesen(Me.Text4_15, bau.form1_werte4(15))
        WertAuslesen(Me.Text4_16, bau.form1_werte4(16))
        WertAuslesen(Me.Text4_17, bau.form1_werte4(17))
        WertAuslesen(Me.Text4_18, bau.form1_werte4(18))
        WertAuslesen(Me.Text4_19, bau.form1_werte4(19))
        WertAuslesen(Me.Text4_20, bau.form1_werte4(20))
        WertAuslesen(Me.Text4_21, bau.form1_werte4(21))

        ' 801 neu Werte
        WertAuslesen(Me.Text6_0, bau.form1_werte6(0))
        WertAuslesen(Me.Text6_1, bau.form1_werte6(1))
        WertAuslesen(Me.Text6_2, bau.form1_werte6(2))
        WertAuslesen(Me.Text6_3, bau.form1_werte6(3))
        WertAuslesen(Me.Text6_4, bau.form1_werte6(4))
        WertAuslesen(Me.Text6_5, bau.form1_werte6(5))
        WertAuslesen(Me.Text6_6, bau.form1_werte6(6))
        WertAuslesen(Me.Text6_7, bau.form1_werte6(7))
        WertAuslesen(Me.Text6_8, bau.form1_werte6(8))
        WertAuslesen(Me.Text6_9, bau.form1_werte6(9))
        WertAuslesen(Me.Text6_10, bau.form1_werte6(10))
        WertAuslesen(Me.Text6_11, bau.form1_werte6(11))
        WertAuslesen(Me.Text6_12, bau.form1_werte6(12))
        WertAuslesen(Me.Text6_13, bau.form1_werte6(13))
        WertAuslesen(Me.Text6_14, bau.form1_werte6(14))
        WertAuslesen(Me.Text6_15, bau.form1_werte6(15))
        WertAuslesen(Me.Text6_16, bau.form1_werte6(16))
        WertAuslesen(Me.Text6_17, bau.form1_werte6(17))
        WertAuslesen(Me.Text6_18, bau.form1_werte6(18))
        WertAuslesen(Me.Text6_19, bau.form1_werte6(19))
        WertAuslesen(Me.Text6_20, bau.form1_werte6(20))


    End Sub
#End Region

End Class
