' Loads the stored valve data held in `bau` into this form's controls and, when a result is
' stored, into the result views as well. FormMitWertenBelegen rebuilds the group lists unless it
' is called for the first tab. It then sets input descriptors, unit labels and text boxes. It
' picks list entries by the code that follows "|" in each item and sets group enables from the
' radio-button flags. When `bau.TeilBerechnet_0` is 2, it builds one result row in LV1, fills the
' connection result labels from `bau.form2_erganschlusskon`, and switches to the third tab. Lists
' must be filled before the selection loops run, and `efelder1` before WertAufbereiten1 reads it.
Imports ADLabelEx.ADLabelEx
Partial Public Class daten1
    Inherits System.Windows.Forms.Form
#Region "Laden der Form und Belegen von Werten"

    ''' <summary>
    ''' Copies the stored values into the form. The text in woher decides only whether the group
    ''' lists are rebuilt first. The result erg is set to True and never changed, so the function
    ''' always returns True.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        ' Utility_ErrPos is set to a stage marker here and again at stages 02 and 03, so it shows
        ' how far the method has run.
        Utility_ErrPos = "01:FormMitWertenBelegen"
        'TEIL 1
        Dim erg As Boolean = True
        ' Upper-casing and trimming make the comparisons below ignore case and surrounding spaces.
        ' For example, " tabPage1 " becomes "TABPAGE1". A Nothing value would fail at ToUpper.
        woher = Trim(woher.ToUpper())
        Utility_ErrPos = "02:FormMitWertenBelegen"
        ' vonTab stays -1 for any caller other than the two tab names below. That -1 is the signal
        ' to rebuild the lists.
        Dim vonTab As Integer = -1

        ' Both tab names map to the same value, so a call from the tab control or from its first
        ' page keeps the current list contents.
        If woher = "TABCONTROL1" Then vonTab = 0
        If woher = "TABPAGE1" Then vonTab = 0


        ' The lists are rebuilt only when vonTab is still -1. For example, woher = "TABCONTROL1"
        ' skips this block, and the selection loops then search the lists as they already are.
        If vonTab = -1 Then
            ' Fills LB1_0, LB1_1 and LB1_2 for the group "VENTIL", passing three MDIALOG texts.
            ' The loops below read codes from these lists, so this must run before them.
            UtilityWerkstoffeIntern.P0102V02GruppenWstnrCode("VENTIL", LB1_0, LB1_1, LB1_2, _
            MDIALOG(2, 2), MDIALOG(2, 3), MDIALOG(2, 4))
            ' Fills the pressure-stage/class, flange, nominal-size, weld-end and socket lists for
            ' the same group. The later loops over LB2_x to LB6_x search these lists.
            Gruppen_DS_Class("VENTIL")
            GruppenFlansche("VENTIL")
            GruppenNennweiten("VENTIL")
            GruppenSchweissendenNorm("VENTIL")
            GruppenMuffen("VENTIL")

            ' LB7_1 is cleared and given exactly two entries. The medium search near the end of
            ' the method looks through only these entries.
            LB7_1.Items.Clear()
            LB7_1.Items.Add(MDIALOG(2, 5))
            LB7_1.Items.Add(MDIALOG(2, 6))

        End If

        'Formular befüllen

        If bau.form23_konzetasitz = 3.0E+33F Then

            ' Only when form23_konzetasitz equals exactly 3.0E+33 does the label show the plain
            ' text MDIALOG(2,117) with no number.
            LabelZeta.Text = MDIALOG(2, 117)
        Else

            ' Otherwise the value is shown with two decimals in the current culture, e.g. 1.234
            ' gives "<MDIALOG(2,116)> = 1.23 -".
            LabelZeta.Text = MDIALOG(2, 116) + " = " + _
            Format(bau.form23_konzetasitz, "0.00") + " -"

        End If

        ' Stage 03 covers the input fields and everything after them.
        Utility_ErrPos = "03:FormMitWertenBelegen"

        ' Each descriptor is a fixed text plus the selected unit code formatted as two digits. For
        ' example, form2_utemp = 5 gives "N-     20.00-      1000-02-05". The two-digit middle
        ' field matches the unit type that UnitLabelBelegen receives for the same field: 02 with
        ' 2, 01 with 1, 03 with 3, 14 with 14 and 07 with 7.
        efelder1(0) = "N-     20.00-      1000-02-" + Format(bau.form2_utemp, "00")
        efelder1(1) = "N-      0.10-      1000-01-" + Format(bau.form2_udruck, "00")
        efelder1(2) = "N-     0.001-     0.999-03-" + Format(bau.form2_uEAussenD, "00")
        efelder1(3) = "N-     0.001-     0.999-03-" + Format(bau.form2_uEInnenD, "00")
        efelder1(4) = "N-     0.001-     0.999-03-" + Format(bau.form2_uEWandst, "00")
        efelder1(5) = "N-     0.001-     0.999-03-" + Format(bau.form2_uAAussenD, "00")
        efelder1(6) = "N-     0.001-     0.999-03-" + Format(bau.form2_uAInnenD, "00")
        efelder1(7) = "N-     0.001-     0.999-03-" + Format(bau.form2_uAWandst, "00")
        efelder1(8) = "N-      0.01-      9999-14-" + Format(bau.form2_uDichte, "00")
        efelder1(9) = "N-      0.00-   9999999-07-" + Format(bau.form2_uMassenstrom, "00")
        efelder1(10) = "N-     20.00-      1000-02-" + Format(bau.form2_uBetriebstemp, "00")
        efelder1(11) = "N-      0.10-      1000-01-" + Format(bau.form2_uBetriebsdruck, "00")


        ' Every one of the twelve inputs accepts the same set of keys: digits, space, the decimal
        ' separator taken from Utility, and Chr(&H8), the backspace character.
        erlaubt1(0) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(1) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(2) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(3) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(4) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(5) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(6) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(7) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(8) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(9) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(10) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)
        erlaubt1(11) = "0123456789 " + Utility.Utility_sdecimal + Chr(&H8)


        ' Each unit label is set from the language, the unit type and the stored unit choice.
        ' These are the same unit type and unit value that appear in the matching efelder1 entry.
        UnitLabelBelegen(LabelUnit1_0, Utility_Sprache, 2, bau.form2_utemp)
        UnitLabelBelegen(LabelUnit1_1, Utility_Sprache, 1, bau.form2_udruck)
        UnitLabelBelegen(LabelUnit1_2, Utility_Sprache, 3, bau.form2_uEAussenD)
        UnitLabelBelegen(LabelUnit1_3, Utility_Sprache, 3, bau.form2_uEInnenD)
        UnitLabelBelegen(LabelUnit1_4, Utility_Sprache, 3, bau.form2_uEWandst)
        UnitLabelBelegen(LabelUnit1_5, Utility_Sprache, 3, bau.form2_uAAussenD)
        UnitLabelBelegen(LabelUnit1_6, Utility_Sprache, 3, bau.form2_uAInnenD)
        UnitLabelBelegen(LabelUnit1_7, Utility_Sprache, 3, bau.form2_uAWandst)
        UnitLabelBelegen(LabelUnit1_8, Utility_Sprache, 14, bau.form2_uDichte)
        UnitLabelBelegen(LabelUnit1_9, Utility_Sprache, 7, bau.form2_uMassenstrom)
        UnitLabelBelegen(LabelUnit1_10, Utility_Sprache, 2, bau.form2_uBetriebstemp)
        UnitLabelBelegen(LabelUnit1_11, Utility_Sprache, 1, bau.form2_uBetriebsdruck)

        ' All six result unit labels use unit type 3 and the entry outer-diameter unit
        ' form2_uEAussenD. This includes the labels beside ErgLabel_11 and ErgLabel_26, which
        ' later show exit-side ("R") values.
        UnitLabelBelegen(ErgLabelUnit_0, Utility_Sprache, 3, bau.form2_uEAussenD)
        UnitLabelBelegen(ErgLabelUnit_1, Utility_Sprache, 3, bau.form2_uEAussenD)
        UnitLabelBelegen(ErgLabelUnit_6, Utility_Sprache, 3, bau.form2_uEAussenD)
        UnitLabelBelegen(ErgLabelUnit_11, Utility_Sprache, 3, bau.form2_uEAussenD)
        UnitLabelBelegen(ErgLabelUnit_23, Utility_Sprache, 3, bau.form2_uEAussenD)
        UnitLabelBelegen(ErgLabelUnit_26, Utility_Sprache, 3, bau.form2_uEAussenD)


        ' WertAufbereiten1 writes each stored value into its text box using the descriptor built
        ' above. The descriptors must therefore be set before these calls.
        WertAufbereiten1(bau.form2_temp, efelder1(0), Text1_0, 0)
        WertAufbereiten1(bau.form2_druck, efelder1(1), Text1_1, 0)
        WertAufbereiten1(bau.form2_EAussenD, efelder1(2), Text1_2, 0)
        WertAufbereiten1(bau.form2_EInnenD, efelder1(3), Text1_3, 0)
        WertAufbereiten1(bau.form2_EWandst, efelder1(4), Text1_4, 0)
        WertAufbereiten1(bau.form2_AAussenD, efelder1(5), Text1_5, 0)
        WertAufbereiten1(bau.form2_AInnenD, efelder1(6), Text1_6, 0)
        WertAufbereiten1(bau.form2_AWandst, efelder1(7), Text1_7, 0)
        WertAufbereiten1(bau.form2_Dichte, efelder1(8), Text1_8, 0)
        WertAufbereiten1(bau.form2_Massenstrom, efelder1(9), Text1_9, 0)
        WertAufbereiten1(bau.form2_Betriebstemp, efelder1(10), Text1_10, 0)
        WertAufbereiten1(bau.form2_Betriebsdruck, efelder1(11), Text1_11, 0)


        ' An empty Text1_10 takes the text of Text1_0, and an empty Text1_11 takes the text of
        ' Text1_1. The text is copied as it stands, with no unit conversion. If the source box is
        ' empty as well, the target stays empty.
        If Trim(Text1_10.Text) = "" Then
            If Trim(Text1_0.Text) <> "" Then Text1_10.Text = Text1_0.Text
        End If
        If Trim(Text1_11.Text) = "" Then
            If Trim(Text1_1.Text) <> "" Then Text1_11.Text = Text1_1.Text
        End If


        ' The stored flags map as follows: 0 gives unchecked, and any other value, such as -1,
        ' gives checked.
        RB1_0.Checked = IIf(bau.form2_iwstnrnorm(0) = 0, False, True)
        RB1_1.Checked = IIf(bau.form2_iwstnrnorm(1) = 0, False, True)
        ' RB1_0 enables GB1 and hides Label1_13 and ErgLabel_3. In every other case GB2 is enabled
        ' and both labels are shown.
        If RB1_0.Checked = True Then
            GB1.Enabled = True
            GB2.Enabled = False
            Label1_13.Visible = False
            ErgLabel_3.Visible = False
        Else
            GB1.Enabled = False
            GB2.Enabled = True
            Label1_13.Visible = True
            ErgLabel_3.Visible = True
        End If

        'Listbox 1
        Dim i As Integer

        Dim merkstring As String
        Dim indx1 As Integer


        ' This is the selection pattern used for each list below. Each item is selected in turn,
        ' and the four characters after the first "|" are trimmed and read with Val. For example,
        ' "abc|  12~J" gives "  12", which gives 12. The loop stops at the first item equal to the
        ' stored code. With no match, the last item stays selected. With an empty list nothing is
        ' selected. Fewer than four characters after "|" make Substring throw.
        For i = 0 To LB1_0.Items.Count - 1 Step 1
                LB1_0.SelectedIndex = i
                merkstring = LB1_0.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                ' On the LB1_0 match, the first character after "~" also controls CB1_0. "N" or
                ' "n" disables it, and any other character enables it.
                If Val(merkstring) = bau.form2_iwstnr(0) Then
                    merkstring = LB1_0.SelectedItem.ToString
                    indx1 = merkstring.IndexOf("~")
                    merkstring = UCase(Trim(merkstring.Substring(indx1 + 1, 1)))
                    If merkstring = "N" Then CB1_0.Enabled = False Else CB1_0.Enabled = True
                    Exit For
                End If
        Next

        ' Selects the LB1_1 entry whose code equals form2_iwstnr(1).
        For i = 0 To LB1_1.Items.Count - 1 Step 1
                LB1_1.SelectedIndex = i
                merkstring = LB1_1.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_iwstnr(1) Then
                    Exit For
                End If
        Next

        ' LB2_0 is matched against the stored pressure stage, and LB2_1 against the stored class.
        ' Which of the two is enabled is decided further down.
        For i = 0 To LB2_0.Items.Count - 1 Step 1
                LB2_0.SelectedIndex = i
                merkstring = LB2_0.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ids_druckstufe Then
                    Exit For
                End If
        Next

        For i = 0 To LB2_1.Items.Count - 1 Step 1
                LB2_1.SelectedIndex = i
                merkstring = LB2_1.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ids_class Then
                    Exit For
                End If
        Next

        ' Flange lists: LB3_0 and LB3_1 take the left-side DIN and ANSI codes, and LB3_2 and LB3_3
        ' take the right-side ones.
        For i = 0 To LB3_0.Items.Count - 1 Step 1
                LB3_0.SelectedIndex = i
                merkstring = LB3_0.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_din_iflanschL Then
                    Exit For
                End If
        Next


        For i = 0 To LB3_1.Items.Count - 1 Step 1
                LB3_1.SelectedIndex = i
                merkstring = LB3_1.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ansi_iflanschL Then
                    Exit For
                End If
        Next


        For i = 0 To LB3_2.Items.Count - 1 Step 1
                LB3_2.SelectedIndex = i
                merkstring = LB3_2.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_din_iflanschR Then
                    Exit For
                End If
        Next
        For i = 0 To LB3_3.Items.Count - 1 Step 1
                LB3_3.SelectedIndex = i
                merkstring = LB3_3.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ansi_iflanschR Then
                    Exit For
                End If
        Next

        ' Weld-end norm lists follow the same order: LB4_0 and LB4_1 for the left DIN and ANSI
        ' codes, LB4_2 and LB4_3 for the right.
        For i = 0 To LB4_0.Items.Count - 1 Step 1
                LB4_0.SelectedIndex = i
                merkstring = LB4_0.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_din_isendenormL Then
                    Exit For
                End If
        Next


        For i = 0 To LB4_1.Items.Count - 1 Step 1
                LB4_1.SelectedIndex = i
                merkstring = LB4_1.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ansi_isendenormL Then
                    Exit For
                End If
        Next

        For i = 0 To LB4_2.Items.Count - 1 Step 1
                LB4_2.SelectedIndex = i
                merkstring = LB4_2.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_din_isendenormR Then
                    Exit For
                End If
        Next
        For i = 0 To LB4_3.Items.Count - 1 Step 1
                LB4_3.SelectedIndex = i
                merkstring = LB4_3.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ansi_isendenormR Then
                    Exit For
                End If
        Next

        ' Nominal-size lists: LB5_0 and LB5_1 for the left side, LB5_2 and LB5_3 for the right,
        ' each with DIN before ANSI.
        For i = 0 To LB5_0.Items.Count - 1 Step 1
                LB5_0.SelectedIndex = i
                merkstring = LB5_0.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_din_inennweiteL Then
                    Exit For
                End If
        Next

        For i = 0 To LB5_1.Items.Count - 1 Step 1
                LB5_1.SelectedIndex = i
                merkstring = LB5_1.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ansi_inennweiteL Then
                    Exit For
                End If
        Next

        For i = 0 To LB5_2.Items.Count - 1 Step 1
                LB5_2.SelectedIndex = i
                merkstring = LB5_2.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_din_inennweiteR Then
                    Exit For
                End If
        Next

        For i = 0 To LB5_3.Items.Count - 1 Step 1
                LB5_3.SelectedIndex = i
                merkstring = LB5_3.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ansi_inennweiteR Then
                    Exit For
                End If
        Next

        ' Socket lists: LB6_0 and LB6_1 for the left side, LB6_2 and LB6_3 for the right, in the
        ' same DIN/ANSI order.
        For i = 0 To LB6_0.Items.Count - 1 Step 1
                LB6_0.SelectedIndex = i
                merkstring = LB6_0.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_din_imuffeL Then
                    Exit For
                End If
        Next


        For i = 0 To LB6_1.Items.Count - 1 Step 1
                LB6_1.SelectedIndex = i
                merkstring = LB6_1.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ansi_imuffeL Then
                    Exit For
                End If
        Next


        For i = 0 To LB6_2.Items.Count - 1 Step 1
                LB6_2.SelectedIndex = i
                merkstring = LB6_2.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_din_imuffeR Then
                    Exit For
                End If
        Next

        For i = 0 To LB6_3.Items.Count - 1 Step 1
                LB6_3.SelectedIndex = i
                merkstring = LB6_3.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_ansi_imuffeR Then
                    Exit For
                End If
        Next

        ' Unlike the radio buttons, this block tests for exactly -1. The first flag wins. If
        ' neither flag is -1, for example both are 1, the enabled state of LB2_0, LB2_1 and their
        ' labels is left unchanged.
        If bau.form2_iwstnrnorm(0) = -1 Then
            LabelLB2_0.Enabled = True
            LabelLB2_1.Enabled = False
            LB2_0.Enabled = True
            LB2_1.Enabled = False
        ElseIf bau.form2_iwstnrnorm(1) = -1 Then
            LabelLB2_0.Enabled = False
            LabelLB2_1.Enabled = True
            LB2_0.Enabled = False
            LB2_1.Enabled = True
        End If

        ' The design-mode radio buttons are checked on any nonzero flag. The block below reacts
        ' only to -1.
        RB2_0.Checked = IIf(bau.form2_iausleg(0) = 0, False, True)
        RB2_1.Checked = IIf(bau.form2_iausleg(1) = 0, False, True)
        ' Flag 0 enables GB3 and shows Label1_16, ErgLabel_4, Label1_21 and ErgLabel_35. Flag 1
        ' enables GB4 and hides all four. With no -1 flag nothing here changes.
        If bau.form2_iausleg(0) = -1 Then
            GB3.Enabled = True
            GB4.Enabled = False
            Label1_16.Visible = True
            ErgLabel_4.Visible = True
            Label1_21.Visible = True
            ErgLabel_35.Visible = True
        ElseIf bau.form2_iausleg(1) = -1 Then
            GB3.Enabled = False
            GB4.Enabled = True
            Label1_16.Visible = False
            ErgLabel_4.Visible = False
            Label1_21.Visible = False
            ErgLabel_35.Visible = False
        End If

        ' Slots 97 to 108 of bau.StringDummy are read back into the form's ASME fields and its A,
        ' B and C class fields in a fixed order. Each slot must keep its meaning wherever these
        ' strings are stored.
        ASME_Druckstufe_SE_Eintritt = bau.StringDummy(97)
        ASME_Druckstufe_SE_Austritt = bau.StringDummy(98)
        ASMEbertabname = bau.StringDummy(99)

        Aklasse_vorher = bau.StringDummy(100)
        Aklasse_interpoliert = bau.StringDummy(101)
        Aklasse = bau.StringDummy(102)

        Bklasse_vorher = bau.StringDummy(103)
        Bklasse_interpoliert = bau.StringDummy(104)
        Bklasse = bau.StringDummy(105)

        Cklasse_vorher = bau.StringDummy(106)
        Cklasse_interpoliert = bau.StringDummy(107)
        Cklasse = bau.StringDummy(108)

        ' The restored entry and exit ASME pressure stages are shown directly.
        ErgLabel_36.Text = ASME_Druckstufe_SE_Eintritt
        ErgLabel_37.Text = ASME_Druckstufe_SE_Austritt

        ' CB1_0 is checked on any nonzero stored value. Its enabled state was already set by the
        ' LB1_0 "~" character.
        CB1_0.Checked = IIf(bau.form2_100000std = 0, False, True)

        ' Selects the table-type entry in LB1_2 using the same code pattern.
        For i = 0 To LB1_2.Items.Count - 1 Step 1
                LB1_2.SelectedIndex = i
                merkstring = LB1_2.SelectedItem.ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_itabtyp Then
                    Exit For
                End If
        Next

        ' The six entry connection flags are copied to RB3_0 through RB3_5, with zero giving
        ' unchecked.
        RB3_0.Checked = IIf(bau.form2_ianschlussL(0) = 0, False, True)
        RB3_1.Checked = IIf(bau.form2_ianschlussL(1) = 0, False, True)
        RB3_2.Checked = IIf(bau.form2_ianschlussL(2) = 0, False, True)
        RB3_3.Checked = IIf(bau.form2_ianschlussL(3) = 0, False, True)
        RB3_4.Checked = IIf(bau.form2_ianschlussL(4) = 0, False, True)
        RB3_5.Checked = IIf(bau.form2_ianschlussL(5) = 0, False, True)

        ' merkstring takes the name of the last checked button in this order and is passed to
        ' AuswertenAnschlussEintritt. If none is checked, it still holds the text left by the
        ' LB1_2 loop.
        If RB3_0.Checked = True Then merkstring = "RB3_0"
        If RB3_1.Checked = True Then merkstring = "RB3_1"
        If RB3_2.Checked = True Then merkstring = "RB3_2"
        If RB3_3.Checked = True Then merkstring = "RB3_3"
        If RB3_4.Checked = True Then merkstring = "RB3_4"
        If RB3_5.Checked = True Then merkstring = "RB3_5"
        AuswertenAnschlussEintritt(merkstring)


        ' The exit side has seven buttons. RB4_6 corresponds to index 6, which the result block
        ' below uses to make the exit labels follow the entry connection type.
        RB4_0.Checked = IIf(bau.form2_ianschlussR(0) = 0, False, True)
        RB4_1.Checked = IIf(bau.form2_ianschlussR(1) = 0, False, True)
        RB4_2.Checked = IIf(bau.form2_ianschlussR(2) = 0, False, True)
        RB4_3.Checked = IIf(bau.form2_ianschlussR(3) = 0, False, True)
        RB4_4.Checked = IIf(bau.form2_ianschlussR(4) = 0, False, True)
        RB4_5.Checked = IIf(bau.form2_ianschlussR(5) = 0, False, True)
        RB4_6.Checked = IIf(bau.form2_ianschlussR(6) = 0, False, True)

        If RB4_0.Checked = True Then merkstring = "RB4_0"
        If RB4_1.Checked = True Then merkstring = "RB4_1"
        If RB4_2.Checked = True Then merkstring = "RB4_2"
        If RB4_3.Checked = True Then merkstring = "RB4_3"
        If RB4_4.Checked = True Then merkstring = "RB4_4"
        If RB4_5.Checked = True Then merkstring = "RB4_5"
        If RB4_6.Checked = True Then merkstring = "RB4_6"
        ' The evaluation receives the name of the last checked exit button, in the same way as on
        ' the entry side.
        AuswertenAnschlussAustritt(merkstring)

        ' This loop reads Items(i) without selecting each item. It selects only on a match, so
        ' with no match LB7_1 keeps its previous selection, which is none directly after a
        ' rebuild.
        For i = 0 To LB7_1.Items.Count - 1 Step 1
                merkstring = LB7_1.Items(i).ToString
                indx1 = merkstring.IndexOf("|")
                merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
                If Val(merkstring) = bau.form2_imedium Then
                    LB7_1.SelectedIndex() = i
                    Exit For
                End If
        Next

        ' LB8_1 is rebuilt on every call, whatever vonTab is, and gets a single entry. The loop
        ' below therefore always leaves that entry selected, whether or not its code matches.
        LB8_1.Items.Clear()
        LB8_1.Items.Add(MDIALOG(2, 10))


        For i = 0 To LB8_1.Items.Count - 1 Step 1
            LB8_1.SelectedIndex() = i
            merkstring = LB8_1.SelectedItem.ToString
            indx1 = merkstring.IndexOf("|")
            merkstring = Trim(merkstring.Substring(indx1 + 1, 4))
            If Val(merkstring) = bau.form2_ikonstruktion Then
                Exit For
            End If
        Next

        ' DefaultVmax runs before the result block and does so even when no result is stored.
        DefaultVmax()
        ' The result views are filled only when TeilBerechnet_0 is 2. For any other value the
        ' method ends here with the inputs loaded.
        If bau.TeilBerechnet_0 = 2 Then
            TempergLabel_0.Text = "-/-"
            FehlerInfoText(0, "", MDIALOG(2, 134), bau.form2_armaturgewaehlt, "Arial", 12, "BLAU", "")


            ' The image index follows form2_armaturwahl: 1, 2 and 3 give 0, 1 and 2. Any other
            ' value leaves the default 0.
            Dim merkval As Integer
            If bau.form2_armaturwahl = 1 Then merkval = 0
            If bau.form2_armaturwahl = 2 Then merkval = 1
            If bau.form2_armaturwahl = 3 Then merkval = 2

            ' The trimmed valve name in X1 passes through three UTILITYStringReplace calls before
            ' it becomes the row text.
            Dim X1 As String = RTrim(bau.form2_armaturgewaehlt)
            UTILITYStringReplace("X1", "81H", X1)
            UTILITYStringReplace("X2", "68H", X1)
            UTILITYStringReplace("X3", "67H", X1)

            Dim X2 As String = RTrim(bau.form2_armaturdn)
            Dim X3 As String = RTrim(bau.form2_armaturds)
            ' AESITZ, AEADRUCK, AEVMAX and AEPVS are called with -99 and write into the shared
            ' UNITra and UNITra1. Each result is copied into X4 to X8 before the next call
            ' overwrites it. AEVMAX fills both, with UNITra1 going to X6 and UNITra to X7.
            AESITZ(-99, UNITra)
            Dim X4 As String = UNITra
            AEADRUCK(-99, UNITra)
            Dim X5 As String = UNITra
            AEVMAX(-99, 0, UNITra, UNITra1)
            Dim X6 As String = UNITra1 'vmax
            Dim X7 As String = UNITra
            AEPVS(-99, 0, UNITra)

            Dim X8 As String = UNITra
            ' X9 to X20 start empty so the row has exactly 20 columns. X9 becomes SubItems(8),
            ' which the connection status written below fills later.
            Dim X9 As String = ""
            Dim X10 As String = ""
            Dim X11 As String = ""
            Dim X12 As String = ""
            Dim X13 As String = ""
            Dim X14 As String = ""
            Dim X15 As String = ""
            Dim X16 As String = ""
            Dim X17 As String = ""
            Dim X18 As String = ""
            Dim X19 As String = ""
            Dim X20 As String = ""

            ' The item text is X1, and its image index is merkval.
            Dim lvitem18 As New ListViewItem(X1, merkval)
            lvitem18.ForeColor = Color.Black
            ' Turning off the item style lets each subitem keep its own color. The red, green and
            ' blue status text set later depends on this.
            lvitem18.UseItemStyleForSubItems = False
            lvitem18.SubItems.Add(X2, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X3, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X4, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X5, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X6, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X7, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X8, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X9, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X10, Color.Black, Color.White, New Font("Courier New", 8.25!))

            lvitem18.SubItems.Add(X11, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X12, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X13, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X14, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X15, Color.Black, Color.White, New Font("Courier New", 8.25!))

            lvitem18.SubItems.Add(X16, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X17, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X18, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X19, Color.Black, Color.White, New Font("Courier New", 8.25!))
            lvitem18.SubItems.Add(X20, Color.Black, Color.White, New Font("Courier New", 8.25!))
            ' Later code addresses LV1.Items(0). This new row is that item only if LV1 was empty
            ' before this call.
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvitem18})

            ErgLabel_2.Text = RTrim(bau.form2_spezbz)
            ErgLabel_3.Text = RTrim(bau.form2_bertabname)
            'Errgebnis 4 Anschlüsse in Ergebnis füllen
            ErgLabel_4.ForeColor = Color.Black
            ' The calculated pressure stage is shown trimmed. Any "-" anywhere in it replaces the
            ' whole text with MDIALOG(2,118).
            ErgLabel_4.Text = RTrim(bau.form2_druckstufe_ber)
            If InStr(ErgLabel_4.Text, "-") > 0 Then ErgLabel_4.Text = MDIALOG(2, 118)

            ' Each pair of characters in form2_erganschlusskon holds the status for one connection
            ' type: characters 1 and 2 for type 0, 3 and 4 for type 1, 5 and 6 for type 2, 9 and
            ' 10 for type 4. The first of each pair is the entry side and the second the exit
            ' side. " " clears the label, "O" gives MDIALOG(2,93), "E" gives 94 and "I" gives 91.
            ' Any other character leaves the label as it is.
            If bau.form2_ianschlussL(0) = -1 Then
                ZylSe(UNITra, "L")
                ErgLabel_0.Text = RTrim(UNITra)
                If Mid(bau.form2_erganschlusskon, 1, 1) = " " Then ErgLabel_19.Text = ""
                If Mid(bau.form2_erganschlusskon, 1, 1) = "O" Then ErgLabel_19.Text = MDIALOG(2, 93)
                If Mid(bau.form2_erganschlusskon, 1, 1) = "E" Then ErgLabel_19.Text = MDIALOG(2, 94)
                If Mid(bau.form2_erganschlusskon, 1, 1) = "I" Then ErgLabel_19.Text = MDIALOG(2, 91)
            End If
            ' Exit labels are filled when exit flag 0 is set, or when exit flag 6 is set together
            ' with entry flag 0. For example, R(6) with L(2) fills only the type-2 exit labels.
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(0) = -1) Or bau.form2_ianschlussR(0) = -1 Then
                ZylSe(UNITra, "R")
                ErgLabel_1.Text = RTrim(UNITra)
                If Mid(bau.form2_erganschlusskon, 2, 1) = " " Then ErgLabel_20.Text = ""
                If Mid(bau.form2_erganschlusskon, 2, 1) = "O" Then ErgLabel_20.Text = MDIALOG(2, 93)
                If Mid(bau.form2_erganschlusskon, 2, 1) = "E" Then ErgLabel_20.Text = MDIALOG(2, 94)
                If Mid(bau.form2_erganschlusskon, 2, 1) = "I" Then ErgLabel_20.Text = MDIALOG(2, 91)
            End If
            ' For type 1 the status also sets the color: blank gives black, "O" dark green, "E"
            ' red and "I" blue. The same text and color go to both result labels.
            If bau.form2_ianschlussL(1) = -1 Then
                If Mid(bau.form2_erganschlusskon, 3, 1) = " " Then
                    ErgLabel_5.Text = ""
                    ErgLabel_21.Text = ""
                    ErgLabel_5.ForeColor = Color.Black
                    ErgLabel_21.ForeColor = Color.Black
                ElseIf Mid(bau.form2_erganschlusskon, 3, 1) = "O" Then
                    ErgLabel_5.Text = MDIALOG(2, 93)
                    ErgLabel_21.Text = MDIALOG(2, 93)
                    ErgLabel_5.ForeColor = Color.DarkGreen
                    ErgLabel_21.ForeColor = Color.DarkGreen
                ElseIf Mid(bau.form2_erganschlusskon, 3, 1) = "E" Then
                    ErgLabel_5.Text = MDIALOG(2, 94)
                    ErgLabel_21.Text = MDIALOG(2, 94)
                    ErgLabel_5.ForeColor = Color.Red
                    ErgLabel_21.ForeColor = Color.Red
                ElseIf Mid(bau.form2_erganschlusskon, 3, 1) = "I" Then
                    ErgLabel_5.Text = MDIALOG(2, 91)
                    ErgLabel_21.Text = MDIALOG(2, 91)
                    ErgLabel_5.ForeColor = Color.Blue
                    ErgLabel_21.ForeColor = Color.Blue
                End If
            End If
            ' This uses the exit-side status at character 4, under the same rule of exit flag 1 or
            ' exit flag 6 together with entry flag 1.
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(1) = -1) Or bau.form2_ianschlussR(1) = -1 Then

                If Mid(bau.form2_erganschlusskon, 4, 1) = " " Then
                    ErgLabel_10.Text = ""
                    ErgLabel_22.Text = ""
                    ErgLabel_10.ForeColor = Color.Black
                    ErgLabel_22.ForeColor = Color.Black
                ElseIf Mid(bau.form2_erganschlusskon, 4, 1) = "O" Then
                    ErgLabel_10.Text = MDIALOG(2, 93)
                    ErgLabel_22.Text = MDIALOG(2, 93)
                    ErgLabel_10.ForeColor = Color.DarkGreen
                    ErgLabel_22.ForeColor = Color.DarkGreen
                ElseIf Mid(bau.form2_erganschlusskon, 4, 1) = "E" Then
                    ErgLabel_10.Text = MDIALOG(2, 94)
                    ErgLabel_22.Text = MDIALOG(2, 94)
                    ErgLabel_10.ForeColor = Color.Red
                    ErgLabel_22.ForeColor = Color.Red
                ElseIf Mid(bau.form2_erganschlusskon, 4, 1) = "I" Then
                    ErgLabel_10.Text = MDIALOG(2, 91)
                    ErgLabel_22.Text = MDIALOG(2, 91)
                    ErgLabel_10.ForeColor = Color.Blue
                    ErgLabel_22.ForeColor = Color.Blue
                End If
            End If
            ' ZylSe and ZylDaDi return their texts through UNITra and UNITra1. Each text is shown
            ' in two labels, once for each view of the result.
            If bau.form2_ianschlussL(2) = -1 Then
                ZylSe(UNITra, "L")
                ErgLabel_6.Text = RTrim(UNITra)
                ErgLabel_23.Text = RTrim(UNITra)
                ZylDaDi(UNITra1, "L")
                ErgLabel_15.Text = RTrim(UNITra1)
                ErgLabel_24.Text = RTrim(UNITra1)
                If Mid(bau.form2_erganschlusskon, 5, 1) = " " Then
                    ErgLabel_17.Text = ""
                    ErgLabel_25.Text = ""
                ElseIf Mid(bau.form2_erganschlusskon, 5, 1) = "O" Then
                    ErgLabel_17.Text = MDIALOG(2, 93)
                    ErgLabel_25.Text = MDIALOG(2, 93)
                ElseIf Mid(bau.form2_erganschlusskon, 5, 1) = "E" Then
                    ErgLabel_17.Text = MDIALOG(2, 94)
                    ErgLabel_25.Text = MDIALOG(2, 94)
                ElseIf Mid(bau.form2_erganschlusskon, 5, 1) = "I" Then
                    ErgLabel_17.Text = MDIALOG(2, 91)
                    ErgLabel_25.Text = MDIALOG(2, 91)
                End If
            End If
            ' The exit side calls the same helpers with "R" and reads status character 6.
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(2) = -1) Or bau.form2_ianschlussR(2) = -1 Then
                ZylSe(UNITra, "R")
                ErgLabel_11.Text = RTrim(UNITra)
                ErgLabel_26.Text = RTrim(UNITra)
                ZylDaDi(UNITra1, "R")
                ErgLabel_16.Text = RTrim(UNITra1)
                ErgLabel_27.Text = RTrim(UNITra1)
                If Mid(bau.form2_erganschlusskon, 6, 1) = " " Then
                    ErgLabel_18.Text = ""
                    ErgLabel_28.Text = ""
                ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "O" Then
                    ErgLabel_18.Text = MDIALOG(2, 93)
                    ErgLabel_28.Text = MDIALOG(2, 93)
                ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "E" Then
                    ErgLabel_18.Text = MDIALOG(2, 94)
                    ErgLabel_28.Text = MDIALOG(2, 94)
                ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "I" Then
                    ErgLabel_18.Text = MDIALOG(2, 91)
                    ErgLabel_28.Text = MDIALOG(2, 91)
                End If
            End If
            ' Types 3 and 5 do not read the status string. When selected, they always show
            ' MDIALOG(2,91).
            If bau.form2_ianschlussL(3) = -1 Then
                ErgLabel_7.Text = MDIALOG(2, 91)
                ErgLabel_29.Text = MDIALOG(2, 91)
            End If
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(3) = -1) Or bau.form2_ianschlussR(3) = -1 Then
                ErgLabel_12.Text = MDIALOG(2, 91)
                ErgLabel_30.Text = MDIALOG(2, 91)
            End If
            ' Type 4 uses characters 9 and 10. Characters 7, 8, 11 and 12 are not read here.
            If bau.form2_ianschlussL(4) = -1 Then
                If Mid(bau.form2_erganschlusskon, 9, 1) = " " Then
                    ErgLabel_8.Text = ""
                    ErgLabel_31.Text = ""
                ElseIf Mid(bau.form2_erganschlusskon, 9, 1) = "O" Then
                    ErgLabel_8.Text = MDIALOG(2, 93)
                    ErgLabel_31.Text = MDIALOG(2, 93)
                ElseIf Mid(bau.form2_erganschlusskon, 9, 1) = "E" Then
                    ErgLabel_8.Text = MDIALOG(2, 94)
                    ErgLabel_31.Text = MDIALOG(2, 94)
                ElseIf Mid(bau.form2_erganschlusskon, 9, 1) = "I" Then
                    ErgLabel_8.Text = MDIALOG(2, 91)
                    ErgLabel_31.Text = MDIALOG(2, 91)
                End If
            End If
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(4) = -1) Or bau.form2_ianschlussR(4) = -1 Then

                If Mid(bau.form2_erganschlusskon, 10, 1) = " " Then
                    ErgLabel_13.Text = ""
                    ErgLabel_32.Text = ""
                ElseIf Mid(bau.form2_erganschlusskon, 10, 1) = "O" Then
                    ErgLabel_13.Text = MDIALOG(2, 93)
                    ErgLabel_32.Text = MDIALOG(2, 93)
                ElseIf Mid(bau.form2_erganschlusskon, 10, 1) = "E" Then
                    ErgLabel_13.Text = MDIALOG(2, 94)
                    ErgLabel_32.Text = MDIALOG(2, 94)
                ElseIf Mid(bau.form2_erganschlusskon, 10, 1) = "I" Then
                    ErgLabel_13.Text = MDIALOG(2, 91)
                    ErgLabel_32.Text = MDIALOG(2, 91)
                End If
            End If
            If bau.form2_ianschlussL(5) = -1 Then
                ErgLabel_9.Text = MDIALOG(2, 91)
                ErgLabel_33.Text = MDIALOG(2, 91)
            End If
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(5) = -1) Or bau.form2_ianschlussR(5) = -1 Then
                ErgLabel_14.Text = MDIALOG(2, 91)
                ErgLabel_34.Text = MDIALOG(2, 91)
            End If

            ' The overall status goes into SubItems(8). If the string is exactly twelve spaces,
            ' the column is cleared. Otherwise "E" outranks "O", which outranks "I". For example,
            ' "O   E" gives red MDIALOG(2,86). A non-blank string with none of these letters
            ' leaves the column as X9 set it.
            If bau.form2_erganschlusskon = Space(12) Then
                LV1.Items.Item(0).SubItems(8).ForeColor = Color.Black
                LV1.Items.Item(0).SubItems(8).Text = ""
            Else
                If InStr(bau.form2_erganschlusskon, "E") > 0 Then 'rot
                    LV1.Items.Item(0).SubItems(8).ForeColor = Color.Red
                    LV1.Items.Item(0).SubItems(8).Text = MDIALOG(2, 86)
                ElseIf InStr(bau.form2_erganschlusskon, "O") > 0 Then 'grün
                    LV1.Items.Item(0).SubItems(8).ForeColor = Color.DarkGreen
                    LV1.Items.Item(0).SubItems(8).Text = MDIALOG(2, 87)
                ElseIf InStr(bau.form2_erganschlusskon, "I") > 0 Then 'blau
                    LV1.Items.Item(0).SubItems(8).ForeColor = Color.Blue
                    LV1.Items.Item(0).SubItems(8).Text = MDIALOG(2, 88)
                End If
            End If
            ' After the attributes are filled, the row is selected before the switch to tab index
            ' 2. AuswertenErgebnisPruefdruck then runs with the results already in place.
            ErgBelegenAttribute()
            LV1.Items.Item(0).Selected = True

            TabControl1.SelectedIndex = 2
            AuswertenErgebnisPruefdruck()
        End If

        ' erg is still True at this point on every path.
        Return erg
    End Function
#End Region
End Class
