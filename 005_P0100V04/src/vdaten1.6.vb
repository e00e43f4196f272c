' Fills the accessory and material sections of the form from the shared GlobalBufferV4.bau record
' and the arrays v_sonderheit, v_material and v_wcode. zube_belegen loads accessory lines into
' List2_1, runs the ZUBEHOER and FALTENBALG checks of VSEAusschlussKontrolle against List2_1,
' List2_1a and RTB1, re-selects the stored accessory numbers, then fills the eight special-feature
' text boxes and check boxes. mat_belegen pads each material code to a 60-character column, keeps
' permitted lines in List2_0, moves the rest to List2_0a with a note in RTB1, and fills Label1_0
' to Label1_9 from the v_wcode row of the stored material code. When form2_BereichSpezial is -1,
' both methods add the set-aside lines back to the visible list. Both write step markers into
' Utility_ErrPos as they go.
Partial Public Class vdaten1
    Inherits System.Windows.Forms.Form

    Private Sub zube_belegen()
        Utility_ErrPos = "00:Zube_Belegen"

        ' These label texts are compared later against the first five characters of each list line
        ' to decide which lines are selected.
        LabelZube1.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer1
        LabelZube2.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer2
        LabelZube3.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer3
        LabelZube4.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer4
        LabelZube5.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer5
        LabelZube6.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer6
        LabelZube7.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer7
        LabelZube8.Text = GlobalBufferV4.bau.EndAus_ZubehoerNummer8

        Utility_ErrPos = "01:Zube_Belegen"
        Dim c As Integer, Z As String
        List2_1.BeginUpdate()
        List2_1.Items.Clear()
        List2_1a.Items.Clear()
        ' Sorting is on only while the array is loaded, so those lines end up alphabetical;
        ' switching it off means lines added later from List2_1a are appended at the end, not
        ' sorted in.
        List2_1.Sorted = True

        Dim Anz_Sonderheit As Integer
        ' UBound gives the last index, so the loop covers the whole array; blank or
        ' whitespace-only entries are skipped.
        Anz_Sonderheit = UBound(v_sonderheit)
        For c = 0 To Anz_Sonderheit
            Z = v_sonderheit(c)
            If Trim(Z) <> "" Then List2_1.Items.Add(Z)
        Next

        List2_1.Sorted = False
        Utility_ErrPos = "02:Zube_Belegen"

        ' The checks run with single selection; afterwards multi-selection is set and cleared so
        ' that only the stored accessory numbers end up selected.
        List2_1.SelectionMode = System.Windows.Forms.SelectionMode.One

        VSEAusschlussKontrolle("ZUBEHOER", RTB1, List2_1, List2_1a)
        ' The ZUBEHOER check always runs, the FALTENBALG check only when form1_VentilHaube is not
        ' "5".
        If GlobalBufferV4.bau.form1_VentilHaube <> "5" Then
            VSEAusschlussKontrolle("FALTENBALG", RTB1, List2_1, List2_1a)
        End If

        List2_1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        List2_1.ClearSelected()


        ' With form2_BereichSpezial at -1, every line moved to List2_1a is appended back to
        ' List2_1, so it can still be shown and selected.
        If GlobalBufferV4.bau.form2_BereichSpezial = -1 Then
            Dim I3 As Integer
            I3 = List2_1a.Items.Count - 1
            For c = 0 To I3
                Z = List2_1a.Items.Item(c).ToString
                List2_1.Items.Add(Z)
            Next
        End If

        Utility_ErrPos = "03:Zube_Belegen"
        Dim I4 As Integer
        I4 = List2_1.Items.Count - 1
        For c = 0 To I4
            ' The key is the first five characters, trimmed, e.g. "12   Hebel" gives "12"; one
            ' matching label out of eight is enough to select the line.
            Z = Trim(Mid(List2_1.Items.Item(c).ToString, 1, 5))
            If LabelZube1.Text = Z Then
                List2_1.SetSelected(c, True)
            ElseIf LabelZube2.Text = Z Then
                List2_1.SetSelected(c, True)
            ElseIf LabelZube3.Text = Z Then
                List2_1.SetSelected(c, True)
            ElseIf LabelZube4.Text = Z Then
                List2_1.SetSelected(c, True)
            ElseIf LabelZube5.Text = Z Then
                List2_1.SetSelected(c, True)
            ElseIf LabelZube6.Text = Z Then
                List2_1.SetSelected(c, True)
            ElseIf LabelZube7.Text = Z Then
                List2_1.SetSelected(c, True)
            ElseIf LabelZube8.Text = Z Then
                List2_1.SetSelected(c, True)
            End If
        Next

        List2_1.TopIndex = 0 'wichtig auf erstes element setzen 16072012

        List2_1.EndUpdate()
        Utility_ErrPos = "04:Zube_Belegen"


        ' Counts the selected lines; this count decides how many special-feature check boxes are
        ' locked below.
        Dim AnzZ As Integer
        AnzZ = 0
        Dim I9 As Integer
        I9 = List2_1.Items.Count - 1
        For c = 0 To I9
            If List2_1.GetSelected(c) Then AnzZ = AnzZ + 1
        Next

        Utility_ErrPos = "05:Zube_Belegen"
        ' The first AnzZ boxes are unchecked and disabled, e.g. three selected accessories lock
        ' C2_0, C2_1 and C2_2 and leave C2_3 to C2_7 as they were; a count above eight builds
        ' names that match no box.
        Dim I0 As Integer, CBoxName As String
        I0 = AnzZ - 1
        For c = 0 To I0
            CBoxName = "C2_" & CStr(c)
            If CBoxName = "C2_0" Then
                C2_0.Checked = False
                C2_0.Enabled = False
            End If
            If CBoxName = "C2_1" Then
                C2_1.Checked = False
                C2_1.Enabled = False
            End If
            If CBoxName = "C2_2" Then
                C2_2.Checked = False
                C2_2.Enabled = False
            End If
            If CBoxName = "C2_3" Then
                C2_3.Checked = False
                C2_3.Enabled = False
            End If
            If CBoxName = "C2_4" Then
                C2_4.Checked = False
                C2_4.Enabled = False
            End If
            If CBoxName = "C2_5" Then
                C2_5.Checked = False
                C2_5.Enabled = False
            End If
            If CBoxName = "C2_6" Then
                C2_6.Checked = False
                C2_6.Enabled = False
            End If
            If CBoxName = "C2_7" Then
                C2_7.Checked = False
                C2_7.Enabled = False
            End If
        Next

        '-------------------------------------------------------------------------------------------------------------
        UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit1_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit1)
        ' Each of the eight special-feature texts is first passed to UTILITYUnicode_AufString with
        ' its _Unicode counterpart, and only after that call is the plain field trimmed into its
        ' text box.
        Text2_0.Text = Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit1)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit2_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit2)
        Text2_1.Text = Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit2)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit3_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit3)
        Text2_2.Text = Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit3)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit4_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit4)
        Text2_3.Text = Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit4)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit5_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit5)
        Text2_4.Text = Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit5)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit6_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit6)
        Text2_5.Text = Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit6)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit7_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit7)
        Text2_6.Text = Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit7)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit8_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit8)
        Text2_7.Text = Trim(GlobalBufferV4.bau.EndAus_vse_Sonderheit8)
        '-------------------------------------------------------------------------------------------------------------

        If GlobalBufferV4.bau.EndAus_vse_iSonderheit1 = True Then C2_0.Checked = True
        ' The stored flags only ever set Checked, never clear it, and they run after the locking
        ' loop, so a disabled box can still show as checked.
        If GlobalBufferV4.bau.EndAus_vse_iSonderheit2 = True Then C2_1.Checked = True
        If GlobalBufferV4.bau.EndAus_vse_iSonderheit3 = True Then C2_2.Checked = True
        If GlobalBufferV4.bau.EndAus_vse_iSonderheit4 = True Then C2_3.Checked = True
        If GlobalBufferV4.bau.EndAus_vse_iSonderheit5 = True Then C2_4.Checked = True
        If GlobalBufferV4.bau.EndAus_vse_iSonderheit6 = True Then C2_5.Checked = True
        If GlobalBufferV4.bau.EndAus_vse_iSonderheit7 = True Then C2_6.Checked = True
        If GlobalBufferV4.bau.EndAus_vse_iSonderheit8 = True Then C2_7.Checked = True

    End Sub
    '   Es folgt das Belegen der Materialien 
    Private Sub mat_belegen()
        Utility_ErrPos = "01:Mat_Belegen"

        List2_0.BeginUpdate()
        List2_0.Items.Clear()
        List2_0a.Items.Clear()
        Dim c As Integer, Z As String, Anz As Integer, hc As String
        Dim I As Integer, rc As String
        ' UBound gives the last index, so every entry of v_material is processed.
        Anz = UBound(v_material)
        For c = 0 To Anz
            Z = v_material(c)
            ' Braces are removed before the line is split, so they never count toward the
            ' 60-character code column.
            UTILITYStringReplace("{", "", Z)
            UTILITYStringReplace("}", "", Z)
            ' The part before the first "|" is padded or cut to exactly 60 characters and the bar
            ' and rest are kept, e.g. "07|124" becomes "07", 58 spaces, then "|124"; the bar then
            ' sits at position 61 and the text after it starts at 62.
            I = InStr(Z, "|")
            If I > 0 Then
                'Matcode extrahieren und in hc und restlichen TEXT in rc
                hc = Mid(Mid(Z, 1, I - 1) + Space(60), 1, 60)
                rc = Mid(Z, I)
                Z = hc + rc
            End If

            ' The first entry is added without any check, even if blank.
            If c = 0 Then
                List2_0.Items.Add(Z)
            Else
                If Trim(Z) <> "" Then
                    ' The line is kept only if form1_VentilHaube occurs in the six characters
                    ' after the bar, e.g. "2" is found in "124".
                    If InStr(Mid(Z, 62, 6), GlobalBufferV4.bau.form1_VentilHaube) > 0 Then
                        hc = Mid(Z, 1, 2)
                        ' The two-character material code must also occur somewhere in
                        ' form1_VentilMatcodeEinsetzbar.
                        I = InStr(GlobalBufferV4.bau.form1_VentilMatcodeEinsetzbar, hc)
                        If I > 0 Then
                            List2_0.Items.Add(Z)
                        Else
                            List2_0a.Items.Add(Z)
                            ' A rejected line goes to List2_0a and is reported in RTB1 behind the
                            ' INFO.BMP icon; colour and font are set before SelectedText so the
                            ' inserted text takes them.
                            Z = MDIALOG(39, 26) & Z
                            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB1.SelectionColor = Color.Black
                            RTB1.SelectionFont = New Font("Courier New", 8)
                            RTB1.SelectedText = Z & vbCr
                        End If
                    Else
                        ' Lines failing the cap check are reported only if their code column is
                        ' not blank; message 39,25 marks a cap mismatch, 39,26 a material-code
                        ' mismatch.
                        If Trim(Mid(Z, 1, 60)) <> "" Then

                            List2_0a.Items.Add(Z)
                            Z = MDIALOG(39, 25) & Z
                            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB1.SelectionColor = Color.Black
                            RTB1.SelectionFont = New Font("Courier New", 8)
                            RTB1.SelectedText = Z & vbCr

                        End If
                    End If
                End If
            End If

        Next
        '------
        If GlobalBufferV4.bau.form2_BereichSpezial = -1 Then
            ' As with accessories, form2_BereichSpezial at -1 puts the rejected lines back at the
            ' end of List2_0.
            Dim I3 As Integer
            I3 = List2_0a.Items.Count - 1
            For c = 0 To I3
                Z = List2_0a.Items.Item(c).ToString
                List2_0.Items.Add(Z)
            Next
        End If

        ' The colour is reset to blue on every call; only the special bellows branch below turns
        ' it red.
        Label1_4.ForeColor = Color.Blue
        '------------------------------
        Dim mc As Integer
        mc = 0
        Dim I5 As Integer
        I5 = List2_0.Items.Count - 1
        For c = 0 To I5
            ' Each line is selected in turn and read back through SelectedItem; the first line
            ' whose first two characters equal EndAus_MatCode stays selected and the loop ends.
            List2_0.SelectedIndex = c
            Z = List2_0.SelectedItem.ToString
            If Mid(Z, 1, 2) = GlobalBufferV4.bau.EndAus_MatCode Then
                List2_0.SelectedIndex = c
                mc = -1

                ' The row is Val of the material code, e.g. "07" gives row 7; the labels take
                ' columns 0, 6, 3, 7, 8, 9, 5, 4, 1 and 2 in that order, and each tooltip repeats
                ' its label text.
                Label1_0.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 0)
                ToolTip1.SetToolTip(Label1_0, Label1_0.Text)
                Label1_1.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 6)
                ToolTip1.SetToolTip(Label1_1, Label1_1.Text)
                Label1_2.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 3)
                ToolTip1.SetToolTip(Label1_2, Label1_2.Text)
                Label1_3.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 7)
                ToolTip1.SetToolTip(Label1_3, Label1_3.Text)


                ' Label1_4 stays empty for hood codes "0", "1", "2" and "4"; otherwise the special
                ' bellows flag shows v_wcode_special in red, else a non-blank special bellows
                ' material overrides column 8.
                If GlobalBufferV4.bau.form1_VentilHaube = "0" Or GlobalBufferV4.bau.form1_VentilHaube = "1" Or
                        GlobalBufferV4.bau.form1_VentilHaube = "2" Or GlobalBufferV4.bau.form1_VentilHaube = "4" Then
                    Label1_4.Text = ""
                    ToolTip1.SetToolTip(Label1_4, Label1_4.Text)
                Else
                    'MAT-faltenbalg ist etwas anderes, er holt den Text aus der 
                    'pos-listen/////////////
                    If GlobalBufferV4.bau.EndAus_vse_special_faltenbalg = True Then
                        Label1_4.ForeColor = Color.Red
                        Label1_4.Text = v_wcode_special
                        ToolTip1.SetToolTip(Label1_4, Label1_4.Text)
                    Else
                        If Trim(GlobalBufferV4.bau.EndAus_vse_special_mat_faltenbalg) = "" Then
                            Label1_4.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 8)
                            ToolTip1.SetToolTip(Label1_4, Label1_4.Text)
                        Else
                            Label1_4.Text = GlobalBufferV4.bau.EndAus_vse_special_mat_faltenbalg
                            ToolTip1.SetToolTip(Label1_4, Label1_4.Text)
                        End If
                    End If

                End If

                ' Label1_5 is emptied only for hood code "4".
                If GlobalBufferV4.bau.form1_VentilHaube = "4" Then


                    Label1_5.Text = ""
                    ToolTip1.SetToolTip(Label1_5, Label1_5.Text)
                Else
                    Label1_5.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 9)
                    ToolTip1.SetToolTip(Label1_5, Label1_5.Text)

                End If
                Label1_6.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 5)
                ToolTip1.SetToolTip(Label1_6, Label1_6.Text)
                Label1_7.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 4)
                ToolTip1.SetToolTip(Label1_7, Label1_7.Text)
                Label1_8.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 1)
                ToolTip1.SetToolTip(Label1_8, Label1_8.Text)
                Label1_9.Text = v_wcode(CInt(Val(GlobalBufferV4.bau.EndAus_MatCode)), 2)
                ToolTip1.SetToolTip(Label1_9, Label1_9.Text)
                Exit For
            End If
        Next
        ' mc is still 0 when no line matched, so the first line is selected and all ten labels and
        ' their tooltips are cleared.
        If mc = 0 Then
            'also intern gab es einen fehler
            List2_0.SelectedIndex = 0
            Label1_0.Text = ""
            Label1_1.Text = ""
            Label1_2.Text = ""
            Label1_3.Text = ""
            Label1_4.Text = ""
            Label1_5.Text = ""
            Label1_6.Text = ""
            Label1_7.Text = ""
            Label1_8.Text = ""
            Label1_9.Text = ""
            ToolTip1.SetToolTip(Label1_0, "")
            ToolTip1.SetToolTip(Label1_1, "")
            ToolTip1.SetToolTip(Label1_2, "")
            ToolTip1.SetToolTip(Label1_3, "")
            ToolTip1.SetToolTip(Label1_4, "")
            ToolTip1.SetToolTip(Label1_5, "")
            ToolTip1.SetToolTip(Label1_6, "")
            ToolTip1.SetToolTip(Label1_7, "")
            ToolTip1.SetToolTip(Label1_8, "")
            ToolTip1.SetToolTip(Label1_9, "")
        End If
        List2_0.EndUpdate()
    End Sub

    ''' <summary>
    ''' The method has no body, so calling it changes nothing.
    ''' </summary>
    Private Sub eflansch_belegen()
    End Sub

End Class
