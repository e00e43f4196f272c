' Fills this form's selection lists for seats, caps, accessories, materials and end flanges from
' the sdin_* tables. Each list preselects the entry matching a stored bau.EndAus_* code and falls
' back to item 0. The seat routines first convert the stored pressure and temperature through the
' shared UNIT* fields and UnitUmrechnen, then compare the values with ranges held at fixed
' character columns of each seat record. Records that don't fit go to RTB1 as info lines with an
' INFO.BMP icon; for materials and accessories they are also kept in secondary "a" lists, which
' are appended to the visible lists only when bau.form2_BereichSpezial is -1. iAnsi = -1 switches
' to the *_ANSI tables, and every routine marks its stage in Utility_ErrPos.
Partial Public Class sdindaten1
    Inherits Form

    ''' <summary>
    ''' Looks up the stored seat code in the seat table and shows an information message (MDIALOG
    ''' 34,62 and 34,63) when that seat's range in columns 56–59 and 61–64 doesn't contain pa; a
    ''' range with both bounds 0, or no record starting with bau.EndAus_Seat, gives no message.
    ''' </summary>
    Private Sub sitz_kontrolle()

        Utility_ErrPos = "01:Sitz_Belegen"

        ' The UNIT* fields are shared module state: they are set before each UnitUmrechnen call
        ' and UNITErgebnis holds the converted value afterwards. Group 1 converts the response
        ' pressure to unit 1; an MDEF result becomes 0 so the range tests still get a number.
        UNITGruppe = 1
        UNITEinheitNeu = 1
        UNITEinheit = bau.form2_u_pansprech
        UNITWert = bau.form2_pansprech
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then
            UNITErgebnis = 0
        End If
        Dim pa As Single
        pa = UNITErgebnis

        ' Same conversion for the temperature in group 2; pa must be read out first because both
        ' conversions write UNITErgebnis.
        UNITGruppe = 2
        UNITEinheitNeu = 1
        UNITEinheit = bau.form2_u_temp
        UNITWert = bau.form2_temp
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then
            UNITErgebnis = 0
        End If
        Dim te As Single
        te = UNITErgebnis

        ' Sitzdichtheits-Pa-ausdampfung für endaus-te und endaus-pa berechnen
        Ausdampfung_PA_TE(0, bau.EndAus_te_berechnet, bau.EndAus_pa_berechnet, pa, te)

        Dim i As Integer
        Dim von_te, bis_te As Single
        Dim sitz_durchgefuehrt As Integer

        ' SDINSitzRange is called before the loop reads sdin_sitz.
        SDINSitzRange()

        ' -1 means no message and stays so when no record starts with the seat code, so only a
        ' found seat whose range excludes pa is reported.
        sitz_durchgefuehrt = -1
        For i = 0 To UBound(sdin_sitz) Step 1
            ' Only the first record starting with the seat code is judged; every branch exits the
            ' loop. Example: columns 56–59 "  10" and 61–64 " 200" give 10..200, so pa = 250 sets
            ' 0 and triggers the message.
            If Mid(sdin_sitz(i), 1, 1) = bau.EndAus_Seat Then
                von_te = Val(Mid(sdin_sitz(i), 56, 4))
                bis_te = Val(Mid(sdin_sitz(i), 61, 4))
                If von_te = 0 And bis_te = 0 Then
                    sitz_durchgefuehrt = -1
                    Exit For
                End If
                If pa >= von_te And pa <= bis_te Then
                    sitz_durchgefuehrt = -1
                    Exit For
                Else
                    sitz_durchgefuehrt = 0
                    Exit For
                End If
            End If
        Next
        If sitz_durchgefuehrt = 0 Then
            Utility_Titel = MDIALOG(34, 62)
            Utility_Meldung = MDIALOG(34, 63)
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation + vbOKOnly, Utility_Titel)
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds List1_0 from the first 45 characters of each seat record after the same pressure
    ''' and temperature conversion as sitz_kontrolle, then preselects the stored seat.
    ''' </summary>
    Private Sub sitz_belegen()
        '++++++++++++++++++++++++++++++++
        'Sitzeinheiten suchen und auflisten
        '++++++++++++++++++++++++++++++++

        Utility_ErrPos = "01:Sitz_Belegen"

        UNITGruppe = 1
        UNITEinheitNeu = 1
        UNITEinheit = bau.form2_u_pansprech
        UNITWert = bau.form2_pansprech
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then
            UNITErgebnis = 0
        End If
        Dim pa As Single
        pa = UNITErgebnis

        UNITGruppe = 2
        UNITEinheitNeu = 1
        UNITEinheit = bau.form2_u_temp
        UNITWert = bau.form2_temp
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then
            UNITErgebnis = 0
        End If
        Dim te As Single
        te = UNITErgebnis

        ' Sitzdichtheits-Pa-ausdampfung für endaus-te und endaus-pa berechnen
        Ausdampfung_PA_TE(0, bau.EndAus_te_berechnet, bau.EndAus_pa_berechnet, pa, te)

        Dim i As Integer
        Dim von_pa, bis_pa, von_te, bis_te As Single
        Dim ss As String
        Dim iAnzahl As Integer

        SDINSitzRange()

        List1_0.BeginUpdate()
        List1_0.Items.Clear()

        ' Records with all four bounds 0 are always listed. Otherwise te is tested against the
        ' bounds in columns 46–49 and 51–54; a record outside them is not listed but written to
        ' RTB1 with the INFO.BMP icon and the MDIALOG(34,3) prefix, e.g. bounds 0..400 with te =
        ' 450.
        For i = 0 To UBound(sdin_sitz) Step 1
            von_pa = Val(Mid(sdin_sitz(i), 46, 4))
            bis_pa = Val(Mid(sdin_sitz(i), 51, 4))
            von_te = Val(Mid(sdin_sitz(i), 56, 4))
            bis_te = Val(Mid(sdin_sitz(i), 61, 4))
            If von_pa = 0 And bis_pa = 0 And von_te = 0 And bis_te = 0 Then
                List1_0.Items.Add(Mid(sdin_sitz(i), 1, 45))
            Else
                If te >= von_pa And te <= bis_pa Then
                    List1_0.Items.Add(Mid(sdin_sitz(i), 1, 45))
                Else
                    ss = MDIALOG(34, 3) + Mid(sdin_sitz(i), 1, 45)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Drawing.Font("Courier New", 8)
                    RTB1.SelectedText = ss & vbCr
                End If
            End If
        Next

        ' Moving SelectedIndex over the items leaves the first item starting with bau.EndAus_Seat
        ' selected; without a match the scan ends on the last item, which the fallback below
        ' replaces with item 0.
        iAnzahl = 0
        For i = 0 To List1_0.Items.Count - 1
            List1_0.SelectedIndex = i
            ss = List1_0.SelectedItem.ToString
            If Mid(ss, 1, 1) = bau.EndAus_Seat Then
                List1_0.SelectedIndex = i
                iAnzahl = -1
                Exit For
            End If
        Next
        If iAnzahl = 0 And List1_0.Items.Count > 0 Then
            ' An empty list is left without a selection.
            List1_0.SelectedIndex = 0
        End If

        List1_0.EndUpdate()


    End Sub
    ''' <summary>
    ''' Lists every sdin_kappe element, blank ones included, so item 0 exists whenever the array has
    ''' an element; preselects the first whose first character equals bau.EndAus_Cap, else item 0.
    ''' </summary>
    Private Sub kappe_belegen()


        Dim i As Integer
        Dim iAnzahl As Integer
        Dim ss As String

        Utility_ErrPos = "01:Kappe_Belegen"

        List1_1.BeginUpdate()
        List1_1.Items.Clear()

        For i = 0 To UBound(sdin_kappe) Step 1
            List1_1.Items.Add(sdin_kappe(i))
        Next

        iAnzahl = 0
        For i = 0 To List1_1.Items.Count - 1
            List1_1.SelectedIndex = i
            ss = List1_1.SelectedItem.ToString
            If Mid(ss, 1, 1) = bau.EndAus_Cap Then
                List1_1.SelectedIndex = i
                iAnzahl = -1
                Exit For
            End If
        Next
        If iAnzahl = 0 Then
            List1_1.SelectedIndex = 0
        End If

        List1_1.EndUpdate()


    End Sub
    ''' <summary>
    ''' Shows the eight stored accessory numbers, fills List2_1 with the non-blank accessory texts,
    ''' runs the exclusion checks, multi-selects entries matching those numbers and finally loads
    ''' the special-feature checkboxes and texts from bau.
    ''' </summary>
    Private Sub zube_belegen()


        Dim i As Integer
        Dim ss As String
        Dim iAnzahl As Integer
        Dim ss_name As String

        Utility_ErrPos = "00:Zube_Belegen"

        ' The labels are both display and lookup keys for the selection loop further down, so they
        ' must be set first.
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
        ' Sorted is on only while the base texts are added; it is switched off before the special
        ' values from List2_1a are appended, so those stay at the end in their own order.
        List2_1.Sorted = True

        If iAnsi = -1 Then
            For i = 0 To UBound(sdin_sonderheit_ANSI) Step 1
                ss = sdin_sonderheit_ANSI(i)
                If Trim(ss) <> "" Then
                    List2_1.Items.Add(ss)
                End If
            Next
        Else
            For i = 0 To UBound(sdin_sonderheit) Step 1
                ss = sdin_sonderheit(i)
                If Trim(ss) <> "" Then
                    List2_1.Items.Add(ss)
                End If
            Next
        End If

        List2_1.Sorted = False


        Utility_ErrPos = "02:Zube_Belegen"
        ' The exclusion checks run with single selection; multi-selection is enabled only
        ' afterwards and any selection is then cleared.
        List2_1.SelectionMode = SelectionMode.One

        If iAnsi = -1 Then
            SDINAusschlussKontrolle_ANSI("ZUBEHOER", RTB1, List2_1, List2_1a)
            ' The FALTENBALG check is skipped for hood type "B"; both check variants receive
            ' List2_1a as the second list.
            If bau.form1_VentilHaube = "B" Then
            Else
                SDINAusschlussKontrolle_ANSI("FALTENBALG", RTB1, List2_1, List2_1a)
            End If
        Else
            SDINAusschlussKontrolle("ZUBEHOER", RTB1, List2_1, List2_1a)
            If bau.form1_VentilHaube = "B" Then
            Else
                SDINAusschlussKontrolle("FALTENBALG", RTB1, List2_1, List2_1a)
            End If
        End If


        List2_1.SelectionMode = SelectionMode.MultiSimple
        List2_1.ClearSelected()
        ' damit auch die Spezialwerte in die ListBox2 eingebunden werden.
        If bau.form2_BereichSpezial = -1 Then
            For i = 0 To List2_1a.Items.Count - 1
                ss = List2_1a.Items(i).ToString
                List2_1.Items.Add(ss)
            Next
        End If

        '-------------------------------------
        Utility_ErrPos = "03:Zube_Belegen"
        ' An entry is selected when its trimmed first five characters equal any of the eight
        ' labels, e.g. an item beginning "A12  " matches label text "A12"; several items may end
        ' up selected.
        For i = 0 To List2_1.Items.Count - 1
            ss = Mid(List2_1.Items(i).ToString, 1, 5)
            ss = Trim(ss)

            If LabelZube1.Text = ss Then
                List2_1.SetSelected(i, True)
            ElseIf LabelZube2.Text = ss Then
                List2_1.SetSelected(i, True)
            ElseIf LabelZube3.Text = ss Then
                List2_1.SetSelected(i, True)
            ElseIf LabelZube4.Text = ss Then
                List2_1.SetSelected(i, True)
            ElseIf LabelZube5.Text = ss Then
                List2_1.SetSelected(i, True)
            ElseIf LabelZube6.Text = ss Then
                List2_1.SetSelected(i, True)
            ElseIf LabelZube7.Text = ss Then
                List2_1.SetSelected(i, True)
            ElseIf LabelZube8.Text = ss Then
                List2_1.SetSelected(i, True)
            End If
        Next
        List2_1.TopIndex = 0


        List2_1.EndUpdate()

        Utility_ErrPos = "04:Zube_Belegen"

        ' Counts the selected accessories for the checkbox loop below.
        iAnzahl = 0
        For i = 0 To List2_1.Items.Count - 1
            If List2_1.GetSelected(i) = True Then
                iAnzahl = iAnzahl + 1
            End If
        Next

        Utility_ErrPos = "05:Zube_Belegen"

        ' For each selected accessory one special-feature checkbox is cleared and disabled,
        ' starting at C2_0: three selections disable C2_0 to C2_2; counts above eight disable no
        ' further box.
        For i = 0 To iAnzahl - 1
            ss_name = "C2_" + CStr(i)

            If ss_name = "C2_0" Then
                C2_0.Checked = False
                C2_0.Enabled = False
            End If
            If ss_name = "C2_1" Then
                C2_1.Checked = False
                C2_1.Enabled = False
            End If
            If ss_name = "C2_2" Then
                C2_2.Checked = False
                C2_2.Enabled = False
            End If
            If ss_name = "C2_3" Then
                C2_3.Checked = False
                C2_3.Enabled = False
            End If
            If ss_name = "C2_4" Then
                C2_4.Checked = False
                C2_4.Enabled = False
            End If
            If ss_name = "C2_5" Then
                C2_5.Checked = False
                C2_5.Enabled = False
            End If
            If ss_name = "C2_6" Then
                C2_6.Checked = False
                C2_6.Enabled = False
            End If
            If ss_name = "C2_7" Then
                C2_7.Checked = False
                C2_7.Enabled = False
            End If
        Next

        ' Each stored special text is passed with its Unicode counterpart through
        ' UTILITYUnicode_AufString before the trimmed text is shown in Text2_0 to Text2_7.
        UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit1_Unicode, bau.EndAus_sdin_Sonderheit1)
        Text2_0.Text = Trim(bau.EndAus_sdin_Sonderheit1)
        UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit2_Unicode, bau.EndAus_sdin_Sonderheit2)
        Text2_1.Text = Trim(bau.EndAus_sdin_Sonderheit2)
        UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit3_Unicode, bau.EndAus_sdin_Sonderheit3)
        Text2_2.Text = Trim(bau.EndAus_sdin_Sonderheit3)
        UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit4_Unicode, bau.EndAus_sdin_Sonderheit4)
        Text2_3.Text = Trim(bau.EndAus_sdin_Sonderheit4)
        UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit5_Unicode, bau.EndAus_sdin_Sonderheit5)
        Text2_4.Text = Trim(bau.EndAus_sdin_Sonderheit5)
        UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit6_Unicode, bau.EndAus_sdin_Sonderheit6)
        Text2_5.Text = Trim(bau.EndAus_sdin_Sonderheit6)
        UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit7_Unicode, bau.EndAus_sdin_Sonderheit7)
        Text2_6.Text = Trim(bau.EndAus_sdin_Sonderheit7)
        UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit8_Unicode, bau.EndAus_sdin_Sonderheit8)
        Text2_7.Text = Trim(bau.EndAus_sdin_Sonderheit8)


        ' A flag of -1 checks its box; this runs after the disabling loop, so a disabled box can
        ' still end up checked.
        If bau.EndAus_sdin_iSonderheit1 = -1 Then
            C2_0.Checked = True
        End If
        If bau.EndAus_sdin_iSonderheit2 = -1 Then
            C2_1.Checked = True
        End If
        If bau.EndAus_sdin_iSonderheit3 = -1 Then
            C2_2.Checked = True
        End If
        If bau.EndAus_sdin_iSonderheit4 = -1 Then
            C2_3.Checked = True
        End If
        If bau.EndAus_sdin_iSonderheit5 = -1 Then
            C2_4.Checked = True
        End If
        If bau.EndAus_sdin_iSonderheit6 = -1 Then
            C2_5.Checked = True
        End If
        If bau.EndAus_sdin_iSonderheit7 = -1 Then
            C2_6.Checked = True
        End If
        If bau.EndAus_sdin_iSonderheit8 = -1 Then
            C2_7.Checked = True
        End If


    End Sub
    ''' <summary>
    ''' Fills List2_0 with material records usable for the current hood type and allowed material
    ''' codes, parks the others in List2_0a with an RTB1 note, preselects bau.EndAus_MatCode and
    ''' shows its six wcode texts in Label1_0 to Label1_5.
    ''' </summary>
    Private Sub mat_belegen()


        Dim i As Integer
        Dim ss As String = ""
        Dim ss1, ss2 As String
        Dim pos, iAnzahl As Integer
        Dim iMatAnzahl As Integer

        ' iAnsi is tested only for 0 and -1; any other value leaves iMatAnzahl at 0 and ss empty,
        ' so a single blank entry would be listed.
        If iAnsi = 0 Then iMatAnzahl = UBound(sdin_material)
        If iAnsi = -1 Then iMatAnzahl = UBound(sdin_material_ANSI)

        Utility_ErrPos = "01:Mat_Belegen"

        List2_0.BeginUpdate()
        List2_0.Items.Clear()
        List2_0a.Items.Clear()
        For i = 0 To iMatAnzahl
            If iAnsi = 0 Then ss = sdin_material(i)
            If iAnsi = -1 Then ss = sdin_material_ANSI(i)
            ' Braces are removed and the text before "|" is padded or cut to 60 characters,
            ' putting "|" at column 61 and the hood codes at 62–64. Example: "01 Steel|BO" becomes
            ' "01 Steel" plus 52 spaces, then "|BO".
            UTILITYStringReplace("{", "", ss)
            UTILITYStringReplace("}", "", ss)
            pos = InStr(ss, "|")
            If pos > 0 Then
                ss1 = Mid(Mid(ss, 1, pos - 1) + Space(60), 1, 60)
                ss2 = Mid(ss, pos)
                ss = ss1 + ss2
            End If
            If i = 0 Then
                '-------------------
                'der erste Eintrag wird unabhängig von allem in die List aufgenommen
                List2_0.Items.Add(ss)
            Else
                '-------------------
                If Trim(ss) <> "" Then
                    ' A record applies when its hood codes contain bau.form1_VentilHaube; it goes
                    ' straight into List2_0 if its two-character material code appears in
                    ' bau.form1_VentilMatcodeEinsetzbar, otherwise into List2_0a with the
                    ' MDIALOG(34,26) note.
                    If InStr(Mid(ss, 62, 3), bau.form1_VentilHaube) > 0 Then
                        ss1 = Mid(ss, 1, 2)
                        pos = InStr(bau.form1_VentilMatcodeEinsetzbar, ss1)
                        If pos > 0 Then
                            List2_0.Items.Add(ss)
                        Else
                            List2_0a.Items.Add(ss)
                            ss = MDIALOG(34, 26) + ss
                            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                            RTB1.SelectionColor = Color.Black
                            RTB1.SelectionFont = New Drawing.Font("Courier New", 8)
                            RTB1.SelectedText = ss & vbCr
                        End If
                    Else
                        ' Records for other hood types go to List2_0a with the MDIALOG(34,25) note
                        ' only if their text part is non-blank.
                        If Trim(Mid(ss, 1, 60)) <> "" Then
                            List2_0a.Items.Add(ss)    ' Dieser Eintrag ist nur noch zur reproduzierbarkeit der Daten in EndAus enthalten
                            ss = MDIALOG(34, 25) + ss
                            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                            RTB1.SelectionColor = Color.Black
                            RTB1.SelectionFont = New Drawing.Font("Courier New", 8)
                            RTB1.SelectedText = ss & vbCr
                        End If
                    End If
                End If
            End If
        Next

        ' dies ist die Fallunterscheidung, wenn es sich um EndAus-Spezial-Ventil handelt.
        If bau.form2_BereichSpezial = -1 Then
            ' The parked entries are appended after the regular ones, so the material search below
            ' can match them too.
            For i = 0 To List2_0a.Items.Count - 1
                ss = List2_0a.Items(i).ToString
                List2_0.Items.Add(ss)
            Next
        End If

        ' Reset to blue on every fill so the red used for a special bellows text doesn't carry
        ' over.
        Label1_4.ForeColor = Color.Blue

        '-------------------
        iAnzahl = 0
        ' Both branches differ only in reading sdin_wcode_ANSI instead of sdin_wcode. The row is
        ' Val of the material code, e.g. "07" reads row 7; column 4 is blank for hoods "O" and "C"
        ' and replaced by sdin_wcode_special in red when the special bellows flag is -1.
        If iAnsi = -1 Then
            For i = 0 To List2_0.Items.Count - 1
                List2_0.SelectedIndex = i
                ss = List2_0.SelectedItem.ToString
                If Mid(ss, 1, 2) = bau.EndAus_MatCode Then
                    List2_0.SelectedIndex = i
                    iAnzahl = -1
                    Label1_0.Text = sdin_wcode_ANSI(CInt(Val(bau.EndAus_MatCode)), 0)
                    Label1_1.Text = sdin_wcode_ANSI(CInt(Val(bau.EndAus_MatCode)), 1)
                    Label1_2.Text = sdin_wcode_ANSI(CInt(Val(bau.EndAus_MatCode)), 2)
                    Label1_3.Text = sdin_wcode_ANSI(CInt(Val(bau.EndAus_MatCode)), 3)
                    If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then
                        Label1_4.Text = ""
                    Else
                        If bau.EndAus_sdin_special_faltenbalg = -1 Then
                            Label1_4.ForeColor = Color.Red
                            Label1_4.Text = sdin_wcode_special
                        Else
                            Label1_4.Text = sdin_wcode_ANSI(CInt(Val(bau.EndAus_MatCode)), 4)
                        End If
                    End If
                    Label1_5.Text = sdin_wcode_ANSI(CInt(Val(bau.EndAus_MatCode)), 5)
                    Exit For
                End If
            Next
        Else
            For i = 0 To List2_0.Items.Count - 1
                List2_0.SelectedIndex = i
                ss = List2_0.SelectedItem.ToString
                If Mid(ss, 1, 2) = bau.EndAus_MatCode Then
                    List2_0.SelectedIndex = i
                    iAnzahl = -1
                    Label1_0.Text = sdin_wcode(CInt(Val(bau.EndAus_MatCode)), 0)
                    Label1_1.Text = sdin_wcode(CInt(Val(bau.EndAus_MatCode)), 1)
                    Label1_2.Text = sdin_wcode(CInt(Val(bau.EndAus_MatCode)), 2)
                    Label1_3.Text = sdin_wcode(CInt(Val(bau.EndAus_MatCode)), 3)
                    If bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C" Then
                        Label1_4.Text = ""
                    Else
                        If bau.EndAus_sdin_special_faltenbalg = -1 Then
                            Label1_4.ForeColor = Color.Red
                            Label1_4.Text = sdin_wcode_special
                        Else
                            Label1_4.Text = sdin_wcode(CInt(Val(bau.EndAus_MatCode)), 4)
                        End If
                    End If
                    Label1_5.Text = sdin_wcode(CInt(Val(bau.EndAus_MatCode)), 5)
                    Exit For
                End If
            Next
        End If


        ' Without a match item 0 is selected and all six labels are cleared, so no texts from an
        ' earlier material remain.
        If iAnzahl = 0 Then
            List2_0.SelectedIndex = 0
            Label1_0.Text = ""
            Label1_1.Text = ""
            Label1_2.Text = ""
            Label1_3.Text = ""
            Label1_4.Text = ""
            Label1_5.Text = ""
        End If

        List2_0.EndUpdate()

    End Sub
    ''' <summary>
    ''' Fills List1_2 with the non-blank end flange texts, added untrimmed, runs the EFLANSCH
    ''' exclusion check and preselects the first entry starting with bau.EndAus_FlangeE, else item
    ''' 0.
    ''' </summary>
    Private Sub eflansch_belegen()


        Dim i As Integer
        Dim ss As String
        Dim iAnzahl As Integer

        Utility_ErrPos = "01:EFlansch_Belegen"

        List1_2.BeginUpdate()
        List1_2.Items.Clear()

        If iAnsi = -1 Then
            For i = 0 To UBound(sdin_eftext_ANSI) Step 1
                ss = Trim(sdin_eftext_ANSI(i))
                If ss <> "" Then
                    List1_2.Items.Add(sdin_eftext_ANSI(i))
                End If
            Next
        Else
            For i = 0 To UBound(sdin_eftext) Step 1
                ss = Trim(sdin_eftext(i))
                If ss <> "" Then
                    List1_2.Items.Add(sdin_eftext(i))
                End If
            Next
        End If

        Utility_ErrPos = "02:EFlansch_Belegen"
        ' The non-ANSI check is called in both modes, with List1_2 passed as both list arguments.
        SDINAusschlussKontrolle("EFLANSCH", RTB1, List1_2, List1_2)

        Utility_ErrPos = "03:EFlansch_Belegen"
        ' Same select-while-scanning pattern as the other lists, with item 0 as the fallback.
        iAnzahl = 0
        For i = 0 To List1_2.Items.Count - 1
            List1_2.SelectedIndex = i
            ss = List1_2.SelectedItem.ToString
            If Mid(ss, 1, 1) = bau.EndAus_FlangeE Then
                List1_2.SelectedIndex = i
                iAnzahl = -1
                Exit For
            End If
        Next
        If iAnzahl = 0 Then
            List1_2.SelectedIndex = 0
        End If

        List1_2.EndUpdate()


    End Sub


End Class
