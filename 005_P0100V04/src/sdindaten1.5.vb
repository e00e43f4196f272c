' Copies the final valve-design choices shown on this form into the shared bau object, saves the
' material and accessory texts through UTILITYSchreibeVBREG, and builds two designation strings.
' Auslesen works in a fixed order. The stellring choice comes first and drives SDINBlowdown.
' Material fields and accessory flags and texts follow, and each group passes through its
' StringsAufbereiten call before it is written. It then builds bau.form1_VentilBezEndauslegung
' mostly from form labels and bau.SP_VentilBezEndauslegung mostly from the SP_ fields, and finally
' keeps a UTF-16 byte form of the second string.
Partial Public Class sdindaten1
    Inherits System.Windows.Forms.Form

    ' Aufruf mit           all.Auslesen
    Public Sub Auslesen(Optional ByVal woher As String = "")
        ' With On Error Resume Next, any failing assignment or call is skipped and the later steps
        ' still run, using whatever values bau already holds. Utility_ErrPos records this routine
        ' as the current position.
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper()

        ' The material code is trimmed here, but Seat, Cap and FlangeE are taken as shown; they
        ' are trimmed only later, when the designations are built.
        bau.EndAus_MatCode = Trim(LabelMatCode.Text)

        bau.EndAus_Seat = LabelSeat.Text
        bau.EndAus_Cap = LabelCap.Text
        bau.EndAus_FlangeE = LabelFlangeE.Text


        ' The eight accessory numbers are trimmed and are used again at the end of both
        ' designation strings.
        bau.EndAus_ZubehoerNummer1 = Trim(LabelZube1.Text)
        bau.EndAus_ZubehoerNummer2 = Trim(LabelZube2.Text)
        bau.EndAus_ZubehoerNummer3 = Trim(LabelZube3.Text)
        bau.EndAus_ZubehoerNummer4 = Trim(LabelZube4.Text)
        bau.EndAus_ZubehoerNummer5 = Trim(LabelZube5.Text)
        bau.EndAus_ZubehoerNummer6 = Trim(LabelZube6.Text)
        bau.EndAus_ZubehoerNummer7 = Trim(LabelZube7.Text)
        bau.EndAus_ZubehoerNummer8 = Trim(LabelZube8.Text)


        bau.EndAus_StellringGewaehlt = Trim(LabelStellring.Text)
        ' The comparison is an exact match on "R"; any other text, including empty, passes "" to
        ' SDINBlowdown, so the blowdown step runs on every call.
        If bau.EndAus_StellringGewaehlt = "R" Then
            ' aus dem Stellring ergibt sich der eventuell erhöhte Blowdown
            Call SDINBlowdown("R")
        Else
            ' aus dem Stellring ergibt sich der eventuell erhöhte Blowdown
            Call SDINBlowdown("")
        End If


        ' FlangeA is set to "0" on every read, whatever the form shows.
        bau.EndAus_FlangeA = "0"

        ' das Materialcode-Mark setzen
        bau.EndAus_MatcodeMark = 0
        ' Flags use -1 for checked and 0 for unchecked, the integer value of VB True and False;
        ' MatcodeEingabe and the eight Sonderheit flags follow the same rule.
        If Check1.Checked Then
            bau.EndAus_MatcodeMark = -1
        End If

        ' der Endanwender gibt einen anderen Materialcode vor
        bau.EndAus_MatcodeEingabe = 0
        If Check2.Checked Then
            bau.EndAus_MatcodeEingabe = -1
        End If



        ' Materialien einlesen
        bau.EndAus_sdin_mat_code = Trim(Text1_0.Text)
        ' Unlike the code from Text1_0, these material texts are stored without trimming.
        bau.EndAus_sdin_mat_code_text = (Text1_1.Text)
        bau.EndAus_sdin_mat_body = (Text1_2.Text)
        bau.EndAus_sdin_mat_bonnet = (Text1_3.Text)
        bau.EndAus_sdin_mat_nozzle = (Text1_4.Text)
        bau.EndAus_sdin_mat_disc = (Text1_5.Text)
        bau.EndAus_sdin_mat_bellows = (Text1_6.Text)
        bau.EndAus_sdin_mat_spring = (Text1_7.Text)

        ' Erweiterungs-String aufbereiten
        SDIN_MAT_StringsAufbereiten()
        ' The writes come after SDIN_MAT_StringsAufbereiten, so the stored values are the bau
        ' fields as that call leaves them; each one goes to section P0100_SDIN_MAT under its own
        ' key.
        UTILITYSchreibeVBREG("", "P0100_SDIN_MAT", "Code", bau.EndAus_sdin_mat_code)
        UTILITYSchreibeVBREG("", "P0100_SDIN_MAT", "CodeText", bau.EndAus_sdin_mat_code_text)
        UTILITYSchreibeVBREG("", "P0100_SDIN_MAT", "Body", bau.EndAus_sdin_mat_body)
        UTILITYSchreibeVBREG("", "P0100_SDIN_MAT", "Bonnet", bau.EndAus_sdin_mat_bonnet)
        UTILITYSchreibeVBREG("", "P0100_SDIN_MAT", "Nozzle", bau.EndAus_sdin_mat_nozzle)
        UTILITYSchreibeVBREG("", "P0100_SDIN_MAT", "Disc", bau.EndAus_sdin_mat_disc)
        UTILITYSchreibeVBREG("", "P0100_SDIN_MAT", "Bellows", bau.EndAus_sdin_mat_bellows)
        UTILITYSchreibeVBREG("", "P0100_SDIN_MAT", "Spring", bau.EndAus_sdin_mat_spring)

        ' Zubehör einlesen
        bau.EndAus_sdin_iSonderheit1 = 0
        ' All eight flags are cleared first, so an unchecked box gives 0 even if an earlier call
        ' had set -1.
        bau.EndAus_sdin_iSonderheit2 = 0
        bau.EndAus_sdin_iSonderheit3 = 0
        bau.EndAus_sdin_iSonderheit4 = 0
        bau.EndAus_sdin_iSonderheit5 = 0
        bau.EndAus_sdin_iSonderheit6 = 0
        bau.EndAus_sdin_iSonderheit7 = 0
        bau.EndAus_sdin_iSonderheit8 = 0

        ' C2_0 to C2_7 map in order to flags 1 to 8, and Text2_0 to Text2_7 map to texts 1 to 8,
        ' which are saved under keys "01" to "08".
        If C2_0.Checked Then
            bau.EndAus_sdin_iSonderheit1 = -1
        End If
        If C2_1.Checked Then
            bau.EndAus_sdin_iSonderheit2 = -1
        End If
        If C2_2.Checked Then
            bau.EndAus_sdin_iSonderheit3 = -1
        End If
        If C2_3.Checked Then
            bau.EndAus_sdin_iSonderheit4 = -1
        End If
        If C2_4.Checked Then
            bau.EndAus_sdin_iSonderheit5 = -1
        End If
        If C2_5.Checked Then
            bau.EndAus_sdin_iSonderheit6 = -1
        End If
        If C2_6.Checked Then
            bau.EndAus_sdin_iSonderheit7 = -1
        End If
        If C2_7.Checked Then
            bau.EndAus_sdin_iSonderheit8 = -1
        End If

        bau.EndAus_sdin_Sonderheit1 = Trim(Text2_0.Text)
        bau.EndAus_sdin_Sonderheit2 = Trim(Text2_1.Text)
        bau.EndAus_sdin_Sonderheit3 = Trim(Text2_2.Text)
        bau.EndAus_sdin_Sonderheit4 = Trim(Text2_3.Text)
        bau.EndAus_sdin_Sonderheit5 = Trim(Text2_4.Text)
        bau.EndAus_sdin_Sonderheit6 = Trim(Text2_5.Text)
        bau.EndAus_sdin_Sonderheit7 = Trim(Text2_6.Text)
        bau.EndAus_sdin_Sonderheit8 = Trim(Text2_7.Text)


        ' Erweiterungs-String aufbereiten
        SDIN_ZUBE_StringsAufbereiten()
        UTILITYSchreibeVBREG("", "P0100_SDIN_ZUBE", "01", bau.EndAus_sdin_Sonderheit1)
        UTILITYSchreibeVBREG("", "P0100_SDIN_ZUBE", "02", bau.EndAus_sdin_Sonderheit2)
        UTILITYSchreibeVBREG("", "P0100_SDIN_ZUBE", "03", bau.EndAus_sdin_Sonderheit3)
        UTILITYSchreibeVBREG("", "P0100_SDIN_ZUBE", "04", bau.EndAus_sdin_Sonderheit4)
        UTILITYSchreibeVBREG("", "P0100_SDIN_ZUBE", "05", bau.EndAus_sdin_Sonderheit5)
        UTILITYSchreibeVBREG("", "P0100_SDIN_ZUBE", "06", bau.EndAus_sdin_Sonderheit6)
        UTILITYSchreibeVBREG("", "P0100_SDIN_ZUBE", "07", bau.EndAus_sdin_Sonderheit7)
        UTILITYSchreibeVBREG("", "P0100_SDIN_ZUBE", "08", bau.EndAus_sdin_Sonderheit8)


        ' in die normal/form1-Daten übernehmen
        bau.form1_VentilBezEndauslegung = ""
        Dim bezeichnung As String
        ' Each part is trimmed and followed by a space, so an empty label leaves a double space.
        ' For example, Serie "A", Haube "" and Ausfuehrung "B" give "A  B " until the replace call
        ' further down.
        bezeichnung = Trim(LabelSerie.Text) & " "
        bezeichnung = bezeichnung & Trim(LabelHaube.Text) & " "
        bezeichnung = bezeichnung & Trim(LabelAusfuehrung.Text) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_StellringGewaehlt) & " "
        bezeichnung = bezeichnung & Trim(LabelDS.Text) & " "
        bezeichnung = bezeichnung & Trim(LabelSKB.Text) & " - "
        bezeichnung = bezeichnung & Trim(LabelDNE.Text) & " "
        bezeichnung = bezeichnung & Trim(LabelDNA.Text) & " - "
        Dim MatcodeErstesStueck As String
        ' Check2 picks the manually entered code in LabelMatCodeM or the code in LabelMatCode; an
        ' empty result becomes "??". The mark text is appended right after it with no space
        ' between.
        If Check2.Checked = True Then
            MatcodeErstesStueck = Trim(LabelMatCodeM.Text)
            If MatcodeErstesStueck = "" Then MatcodeErstesStueck = "??"
            bezeichnung = bezeichnung & MatcodeErstesStueck
        Else
            MatcodeErstesStueck = Trim(LabelMatCode.Text)
            If MatcodeErstesStueck = "" Then MatcodeErstesStueck = "??"
            bezeichnung = bezeichnung & MatcodeErstesStueck
        End If
        bezeichnung = bezeichnung & Trim(LabelMatcodeMark.Text) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_Seat) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_Cap) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_FlangeE)
        ' This call is given a double and a single space and covers only the main part of the
        ' designation, since it comes before the accessory numbers are appended.
        Call UTILITYStringReplace("  ", " ", bezeichnung)
        ' The two spaces added after the replace keep a wider gap before the accessory numbers.
        ' That part is never passed through the replace, so empty accessory numbers leave runs of
        ' spaces.
        bezeichnung = bezeichnung & "  "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer1) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer2) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer3) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer4) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer5) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer6) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer7) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer8)
        bau.form1_VentilBezEndauslegung = bezeichnung

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' die Endauslegung in den Angebotstext abspeichern
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        bau.SP_VentilBezEndauslegung = ""
        ' The second designation takes series, bonnet, execution, stellring, class, size, seat,
        ' cap and flange from the SP_ fields. The material code, the mark and the accessory
        ' numbers still come from the form and the EndAus values, as in the first string.
        bezeichnung = Trim(bau.SP_VentilSerie) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_VentilHaube) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_VentilAusfuehrung) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_StellringGewaehlt) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_VentilClass_E) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_VentilSKB) & " - "
        bezeichnung = bezeichnung & Trim(bau.SP_VentilDNE) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_VentilDNA) & " - "
        ' EndAus_MatcodeEingabe was set from Check2 above, so this branch chooses the same
        ' material code as the first designation.
        If bau.EndAus_MatcodeEingabe = -1 Then
            MatcodeErstesStueck = Trim(LabelMatCodeM.Text)
            If MatcodeErstesStueck = "" Then MatcodeErstesStueck = "??"
            bezeichnung = bezeichnung & MatcodeErstesStueck
        Else
            MatcodeErstesStueck = Trim(LabelMatCode.Text)
            If MatcodeErstesStueck = "" Then MatcodeErstesStueck = "??"
            bezeichnung = bezeichnung & MatcodeErstesStueck
        End If

        bezeichnung = bezeichnung & Trim(LabelMatcodeMark.Text) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_Seat) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_Cap) & " "
        bezeichnung = bezeichnung & Trim(bau.SP_FlangeE)
        Call UTILITYStringReplace("  ", " ", bezeichnung)
        bezeichnung = bezeichnung & "  "

        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer1) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer2) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer3) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer4) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer5) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer6) & " "
        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer7) & " "

        bezeichnung = bezeichnung & Trim(bau.EndAus_ZubehoerNummer8)


        ' After this assignment, UnicodeEncoding.GetBytes turns the string into UTF-16
        ' little-endian bytes without a byte-order mark. The 301-byte array created just before is
        ' replaced by that result, so the stored length is two bytes per character of the string.
        bau.SP_VentilBezEndauslegung = bezeichnung

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' UNICODE-Conversion
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim co3 As New System.Text.UnicodeEncoding()
        'Den Text VBREGbuffer in ein Byte-Array umwandeln
        bau.SP_VentilBezEndauslegung_Unicode = New Byte(300) {}

        'Konvertiert den Text Bytes Bytes im Array 
        bau.SP_VentilBezEndauslegung_Unicode = co3.GetBytes(bau.SP_VentilBezEndauslegung)


    End Sub


End Class
