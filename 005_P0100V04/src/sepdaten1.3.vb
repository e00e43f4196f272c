' Copies the final-design values shown on the form's labels, text boxes and check boxes into
' fields of the shared bau object. It writes the material and special-feature texts out through
' UTILITYSchreibeVBREG and composes a one-line valve designation into
' bau.form1_VentilBezEndauslegung. The steps run in a fixed order: plain values first, then
' SEPBlowdown, then each group of strings is prepared before it is written. The designation is
' built last, from labels and from the accessory numbers already copied into bau.
Imports Microsoft.Win32

Partial Public Class sepdaten1
    Inherits System.Windows.Forms.Form


    Public Sub Auslesen(Optional ByVal woher As String = "")

        ' Any statement that raises an error is skipped and the next one runs. A label holding
        ' non-numeric or empty text in the Single or Integer conversions below therefore leaves
        ' that bau field at its previous value instead of stopping the read.
        On Error Resume Next

        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper

        WertAuslesen(Text3_0, bau.EndAus_PneumatikDruck)
        WertAuslesen(Text3_1, bau.EndAus_PneumatikDruckProzent)

        bau.EndAus_MatCode = Trim(LabelMatCode.Text)
        bau.EndAus_Seat = LabelSeat.Text
        bau.EndAus_Cap = LabelCap.Text
        bau.EndAus_FlangeE = LabelFlangeE.Text
        bau.EndAus_FailSafeStatus = LabelFailSafeStatus.Text
        bau.EndAus_Pneumatik = Trim(LabelPneumatik.Text)

        bau.EndAus_Pneumatik_H1_mm = Trim(LabelPneumatik_H1.Text)
        bau.EndAus_Pneumatik_G_kg = Trim(LabelPneumatik_G.Text)

        ' CType of a string to Single parses with the current culture, so the label text must use
        ' the local decimal separator. An empty label throws and, under Resume Next, the
        ' assignment is skipped.
        bau.EndAus_Pneumatik_DK_mm = CType(Trim(LabelPneumatik_DK.Text), Single)
        bau.EndAus_Pneumatik_DKBerechnet_mm = CType(LabelPneumatik_DKBerechnet.Text, Single)
        bau.EndAus_Pneumatik_DiffDruck_barg = CType(LabelPneumatik_DiffDruck.Text, Single)
        ' CInt on text parses the number and rounds to even, so a label showing "2.5" yields 2 and
        ' "3.5" yields 4.
        bau.EndAus_Pneumatik_WieBerechnet = CInt(LabelPneumatik_Berechnet.Text)

        bau.EndAus_ZubehoerNummer1 = Trim(LabelZube1.Text)
        bau.EndAus_ZubehoerNummer2 = Trim(LabelZube2.Text)
        bau.EndAus_ZubehoerNummer3 = Trim(LabelZube3.Text)
        bau.EndAus_ZubehoerNummer4 = Trim(LabelZube4.Text)
        bau.EndAus_ZubehoerNummer5 = Trim(LabelZube5.Text)
        bau.EndAus_ZubehoerNummer6 = Trim(LabelZube6.Text)
        bau.EndAus_ZubehoerNummer7 = Trim(LabelZube7.Text)
        bau.EndAus_ZubehoerNummer8 = Trim(LabelZube8.Text)

        ' SEPBlowdown runs after the label values are in bau. FlangeA is forced to "0" afterwards,
        ' so whatever it holds at that point is replaced.
        SEPBlowdown()
        bau.EndAus_FlangeA = "0"

        ' Each flag is reset to 0 before its check box is tested, so an unchecked box clears a -1
        ' left from an earlier read. Checked is stored as -1, the integer value of True in VB.
        bau.EndAus_PneumatikMark = 0
        If Check0.Checked = True Then
            bau.EndAus_PneumatikMark = -1
        End If

        bau.EndAus_MatcodeMark = 0
        If Check1.Checked = True Then
            bau.EndAus_MatcodeMark = -1
        End If

        bau.EndAus_MatcodeEingabe = 0
        If Check2.Checked = True Then
            bau.EndAus_MatcodeEingabe = -1
        End If


        bau.EndAus_sep_mat_code = Trim(Text1_0.Text)
        bau.EndAus_sep_mat_code_text = Text1_1.Text
        bau.EndAus_sep_mat_body = Text1_2.Text
        bau.EndAus_sep_mat_bonnet = Text1_3.Text
        bau.EndAus_sep_mat_nozzle = Text1_4.Text
        bau.EndAus_sep_mat_disc = Text1_5.Text
        bau.EndAus_sep_mat_bellows = Text1_6.Text
        bau.EndAus_sep_mat_spring = Text1_7.Text

        ' The strings are prepared after being copied from the text boxes and before being
        ' written, so the stored values are the prepared ones. Each field goes under section
        ' P0100_SEP_MAT with its own key.
        SEP_MAT_StringsAufbereiten()

        UTILITYSchreibeVBREG("", "P0100_SEP_MAT", "Code", bau.EndAus_sep_mat_code)
        UTILITYSchreibeVBREG("", "P0100_SEP_MAT", "CodeText", bau.EndAus_sep_mat_code_text)

        UTILITYSchreibeVBREG("", "P0100_SEP_MAT", "Body", bau.EndAus_sep_mat_body)
        UTILITYSchreibeVBREG("", "P0100_SEP_MAT", "Bonnet", bau.EndAus_sep_mat_bonnet)
        UTILITYSchreibeVBREG("", "P0100_SEP_MAT", "Nozzle", bau.EndAus_sep_mat_nozzle)
        UTILITYSchreibeVBREG("", "P0100_SEP_MAT", "Disc", bau.EndAus_sep_mat_disc)
        UTILITYSchreibeVBREG("", "P0100_SEP_MAT", "Bellows", bau.EndAus_sep_mat_bellows)
        UTILITYSchreibeVBREG("", "P0100_SEP_MAT", "Spring", bau.EndAus_sep_mat_spring)

        ' All eight special-feature flags start at 0 and only checked boxes set -1, matching the
        ' pattern of the marks above.
        bau.EndAus_sep_iSonderheit1 = 0
        bau.EndAus_sep_iSonderheit2 = 0
        bau.EndAus_sep_iSonderheit3 = 0
        bau.EndAus_sep_iSonderheit4 = 0
        bau.EndAus_sep_iSonderheit5 = 0
        bau.EndAus_sep_iSonderheit6 = 0
        bau.EndAus_sep_iSonderheit7 = 0
        bau.EndAus_sep_iSonderheit8 = 0

        If C2_0.Checked = True Then bau.EndAus_sep_iSonderheit1 = -1
        If C2_1.Checked = True Then bau.EndAus_sep_iSonderheit2 = -1
        If C2_2.Checked = True Then bau.EndAus_sep_iSonderheit3 = -1
        If C2_3.Checked = True Then bau.EndAus_sep_iSonderheit4 = -1
        If C2_4.Checked = True Then bau.EndAus_sep_iSonderheit5 = -1
        If C2_5.Checked = True Then bau.EndAus_sep_iSonderheit6 = -1
        If C2_6.Checked = True Then bau.EndAus_sep_iSonderheit7 = -1
        If C2_7.Checked = True Then bau.EndAus_sep_iSonderheit8 = -1
        bau.EndAus_sep_Sonderheit1 = Trim(Text2_0.Text)
        bau.EndAus_sep_Sonderheit2 = Trim(Text2_1.Text)
        bau.EndAus_sep_Sonderheit3 = Trim(Text2_2.Text)
        bau.EndAus_sep_Sonderheit4 = Trim(Text2_3.Text)
        bau.EndAus_sep_Sonderheit5 = Trim(Text2_4.Text)
        bau.EndAus_sep_Sonderheit6 = Trim(Text2_5.Text)
        bau.EndAus_sep_Sonderheit7 = Trim(Text2_6.Text)
        bau.EndAus_sep_Sonderheit8 = Trim(Text2_7.Text)

        ' The eight special-feature texts are prepared the same way and then written under keys
        ' "01" to "08" of P0100_SEP_ZUBE.
        SEP_ZUBE_StringsAufbereiten()
        UTILITYSchreibeVBREG("", "P0100_SEP_ZUBE", "01", bau.EndAus_sep_Sonderheit1)
        UTILITYSchreibeVBREG("", "P0100_SEP_ZUBE", "02", bau.EndAus_sep_Sonderheit2)
        UTILITYSchreibeVBREG("", "P0100_SEP_ZUBE", "03", bau.EndAus_sep_Sonderheit3)
        UTILITYSchreibeVBREG("", "P0100_SEP_ZUBE", "04", bau.EndAus_sep_Sonderheit4)
        UTILITYSchreibeVBREG("", "P0100_SEP_ZUBE", "05", bau.EndAus_sep_Sonderheit5)
        UTILITYSchreibeVBREG("", "P0100_SEP_ZUBE", "06", bau.EndAus_sep_Sonderheit6)
        UTILITYSchreibeVBREG("", "P0100_SEP_ZUBE", "07", bau.EndAus_sep_Sonderheit7)
        UTILITYSchreibeVBREG("", "P0100_SEP_ZUBE", "08", bau.EndAus_sep_Sonderheit8)

        ' The designation is cleared first and assigned only at the end, once the whole string is
        ' assembled.
        bau.form1_VentilBezEndauslegung = ""
        Dim VentilBezeichnung As String = Trim(LabelSerie.Text) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(LabelDSE.Text) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(LabelSKB.Text) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(LabelDNE.Text) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(LabelDNA.Text) & " "

        Dim sc As String
        ' Check2 chooses between the manually entered material code and the normal one, and a
        ' blank code becomes "??". No space follows the code, so the LabelMatcodeMark text is
        ' joined directly to it.
        If Check2.Checked = True Then
            sc = Trim(LabelMatCodeM.Text)
            If sc = "" Then sc = "??"
            VentilBezeichnung = VentilBezeichnung & sc
        Else
            sc = Trim(LabelMatCode.Text)
            If sc = "" Then sc = "??"
            VentilBezeichnung = VentilBezeichnung & sc
        End If
        VentilBezeichnung = VentilBezeichnung & Trim(LabelMatcodeMark.Text) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(LabelDSA.Text) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(LabelFailSafeStatus.Text) & " "
        ' The extra spaces separate the main designation from the accessories and are collapsed
        ' later.
        VentilBezeichnung = VentilBezeichnung & "  "

        'Now Zubehör:
        VentilBezeichnung = VentilBezeichnung & Trim(bau.EndAus_ZubehoerNummer1) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(bau.EndAus_ZubehoerNummer2) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(bau.EndAus_ZubehoerNummer3) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(bau.EndAus_ZubehoerNummer4) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(bau.EndAus_ZubehoerNummer5) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(bau.EndAus_ZubehoerNummer6) & " "
        VentilBezeichnung = VentilBezeichnung & Trim(bau.EndAus_ZubehoerNummer7) & " "
        ' The last accessory is followed by " - ", which separates the accessories from the
        ' pneumatic part.
        VentilBezeichnung = VentilBezeichnung & Trim(bau.EndAus_ZubehoerNummer8) & " - "
        ' "80.1" is removed before the pneumatic label is appended, so only the text built so far
        ' is affected.
        Call UTILITYStringReplace("80.1", "", VentilBezeichnung)
        'now pneumatik
        VentilBezeichnung = VentilBezeichnung & Trim(LabelPneumatik.Text)
        ' Runs of spaces are shrunk from ten wide down to two, widest first, so long gaps are
        ' reduced before the narrower passes run. For example, eight empty accessory numbers leave
        ' eight spaces in a row, which the eight-space step turns into one.
        Call UTILITYStringReplace("          ", " ", VentilBezeichnung)
        Call UTILITYStringReplace("         ", " ", VentilBezeichnung)
        Call UTILITYStringReplace("        ", " ", VentilBezeichnung)
        Call UTILITYStringReplace("       ", " ", VentilBezeichnung)
        Call UTILITYStringReplace("      ", " ", VentilBezeichnung)
        Call UTILITYStringReplace("     ", " ", VentilBezeichnung)
        Call UTILITYStringReplace("    ", " ", VentilBezeichnung)
        Call UTILITYStringReplace("   ", " ", VentilBezeichnung)
        Call UTILITYStringReplace("  ", " ", VentilBezeichnung)
        bau.form1_VentilBezEndauslegung = VentilBezeichnung

    End Sub

End Class
