' Transfers the final-design entries of this form into the shared GlobalBufferV4.bau record,
' persists the material and special-feature texts through UTILITYSchreibeVBREG, and assembles two
' valve designation strings. Auslesen runs in a fixed order: first the label texts, then
' SMBlowdown, then the check boxes and material texts. SM_MAT_StringsAufbereiten processes the
' material texts before they are written under section P0100_SM_MAT, and
' SM_ZUBE_StringsAufbereiten processes the special features before they are written under
' P0100_SM_ZUBE. The first designation is built from the form's labels and the second from the SP_
' fields of bau; both share the material code, the marking and the accessory numbers. Finally the
' SP designation is also stored as UTF-16 bytes.
Option Strict Off
Option Explicit On

Imports System.Console
Imports System.Math


Partial Public Class smdaten1
	Inherits System.Windows.Forms.Form

	
	''' <summary>
	''' Reads the controls and overwrites the matching bau fields; nothing is returned, so the
	''' results exist only in GlobalBufferV4.bau and in the values written by UTILITYSchreibeVBREG.
	''' </summary>
	Sub Auslesen(Optional ByVal woher As String = "")
        ' A failing statement is skipped and the next one runs, so a faulty control leaves its
        ' target field unassigned instead of aborting the method, and no error reaches the caller.
        On Error Resume Next

        ' Records the position for the shared error bookkeeping in Utility; it is the only
        ' position marker set in this method.
        Utility.Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper()

        ' Texte schreiben

        ' auf Bau-Daten

        GlobalBufferV4.bau.EndAus_MatCode = Trim(Me.LabelMatCode.Text)
        ' Seat, cap and inlet flange are stored untrimmed here; the designation builders below
        ' trim them when they read them back.
        GlobalBufferV4.bau.EndAus_Seat = Me.LabelSeat.Text
        GlobalBufferV4.bau.EndAus_Cap = Me.LabelCap.Text
        GlobalBufferV4.bau.EndAus_FlangeE = Me.LabelFlangeE.Text
        GlobalBufferV4.bau.EndAus_ZubehoerNummer1 = Trim(Me.LabelZube1.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer2 = Trim(Me.LabelZube2.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer3 = Trim(Me.LabelZube3.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer4 = Trim(Me.LabelZube4.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer5 = Trim(Me.LabelZube5.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer6 = Trim(Me.LabelZube6.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer7 = Trim(Me.LabelZube7.Text)
        GlobalBufferV4.bau.EndAus_ZubehoerNummer8 = Trim(Me.LabelZube8.Text)

        ' The adjusting-ring fields are cleared on every call before SMBlowdown runs.
        GlobalBufferV4.bau.EndAus_Stellring = ""
        GlobalBufferV4.bau.EndAus_StellringGewaehlt = ""


        ' Called after the label values are in bau and the ring fields are reset, so whatever it
        ' reads from bau at this point reflects this form rather than the previous call.
        SMBlowdown()



        ' Set after SMBlowdown, so the outlet flange is "0" when this method ends, whatever the
        ' call stored there.
        GlobalBufferV4.bau.EndAus_FlangeA = "0"

        '  Übernehmen der die Bedruckungsfaktoren setzenden "Checks"

        GlobalBufferV4.bau.EndAus_MatcodeMark = 0
        ' Each flag is reset to 0 first so an unticked box never keeps a value from an earlier
        ' call; a ticked box sets True, which Option Strict Off converts to the field's type.
        If (Me.Check1.Checked) Then
            GlobalBufferV4.bau.EndAus_MatcodeMark = TRUE
        End If
        ' EndAus_MatcodeEingabe mirrors Check2; the SP designation below tests this field while
        ' the form designation tests Check2 directly, so both take the same branch.
        GlobalBufferV4.bau.EndAus_MatcodeEingabe = 0
        If (Me.Check2.Checked) Then
            GlobalBufferV4.bau.EndAus_MatcodeEingabe = TRUE
        End If

        ' Only the code is trimmed; the material texts below keep their spacing.
        GlobalBufferV4.bau.EndAus_sm_mat_code = Trim(Me.Text1_0.Text)
        GlobalBufferV4.bau.EndAus_sm_mat_code_text = Me.Text1_1.Text

        ' Text1_2 to Text1_12 map in order onto the eleven part fields from body to hubhilfe.
        GlobalBufferV4.bau.EndAus_sm_mat_body = Me.Text1_2.Text
        GlobalBufferV4.bau.EndAus_sm_mat_bonnet = Me.Text1_3.Text
        GlobalBufferV4.bau.EndAus_sm_mat_nozzle = Me.Text1_4.Text
        GlobalBufferV4.bau.EndAus_sm_mat_disc = Me.Text1_5.Text
        GlobalBufferV4.bau.EndAus_sm_mat_bellows = Me.Text1_6.Text
        GlobalBufferV4.bau.EndAus_sm_mat_spring = Me.Text1_7.Text
        GlobalBufferV4.bau.EndAus_sm_mat_eflange = Me.Text1_8.Text
        GlobalBufferV4.bau.EndAus_sm_mat_egew = Me.Text1_9.Text
        GlobalBufferV4.bau.EndAus_sm_mat_aflange = Me.Text1_10.Text
        GlobalBufferV4.bau.EndAus_sm_mat_agew = Me.Text1_11.Text
        GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe = Me.Text1_12.Text


        ' Runs between reading and persisting, so UTILITYSchreibeVBREG stores whatever the
        ' material fields hold after this processing, not necessarily the raw control text.
        SM_MAT_StringsAufbereiten()


        ' Every write passes an empty first argument and the fixed section P0100_SM_MAT; these key
        ' names are the ones a later read has to use.
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "Code", GlobalBufferV4.bau.EndAus_sm_mat_code)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "CodeText", GlobalBufferV4.bau.EndAus_sm_mat_code_text)

        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "Body", GlobalBufferV4.bau.EndAus_sm_mat_body)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "Bonnet", GlobalBufferV4.bau.EndAus_sm_mat_bonnet)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "Nozzle", GlobalBufferV4.bau.EndAus_sm_mat_nozzle)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "Disc", GlobalBufferV4.bau.EndAus_sm_mat_disc)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "Bellows", GlobalBufferV4.bau.EndAus_sm_mat_bellows)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "Spring", GlobalBufferV4.bau.EndAus_sm_mat_spring)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "EFlange", GlobalBufferV4.bau.EndAus_sm_mat_eflange)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "EGew", GlobalBufferV4.bau.EndAus_sm_mat_egew)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "AFlange", GlobalBufferV4.bau.EndAus_sm_mat_aflange)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "AGew", GlobalBufferV4.bau.EndAus_sm_mat_agew)
        UTILITYSchreibeVBREG("", "P0100_SM_MAT", "Hubhilfe", GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe)

        ' All eight flags start at 0 and only ticked boxes turn them True; C2_0 to C2_7 map to
        ' Sonderheit1 to Sonderheit8, so the controls are zero-based while the fields are
        ' one-based.
        GlobalBufferV4.bau.EndAus_sm_iSonderheit1 = 0
        GlobalBufferV4.bau.EndAus_sm_iSonderheit2 = 0
        GlobalBufferV4.bau.EndAus_sm_iSonderheit3 = 0
        GlobalBufferV4.bau.EndAus_sm_iSonderheit4 = 0
        GlobalBufferV4.bau.EndAus_sm_iSonderheit5 = 0
        GlobalBufferV4.bau.EndAus_sm_iSonderheit6 = 0
        GlobalBufferV4.bau.EndAus_sm_iSonderheit7 = 0
        GlobalBufferV4.bau.EndAus_sm_iSonderheit8 = 0
        If (Me.C2_0.Checked) Then
            GlobalBufferV4.bau.EndAus_sm_iSonderheit1 = TRUE
        End If
        If (Me.C2_1.Checked) Then
            GlobalBufferV4.bau.EndAus_sm_iSonderheit2 = TRUE
        End If
        If (Me.C2_2.Checked) Then
            GlobalBufferV4.bau.EndAus_sm_iSonderheit3 = TRUE
        End If
        If (Me.C2_3.Checked) Then
            GlobalBufferV4.bau.EndAus_sm_iSonderheit4 = TRUE
        End If
        If (Me.C2_4.Checked) Then
            GlobalBufferV4.bau.EndAus_sm_iSonderheit5 = TRUE
        End If
        If (Me.C2_5.Checked) Then
            GlobalBufferV4.bau.EndAus_sm_iSonderheit6 = TRUE
        End If
        If (Me.C2_6.Checked) Then
            GlobalBufferV4.bau.EndAus_sm_iSonderheit7 = TRUE
        End If
        If (Me.C2_7.Checked) Then
            GlobalBufferV4.bau.EndAus_sm_iSonderheit8 = TRUE
        End If


        ' Text2_0 to Text2_7 follow the same offset-by-one mapping and are trimmed.
        GlobalBufferV4.bau.EndAus_sm_Sonderheit1 = Trim(Me.Text2_0.Text)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit2 = Trim(Me.Text2_1.Text)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit3 = Trim(Me.Text2_2.Text)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit4 = Trim(Me.Text2_3.Text)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit5 = Trim(Me.Text2_4.Text)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit6 = Trim(Me.Text2_5.Text)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit7 = Trim(Me.Text2_6.Text)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit8 = Trim(Me.Text2_7.Text)

        ' As with the materials, processing happens before the write; only the eight texts are
        ' persisted, not the check flags.
        SM_ZUBE_StringsAufbereiten()

        ' Keys are the two-digit numbers 01 to 08, matching Sonderheit1 to Sonderheit8.
        UTILITYSchreibeVBREG("", "P0100_SM_ZUBE", "01", GlobalBufferV4.bau.EndAus_sm_Sonderheit1)
        UTILITYSchreibeVBREG("", "P0100_SM_ZUBE", "02", GlobalBufferV4.bau.EndAus_sm_Sonderheit2)
        UTILITYSchreibeVBREG("", "P0100_SM_ZUBE", "03", GlobalBufferV4.bau.EndAus_sm_Sonderheit3)
        UTILITYSchreibeVBREG("", "P0100_SM_ZUBE", "04", GlobalBufferV4.bau.EndAus_sm_Sonderheit4)
        UTILITYSchreibeVBREG("", "P0100_SM_ZUBE", "05", GlobalBufferV4.bau.EndAus_sm_Sonderheit5)
        UTILITYSchreibeVBREG("", "P0100_SM_ZUBE", "06", GlobalBufferV4.bau.EndAus_sm_Sonderheit6)
        UTILITYSchreibeVBREG("", "P0100_SM_ZUBE", "07", GlobalBufferV4.bau.EndAus_sm_Sonderheit7)
        UTILITYSchreibeVBREG("", "P0100_SM_ZUBE", "08", GlobalBufferV4.bau.EndAus_sm_Sonderheit8)

        ' Ventiltext aracbeiten: die Labels auslesen

        Dim matcodetext As String
        Dim ventilBez As String

        ' auf SM-Daten

        GlobalBufferV4.bau.form1_VentilBezEndauslegung = ""
        ' Head of the form designation: series, cap, DS and SKB separated by spaces, a dash, then
        ' inlet and outlet size; labels X, H, D, S, 25, 40 give "X H D S - 25 40 - ".
        ventilBez = Trim(Me.LabelSerie.Text) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(Me.LabelHaube.Text) & _
                    " "

        ventilBez = ventilBez & _
                    Trim(Me.LabelDS.Text) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(Me.LabelSKB.Text) & _
                    " - "

        ventilBez = ventilBez & _
                    Trim(Me.LabelDNE.Text) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(Me.LabelDNA.Text) & _
                    " - "

        ' A ticked Check2 takes the code from LabelMatCodeM, otherwise from LabelMatCode; an empty
        ' result becomes "??" so the code position is never blank.
        If (Me.Check2.Checked) Then
            matcodetext = Trim(Me.LabelMatCodeM.Text)
            If matcodetext = "" Then
                matcodetext = "??"
            End If
            ventilBez = ventilBez & _
                        matcodetext
        Else
            matcodetext = Trim(Me.LabelMatCode.Text)
            If matcodetext = "" Then
                matcodetext = "??"
            End If
            ventilBez = ventilBez & _
                        matcodetext

        End If

        ' The marking follows the material code with no separator, e.g. code M1 and marking * give
        ' "M1*".
        ventilBez = ventilBez & _
                    Trim(Me.LabelMatcodeMark.Text) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_Seat) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_Cap) & _
                    " "
        ' The inlet flange closes the head without a trailing space.
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_FlangeE)
        ' Called on the head alone, before the accessories are added; an empty part such as a
        ' blank DS leaves a double space there, e.g. "X H  S - ", which is the pattern passed as
        ' first argument.
        UTILITYStringReplace("  ", " ", ventilBez)
        ' Two spaces separate the head from the accessory list; they are appended after the
        ' replace call, so they stay double.
        ventilBez = ventilBez & "  "


        ' Accessory numbers 1 to 8 are joined by single spaces with none after the last; empty
        ' numbers are not skipped, so eight blank entries still add seven spaces.
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer1) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer2) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer3) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer4) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer5) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer6) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer7) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer8)
        ' The field was cleared at the start of this section, so it never keeps an earlier call's
        ' designation.
        GlobalBufferV4.bau.form1_VentilBezEndauslegung = ventilBez

        ' auf SP-Daten

        GlobalBufferV4.bau.SP_VentilBezEndauslegung = ""
        ' Same layout as the form designation, but the head comes from the SP_ fields in bau
        ' instead of the labels.
        ventilBez = Trim(GlobalBufferV4.bau.SP_VentilSerie) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.SP_VentilHaube) & _
                    " "

        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.SP_VentilDS) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.SP_VentilSKB) & _
                    " - "

        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.SP_VentilDNE) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.SP_VentilDNA) & _
                    " - "

        ' Tests the flag copied from Check2 earlier, so it picks the same material-code label as
        ' the form designation.
        If GlobalBufferV4.bau.EndAus_MatcodeEingabe = TRUE Then
            matcodetext = Trim(Me.LabelMatCodeM.Text)
            If matcodetext = "" Then
                matcodetext = "??"
            End If

            ventilBez = ventilBez & _
                        matcodetext
        Else
            matcodetext = Trim(Me.LabelMatCode.Text)
            If matcodetext = "" Then
                matcodetext = "??"
            End If
            ventilBez = ventilBez & _
                        matcodetext

        End If

        ' Marking, material code and accessory numbers are shared with the form designation; only
        ' SP_VentilSerie to SP_VentilDNA, SP_Seat, SP_Cap and SP_FlangeE differ.
        ventilBez = ventilBez & _
                    Trim(Me.LabelMatcodeMark.Text) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.SP_Seat) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.SP_Cap) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.SP_FlangeE)
        ' Again called on the head only, before the two-space gap and the accessories.
        UTILITYStringReplace("  ", " ", ventilBez)
        ventilBez = ventilBez & "  "


        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer1) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer2) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer3) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer4) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer5) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer6) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer7) & _
                    " "
        ventilBez = ventilBez & _
                    Trim(GlobalBufferV4.bau.EndAus_ZubehoerNummer8)
        GlobalBufferV4.bau.SP_VentilBezEndauslegung = ventilBez



        ' UNICODE-Version für die Langtextkopie ohne Umlaute

        Dim utenc As System.Text.UnicodeEncoding = New System.Text.UnicodeEncoding()

        ' The 301-element array is replaced by the next line's result, so the final length comes
        ' from GetBytes: two bytes per UTF-16 code unit, little-endian with no byte order mark; a
        ' 40-character designation gives 80 bytes.
        ReDim GlobalBufferV4.bau.SP_VentilBezEndauslegung_Unicode(300)
        GlobalBufferV4.bau.SP_VentilBezEndauslegung_Unicode = utenc.GetBytes(GlobalBufferV4.bau.SP_VentilBezEndauslegung)

    End Sub


End Class
