' Loads and maintains an input form from the shared bau object. FormMitWertenBelegen copies stored
' values and unit codes into per-field descriptor strings (efelder1/efelder2), keystroke lists
' (erlaubt1/erlaubt2), unit labels and text boxes. Each descriptor holds a unit group at
' characters 25-26 and a unit code at 28-29. WertAufbereiten1 reads both to format a value, and
' the unit button handler rewrites the code when a new unit is picked. The handler keeps all
' fields of one unit group on the same unit, and every accepted unit change clears the stored
' result through ErgebnisClear. DatenZurTextboxErmitteln lets other code fetch a box's keystroke
' list or descriptor by control name.
Imports System.Drawing.Printing

Partial Public Class sdaten9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True on every path, including after an error, because the value is set at the start
    ''' and never changed. The woher argument is trimmed and upper-cased but steers nothing. An
    ''' exception in any step skips the remaining steps and shows a message box naming the last
    ''' recorded Utility_ErrPos.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        ' Utility_ErrPos records the current step so the catch block below can name where a
        ' failure happened.
        Utility_ErrPos = "01:FormMitWertenBelegen"
        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper())

        Dim i As Integer, akt_pos As Integer, S As String, Bemethode As Integer

        Try

            'Einheiten
            efelder1(0) = "N-      0.10-      1000-01-" + Format(bau.form28_unit(0), "00")
            ' Each descriptor is a fixed-width string. Characters 25-26 hold the unit group (01,
            ' 02, 07 or 08 here) and 28-29 hold the unit code, so Mid(efelder1(3), 25, 2) gives
            ' "02". The suffix written now from form28_unit is overwritten further down once
            ' form28_unit is reloaded. The string must already be 29 characters long for those
            ' later Mid assignments to land.
            efelder1(1) = "N-     -1.00-      1000-01-" + Format(bau.form28_unit(1), "00")
            efelder1(2) = "N-     -1.00-      1000-01-" + Format(bau.form28_unit(2), "00")
            efelder1(3) = "N-   -268.00-      1000-02-" + Format(bau.form28_unit(3), "00")
            efelder1(4) = "N-      0.00-   9999999-07-" + Format(bau.form28_unit(4), "00")
            efelder1(5) = "N-      0.00-   9999999-08-" + Format(bau.form28_unit(5), "00")

            efelder1(10) = "N-      0.10-      1000-01-" + Format(bau.form28_unit(10), "00")
            efelder1(11) = "N-   -268.00-      1000-02-" + Format(bau.form28_unit(11), "00")
            efelder1(12) = "N-      0.10-      1000-01-" + Format(bau.form28_unit(12), "00")
            efelder1(13) = "N-   -268.00-      1000-02-" + Format(bau.form28_unit(13), "00")
            efelder1(14) = "N-     0.005-      1000-01-" + Format(bau.form28_unit(14), "00")
            efelder1(15) = "N-      0.10-      1000-01-" + Format(bau.form28_unit(15), "00")

            ' These are the allowed keystrokes per field: digits, space, backspace and the locale
            ' decimal separator. A minus sign is accepted only in fields 1-3, 11 and 13.
            erlaubt1(0) = "0123456789" + " " + Utility_sdecimal + vbBack     'Pansprech
            erlaubt1(1) = "0123456789-" + " " + Utility_sdecimal + vbBack     'Pgegen_kon
            erlaubt1(2) = "0123456789-" + " " + Utility_sdecimal + vbBack     'Pgegen_var
            erlaubt1(3) = "0123456789-" + " " + Utility_sdecimal + vbBack     'Temp
            erlaubt1(4) = "0123456789" + " " + Utility_sdecimal + vbBack     'Massenstrom
            erlaubt1(5) = "0123456789" + " " + Utility_sdecimal + vbBack     'Volumenstrom

            erlaubt1(10) = "0123456789" + " " + Utility_sdecimal + vbBack     'ADruckEintritt
            erlaubt1(11) = "0123456789-" + " " + Utility_sdecimal + vbBack     'ATempEintritt
            erlaubt1(12) = "0123456789" + " " + Utility_sdecimal + vbBack     'ADruckAustritt
            erlaubt1(13) = "0123456789-" + " " + Utility_sdecimal + vbBack     'ATempAustritt
            erlaubt1(14) = "0123456789" + " " + Utility_sdecimal + vbBack     'pberechnen
            erlaubt1(15) = "0123456789" + " " + Utility_sdecimal + vbBack     'peigengegendruck

            ' The list is cleared before the four method entries are added, so reloading the form
            ' does not duplicate them.
            List1.Items.Clear()

            List1.Items.Add(MDIALOG(28, 20))
            List1.Items.Add(MDIALOG(28, 22))
            List1.Items.Add(MDIALOG(28, 23))
            List1.Items.Add(MDIALOG(28, 24))

            ' Selects each entry in turn and reads a method number from character 61 onward with
            ' Val. The loop stops at the entry equal to bau.form28_bmethode and leaves it
            ' selected. If no entry matches, the last entry stays selected and Bemethode holds
            ' that entry's number, not the stored one.
            For i = 0 To List1.Items.Count - 1
                List1.SelectedIndex = i
                S = List1.SelectedItem.ToString
                Bemethode = Val(Mid(S, 61))
                If Bemethode = bau.form28_bmethode Then Exit For
            Next
            AuswertenInfo(Bemethode)

            ' Methods 1 to 3 hide and uncheck both option buttons; for any other method their
            ' visibility and state are left untouched.
            If Bemethode = 1 Or Bemethode = 2 Or Bemethode = 3 Then
                Option1_0.Visible = False
                Option1_1.Visible = False
                Option1_0.Checked = False
                Option1_1.Checked = False
            End If

            ' For methods 4 and 5, form28_bmethodewas chooses which input is set to MDEF before
            ' Auswerten runs. A value of 1 clears index 3, 2 clears index 0, and any other value
            ' clears neither.
            If Bemethode = 4 Or Bemethode = 5 Then
                If bau.form28_bmethodewas = 1 Then
                    bau.form28_werte1(3) = MDEF
                ElseIf bau.form28_bmethodewas = 2 Then
                    bau.form28_werte1(0) = MDEF
                End If
                Auswerten()
            End If

            ' form28_werte1 is then reloaded from the form2 fields, so whatever Auswerten left in
            ' indices 0-5 and 10-15 is replaced here. Only those twelve indices are used by this
            ' form.
            bau.form28_werte1(0) = bau.form2_pansprech
            bau.form28_werte1(1) = bau.form2_pgegen_kon
            bau.form28_werte1(2) = bau.form2_pgegen_var
            bau.form28_werte1(3) = bau.form2_temp
            bau.form28_werte1(4) = bau.form2_massenstrom
            bau.form28_werte1(5) = bau.form2_volumenstrom

            bau.form28_werte1(10) = bau.form2_ADruckEintritt
            bau.form28_werte1(11) = bau.form2_ATempEintritt
            bau.form28_werte1(12) = bau.form2_ADruckAustritt
            bau.form28_werte1(13) = bau.form2_ATempAustritt
            bau.form28_werte1(14) = bau.form2_pberechnen
            bau.form28_werte1(15) = bau.form2_peigengegendruck

            ' akt_pos works as a flag, with -1 meaning true. If any of values 10 to 13 is set (not
            ' MDEF), the second group box opens to 116 pixels and the check box is ticked;
            ' otherwise it collapses to 16 pixels. For example, only value 12 set still gives
            ' akt_pos = -1 and an open box.
            akt_pos = 0
            If bau.form28_werte1(10) <> MDEF Then akt_pos = -1
            If bau.form28_werte1(11) <> MDEF Then akt_pos = -1
            If bau.form28_werte1(12) <> MDEF Then akt_pos = -1
            If bau.form28_werte1(13) <> MDEF Then akt_pos = -1
            If akt_pos = 0 Then
                GroupBox2.Height = 16
                CBAuslegungsdaten.Checked = False
            Else
                GroupBox2.Height = 116
                CBAuslegungsdaten.Checked = True
            End If

            ' Unit codes come from bau.form2_u_* and are then written into characters 28-29 of
            ' each descriptor as two digits, so unit 3 becomes "03". The Mid statement replaces
            ' those characters in place and keeps the string length.
            bau.form28_unit(0) = bau.form2_u_pansprech
            bau.form28_unit(1) = bau.form2_u_pgegen_kon
            bau.form28_unit(2) = bau.form2_u_pgegen_var
            bau.form28_unit(3) = bau.form2_u_temp
            bau.form28_unit(4) = bau.form2_u_massenstrom
            bau.form28_unit(5) = bau.form2_u_volumenstrom

            bau.form28_unit(10) = bau.form2_u_ADruckEintritt
            bau.form28_unit(11) = bau.form2_u_ATempEintritt
            bau.form28_unit(12) = bau.form2_u_ADruckAustritt
            bau.form28_unit(13) = bau.form2_u_ATempAustritt
            bau.form28_unit(14) = bau.form2_u_pberechnen
            bau.form28_unit(15) = bau.form2_u_peigengegendruck

            Mid(efelder1(0), 28, 2) = Format(bau.form2_u_pansprech, "00")
            Mid(efelder1(1), 28, 2) = Format(bau.form2_u_pgegen_kon, "00")
            Mid(efelder1(2), 28, 2) = Format(bau.form2_u_pgegen_var, "00")
            Mid(efelder1(3), 28, 2) = Format(bau.form2_u_temp, "00")
            Mid(efelder1(4), 28, 2) = Format(bau.form2_u_massenstrom, "00")
            Mid(efelder1(5), 28, 2) = Format(bau.form2_u_volumenstrom, "00")


            Mid(efelder1(10), 28, 2) = Format(bau.form2_u_ADruckEintritt, "00")
            Mid(efelder1(11), 28, 2) = Format(bau.form2_u_ATempEintritt, "00")
            Mid(efelder1(12), 28, 2) = Format(bau.form2_u_ADruckAustritt, "00")
            Mid(efelder1(13), 28, 2) = Format(bau.form2_u_ATempAustritt, "00")
            Mid(efelder1(14), 28, 2) = Format(bau.form2_u_pberechnen, "00")
            Mid(efelder1(15), 28, 2) = Format(bau.form2_u_peigengegendruck, "00")

            ' The third argument is the unit group and equals characters 25-26 of the matching
            ' descriptor: 1 for fields 0-2, 10, 12, 14 and 15, 2 for 3, 11 and 13, 7 for 4 and 8
            ' for 5. This keeps each label and its box on the same group.
            Call UnitLabelBelegen(LabelUnit1_0, Utility_Sprache, 1, bau.form28_unit(0))
            Call UnitLabelBelegen(LabelUnit1_1, Utility_Sprache, 1, bau.form28_unit(1))
            Call UnitLabelBelegen(LabelUnit1_2, Utility_Sprache, 1, bau.form28_unit(2))
            Call UnitLabelBelegen(LabelUnit1_3, Utility_Sprache, 2, bau.form28_unit(3))
            Call UnitLabelBelegen(LabelUnit1_4, Utility_Sprache, 7, bau.form28_unit(4))
            Call UnitLabelBelegen(LabelUnit1_5, Utility_Sprache, 8, bau.form28_unit(5))
            Call UnitLabelBelegen(LabelUnit1_10, Utility_Sprache, 1, bau.form28_unit(10))
            Call UnitLabelBelegen(LabelUnit1_11, Utility_Sprache, 2, bau.form28_unit(11))
            Call UnitLabelBelegen(LabelUnit1_12, Utility_Sprache, 1, bau.form28_unit(12))
            Call UnitLabelBelegen(LabelUnit1_13, Utility_Sprache, 2, bau.form28_unit(13))
            Call UnitLabelBelegen(LabelUnit1_14, Utility_Sprache, 1, bau.form28_unit(14))
            Call UnitLabelBelegen(LabelUnit1_15, Utility_Sprache, 1, bau.form28_unit(15))

            ' Boxes are filled only after the descriptors hold their final unit codes, because
            ' WertAufbereiten1 reads the unit from the descriptor; an MDEF value leaves the box
            ' empty.
            Call WertAufbereiten1(bau.form28_werte1(0), efelder1(0), Text1_0)          'pansprech
            Call WertAufbereiten1(bau.form28_werte1(1), efelder1(1), Text1_1)          'pgegen_kon
            Call WertAufbereiten1(bau.form28_werte1(2), efelder1(2), Text1_2)          'pgegen_var
            Call WertAufbereiten1(bau.form28_werte1(3), efelder1(3), Text1_3)          'temp
            Call WertAufbereiten1(bau.form28_werte1(4), efelder1(4), Text1_4)          'massenstrom
            Call WertAufbereiten1(bau.form28_werte1(5), efelder1(5), Text1_5)          'volumenstrom

            Call WertAufbereiten1(bau.form28_werte1(10), efelder1(10), Text1_10)       'ADruckEintritt
            Call WertAufbereiten1(bau.form28_werte1(11), efelder1(11), Text1_11)       'ATempEintritt
            Call WertAufbereiten1(bau.form28_werte1(12), efelder1(12), Text1_12)       'ADruckAustritt
            Call WertAufbereiten1(bau.form28_werte1(13), efelder1(13), Text1_13)       'ATempAustritt
            Call WertAufbereiten1(bau.form28_werte1(14), efelder1(14), Text1_14)       'pberechnen
            Call WertAufbereiten1(bau.form28_werte1(15), efelder1(15), Text1_15)       'peigengegendruck

            ' Only the second descriptor is numeric, with group 21 and unit 03. The others start
            ' with A, leave their numeric parts blank and get empty keystroke lists below.
            efelder2(0) = "A-          -          -  -  "
            efelder2(1) = "N-      0.01-         1-21-03"
            efelder2(2) = "A-          -          -  -  "
            efelder2(3) = "A-          -          -  -  "


            erlaubt2(0) = ""
            erlaubt2(1) = "0123456789" + " " + Utility_sdecimal + vbBack 'Heizwert
            erlaubt2(2) = ""
            erlaubt2(3) = ""

            ' Text2_1 goes through the same descriptor formatting, but its unit label is a fixed
            ' dash instead of one set by UnitLabelBelegen.
            Call WertAufbereiten1(bau.form2_QSAlphawert, efelder2(1), Text2_1)          'alphawert
            LabelUnit2_1.Text = "-"

            ' Each name is converted from its Unicode-held field into the plain string field
            ' first, and the trimmed result is shown in its box.
            Call UTILITYUnicode_AufString(bau.form2_QSTypBezeichnungUnicode, bau.form2_QSTypBezeichnung)
            Text2_2.Text = Trim(bau.form2_QSTypBezeichnung)
            Call UTILITYUnicode_AufString(bau.form2_QSFabrikatUnicode, bau.form2_QSFabrikat)
            Text2_3.Text = Trim(bau.form2_QSFabrikat)

            ' Stored results are redisplayed only when the computed flag is -1. ErgebnisClear sets
            ' this flag to 0 after any accepted unit change.
            If bau.form1_iQuerschnittBerechnet_OK = -1 Then
                Call ErgebnisBelegenQS("FormMitWertenBelegen", "",
                                            LabelQS2_0, LabelQS2_1, LabelQS2_2,
                                            LabelQS3_0, LabelQS3_1, LabelQS3_2)
            End If

        Catch ex As Exception
            ' The title joins a dialog text with the step last written to Utility_ErrPos, and the
            ' message carries the full exception text including its stack.
            Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
            Utility_Meldung = UDIALOG(0, 9) + Utility_NL
            Utility_Meldung = Utility_Meldung + ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try
        ' This line sits after the Try block, so it is reached both after success and after a
        ' handled error.
        Utility_ErrPos = "99:FormMitWertenBelegen"

    End Function

    ''' <summary>
    ''' Shows a value in a control using the descriptor's unit. The group and unit code are parsed
    ''' from characters 25-26 and 28-29 and passed, through the shared UNIT* variables, to
    ''' UnitAufbereiten together with the locale decimal separator and any extra decimal places. The
    ''' right-trimmed UNITra becomes the text. For example, efelder1(4) ending in 05 gives
    ''' UNITGruppe 7 and UNITEinheitNeu 5.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)
        ' visuelle Aufbereitung

        Dim ra As String
        ra = ""
        ' MDEF marks an unset value; ra stays empty, so the control is cleared instead of showing
        ' a number.
        If wert <> MDEF Then

            UNITGruppe = Val(Mid(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            ra = RTrim(UNITra)
        End If

        C.Text = ra


    End Sub
    ''' <summary>
    ''' Reads a control's text back as a Single. Text made only of spaces gives MDEF, and so does
    ''' empty text, since Space(0) is also empty. Other text is converted by CType using the current
    ''' culture, and text that cannot be converted raises an exception to the caller.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)   'BenÜtzt für die "Einheitenboxen"
        If C.Text = Space(Len(C.Text)) Then
            wert = MDEF
        Else
            wert = CType(C.Text, Single)
        End If
    End Sub
    ''' <summary>
    ''' Resets the result state. It sets the computed flag to 0, so FormMitWertenBelegen no longer
    ''' redisplays results, empties the three LabelQS2 labels and sets the three stored result
    ''' values to MDEF. It then sets Global_FormModify to -1. Both optional arguments are
    ''' upper-cased but do not change what is cleared.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        ' Alle Ergebnisfelder löschen, und auf Einstellanfang zurücksetzen
        'wenn sich was geändert hat
        Utility_ErrPos = "01:ErgebnisClear"

        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()

        bau.form1_iQuerschnittBerechnet_OK = 0

        LabelQS2_0.Text = ""
        LabelQS2_1.Text = ""
        LabelQS2_2.Text = ""

        bau.form2_QS_a0eff_mm2 = MDEF
        bau.form2_QS_a0erf_mm2 = MDEF
        bau.form2_QS_d0erf_mm = MDEF

        Utility_ErrPos = "02:ErgebnisClear"

        Global_FormModify = -1


    End Sub

    ''' <summary>
    ''' One handler serves twelve unit buttons and tells them apart by the upper-cased Name read
    ''' late-bound from sender. A button must appear both in the Handles list and in one of the name
    ''' checks below, or clicking it does nothing.
    ''' </summary>
    Private Sub ButtonUnit1_0_Click(sender As Object, e As EventArgs) Handles ButtonUnit1_14.Click, ButtonUnit1_15.Click,
                                                                            ButtonUnit1_0.Click, ButtonUnit1_1.Click,
                                                                            ButtonUnit1_2.Click, ButtonUnit1_3.Click,
                                                                            ButtonUnit1_4.Click, ButtonUnit1_5.Click,
                                                                            ButtonUnit1_13.Click, ButtonUnit1_12.Click,
                                                                            ButtonUnit1_11.Click, ButtonUnit1_10.Click

        Dim Label1 As Label
        Dim f As Integer, t As Integer, n As Integer, p As Integer, neu As Integer
        Dim W As String

        Utility_ErrPos = "01:ButtonUnit1_0_Click"
        W = sender.name
        W = W.ToUpper

        'bitte auchg die Events entsprechend veqrbinden

        If W = "BUTTONUNIT1_0" Or W = "BUTTONUNIT1_1" Or W = "BUTTONUNIT1_2" Or
                W = "BUTTONUNIT1_10" Or W = "BUTTONUNIT1_12" Or W = "BUTTONUNIT1_14" Or W = "BUTTONUNIT1_15" Then ' psprech

            ' All seven group-1 buttons share one chooser anchored to field 0. LabelUnit1_0,
            ' position 0, group 1 and field 0's current unit are passed to EinheitAusFormWaehlen.
            ' It returns -1 when a new unit was accepted and puts that unit in neu.
            Label1 = LabelUnit1_0
            p = 0
            f = 1
            t = bau.form28_unit(0)
            n = EinheitAusFormWaehlen(Label1, p, f, t, efelder1(p), neu)
            If n = -1 Then
                ' The accepted unit becomes the group-1 output unit and is copied to every other
                ' group-1 field: its unit array entry, its label (taken from LabelUnit1_0's text)
                ' and characters 28-29 of its descriptor.
                bau.AusgabeUnit(f) = neu
                bau.form28_unit(0) = neu
                bau.form28_unit(1) = neu
                bau.form28_unit(2) = neu
                bau.form28_unit(10) = neu
                bau.form28_unit(12) = neu
                bau.form28_unit(14) = neu
                bau.form28_unit(15) = neu
                LabelUnit1_1.Text = LabelUnit1_0.Text
                LabelUnit1_2.Text = LabelUnit1_0.Text
                LabelUnit1_10.Text = LabelUnit1_0.Text
                LabelUnit1_12.Text = LabelUnit1_0.Text
                LabelUnit1_14.Text = LabelUnit1_0.Text
                LabelUnit1_15.Text = LabelUnit1_0.Text
                Mid(efelder1(1), 28, 2) = Format(neu, "00")
                Mid(efelder1(2), 28, 2) = Format(neu, "00")
                Mid(efelder1(10), 28, 2) = Format(neu, "00")
                Mid(efelder1(12), 28, 2) = Format(neu, "00")
                Mid(efelder1(14), 28, 2) = Format(neu, "00")
                Mid(efelder1(15), 28, 2) = Format(neu, "00")

                ' Results are cleared first, then Auslesen runs with BUTTONUNIT. Of the four
                ' groups, only this one calls Auslesen after a unit change.
                Call ErgebnisClear()
                Call Auslesen("BUTTONUNIT")

            End If
        End If


        If W = "BUTTONUNIT1_3" Or W = "BUTTONUNIT1_11" Or W = "BUTTONUNIT1_13" Then
            ' Temperaturen
            Label1 = LabelUnit1_3
            ' Fields 3, 11 and 13 form group 2 and follow the same pattern anchored to field 3,
            ' with output unit slot 2 and no Auslesen call.
            p = 3
            f = 2
            t = bau.form28_unit(3)
            n = EinheitAusFormWaehlen(Label1, p, f, t, efelder1(p), neu)
            If n = -1 Then
                bau.AusgabeUnit(f) = neu
                bau.form28_unit(3) = neu
                bau.form28_unit(11) = neu
                bau.form28_unit(13) = neu
                LabelUnit1_11.Text = LabelUnit1_3.Text
                LabelUnit1_13.Text = LabelUnit1_3.Text
                Mid(efelder1(11), 28, 2) = Format(neu, "00")
                Mid(efelder1(13), 28, 2) = Format(neu, "00")
                Call ErgebnisClear()
            End If
        End If


        ' Mass flow (group 7) and the next case, volume flow (group 8), each have a group of their
        ' own, so a change updates only that field's unit and clears results.
        If W = "BUTTONUNIT1_4" Then ' Massenstrom
            Label1 = LabelUnit1_4
            p = 4
            f = 7
            t = bau.form28_unit(4)
            n = EinheitAusFormWaehlen(Label1, p, f, t, efelder1(p), neu)
            If n = -1 Then
                bau.AusgabeUnit(f) = neu
                bau.form28_unit(4) = neu

                ErgebnisClear()

            End If
        End If
        If W = "BUTTONUNIT1_5" Then ' Volumenstrom
            Label1 = LabelUnit1_5
            p = 5
            f = 8
            t = bau.form28_unit(5)
            n = EinheitAusFormWaehlen(Label1, p, f, t, efelder1(p), neu)
            If n = -1 Then
                bau.AusgabeUnit(f) = neu
                bau.form28_unit(5) = neu

                ErgebnisClear()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up a text box's keystroke list (action ERLAUBT) or descriptor (action EFELDER) by
    ''' control name and returns it in v1; action and name are compared case-insensitively. A name
    ''' or action not listed leaves v1 as the caller passed it, and ZusatzNachkommanStelle always
    ''' comes back as 0. For example, ("efelder", "text1_11") returns efelder1(11).
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(
                    ByVal aktion As String,
                    ByVal TextboxName As String,
                    ByRef v1 As String,
                    ByRef ZusatzNachkommanStelle As Integer
                    )
        'aktion aktuell nur "ERLAUBT" || "EFELDER"
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper()
        TextboxName = TextboxName.ToUpper()
        ZusatzNachkommanStelle = 0 'Init
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
            If TextboxName = "TEXT1_4" Then v1 = erlaubt1(4)
            If TextboxName = "TEXT1_5" Then v1 = erlaubt1(5)
            If TextboxName = "TEXT1_10" Then v1 = erlaubt1(10)
            If TextboxName = "TEXT1_11" Then v1 = erlaubt1(11)
            If TextboxName = "TEXT1_12" Then v1 = erlaubt1(12)
            If TextboxName = "TEXT1_13" Then v1 = erlaubt1(13)
            If TextboxName = "TEXT1_14" Then v1 = erlaubt1(14)
            If TextboxName = "TEXT1_15" Then v1 = erlaubt1(15)
            If TextboxName = "TEXT2_0" Then v1 = erlaubt2(0)
            If TextboxName = "TEXT2_1" Then v1 = erlaubt2(1)
            If TextboxName = "TEXT2_2" Then v1 = erlaubt2(2)
            If TextboxName = "TEXT2_3" Then v1 = erlaubt2(3)
        End If

        Utility_ErrPos = "04:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
            If TextboxName = "TEXT1_4" Then v1 = efelder1(4)
            If TextboxName = "TEXT1_5" Then v1 = efelder1(5)
            If TextboxName = "TEXT1_10" Then v1 = efelder1(10)
            If TextboxName = "TEXT1_11" Then v1 = efelder1(11)
            If TextboxName = "TEXT1_12" Then v1 = efelder1(12)
            If TextboxName = "TEXT1_13" Then v1 = efelder1(13)
            If TextboxName = "TEXT1_14" Then v1 = efelder1(14)
            If TextboxName = "TEXT1_15" Then v1 = efelder1(15)
            If TextboxName = "TEXT2_0" Then v1 = efelder2(0)
            If TextboxName = "TEXT2_1" Then v1 = efelder2(1)
            If TextboxName = "TEXT2_2" Then v1 = efelder2(2)
            If TextboxName = "TEXT2_3" Then v1 = efelder2(3)
        End If

    End Sub


End Class
