' Fills the list boxes, labels, check boxes and text boxes of this form from the shared arrays
' (s_sitz, s_kappe, s_sonderheit, s_material, s_eftext, s_wcode) and the bau record. The fillers
' for the seat, cap, material and E-flange lists each clear and refill their list between
' BeginUpdate and EndUpdate. They then preselect the entry whose leading code equals the value
' stored in bau, and fall back to index 0 when none matches. The accessory filler instead
' multi-selects every entry whose number equals one of eight stored numbers. The seat, accessory,
' material and E-flange fillers can drop entries, either by their own filtering or through
' SAusschlussKontrolle. The seat and material fillers write a line into RTB1 for each entry they
' reject themselves, and the accessory and material fillers keep such entries in a companion list
' that is appended back when bau.form2_BereichSpezial is -1. Utility_ErrPos is set to a stage
' label before each step.
Partial Public Class sdaten8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the seat list, keeping only seats whose temperature range admits the operating
    ''' temperature after unit conversion, and preselects the stored seat code.
    ''' </summary>
    Private Sub sitz_belegen()

        '==== S-ITZ & KAPPE ===================================================================================================================================

        Dim LFOR As Integer

        Dim myString As String = ""

        Dim pa As Single
        Dim te As Single

        Dim a1 As Single
        Dim a2 As Single
        Dim a3 As Single
        Dim a4 As Single

        Dim sw1 As Integer

        Utility_ErrPos = "01:Sitz_Belegen"

        '== UNITS =================================================================================

        UNITGruppe = 1
        ' Converts the stored pressure from its form2 unit into unit 1 of group 1. Only a result
        ' equal to MDEF is replaced, by 0, so an unconvertible pressure enters the later steps as
        ' 0. UNITRcode is not checked.
        UNITEinheitNeu = 1

        UNITEinheit = bau.form2_u_pansprech
        UNITWert = bau.form2_pansprech
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If (UNITErgebnis = MDEF) Then
            UNITErgebnis = 0
        End If
        pa = UNITErgebnis

        ' Temperature is converted the same way into unit 1 of group 2. An MDEF result becomes 0,
        ' and that 0 is then tested against the seat ranges below.
        UNITGruppe = 2
        UNITEinheitNeu = 1

        UNITEinheit = bau.form2_u_temp
        UNITWert = bau.form2_temp
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If (UNITErgebnis = MDEF) Then
            UNITErgebnis = 0
        End If
        te = UNITErgebnis

        '== UNITS =================================================================================

        Ausdampfung_PA_TE(0, bau.EndAus_te_berechnet, bau.EndAus_pa_berechnet, pa, te)

        '== S-ITZ =================================================================================

        SSitzRange()

        ' BeginUpdate/EndUpdate bracket the clear, fill and preselection so the list is redrawn
        ' once.
        List1_0.BeginUpdate()
        List1_0.Items.Clear()
        ' Each s_sitz record is fixed-width: text in columns 1–45, then four 4-character numeric
        ' fields starting at columns 46, 51, 56 and 61. Val turns a blank field into 0.
        For LFOR = 0 To UBound(s_sitz)

            a4 = Val(Mid$(s_sitz(LFOR), 46, 4))
            a3 = Val(Mid$(s_sitz(LFOR), 51, 4))
            a2 = Val(Mid$(s_sitz(LFOR), 56, 4))
            a1 = Val(Mid$(s_sitz(LFOR), 61, 4))

            ' All four fields zero means the seat has no range and is always listed. Otherwise
            ' only a4 (lower) and a3 (upper) bound te, both inclusive; a2 and a1 matter only for
            ' the all-zero test. Example: a4 = -10, a3 = 200 lists the seat at te = 150 and
            ' rejects it at te = 250.
            If ((a4 = 0) And (a3 = 0) And (a2 = 0) And (a1 = 0)) Then
                List1_0.Items.Add(Mid$(s_sitz(LFOR), 1, 45))
            Else
                If ((te >= a4) And (te <= a3)) Then
                    List1_0.Items.Add(Mid$(s_sitz(LFOR), 1, 45))
                Else
                    ' A rejected seat is not listed but reported in RTB1: info bitmap, then the
                    ' MDIALOG(9, 3) text and the 45-column seat text in black 8 pt Courier New,
                    ' ended by a carriage return.
                    myString = MDIALOG(9, 3) & Mid$(s_sitz(LFOR), 1, 45)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Font("Courier New", 8)
                    RTB1.SelectedText = myString & (Chr(13))
                End If
            End If
        Next

        ' Items are read through SelectedIndex/SelectedItem, so each item is selected in turn
        ' until one whose first character equals bau.EndAus_Seat. Without a match the last item
        ' stays selected until the fallback below.
        sw1 = 0
        For LFOR = 0 To List1_0.Items.Count - 1
            List1_0.SelectedIndex = LFOR
            myString = List1_0.SelectedItem.ToString
            If (Mid$(myString, 1, 1) = bau.EndAus_Seat) Then
                List1_0.SelectedIndex = LFOR
                sw1 = -1
                Exit For
            End If
        Next
        If (sw1 = 0) And (List1_0.Items.Count > 0) Then
            ' With no match the first entry is selected if there is one, because ListBox throws
            ' when index 0 does not exist.
            List1_0.SelectedIndex = 0
        End If

        List1_0.EndUpdate()

        '== S-ITZ =================================================================================

        '==== S-ITZ & KAPPE ===================================================================================================================================

    End Sub

    ''' <summary>
    ''' Lists every s_kappe entry unfiltered and selects the first whose first character equals
    ''' bau.EndAus_Cap, else index 0.
    ''' </summary>
    Private Sub kappe_belegen()

        '==== KAPPE ====================================================================================================================================

        Dim LFOR As Integer

        Dim sw1 As Integer

        Dim myString As String = ""

        Utility_ErrPos = "01:Kappe_Belegen"

        List1_1.BeginUpdate()
        List1_1.Items.Clear()

        For LFOR = 0 To UBound(s_kappe)
            List1_1.Items.Add(s_kappe(LFOR))
        Next

        sw1 = 0
        For LFOR = 0 To List1_1.Items.Count - 1
            List1_1.SelectedIndex = LFOR
            myString = List1_1.SelectedItem.ToString
            If (Mid$(myString, 1, 1) = bau.EndAus_Cap) Then
                List1_1.SelectedIndex = LFOR
                sw1 = -1
                Exit For
            End If
        Next
        If (sw1 = 0) Then
            List1_1.SelectedIndex = 0
        End If

        List1_1.EndUpdate()

        '==== KAPPE ====================================================================================================================================

    End Sub

    ''' <summary>
    ''' Fills the accessory list, applies the exclusion checks, selects the stored accessory
    ''' numbers, and sets up the eight special-feature check boxes and text boxes.
    ''' </summary>
    Private Sub zube_belegen()

        '==== ZUBEHOER =========================================================================================================================================

        Dim LFOR As Integer

        Dim myString As String = ""

        Dim sw1 As Integer

        Dim ZTR As String = ""

        '== Labels ==

        Utility_ErrPos = "00:Zube_Belegen"

        ' These eight labels are compared below with the trimmed first five characters of each
        ' list entry.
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

        ' Sorted is on only while the non-blank s_sonderheit entries are added. It is switched off
        ' before List2_1a entries may be appended, so those stay at the end in their own order.
        List2_1.Sorted = True

        For LFOR = 0 To UBound(s_sonderheit)

            ZTR = s_sonderheit(LFOR)

            If Not (Trim(ZTR) = "") Then
                List2_1.Items.Add(ZTR)
            End If

        Next

        List2_1.Sorted = False

        Utility_ErrPos = "02:Zube_Belegen"

        ' SAusschlussKontrolle runs while the list is in single-selection mode. The "FALTENBALG"
        ' check is skipped when the hood code is "B".
        List2_1.SelectionMode = SelectionMode.One

        'List2_1a und Ausschlußchecken durchführen
        SAusschlussKontrolle("ZUBEHOER", RTB1, List2_1, List2_1a)

        If Not (bau.form1_VentilHaube = "B") Then
            SAusschlussKontrolle("FALTENBALG", RTB1, List2_1, List2_1a)
        End If

        ' Switching to MultiSimple and clearing the selection leaves only the matches made below
        ' selected.
        List2_1.SelectionMode = SelectionMode.MultiSimple
        List2_1.ClearSelected()

        ' A value of -1 (True) appends the entries held in List2_1a back into the list.
        If (bau.form2_BereichSpezial = -1) Then
            For LFOR = 0 To List2_1a.Items.Count - 1
                myString = List2_1a.Items(LFOR).ToString
                List2_1.Items.Add(myString)
            Next
        End If

        Utility_ErrPos = "03:Zube_Belegen"

        For LFOR = 0 To List2_1.Items.Count - 1

            myString = List2_1.Items(LFOR).ToString

            ' Example: entry "1234 Gasket" gives ZTR "1234" and is selected if any of the eight
            ' labels equals "1234". The ElseIf chain selects an entry at most once.
            ZTR = Trim$(Mid$(myString, 1, 5))

            If (LabelZube1.Text = ZTR) Then
                List2_1.SetSelected(LFOR, True)
            ElseIf (LabelZube2.Text = ZTR) Then
                List2_1.SetSelected(LFOR, True)
            ElseIf (LabelZube3.Text = ZTR) Then
                List2_1.SetSelected(LFOR, True)
            ElseIf (LabelZube4.Text = ZTR) Then
                List2_1.SetSelected(LFOR, True)
            ElseIf (LabelZube5.Text = ZTR) Then
                List2_1.SetSelected(LFOR, True)
            ElseIf (LabelZube6.Text = ZTR) Then
                List2_1.SetSelected(LFOR, True)
            ElseIf (LabelZube7.Text = ZTR) Then
                List2_1.SetSelected(LFOR, True)
            ElseIf (LabelZube8.Text = ZTR) Then
                List2_1.SetSelected(LFOR, True)
            End If

        Next

        List2_1.TopIndex = 0

        List2_1.EndUpdate()

        '======================================================================

        Utility_ErrPos = "04:Zube_Belegen"

        ' Counts the selected entries; this count drives the check-box loop below.
        sw1 = 0
        For LFOR = 0 To List2_1.Items.Count - 1
            If List2_1.GetSelected(LFOR) Then
                sw1 = sw1 + 1
            End If
        Next

        Utility_ErrPos = "05:Zube_Belegen"

        ' For n selected accessories the first n check boxes, C2_0 upward, are unchecked and
        ' disabled. The names are built as "C2_" & index, so with 3 selections C2_0 to C2_2 are
        ' affected, and indexes from 8 upward match no box.
        For LFOR = 0 To (sw1 - 1)
            myString = "C2_" & LFOR
            If (myString = "C2_0") Then
                C2_0.Checked = False
                C2_0.Enabled = False
            End If
            If (myString = "C2_1") Then
                C2_1.Checked = False
                C2_1.Enabled = False
            End If
            If (myString = "C2_2") Then
                C2_2.Checked = False
                C2_2.Enabled = False
            End If
            If (myString = "C2_3") Then
                C2_3.Checked = False
                C2_3.Enabled = False
            End If
            If (myString = "C2_4") Then
                C2_4.Checked = False
                C2_4.Enabled = False
            End If
            If (myString = "C2_5") Then
                C2_5.Checked = False
                C2_5.Enabled = False
            End If
            If (myString = "C2_6") Then
                C2_6.Checked = False
                C2_6.Enabled = False
            End If
            If (myString = "C2_7") Then
                C2_7.Checked = False
                C2_7.Enabled = False
            End If
        Next

        ' Each text box shows the trimmed bau.EndAus_s_SonderheitN after UTILITYUnicode_AufString
        ' is called with its Unicode counterpart and that field.
        UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit1_Unicode, bau.EndAus_s_Sonderheit1)
        Text2_0.Text = Trim(bau.EndAus_s_Sonderheit1)

        UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit2_Unicode, bau.EndAus_s_Sonderheit2)
        Text2_1.Text = Trim(bau.EndAus_s_Sonderheit2)

        UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit3_Unicode, bau.EndAus_s_Sonderheit3)
        Text2_2.Text = Trim(bau.EndAus_s_Sonderheit3)

        UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit4_Unicode, bau.EndAus_s_Sonderheit4)
        Text2_3.Text = Trim(bau.EndAus_s_Sonderheit4)

        UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit5_Unicode, bau.EndAus_s_Sonderheit5)
        Text2_4.Text = Trim(bau.EndAus_s_Sonderheit5)

        UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit6_Unicode, bau.EndAus_s_Sonderheit6)
        Text2_5.Text = Trim(bau.EndAus_s_Sonderheit6)

        UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit7_Unicode, bau.EndAus_s_Sonderheit7)
        Text2_6.Text = Trim(bau.EndAus_s_Sonderheit7)

        UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit8_Unicode, bau.EndAus_s_Sonderheit8)
        Text2_7.Text = Trim(bau.EndAus_s_Sonderheit8)

        ' This runs after the disabling loop, so a flag of -1 checks a box even if it was just
        ' disabled. Any other flag value leaves the box as the loop left it.
        If (bau.EndAus_s_iSonderheit1 = -1) Then
            C2_0.Checked = True
        End If

        If (bau.EndAus_s_iSonderheit2 = -1) Then
            C2_1.Checked = True
        End If
        If (bau.EndAus_s_iSonderheit3 = -1) Then
            C2_2.Checked = True
        End If
        If (bau.EndAus_s_iSonderheit4 = -1) Then
            C2_3.Checked = True
        End If
        If (bau.EndAus_s_iSonderheit5 = -1) Then
            C2_4.Checked = True
        End If
        If (bau.EndAus_s_iSonderheit6 = -1) Then
            C2_5.Checked = True
        End If
        If (bau.EndAus_s_iSonderheit7 = -1) Then
            C2_6.Checked = True
        End If
        If (bau.EndAus_s_iSonderheit8 = -1) Then
            C2_7.Checked = True
        End If

        '==== ZUBEHOER =========================================================================================================================================

    End Sub

    ''' <summary>
    ''' Fills the material list, filtering by hood code and usable material codes, then shows the
    ''' s_wcode row of the stored material code in the labels.
    ''' </summary>
    Private Sub mat_belegen()

        '==== Material-Teil ==============================================================================================================================

        Dim LFOR As Integer

        Dim myStringx1 As String = ""
        Dim myStringx2 As String = ""
        Dim myStringx3 As String = ""

        Dim p As Integer

        Utility_ErrPos = "01:Mat_Belegen"

        List2_0.BeginUpdate()
        List2_0.Items.Clear()

        List2_0a.Items.Clear()

        For LFOR = 0 To UBound(s_material)

            myStringx1 = s_material(LFOR)
            ' Braces are removed before the column positions below are computed.
            UTILITYStringReplace("{", "", myStringx1)
            UTILITYStringReplace("}", "", myStringx1)

            ' The text before "|" is padded or cut to exactly 60 characters, so "|" lands at
            ' column 61. Example: "05 Steel|ABC" becomes "05 Steel" plus 52 spaces, then "|ABC".
            p = InStr(myStringx1, "|")
            If (p > 0) Then
                myStringx2 = Mid$(Mid$(myStringx1, 1, p - 1) & Space(60), 1, 60)
                myStringx3 = Mid$(myStringx1, p)
                myStringx1 = myStringx2 & myStringx3
            End If

            ' Entry 0 is added without any filtering, which makes it the fallback selection at the
            ' end.
            If (LFOR = 0) Then
                List2_0.Items.Add(myStringx1)
            Else
                If Not Trim(myStringx1) = "" Then

                    ' Columns 62–64, right after the "|", hold hood codes. An entry is kept only
                    ' if bau.form1_VentilHaube occurs there.
                    If (InStr(Mid$(myStringx1, 62, 3), bau.form1_VentilHaube) > 0) Then

                        myStringx2 = Mid$(myStringx1, 1, 2)

                        ' The two-character material code must also occur in
                        ' form1_VentilMatcodeEinsetzbar. If it does not, the entry goes to
                        ' List2_0a and the MDIALOG(9, 26) text is logged in RTB1.
                        p = InStr(bau.form1_VentilMatcodeEinsetzbar, myStringx2)

                        If (p > 0) Then
                            List2_0.Items.Add(myStringx1)
                        Else
                            List2_0a.Items.Add(myStringx1)
                            myStringx2 = MDIALOG(9, 26) + myStringx1
                            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB1.SelectionColor = Color.Black
                            RTB1.SelectionFont = New Font("Courier New", 8)
                            RTB1.SelectedText = myStringx2 + (Chr(13))

                        End If
                    Else
                        ' A hood mismatch moves the entry to List2_0a and logs the MDIALOG(9, 25)
                        ' text only when its first 60 columns are not blank. Otherwise the entry
                        ' is dropped without a message.
                        If Not Trim(Mid$(myStringx1, 1, 60)) = "" Then
                            List2_0a.Items.Add(myStringx1)
                            myStringx2 = MDIALOG(9, 25) + myStringx1
                            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB1.SelectionColor = Color.Black
                            RTB1.SelectionFont = New Font("Courier New", 8)
                            RTB1.SelectedText = myStringx2 + (Chr(13))

                        End If

                    End If
                End If
            End If
        Next

        ' A value of -1 appends every rejected material entry to the visible list.
        If (bau.form2_BereichSpezial = -1) Then
            For LFOR = 0 To List2_0a.Items.Count - 1
                myStringx1 = List2_0a.Items(LFOR).ToString
                List2_0.Items.Add(myStringx1)
            Next
        End If

        ' The color is reset to blue on every call because red is set below only for the special
        ' bellows case.
        Label1_4.ForeColor = Color.Blue

        p = 0
        For LFOR = 0 To List2_0.Items.Count - 1
            List2_0.SelectedIndex = LFOR
            myStringx1 = List2_0.SelectedItem.ToString
            ' The match is on the first two characters. Val of the code gives the s_wcode row, and
            ' columns 0–5 fill the six labels; example: "07" reads row 7.
            If (Mid$(myStringx1, 1, 2) = bau.EndAus_MatCode) Then
                List2_0.SelectedIndex = LFOR
                p = -1
                Label1_0.Text = s_wcode(CInt(Val(bau.EndAus_MatCode)), 0)
                Label1_1.Text = s_wcode(CInt(Val(bau.EndAus_MatCode)), 1)
                Label1_2.Text = s_wcode(CInt(Val(bau.EndAus_MatCode)), 2)
                Label1_3.Text = s_wcode(CInt(Val(bau.EndAus_MatCode)), 3)

                ' Label1_4 stays blank for hood "O" or "C". Otherwise it shows s_wcode_special in
                ' red when bau.EndAus_s_special_faltenbalg is -1, else column 4 of the row.
                If (bau.form1_VentilHaube = "O") Or (bau.form1_VentilHaube = "C") Then
                    Label1_4.Text = ""
                Else
                    If (bau.EndAus_s_special_faltenbalg = -1) Then
                        Label1_4.ForeColor = Color.Red
                        Label1_4.Text = s_wcode_special
                    Else
                        Label1_4.Text = s_wcode(CInt(Val(bau.EndAus_MatCode)), 4)
                    End If
                End If

                Label1_5.Text = s_wcode(CInt(Val(bau.EndAus_MatCode)), 5)


                Exit For

            End If
        Next

        ' Without a match, index 0 (the unfiltered entry from s_material(0)) is selected and all
        ' six labels are cleared.
        If (p = 0) Then
            List2_0.SelectedIndex = 0
            Label1_0.Text = ""
            Label1_1.Text = ""
            Label1_2.Text = ""
            Label1_3.Text = ""
            Label1_4.Text = ""
            Label1_5.Text = ""
        End If

        List2_0.EndUpdate()

        '==== Material-Teil ==============================================================================================================================

    End Sub

    ''' <summary>
    ''' Lists all s_eftext entries, applies the "EFLANSCH" exclusion check, then preselects the
    ''' stored E-flange code.
    ''' </summary>
    Private Sub eflansch_belegen()

        '==== E-Flansch ==================================================================================================================================

        Dim LFOR As Integer

        Dim sw1 As Integer

        Dim myString As String = ""

        Utility_ErrPos = "01:EFlansch_Belegen"

        List1_2.BeginUpdate()
        List1_2.Items.Clear()

        For LFOR = 0 To UBound(s_eftext)
            List1_2.Items.Add(s_eftext(LFOR))
        Next

        '== AUSSCHLUSS-CHECK ==================================================================================

        Utility_ErrPos = "02:EFlansch_Belegen"

        ' The same list is passed as both source and target of the exclusion check.
        SAusschlussKontrolle("EFLANSCH", RTB1, List1_2, List1_2)

        '== AUSSCHLUSS-CHECK ==================================================================================

        Utility_ErrPos = "03:EFlansch_Belegen"

        ' Selects the first entry whose first character equals bau.EndAus_FlangeE, else index 0.
        sw1 = 0
        For LFOR = 0 To List1_2.Items.Count - 1
            List1_2.SelectedIndex = LFOR
            myString = List1_2.SelectedItem.ToString
            If (Mid$(myString, 1, 1) = bau.EndAus_FlangeE) Then
                List1_2.SelectedIndex = LFOR
                sw1 = -1
                Exit For
            End If
        Next
        If (sw1 = 0) Then
            List1_2.SelectedIndex = 0
        End If

        List1_2.EndUpdate()

        '==== E-Flansch ==================================================================================================================================

    End Sub

End Class
