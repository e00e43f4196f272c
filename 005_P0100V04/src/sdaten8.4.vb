' Copies the values shown on this form into the shared GlobalBufferV4.bau record when Auslesen
' runs: material code, seat, cap, flange, eight accessory numbers, adjusting-ring choice, eight
' material fields and eight special-feature flags with their texts. The material and
' special-feature groups are each passed to a Module1 preparation routine and then stored with
' UTILITYSchreibeVBREG. From those fields and the SP_ values already in bau, it builds two
' space-separated valve designations. The second designation is also kept as a byte array. Under
' On Error Resume Next, a failing step is skipped and the remaining fields are still filled.
Partial Public Class sdaten8
    Inherits System.Windows.Forms.Form

#Region "Lesen/Schreiben"
    Public Sub Auslesen(Optional woher As String = "")
        ' With this in force, any statement that raises an error is skipped and execution
        ' continues with the next one, so bau can end up partly updated without the caller being
        ' told.
        On Error Resume Next

        Dim VentilBez As String = ""
        Dim MCodeM As String = ""

        ' Records this routine's position in a shared field before any work starts.
        Utility.Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper()


        ' Only the material code and accessory numbers are trimmed here; seat, cap and flange keep
        ' their label text as is, and are trimmed later when the designations are assembled.
        GlobalBufferV4.bau.EndAus_MatCode = Trim(LabelMatCode.Text)
        GlobalBufferV4.bau.EndAus_Seat = LabelSeat.Text
        GlobalBufferV4.bau.EndAus_Cap = LabelCap.Text
        GlobalBufferV4.bau.EndAus_FlangeE = LabelFlangeE.Text
        GlobalBufferV4.bau.EndAus_ZubehoerNummer1 = Trim(LabelZube1.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer2 = Trim(LabelZube2.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer3 = Trim(LabelZube3.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer4 = Trim(LabelZube4.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer5 = Trim(LabelZube5.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer6 = Trim(LabelZube6.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer7 = Trim(LabelZube7.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer8 = Trim(LabelZube8.Text)

        GlobalBufferV4.bau.EndAus_StellringGewaehlt = Trim(LabelStellring.Text)

        ' Only an adjusting-ring value of exactly "L" after trimming is passed on to SBlowdown;
        ' any other value, including an empty one, passes an empty string.
        If GlobalBufferV4.bau.EndAus_StellringGewaehlt = "L" Then
            P0100_SBerechnung.SBlowdown("L")
        Else
            P0100_SBerechnung.SBlowdown("")
        End If

        ' FlangeA is set to "0" on every call, whatever the form shows.
        GlobalBufferV4.bau.EndAus_FlangeA = "0"

        ' Flags follow the VB convention of 0 for unchecked and -1 for checked; each is reset
        ' first, so an unchecked box clears a value left from an earlier call.
        GlobalBufferV4.bau.EndAus_MatcodeMark = 0
        If Check1.Checked = True Then
            GlobalBufferV4.bau.EndAus_MatcodeMark = -1
        End If

        GlobalBufferV4.bau.EndAus_MatcodeEingabe = 0
        If Check2.Checked = True Then
            GlobalBufferV4.bau.EndAus_MatcodeEingabe = -1
        End If

        GlobalBufferV4.bau.EndAus_s_mat_code = Trim(Text1_0.Text)
        GlobalBufferV4.bau.EndAus_s_mat_code_text = Text1_1.Text
        GlobalBufferV4.bau.EndAus_s_mat_body = Text1_2.Text
        GlobalBufferV4.bau.EndAus_s_mat_bonnet = Text1_3.Text
        GlobalBufferV4.bau.EndAus_s_mat_nozzle = Text1_4.Text
        GlobalBufferV4.bau.EndAus_s_mat_disc = Text1_5.Text
        GlobalBufferV4.bau.EndAus_s_mat_bellows = Text1_6.Text
        GlobalBufferV4.bau.EndAus_s_mat_spring = Text1_7.Text
        ' Runs only after all eight material fields are set from the text boxes, so it works on
        ' this form's values; the stores below then save whatever bau holds after this call.
        Module1.S_MAT_StringsAufbereiten()


        ' Each material field is stored under section P0100_S_MAT with its own key, one call per
        ' field.
        Utility.UTILITYSchreibeVBREG("", "P0100_S_MAT", "Code", GlobalBufferV4.bau.EndAus_s_mat_code)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_MAT", "CodeText", GlobalBufferV4.bau.EndAus_s_mat_code_text)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_MAT", "Body", GlobalBufferV4.bau.EndAus_s_mat_body)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_MAT", "Bonnet", GlobalBufferV4.bau.EndAus_s_mat_bonnet)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_MAT", "Nozzle", GlobalBufferV4.bau.EndAus_s_mat_nozzle)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_MAT", "Disc", GlobalBufferV4.bau.EndAus_s_mat_disc)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_MAT", "Bellows", GlobalBufferV4.bau.EndAus_s_mat_bellows)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_MAT", "Spring", GlobalBufferV4.bau.EndAus_s_mat_spring)


        'Sonderheiten
        GlobalBufferV4.bau.EndAus_s_iSonderheit1 = 0
        GlobalBufferV4.bau.EndAus_s_iSonderheit2 = 0
        GlobalBufferV4.bau.EndAus_s_iSonderheit3 = 0
        GlobalBufferV4.bau.EndAus_s_iSonderheit4 = 0
        GlobalBufferV4.bau.EndAus_s_iSonderheit5 = 0
        GlobalBufferV4.bau.EndAus_s_iSonderheit6 = 0
        GlobalBufferV4.bau.EndAus_s_iSonderheit7 = 0
        GlobalBufferV4.bau.EndAus_s_iSonderheit8 = 0
        ' Each checkbox C2_0 to C2_7 maps one-to-one to flags 1 to 8, which were all cleared just
        ' above.
        If C2_0.Checked = True Then GlobalBufferV4.bau.EndAus_s_iSonderheit1 = -1
        If C2_1.Checked = True Then GlobalBufferV4.bau.EndAus_s_iSonderheit2 = -1
        If C2_2.Checked = True Then GlobalBufferV4.bau.EndAus_s_iSonderheit3 = -1
        If C2_3.Checked = True Then GlobalBufferV4.bau.EndAus_s_iSonderheit4 = -1
        If C2_4.Checked = True Then GlobalBufferV4.bau.EndAus_s_iSonderheit5 = -1
        If C2_5.Checked = True Then GlobalBufferV4.bau.EndAus_s_iSonderheit6 = -1
        If C2_6.Checked = True Then GlobalBufferV4.bau.EndAus_s_iSonderheit7 = -1
        If C2_7.Checked = True Then GlobalBufferV4.bau.EndAus_s_iSonderheit8 = -1

        GlobalBufferV4.bau.EndAus_s_Sonderheit1 = Trim(Text2_0.Text)
        GlobalBufferV4.bau.EndAus_s_Sonderheit2 = Trim(Text2_1.Text)
        GlobalBufferV4.bau.EndAus_s_Sonderheit3 = Trim(Text2_2.Text)
        GlobalBufferV4.bau.EndAus_s_Sonderheit4 = Trim(Text2_3.Text)
        GlobalBufferV4.bau.EndAus_s_Sonderheit5 = Trim(Text2_4.Text)
        GlobalBufferV4.bau.EndAus_s_Sonderheit6 = Trim(Text2_5.Text)
        GlobalBufferV4.bau.EndAus_s_Sonderheit7 = Trim(Text2_6.Text)
        GlobalBufferV4.bau.EndAus_s_Sonderheit8 = Trim(Text2_7.Text)

        ' Runs after both the flags and the trimmed texts are filled; only the eight texts are
        ' then stored, under keys "01" to "08".
        Module1.S_ZUBE_StringsAufbereiten()


        Utility.UTILITYSchreibeVBREG("", "P0100_S_ZUBE", "01", GlobalBufferV4.bau.EndAus_s_Sonderheit1)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_ZUBE", "02", GlobalBufferV4.bau.EndAus_s_Sonderheit2)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_ZUBE", "03", GlobalBufferV4.bau.EndAus_s_Sonderheit3)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_ZUBE", "04", GlobalBufferV4.bau.EndAus_s_Sonderheit4)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_ZUBE", "05", GlobalBufferV4.bau.EndAus_s_Sonderheit5)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_ZUBE", "06", GlobalBufferV4.bau.EndAus_s_Sonderheit6)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_ZUBE", "07", GlobalBufferV4.bau.EndAus_s_Sonderheit7)
        Utility.UTILITYSchreibeVBREG("", "P0100_S_ZUBE", "08", GlobalBufferV4.bau.EndAus_s_Sonderheit8)


        'Globale Variablen belegen OHNE Message
        GlobalBufferV4.bau.form1_VentilBezEndauslegung = ""
        ' First designation: series, bonnet, ring, DS and SKB, each followed by a space, then " -
        ' ". An empty part leaves two spaces, e.g. an empty ring gives "A B  10 X - ".
        VentilBez = Trim(LabelSerie.Text) + " "
        VentilBez = VentilBez + Trim(LabelHaube.Text) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_StellringGewaehlt) + " "
        VentilBez = VentilBez + Trim(LabelDS.Text) + " "
        VentilBez = VentilBez + Trim(LabelSKB.Text) + " - "
        ' With Check2 ticked, the material code comes from LabelMatCodeM, otherwise from
        ' LabelMatCode. Either one falls back to "??" when empty.
        If Check2.Checked = True Then
            MCodeM = Trim(LabelMatCodeM.Text)
            If MCodeM = "" Then MCodeM = "??"
            VentilBez = VentilBez + MCodeM
        Else
            MCodeM = Trim(LabelMatCode.Text)
            If MCodeM = "" Then MCodeM = "??"
            VentilBez = VentilBez + MCodeM
        End If
        ' The mark is appended directly after the material code with no space between them, e.g.
        ' "M1" and "X" give "M1X ".
        VentilBez = VentilBez + Trim(LabelMatcodeMark.Text) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_Seat) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_Cap) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_FlangeE)

        ' This runs before the two-space separator is appended, so the separator and the accessory
        ' part are not touched by it.
        Utility.UTILITYStringReplace("  ", " ", VentilBez)
        VentilBez = VentilBez + "  "

        ' The eight accessory numbers are joined with single spaces and no trailing space after
        ' the eighth; empty numbers leave runs of spaces.
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer1) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer2) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer3) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer4) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer5) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer6) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer7) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer8)
        GlobalBufferV4.bau.form1_VentilBezEndauslegung = VentilBez

        GlobalBufferV4.bau.SP_VentilBezEndauslegung = ""
        ' Second designation: same layout, but series, bonnet, ring, DS, SKB, seat, cap and flange
        ' come from the SP_ fields already in bau, not from this form.
        VentilBez = Trim(GlobalBufferV4.bau.SP_VentilSerie) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.SP_VentilHaube) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.SP_StellringGewaehlt) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.SP_VentilDS) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.SP_VentilSKB) + " - "
        ' This flag was set from Check2 above, so the same label is chosen as for the first
        ' designation.
        If GlobalBufferV4.bau.EndAus_MatcodeEingabe = -1 Then
            MCodeM = Trim(LabelMatCodeM.Text)
            If MCodeM = "" Then MCodeM = "??"
            VentilBez = VentilBez + MCodeM
        Else
            MCodeM = Trim(LabelMatCode.Text)
            If MCodeM = "" Then MCodeM = "??"
            VentilBez = VentilBez + MCodeM
        End If
        VentilBez = VentilBez + Trim(LabelMatcodeMark.Text) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.SP_Seat) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.SP_Cap) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.SP_FlangeE)

        Utility.UTILITYStringReplace("  ", " ", VentilBez)
        VentilBez = VentilBez + "  "


        ' The accessory numbers are taken from the EndAus_ fields filled from this form, not from
        ' SP_ fields.
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer1) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer2) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer3) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer4) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer5) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer6) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer7) + " "
        VentilBez = VentilBez + Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer8)


        GlobalBufferV4.bau.SP_VentilBezEndauslegung = VentilBez

        Dim uni As New System.Text.UnicodeEncoding
        ReDim GlobalBufferV4.bau.SP_VentilBezEndauslegung_Unicode(300)
        ' UnicodeEncoding with default settings gives UTF-16 little-endian without a byte order
        ' mark, two bytes per character, e.g. "AB" becomes 4 bytes. The result is a new array
        ' sized to the string, and it replaces the one allocated by the ReDim.
        GlobalBufferV4.bau.SP_VentilBezEndauslegung_Unicode = uni.GetBytes(GlobalBufferV4.bau.SP_VentilBezEndauslegung)

    End Sub

#End Region

End Class
