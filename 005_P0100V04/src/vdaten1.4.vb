' Copies the entries of this form into the shared bau object, then stores the material and
' special-feature values through UTILITYSchreibeVBREG, and finally builds the valve designation
' text in bau.form1_VentilBezEndauslegung. Some results feed later steps within Auslesen: the
' accessory numbers set the flag that decides whether v_sonderheit_123 is appended, and the
' pressure value chosen from TextDS or LabelDS is used both for the Unicode byte array and for the
' designation. VSEBlowdown, VSE_MAT_StringsAufbereiten and VSE_ZUBE_StringsAufbereiten run partway
' through, each after the fields they follow have been copied into bau and before those values are
' written out.
Partial Public Class vdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads labels, text boxes and check boxes and writes them into bau, so the form must be
    ''' filled in before the call; the optional woher defaults to an empty string and is
    ''' upper-cased.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")

        Dim Text As String = ""
        Dim Text1 As String = ""

        ' On Error Resume Next

        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper

        ' Material code and accessory numbers are stored trimmed, so labels padded with blanks
        ' give the same values as unpadded ones.
        bau.EndAus_MatCode = Trim(LabelMatCode.Text)

        bau.EndAus_ZubehoerNummer1 = Trim(LabelZube1.Text)
        bau.EndAus_ZubehoerNummer2 = Trim(LabelZube2.Text)
        bau.EndAus_ZubehoerNummer3 = Trim(LabelZube3.Text)
        bau.EndAus_ZubehoerNummer4 = Trim(LabelZube4.Text)
        bau.EndAus_ZubehoerNummer5 = Trim(LabelZube5.Text)
        bau.EndAus_ZubehoerNummer6 = Trim(LabelZube6.Text)
        bau.EndAus_ZubehoerNummer7 = Trim(LabelZube7.Text)
        bau.EndAus_ZubehoerNummer8 = Trim(LabelZube8.Text)
        ' The flag starts at 0 and becomes -1 if any of the eight accessory numbers begins with
        ' "124.0", e.g. "124.05" gives Mid(...,1,5) = "124.0"; a match in any slot sets it, and it
        ' is never reset to 0 after a match.
        bau.v_123_124 = 0
        If Mid(bau.EndAus_ZubehoerNummer1, 1, 5) = "124.0" Then bau.v_123_124 = -1
        If Mid(bau.EndAus_ZubehoerNummer2, 1, 5) = "124.0" Then bau.v_123_124 = -1
        If Mid(bau.EndAus_ZubehoerNummer3, 1, 5) = "124.0" Then bau.v_123_124 = -1
        If Mid(bau.EndAus_ZubehoerNummer4, 1, 5) = "124.0" Then bau.v_123_124 = -1
        If Mid(bau.EndAus_ZubehoerNummer5, 1, 5) = "124.0" Then bau.v_123_124 = -1
        If Mid(bau.EndAus_ZubehoerNummer6, 1, 5) = "124.0" Then bau.v_123_124 = -1
        If Mid(bau.EndAus_ZubehoerNummer7, 1, 5) = "124.0" Then bau.v_123_124 = -1
        If Mid(bau.EndAus_ZubehoerNummer8, 1, 5) = "124.0" Then bau.v_123_124 = -1


        bau.EndAus_StellringGewaehlt = Trim(LabelStellring.Text)

        ' Only the exact trimmed value "R" selects "R"; every other value, including an empty
        ' label, passes "E".
        If bau.EndAus_StellringGewaehlt = "R" Then
            VSEBlowdown("R")
        Else
            VSEBlowdown("E")
        End If

        ' These four fields are cleared on every call, so no value from an earlier read survives.
        bau.EndAus_Seat = ""
        bau.EndAus_Cap = ""
        bau.EndAus_FlangeE = ""
        bau.EndAus_FlangeA = ""
        ' The check boxes become -1 when checked and 0 otherwise, following the VB True = -1
        ' convention used for the other flags here.
        bau.EndAus_MatcodeMark = 0
        If Check1.Checked Then bau.EndAus_MatcodeMark = -1
        bau.EndAus_MatcodeEingabe = 0
        If Check2.Checked Then bau.EndAus_MatcodeEingabe = -1

        'Werkstoffe 
        bau.EndAus_vse_mat_code = Trim(Text1_0.Text)
        ' Unlike the material code, these material texts are copied without Trim.
        bau.EndAus_vse_mat_code_text = Text1_1.Text
        bau.EndAus_vse_mat_body = Text1_2.Text
        bau.EndAus_vse_mat_bonnet = Text1_3.Text
        bau.EndAus_vse_mat_nozzle = Text1_4.Text
        bau.EndAus_vse_mat_disc = Text1_5.Text
        bau.EndAus_vse_mat_bellows = Text1_6.Text
        bau.EndAus_vse_mat_spring = Text1_7.Text
        bau.EndAus_vse_mat_eflange = Text1_8.Text
        bau.EndAus_vse_mat_egew = Text1_9.Text
        bau.EndAus_vse_mat_aflange = Text1_10.Text
        bau.EndAus_vse_mat_agew = Text1_11.Text

        ' Runs after all twelve material fields are filled and before they are written, so the
        ' writes below pass whatever values bau holds after this call.
        VSE_MAT_StringsAufbereiten()

        ' Each material value goes out under section "P0100_VSE_MAT" with its own fixed key name.
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "Code", bau.EndAus_vse_mat_code)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "CodeText", bau.EndAus_vse_mat_code_text)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "Body", bau.EndAus_vse_mat_body)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "Bonnet", bau.EndAus_vse_mat_bonnet)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "Nozzle", bau.EndAus_vse_mat_nozzle)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "Disc", bau.EndAus_vse_mat_disc)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "Bellows", bau.EndAus_vse_mat_bellows)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "Spring", bau.EndAus_vse_mat_spring)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "EFlange", bau.EndAus_vse_mat_eflange)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "EGew", bau.EndAus_vse_mat_egew)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "AFlange", bau.EndAus_vse_mat_aflange)
        UTILITYSchreibeVBREG("", "P0100_VSE_MAT", "AGew", bau.EndAus_vse_mat_agew)

        '13.03.2013
        bau.EndAus_vse_iSonderheit1 = 0
        ' All eight flags are first set to 0, so a box that is now unchecked gives 0 even if it
        ' was -1 before.
        bau.EndAus_vse_iSonderheit2 = 0
        bau.EndAus_vse_iSonderheit3 = 0
        bau.EndAus_vse_iSonderheit4 = 0
        bau.EndAus_vse_iSonderheit5 = 0
        bau.EndAus_vse_iSonderheit6 = 0
        bau.EndAus_vse_iSonderheit7 = 0
        bau.EndAus_vse_iSonderheit8 = 0
        If C2_0.Checked = True Then bau.EndAus_vse_iSonderheit1 = -1
        If C2_1.Checked = True Then bau.EndAus_vse_iSonderheit2 = -1
        If C2_2.Checked = True Then bau.EndAus_vse_iSonderheit3 = -1
        If C2_3.Checked = True Then bau.EndAus_vse_iSonderheit4 = -1
        If C2_4.Checked = True Then bau.EndAus_vse_iSonderheit5 = -1
        If C2_5.Checked = True Then bau.EndAus_vse_iSonderheit6 = -1
        If C2_6.Checked = True Then bau.EndAus_vse_iSonderheit7 = -1
        If C2_7.Checked = True Then bau.EndAus_vse_iSonderheit8 = -1
        bau.EndAus_vse_Sonderheit1 = Trim(Text2_0.Text)
        bau.EndAus_vse_Sonderheit2 = Trim(Text2_1.Text)
        bau.EndAus_vse_Sonderheit3 = Trim(Text2_2.Text)
        bau.EndAus_vse_Sonderheit4 = Trim(Text2_3.Text)
        bau.EndAus_vse_Sonderheit5 = Trim(Text2_4.Text)
        bau.EndAus_vse_Sonderheit6 = Trim(Text2_5.Text)
        bau.EndAus_vse_Sonderheit7 = Trim(Text2_6.Text)
        bau.EndAus_vse_Sonderheit8 = Trim(Text2_7.Text)
        VSE_ZUBE_StringsAufbereiten()
        ' The eight special-feature texts go out under section "P0100_VSE_ZUBE" with keys "01" to
        ' "08", in slot order.
        UTILITYSchreibeVBREG("", "P0100_VSE_ZUBE", "01", bau.EndAus_vse_Sonderheit1)
        UTILITYSchreibeVBREG("", "P0100_VSE_ZUBE", "02", bau.EndAus_vse_Sonderheit2)
        UTILITYSchreibeVBREG("", "P0100_VSE_ZUBE", "03", bau.EndAus_vse_Sonderheit3)
        UTILITYSchreibeVBREG("", "P0100_VSE_ZUBE", "04", bau.EndAus_vse_Sonderheit4)
        UTILITYSchreibeVBREG("", "P0100_VSE_ZUBE", "05", bau.EndAus_vse_Sonderheit5)
        UTILITYSchreibeVBREG("", "P0100_VSE_ZUBE", "06", bau.EndAus_vse_Sonderheit6)
        UTILITYSchreibeVBREG("", "P0100_VSE_ZUBE", "07", bau.EndAus_vse_Sonderheit7)
        UTILITYSchreibeVBREG("", "P0100_VSE_ZUBE", "08", bau.EndAus_vse_Sonderheit8)

        '03.12.2020, Parameter ventil PN, als Unicode, muss z.B. in 0015-19 geschrieben werden
        bau.SP_VentilPN = Trim(TextDS.Text)
        ' An empty TextDS falls back to LabelDS, and the value is written back into TextDS so that
        ' the comparisons in the designation block see the same text.
        If Trim(bau.SP_VentilPN) = "" Then
            bau.SP_VentilPN = Trim(LabelDS.Text)
            TextDS.Text = bau.SP_VentilPN
        End If
        ' UnicodeEncoding with default settings gives UTF-16 little-endian without a byte order
        ' mark, so the array ends up holding two bytes per character, e.g. "40" gives four bytes.
        Dim iUnicode As New System.Text.UnicodeEncoding()
        ReDim bau.SP_VentilPN_Unicode(8)
        bau.SP_VentilPN_Unicode = iUnicode.GetBytes(bau.SP_VentilPN)

        bau.form1_VentilBezEndauslegung = ""
        ' Both branches build the same text; only the else branch adds LabelBaureihe, so it
        ' appears only when form1_VentilHaube is not "0".
        If bau.form1_VentilHaube = "0" Then
            Text = Trim(LabelSerie.Text)
            Text = Text & Trim(LabelStellring.Text)
            Text = Text & Trim(LabelHaube.Text)
            ' Because TextDS now holds the trimmed PN, both paths give the same segment, e.g.
            ' TextDS "40" against LabelDS "25" yields ".40 - ".
            If Trim(bau.SP_VentilPN) <> Trim(LabelDS.Text) Then
                Text = Text & "." & Trim(TextDS.Text) & " - "
            Else
                Text = Text & "." & Trim(LabelDS.Text) & " - "
            End If
            Text = Text & Trim(LabelDNE.Text) & " "
            Text = Text & Trim(LabelSKB.Text) & " "
            Text = Text & Trim(LabelDNA.Text) & " - "
        Else
            Text = Trim(LabelSerie.Text)
            Text = Text & Trim(LabelStellring.Text)
            Text = Text & Trim(LabelHaube.Text)
            If Trim(bau.SP_VentilPN) <> Trim(LabelDS.Text) Then
                Text = Text & "." & Trim(TextDS.Text) & " - "
            Else
                Text = Text & "." & Trim(LabelDS.Text) & " - "
            End If
            Text = Text & Trim(LabelDNE.Text) & " "
            Text = Text & Trim(LabelSKB.Text) & " "
            Text = Text & Trim(LabelDNA.Text) & " - "
            Text = Text & Trim(LabelBaureihe.Text) & " - "
        End If
        ' Check2 selects the manually entered total material code; an empty code in either case is
        ' shown as "??".
        If Check2.Checked Then
            'Gesamtmatcode manuell eingegeben
            Text1 = Trim(LabelMatCodeM.Text)
            If Text1 = "" Then Text1 = "??"
            Text = Text & Text1
        Else
            Text1 = Trim(LabelMatCode.Text)
            If Text1 = "" Then Text1 = "??"
            Text = Text & Text1
        End If
        Text = Text & Trim(LabelMatcodeMark.Text) & " "
        ' Text is given as the argument in which the replacement takes place, and later steps read
        ' Text again.
        UTILITYStringReplace("  ", " ", Text)

        ' Empty accessory slots add extra blanks here; the space reductions below collapse those
        ' runs.
        Text = Text & "  "
        Text = Text & Trim(bau.EndAus_ZubehoerNummer1) & " "
        Text = Text & Trim(bau.EndAus_ZubehoerNummer2) & " "
        Text = Text & Trim(bau.EndAus_ZubehoerNummer3) & " "
        Text = Text & Trim(bau.EndAus_ZubehoerNummer4) & " "
        Text = Text & Trim(bau.EndAus_ZubehoerNummer5) & " "
        Text = Text & Trim(bau.EndAus_ZubehoerNummer6) & " "
        Text = Text & Trim(bau.EndAus_ZubehoerNummer7) & " "
        Text = Text & Trim(bau.EndAus_ZubehoerNummer8)
        'MEDIUM=4 oder MEDIUM=6
        If (bau.form2_imedium = 4 And bau.v_123_124 = 0) Then
            Text = Text & " " + Mid(v_sonderheit_123, 1, 5)
        Else
            If (bau.form2_imedium = 6 And bau.v_123_124 = 0) Then
                Text = Text & " " + Mid(v_sonderheit_123, 1, 5)
            End If
        End If

        ' Replacing from ten blanks down to two, longest first, shrinks long runs in one pass
        ' before the shorter patterns handle what is left.
        UTILITYStringReplace("          ", " ", Text)
        UTILITYStringReplace("         ", " ", Text)
        UTILITYStringReplace("        ", " ", Text)
        UTILITYStringReplace("       ", " ", Text)
        UTILITYStringReplace("      ", " ", Text)
        UTILITYStringReplace("     ", " ", Text)
        UTILITYStringReplace("    ", " ", Text)
        UTILITYStringReplace("   ", " ", Text)
        UTILITYStringReplace("  ", " ", Text)

        ' The finished designation is kept in bau for display and output.
        bau.form1_VentilBezEndauslegung = Text 'Beschreibung wird angezeigt/ausgegeben

        '21.05.2014
        '18.06.2014
        bau.SP_VentilBezEndauslegung = ""

    End Sub
End Class
