Option Strict Off
Option Explicit On

'----------------------------------------------------------------------------------------------
' sepdaten1: Prüfungen der Zubehör- und Materialauswahl (Zubehörbezeichnung, Spezialventil,
' manuelles Zubehör). Wie sdaten8.8/.9.vb und sdindaten1.10.vb, Texte aus MDIALOG(33, ..).
'----------------------------------------------------------------------------------------------
Partial Public Class sepdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills and checks the accessory, cap, fail-safe and pneumatic-drive choices of the sepdaten1
    ''' form. zube_belegen and the other *_Belegen routines load lists from the sep_* arrays and
    ''' preselect the entries stored in bau. zube_ventilbez then rebuilds the eight LabelZube codes
    ''' from the List2_1 selection and the checked manual fields. ZubeFeld pairs each manual field's
    ''' checkbox and text box by index, and ZubeLabelSetzen puts each code into the first empty
    ''' label. The Auswerten* routines compare chosen codes with List2_0a, List2_1a or List2_1 and
    ''' report matches by message box, while Pneumatik_Berechnen derives a membrane diameter and
    ''' picks a drive from sep_Pneumatik.
    ''' </summary>
    Private Sub zube_ventilbez()
        Dim iindex As Integer
        Dim ibuffer As String = ""
        Dim iselindex As Integer
        Dim c_temp As CheckBox = Nothing
        Dim t_temp As TextBox = Nothing
        Dim l_temp As Label = Nothing

        Utility_ErrPos = "01:zube_ventilbez"

        ' All eight labels are emptied first because ZubeLabelSetzen only writes into a label
        ' whose text is empty; otherwise old codes would stay and new ones would be dropped.
        LabelZube1.Text = ""
        LabelZube2.Text = ""
        LabelZube3.Text = ""
        LabelZube4.Text = ""
        LabelZube5.Text = ""
        LabelZube6.Text = ""
        LabelZube7.Text = ""
        LabelZube8.Text = ""

        'markierte Listeneinträge, dann die manuellen Einträge in die nächsten freien Labels
        iselindex = 0
        ' Only the first five characters of a selected entry, trimmed, count as its code, and each
        ' selected entry takes the next empty label in list order.
        For iindex = 0 To List2_1.Items.Count - 1
            If List2_1.GetSelected(iindex) = True Then
                iselindex = iselindex + 1
                ZubeLabelSetzen(Trim$(Mid(List2_1.Items(iindex).ToString, 1, 5)))
            End If
        Next iindex

        Utility_ErrPos = "02:zube_ventilbez"
        'die ersten N manuellen Felder sind durch die Listenauswahl belegt
        For iindex = 0 To 7
            ZubeFeld(iindex, c_temp, t_temp)
            ' Every box is re-enabled first, so a box disabled by an earlier, larger selection
            ' becomes usable again. Example: with 3 entries selected, C2_0 to C2_2 end up
            ' unchecked and disabled, and C2_3 to C2_7 enabled.
            c_temp.Enabled = True
            If iindex < iselindex Then
                c_temp.Checked = False
                c_temp.Enabled = False
            End If
        Next iindex

        Utility_ErrPos = "03:zube_ventilbez"
        For iindex = 0 To 7
            ZubeFeld(iindex, c_temp, t_temp)
            ' Only boxes that are both enabled and checked add the first five characters of their
            ' text. In the example above, a checked C2_3 with text ' 12.3 ABC' puts '12.3' into
            ' LabelZube4.
            If c_temp.Enabled = True And c_temp.Checked = True Then
                ZubeLabelSetzen(Trim$(Mid(t_temp.Text, 1, 5)))
            End If
        Next iindex

    End Sub

    ''' <summary>
    ''' Maps index 0 to 7 onto the pair C2_n/Text2_n; for any other index both ByRef arguments come
    ''' back unchanged, so a caller that passes Nothing keeps Nothing.
    ''' </summary>
    Private Sub ZubeFeld(ByVal iindex As Integer, ByRef c_temp As CheckBox, ByRef t_temp As TextBox)
        If iindex = 0 Then c_temp = C2_0 : t_temp = Text2_0
        If iindex = 1 Then c_temp = C2_1 : t_temp = Text2_1
        If iindex = 2 Then c_temp = C2_2 : t_temp = Text2_2
        If iindex = 3 Then c_temp = C2_3 : t_temp = Text2_3
        If iindex = 4 Then c_temp = C2_4 : t_temp = Text2_4
        If iindex = 5 Then c_temp = C2_5 : t_temp = Text2_5
        If iindex = 6 Then c_temp = C2_6 : t_temp = Text2_6
        If iindex = 7 Then c_temp = C2_7 : t_temp = Text2_7
    End Sub

    ''' <summary>
    ''' Writes the code into the first of LabelZube1 to LabelZube8 whose text is empty; when all
    ''' eight are filled the code is dropped without notice, so at most eight codes are shown.
    ''' </summary>
    Private Sub ZubeLabelSetzen(ByVal ibuffer As String)
        If LabelZube1.Text = "" Then
            LabelZube1.Text = ibuffer
        ElseIf LabelZube2.Text = "" Then
            LabelZube2.Text = ibuffer
        ElseIf LabelZube3.Text = "" Then
            LabelZube3.Text = ibuffer
        ElseIf LabelZube4.Text = "" Then
            LabelZube4.Text = ibuffer
        ElseIf LabelZube5.Text = "" Then
            LabelZube5.Text = ibuffer
        ElseIf LabelZube6.Text = "" Then
            LabelZube6.Text = ibuffer
        ElseIf LabelZube7.Text = "" Then
            LabelZube7.Text = ibuffer
        ElseIf LabelZube8.Text = "" Then
            LabelZube8.Text = ibuffer
        End If
    End Sub

    ''' <summary>
    ''' Rewrites a manually typed accessory code in place so that the code fills the first five
    ''' characters and any further text follows after a blank, the layout the first-five-character
    ''' comparisons expect; blank input is left untouched.
    ''' </summary>
    Private Sub zube_syntax(ByRef SWert As String)
        Dim pos As Integer
        Dim Y As String = ""

        Utility_ErrPos = "01:zube_syntax"

        If Trim(SWert) = "" Then Exit Sub

        Y = Trim(SWert)
        pos = InStr(Y, ".", CompareMethod.Binary)
        ' A dot in position 3 means a two-character prefix, so a leading blank is added: '12.3ABC'
        ' becomes ' 12.3ABC'.
        If pos = 3 Then Y = " " + Y
        ' Text longer than six characters whose sixth character is not a blank gets a blank after
        ' the fifth, so ' 12.3ABC' becomes ' 12.3 ABC'; text of six characters or fewer is never
        ' split.
        If Len(Y) > 6 Then
            If Mid(Y, 6, 1) <> " " Then
                Y = Mid(Y, 1, 5) + " " + Mid(Y, 6)
            End If
        End If

        SWert = Y
    End Sub

    ''' <summary>
    ''' Runs only in the special valve area (form2_BereichSpezial = -1) with a non-empty List2_0a.
    ''' It compares the material code in bau with the two characters at the start of each List2_0a
    ''' entry. On the first match it shows MDIALOG(33, 64) followed by the code and sets
    ''' EndAus_SpezialVentilMatZube to -1; the flag is never set back here.
    ''' </summary>
    Private Sub AuswertenSpezialVentilMaterial()
        Dim ikontrolle As Integer
        Dim ivm As String = ""
        Dim ib_mq As String = ""

        Utility_ErrPos = "01:AuswertenSpezialVentilMaterial"
        'nur aus dem Hauptmenue unter spezieller Ventilauswahl
        If bau.form2_BereichSpezial <> -1 Then Exit Sub
        If List2_0a.Items.Count < 1 Then Exit Sub

        ivm = bau.EndAus_MatCode
        For ikontrolle = 0 To List2_0a.Items.Count - 1
            ib_mq = Mid(List2_0a.Items(ikontrolle).ToString, 1, 2)
            If Trim(ivm) = Trim(ib_mq) Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(33, 64) & ivm
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
                bau.EndAus_SpezialVentilMatZube = -1
                Exit For
            End If
        Next ikontrolle

    End Sub

    ''' <summary>
    ''' Runs under the same special-area and non-empty-list conditions as the material check. It
    ''' compares each of the eight stored accessory numbers with the five characters at the start of
    ''' every List2_1a entry. The inner loop has no Exit For, so each match shows its own
    ''' MDIALOG(33, 49) message, and any match sets EndAus_SpezialVentilMatZube to -1.
    ''' </summary>
    Private Sub AuswertenSpezialVentilZubehoer()
        Dim ialletypen As Integer
        Dim iindex As Integer
        Dim ib_mq As String = ""
        Dim ibuffer As String = ""

        Utility_ErrPos = "01:AuswertenSpezialVentilZubehoer"
        If bau.form2_BereichSpezial <> -1 Then Exit Sub
        If List2_1a.Items.Count < 1 Then Exit Sub

        For ialletypen = 1 To 8
            If ialletypen = 1 Then ibuffer = bau.EndAus_ZubehoerNummer1
            If ialletypen = 2 Then ibuffer = bau.EndAus_ZubehoerNummer2
            If ialletypen = 3 Then ibuffer = bau.EndAus_ZubehoerNummer3
            If ialletypen = 4 Then ibuffer = bau.EndAus_ZubehoerNummer4
            If ialletypen = 5 Then ibuffer = bau.EndAus_ZubehoerNummer5
            If ialletypen = 6 Then ibuffer = bau.EndAus_ZubehoerNummer6
            If ialletypen = 7 Then ibuffer = bau.EndAus_ZubehoerNummer7
            If ialletypen = 8 Then ibuffer = bau.EndAus_ZubehoerNummer8

            For iindex = 0 To List2_1a.Items.Count - 1
                ib_mq = Mid(List2_1a.Items(iindex).ToString, 1, 5)
                If Trim(ibuffer) = Trim(ib_mq) Then
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = MDIALOG(33, 49) & ibuffer
                    Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
                    bau.EndAus_SpezialVentilMatZube = -1
                End If
            Next iindex
        Next ialletypen

    End Sub

    '----------------------------------------------------------------------------------------------
    ' -1 = kein Konflikt, 0 = die manuell eingegebene (AusMark = -1) Nummer steht schon in List2_1.
    '----------------------------------------------------------------------------------------------
    Private Function AuswertenManuellesZubehoer(ByVal AusWert As String, ByVal AusMark As Integer, Optional ByVal woher As String = "") As Integer
        Dim iindex As Integer
        Dim ib_mq As String = ""
        Dim ibuffer As String = ""

        Utility_ErrPos = "01:AuswertenManuellesZubehoer"
        woher = Trim(woher.ToUpper)
        AuswertenManuellesZubehoer = -1

        ' Padding with five blanks, then trimming the first five characters, reduces the input to
        ' its code the same way List2_1 entries are reduced below; ' 12.3 ABC' gives '12.3'.
        AusWert &= Space(5)
        AusWert = Trim(Mid(AusWert, 1, 5))

        ' The list is checked only for a manual entry whose checkbox is ticked (AusMark = -1); for
        ' any other value -1 is returned at once.
        If AusMark <> -1 Then Exit Function
        For iindex = 0 To List2_1.Items.Count - 1
            ib_mq = Trim(Mid(List2_1.Items(iindex).ToString, 1, 5))
            ' Stops at the first List2_1 entry with the same code. It calls UTILITYStringReplace
            ' with '#' and the code on the MDIALOG(33, 43) text, shows that text as a critical
            ' message and returns 0, which lets the caller cancel validation.
            If ib_mq = AusWert Then
                ibuffer = MDIALOG(33, 43)
                Call UTILITYStringReplace("#", AusWert, ibuffer)
                AuswertenManuellesZubehoer = 0
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = ibuffer
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
                Exit For
            End If
        Next iindex

    End Function

    ''' <summary>
    ''' Looks up per-field settings by text box name. TEXT1_0..7 index erlaubt1/efelder1, TEXT2_0..7
    ''' index erlaubt2/efelder2 and TEXT3_0..1 index erlaubt3/efelder3; the action 'ERLAUBT' or
    ''' 'EFELDER' chooses the array. Name and action are compared in upper case. For an unknown name
    ''' or action v1 keeps what the caller passed in, and ZusatzNachkommanStelle is always returned
    ''' as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        Dim i As Integer

        '------------------------------------
        'Ermittlung der zulässigen Zeichen / Eingabefelder
        '------------------------------------
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper()
        TextboxName = TextboxName.ToUpper()
        ZusatzNachkommanStelle = 0

        For i = 0 To 7
            If TextboxName = "TEXT1_" & i Then
                If aktion = "ERLAUBT" Then v1 = erlaubt1(i)
                If aktion = "EFELDER" Then v1 = efelder1(i)
            End If
            If TextboxName = "TEXT2_" & i Then
                If aktion = "ERLAUBT" Then v1 = erlaubt2(i)
                If aktion = "EFELDER" Then v1 = efelder2(i)
            End If
        Next i
        For i = 0 To 1
            If TextboxName = "TEXT3_" & i Then
                If aktion = "ERLAUBT" Then v1 = erlaubt3(i)
                If aktion = "EFELDER" Then v1 = efelder3(i)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Refills List1_1 from sep_kappe and selects the entry whose first character equals
    ''' bau.EndAus_Cap exactly, without trimming; with no match the first entry is selected.
    ''' BeginUpdate/EndUpdate make the list redraw once.
    ''' </summary>
    Private Sub kappe_belegen()
        Dim LFOR As Integer
        Dim sw1 As Integer

        Utility_ErrPos = "01:Kappe_Belegen"

        List1_1.BeginUpdate()
        List1_1.Items.Clear()
        For LFOR = 0 To UBound(sep_kappe)
            List1_1.Items.Add(sep_kappe(LFOR))
        Next

        sw1 = 0
        For LFOR = 0 To List1_1.Items.Count - 1
            If Mid$(List1_1.Items(LFOR).ToString, 1, 1) = bau.EndAus_Cap Then
                List1_1.SelectedIndex = LFOR
                sw1 = -1
                Exit For
            End If
        Next
        If sw1 = 0 Then List1_1.SelectedIndex = 0

        List1_1.EndUpdate()

    End Sub

    ''' <summary>
    ''' Loads the stored accessory state from bau into the form in a fixed order: labels, list
    ''' contents, list selection, then the manual fields. The labels must come first because entries
    ''' are selected by matching their code against the label texts.
    ''' </summary>
    Private Sub zube_belegen()
        Dim LFOR As Integer
        Dim myString As String = ""
        Dim sw1 As Integer
        Dim ZTR As String = ""
        Dim c_temp As CheckBox = Nothing
        Dim t_temp As TextBox = Nothing

        Utility_ErrPos = "00:Zube_Belegen"

        LabelZube1.Text = bau.EndAus_ZubehoerNummer1
        LabelZube2.Text = bau.EndAus_ZubehoerNummer2
        LabelZube3.Text = bau.EndAus_ZubehoerNummer3
        LabelZube4.Text = bau.EndAus_ZubehoerNummer4
        LabelZube5.Text = bau.EndAus_ZubehoerNummer5
        LabelZube6.Text = bau.EndAus_ZubehoerNummer6
        LabelZube7.Text = bau.EndAus_ZubehoerNummer7
        LabelZube8.Text = bau.EndAus_ZubehoerNummer8

        Utility_ErrPos = "01:Zube_Belegen"
        List2_1.BeginUpdate()
        List2_1.Items.Clear()
        List2_1a.Items.Clear()

        ' Sorted is on only while the sep_sonderheit entries are added, so these appear sorted and
        ' blank ones are skipped. Turning it off keeps any entries appended later at the end, in
        ' their List2_1a order.
        List2_1.Sorted = True
        For LFOR = 0 To UBound(sep_sonderheit)
            ZTR = sep_sonderheit(LFOR)
            If Not (Trim(ZTR) = "") Then List2_1.Items.Add(ZTR)
        Next
        List2_1.Sorted = False

        Utility_ErrPos = "02:Zube_Belegen"
        List2_1.SelectionMode = SelectionMode.One
        'List2_1a und Ausschlußchecken durchführen
        SEPAusschlussKontrolle("ZUBEHOER", RTB1, List2_1, List2_1a)
        ' Multi-selection is switched on only after SEPAusschlussKontrolle, and the selection is
        ' then cleared, so the preselection below starts from nothing selected.
        List2_1.SelectionMode = SelectionMode.MultiSimple
        List2_1.ClearSelected()

        ' In the special valve area the excluded entries from List2_1a are also appended to
        ' List2_1, where List2_0_DrawItem paints them red.
        If bau.form2_BereichSpezial = -1 Then
            For LFOR = 0 To List2_1a.Items.Count - 1
                List2_1.Items.Add(List2_1a.Items(LFOR).ToString)
            Next
        End If

        Utility_ErrPos = "03:Zube_Belegen"
        ' Selects every entry whose trimmed five-character code equals one of the eight labels; a
        ' code that appears in two entries selects both.
        For LFOR = 0 To List2_1.Items.Count - 1
            ZTR = Trim$(Mid$(List2_1.Items(LFOR).ToString, 1, 5))
            If LabelZube1.Text = ZTR Or LabelZube2.Text = ZTR Or LabelZube3.Text = ZTR Or LabelZube4.Text = ZTR Or _
               LabelZube5.Text = ZTR Or LabelZube6.Text = ZTR Or LabelZube7.Text = ZTR Or LabelZube8.Text = ZTR Then
                List2_1.SetSelected(LFOR, True)
            End If
        Next
        List2_1.TopIndex = 0
        List2_1.EndUpdate()

        Utility_ErrPos = "04:Zube_Belegen"
        'die ersten N manuellen Felder sind durch die Listenauswahl belegt
        sw1 = List2_1.SelectedIndices.Count
        ' N is the number of selected entries: with 2 selected, C2_0 and C2_1 are unchecked and
        ' disabled. Unlike zube_ventilbez, boxes beyond N are not re-enabled here.
        For LFOR = 0 To 7
            ZubeFeld(LFOR, c_temp, t_temp)
            If LFOR < sw1 Then
                c_temp.Checked = False
                c_temp.Enabled = False
            End If
        Next

        Utility_ErrPos = "05:Zube_Belegen"
        ' For each manual field, UTILITYUnicode_AufString is called with the Unicode field and the
        ' plain field before the plain field is shown, trimmed, in Text2_0 to Text2_7.
        UTILITYUnicode_AufString(bau.EndAus_sep_Sonderheit1_Unicode, bau.EndAus_sep_Sonderheit1)
        Text2_0.Text = Trim(bau.EndAus_sep_Sonderheit1)
        UTILITYUnicode_AufString(bau.EndAus_sep_Sonderheit2_Unicode, bau.EndAus_sep_Sonderheit2)
        Text2_1.Text = Trim(bau.EndAus_sep_Sonderheit2)
        UTILITYUnicode_AufString(bau.EndAus_sep_Sonderheit3_Unicode, bau.EndAus_sep_Sonderheit3)
        Text2_2.Text = Trim(bau.EndAus_sep_Sonderheit3)
        UTILITYUnicode_AufString(bau.EndAus_sep_Sonderheit4_Unicode, bau.EndAus_sep_Sonderheit4)
        Text2_3.Text = Trim(bau.EndAus_sep_Sonderheit4)
        UTILITYUnicode_AufString(bau.EndAus_sep_Sonderheit5_Unicode, bau.EndAus_sep_Sonderheit5)
        Text2_4.Text = Trim(bau.EndAus_sep_Sonderheit5)
        UTILITYUnicode_AufString(bau.EndAus_sep_Sonderheit6_Unicode, bau.EndAus_sep_Sonderheit6)
        Text2_5.Text = Trim(bau.EndAus_sep_Sonderheit6)
        UTILITYUnicode_AufString(bau.EndAus_sep_Sonderheit7_Unicode, bau.EndAus_sep_Sonderheit7)
        Text2_6.Text = Trim(bau.EndAus_sep_Sonderheit7)
        UTILITYUnicode_AufString(bau.EndAus_sep_Sonderheit8_Unicode, bau.EndAus_sep_Sonderheit8)
        Text2_7.Text = Trim(bau.EndAus_sep_Sonderheit8)

        ' A flag of -1 checks the box, even for a box disabled above; any other value leaves the
        ' box as it is and never unchecks it.
        If bau.EndAus_sep_iSonderheit1 = -1 Then C2_0.Checked = True
        If bau.EndAus_sep_iSonderheit2 = -1 Then C2_1.Checked = True
        If bau.EndAus_sep_iSonderheit3 = -1 Then C2_2.Checked = True
        If bau.EndAus_sep_iSonderheit4 = -1 Then C2_3.Checked = True
        If bau.EndAus_sep_iSonderheit5 = -1 Then C2_4.Checked = True
        If bau.EndAus_sep_iSonderheit6 = -1 Then C2_5.Checked = True
        If bau.EndAus_sep_iSonderheit7 = -1 Then C2_6.Checked = True
        If bau.EndAus_sep_iSonderheit8 = -1 Then C2_7.Checked = True

    End Sub

    '----------------------------------------------------------------------------------------------
    ' Fail-Safe-Status (List1_3): Stelle 1 des Eintrags ist der Code (EndAus_FailSafeStatus).
    '----------------------------------------------------------------------------------------------
    Private Sub FailSafeStatus_Belegen()
        Dim LFOR As Integer
        Dim sw1 As Integer

        Utility_ErrPos = "01:FailSafeStatus_Belegen"

        List1_3.BeginUpdate()
        List1_3.Items.Clear()
        For LFOR = 0 To UBound(sep_FailSafeStatus)
            List1_3.Items.Add(sep_FailSafeStatus(LFOR))
        Next

        sw1 = 0
        For LFOR = 0 To List1_3.Items.Count - 1
            ' The first character of each entry and the stored status are both trimmed before
            ' comparing; the first entry is the fallback only when the list has entries.
            If Trim(Mid$(List1_3.Items(LFOR).ToString, 1, 1)) = Trim(bau.EndAus_FailSafeStatus) Then
                List1_3.SelectedIndex = LFOR
                sw1 = -1
                Exit For
            End If
        Next
        If sw1 = 0 And List1_3.Items.Count > 0 Then List1_3.SelectedIndex = 0
        ' The label follows the selected entry, so after a fallback it shows the first entry's
        ' code and not the stored one.
        LabelFailSafeStatus.Text = Trim(Mid$(List1_3.SelectedItem.ToString, 1, 1))

        List1_3.EndUpdate()

    End Sub

    '----------------------------------------------------------------------------------------------
    ' Pneumatik (List1_4): sep_Pneumatik = Name (30 Zeichen) |H1 mm |G kg |   |DK mm |
    ' Wählt den in bau gespeicherten Antrieb aus und zeigt seine Werte.
    '----------------------------------------------------------------------------------------------
    Private Sub Pneumatik_Belegen()
        Dim LFOR As Integer
        Dim sw1 As Integer

        Utility_ErrPos = "01:Pneumatik_Belegen"

        List1_4.BeginUpdate()
        List1_4.Items.Clear()
        For LFOR = 0 To UBound(sep_Pneumatik)
            ' Only the name field of each non-blank record is listed, that is the text before the
            ' first '|', so list entries and EndAus_Pneumatik compare as plain trimmed names.
            If Trim(sep_Pneumatik(LFOR)) <> "" Then List1_4.Items.Add(Trim(Split(sep_Pneumatik(LFOR), "|")(0)))
        Next

        sw1 = 0
        For LFOR = 0 To List1_4.Items.Count - 1
            If List1_4.Items(LFOR).ToString = Trim(bau.EndAus_Pneumatik) Then
                List1_4.SelectedIndex = LFOR
                sw1 = -1
                Exit For
            End If
        Next
        List1_4.EndUpdate()

        ' Without a match only LabelPneumatik is cleared; the H1, G and DK labels keep their
        ' previous values.
        If sw1 = 0 Then
            LabelPneumatik.Text = ""
        Else
            PneumatikLabelsSetzen(Trim(bau.EndAus_Pneumatik))
        End If

    End Sub

    ''' <summary>
    ''' Finds the first sep_Pneumatik record whose name field equals the given name and shows its
    ''' fields 0, 1, 2 and 4; field 3 is not shown. Records with fewer than five '|'-separated
    ''' fields are skipped, and with no match every label stays unchanged.
    ''' </summary>
    Private Sub PneumatikLabelsSetzen(ByVal Pneumatik As String)
        Dim LFOR As Integer
        Dim felder() As String

        For LFOR = 0 To UBound(sep_Pneumatik)
            felder = Split(sep_Pneumatik(LFOR), "|")
            If UBound(felder) >= 4 Then
                If Trim(felder(0)) = Trim(Pneumatik) Then
                    LabelPneumatik.Text = Trim(felder(0))
                    LabelPneumatik_H1.Text = Trim(felder(1))
                    LabelPneumatik_G.Text = Trim(felder(2))
                    LabelPneumatik_DK.Text = Trim(felder(4))
                    Exit For
                End If
            End If
        Next LFOR

    End Sub

    '----------------------------------------------------------------------------------------------
    ' Pneumatik bestimmen: Anheben um EndAus_PneumatikDruckProzent über den Ansprechdruck braucht die
    ' Zusatzkraft DiffDruck * Querschnitt (form9_vorh_querschnitt in m², hier in mm²); die Druckluftversorgung
    ' bringt sie auf der Membran mit DK auf: DK = Wurzel(4 * DiffDruck * Querschnitt / (Pi * pLuft)).
    ' Gewählt wird der erste Antrieb der Liste mit DK >= dem berechneten (WieBerechnet = 1); gibt es
    ' keinen, der größte der Liste mit Meldung MDIALOG(33, 106) (WieBerechnet = 2).
    '----------------------------------------------------------------------------------------------
    Private Sub Pneumatik_Berechnen(ByVal woher As String, ByRef Pneumatik As String)
        Dim LFOR As Integer
        Dim felder() As String
        Dim pAnsprech As Single
        Dim pLuft As Single
        ' MDEF marks 'not set': pDiff and dkBerechnet keep it when an input is missing, and it is
        ' then stored in bau and shown in the labels as it is.
        Dim pDiff As Single = MDEF
        Dim dkBerechnet As Single = MDEF
        Dim gefunden As String = ""
        Dim groesste As String = ""
        Dim dkGroesste As Single = -1

        Utility_ErrPos = "01:Pneumatik_Berechnen"
        woher = woher.ToUpper

        ' All three inputs must be set. Both pressures are converted with the same source unit,
        ' form2_u_pansprech, so the supply pressure is read in the unit of the set pressure.
        If bau.form2_pansprech <> MDEF And bau.EndAus_PneumatikDruck <> MDEF And bau.EndAus_PneumatikDruckProzent <> MDEF Then
            UNITRcode = UnitUmrechnen(bau.form2_pansprech, 1, 1, bau.form2_u_pansprech, pAnsprech)
            UNITRcode = UnitUmrechnen(bau.EndAus_PneumatikDruck, 1, 1, bau.form2_u_pansprech, pLuft)
            pDiff = CSng(pAnsprech * bau.EndAus_PneumatikDruckProzent / 100)
            If pLuft > 0 And bau.form9_vorh_querschnitt <> MDEF Then
                ' Only the ratio pDiff/pLuft enters the formula, so the pressure unit cancels.
                ' Example: pAnsprech 10 and Prozent 10 give pDiff 1; with a cross-section of
                ' 0.0001 m² (100 mm²) and pLuft 5, DK = Sqrt(4*1*100/(3.1416*5)) = Sqrt(25.46) ≈
                ' 5.05 mm. A supply pressure of 0 or less leaves dkBerechnet at MDEF.
                dkBerechnet = CSng(Math.Sqrt(4 * pDiff * bau.form9_vorh_querschnitt * 1000000.0F / (Math.PI * pLuft)))
            End If
        End If

        Utility_ErrPos = "02:Pneumatik_Berechnen"
        ' One pass tracks two things. The largest-DK record is kept, and on ties the first,
        ' because only a strictly larger value replaces it. The first record in list order whose
        ' DK reaches dkBerechnet is also kept; it is the smallest sufficient drive only if the
        ' list is ordered by DK. Val reads the leading number of field 4, so a non-numeric field
        ' counts as 0.
        For LFOR = 0 To UBound(sep_Pneumatik)
            felder = Split(sep_Pneumatik(LFOR), "|")
            If UBound(felder) >= 4 Then
                If Trim(felder(0)) <> "" Then
                    If Val(felder(4)) > dkGroesste Then
                        dkGroesste = CSng(Val(felder(4)))
                        groesste = Trim(felder(0))
                    End If
                    If gefunden = "" And dkBerechnet <> MDEF And Val(felder(4)) >= dkBerechnet Then
                        gefunden = Trim(felder(0))
                    End If
                End If
            End If
        Next LFOR

        bau.EndAus_Pneumatik_WieBerechnet = 1
        ' This branch is also taken when dkBerechnet stayed MDEF, so missing inputs give the
        ' largest drive with WieBerechnet = 2 and the message; with no usable record at all the
        ' result is empty.
        If gefunden = "" Then
            gefunden = groesste
            bau.EndAus_Pneumatik_WieBerechnet = 2
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(33, 106)
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
        End If

        Utility_ErrPos = "03:Pneumatik_Berechnen"
        ' The result goes back through the ByRef argument, which the callers in this form pass as
        ' bau.EndAus_Pneumatik.
        Pneumatik = gefunden
        bau.EndAus_Pneumatik_DKBerechnet_mm = dkBerechnet
        bau.EndAus_Pneumatik_DiffDruck_barg = pDiff
        PneumatikLabelsSetzen(gefunden)
        LabelPneumatik_Berechnet.Text = CStr(bau.EndAus_Pneumatik_WieBerechnet)
        LabelPneumatik_DKBerechnet.Text = CStr(dkBerechnet)
        LabelPneumatik_DiffDruck.Text = CStr(pDiff)
        ' The loop has no Exit For, so if names repeat the last match ends up selected; with no
        ' match the list selection stays as it was.
        For LFOR = 0 To List1_4.Items.Count - 1
            If List1_4.Items(LFOR).ToString = gefunden Then List1_4.SelectedIndex = LFOR
        Next LFOR

    End Sub

End Class
