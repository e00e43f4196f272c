' Converts text fields held in GlobalBufferV4.bau into UTF-16 little-endian byte arrays, stored in
' matching fields whose names end in _Unicode, with one Sub per group of fields named by prefix
' (sep, vse, sm, s, sdin) and kind (Sonderheit1 to 8, mat, SP_). Eight Subs do their own
' conversion: they ReDim each target array and then replace it with the result of
' UnicodeEncoding.GetBytes, so the final length is two bytes per UTF-16 code unit of the source
' rather than the ReDim bound. SpezialVentilStringsAufbereiten instead hands each field pair to
' UTILITYUnicode_AufString. The byte arrays are snapshots, so each Sub must run after its source
' strings are filled, and again whenever they change, before anything reads the _Unicode fields.
' Those eight Subs also write Utility_ErrPos, a shared marker naming the step in progress.
Partial Public Module Module1

    ''' <summary>
    ''' Converts the eight sep Sonderheit strings. It is the only Sub here that writes a closing
    ''' "99:" marker, so after a normal return Utility_ErrPos reads 99, and a value still at 01
    ''' means one of the conversions in between threw.
    ''' </summary>
    Public Sub SEP_ZUBE_StringsAufbereiten()

        ' Set before any conversion so that, if GetBytes throws (for example ArgumentNullException
        ' when a source field is Nothing), Utility_ErrPos still names this Sub as the one that was
        ' running.
        Utility_ErrPos = "01:SEP_ZUBE_StringsAufbereiten"

        ' One encoder instance serves every conversion in this Sub. The parameterless
        ' UnicodeEncoding constructor gives little-endian UTF-16, and GetBytes(String) writes no
        ' byte-order mark, so each UTF-16 code unit becomes exactly two bytes, low byte first.
        Dim unicode As New System.Text.UnicodeEncoding

        ' ReDim without Preserve creates a zero-filled array with indices 0 to 160 (161 bytes),
        ' and the next line assigns a new array in its place. The length later code sees therefore
        ' comes from GetBytes: a 10-character remark yields 20 bytes, indices 0 to 19. If GetBytes
        ' throws, the field is left holding these 161 zero bytes instead of its earlier contents.
        ReDim GlobalBufferV4.bau.EndAus_sep_Sonderheit1_Unicode(160)
        ' Encodes the string as it stands at this moment. A later change to EndAus_sep_Sonderheit1
        ' does not reach the byte array until this Sub runs again.
        GlobalBufferV4.bau.EndAus_sep_Sonderheit1_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit1)
        ' Sonderheit2 to 8 repeat the same ReDim-then-assign pattern, and each pair is independent
        ' of the others. If field N throws, field N holds the zeroed 161-byte array, and fields
        ' N+1 to 8 keep whatever bytes they held before.
        ReDim GlobalBufferV4.bau.EndAus_sep_Sonderheit2_Unicode(160)
        GlobalBufferV4.bau.EndAus_sep_Sonderheit2_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit2)
        ReDim GlobalBufferV4.bau.EndAus_sep_Sonderheit3_Unicode(160)
        GlobalBufferV4.bau.EndAus_sep_Sonderheit3_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit3)
        ReDim GlobalBufferV4.bau.EndAus_sep_Sonderheit4_Unicode(160)
        GlobalBufferV4.bau.EndAus_sep_Sonderheit4_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit4)
        ReDim GlobalBufferV4.bau.EndAus_sep_Sonderheit5_Unicode(160)
        GlobalBufferV4.bau.EndAus_sep_Sonderheit5_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit5)
        ReDim GlobalBufferV4.bau.EndAus_sep_Sonderheit6_Unicode(160)
        GlobalBufferV4.bau.EndAus_sep_Sonderheit6_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit6)
        ReDim GlobalBufferV4.bau.EndAus_sep_Sonderheit7_Unicode(160)
        GlobalBufferV4.bau.EndAus_sep_Sonderheit7_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit7)
        ReDim GlobalBufferV4.bau.EndAus_sep_Sonderheit8_Unicode(160)
        GlobalBufferV4.bau.EndAus_sep_Sonderheit8_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit8)

        ' Reached only when all eight conversions have succeeded. It overwrites the 01 marker, so
        ' the shared variable no longer points into this Sub.
        Utility_ErrPos = "99:SEP_ZUBE_StringsAufbereiten"

    End Sub

    ''' <summary>
    ''' Converts the vse material strings: a code, its text, and ten part fields. Unlike SEP_ZUBE it
    ''' writes no closing marker, so after a normal return Utility_ErrPos still reads
    ''' "01:VSE_MAT_StringsAufbereiten" until other code overwrites it.
    ''' </summary>
    Public Sub VSE_MAT_StringsAufbereiten()

        Utility_ErrPos = "01:VSE_MAT_StringsAufbereiten"

        ' A fresh encoder per Sub; no encoder state is shared between these procedures.
        Dim unicode As New System.Text.UnicodeEncoding

        ' The bound 4 allocates five bytes, which the assignment then replaces. A four-character
        ' code such as "AB12" comes back as 8 bytes (41 00 42 00 31 00 32 00 in hex), so the
        ' array's Length, not the ReDim bound, gives the byte count.
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_code_Unicode(4)
        GlobalBufferV4.bau.EndAus_vse_mat_code_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_code)
        ' The text uses bound 160 and the part fields below use 80, but in every case the GetBytes
        ' result replaces the array, so these bounds do not cap the output. A 100-character text
        ' still yields 200 bytes.
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_code_text_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_mat_code_text_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_code_text)
        ' Each part field is converted separately. A throw here leaves body zeroed to 81 bytes and
        ' every field after it unchanged.
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_body_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_body_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_body)
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_bonnet_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_bonnet_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_bonnet)
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_nozzle_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_nozzle_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_nozzle)
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_disc_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_disc_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_disc)
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_bellows_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_bellows_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_bellows)
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_spring_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_spring_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_spring)
        ' The flange and gew fields (eflange, egew, aflange, agew) appear only in the vse and sm
        ' material Subs. The s, sdin and sep material Subs stop at spring.
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_eflange_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_eflange_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_eflange)
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_egew_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_egew_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_egew)
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_aflange_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_aflange_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_aflange)
        ReDim GlobalBufferV4.bau.EndAus_vse_mat_agew_Unicode(80)
        GlobalBufferV4.bau.EndAus_vse_mat_agew_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_agew)

    End Sub

    ''' <summary>
    ''' Does the same work as SEP_ZUBE for the eight vse Sonderheit fields, without the closing 99
    ''' marker.
    ''' </summary>
    Public Sub VSE_ZUBE_StringsAufbereiten()

        Utility_ErrPos = "01:VSE_ZUBE_StringsAufbereiten"

        Dim unicode As New System.Text.UnicodeEncoding

        ' As in SEP_ZUBE, a throw on this line's GetBytes leaves this field as 161 zero bytes and
        ' Sonderheit2 to 8 untouched.
        ReDim GlobalBufferV4.bau.EndAus_vse_Sonderheit1_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_Sonderheit1_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit1)
        ReDim GlobalBufferV4.bau.EndAus_vse_Sonderheit2_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_Sonderheit2_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit2)
        ReDim GlobalBufferV4.bau.EndAus_vse_Sonderheit3_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_Sonderheit3_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit3)
        ReDim GlobalBufferV4.bau.EndAus_vse_Sonderheit4_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_Sonderheit4_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit4)
        ReDim GlobalBufferV4.bau.EndAus_vse_Sonderheit5_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_Sonderheit5_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit5)
        ReDim GlobalBufferV4.bau.EndAus_vse_Sonderheit6_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_Sonderheit6_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit6)
        ReDim GlobalBufferV4.bau.EndAus_vse_Sonderheit7_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_Sonderheit7_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit7)
        ReDim GlobalBufferV4.bau.EndAus_vse_Sonderheit8_Unicode(160)
        GlobalBufferV4.bau.EndAus_vse_Sonderheit8_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit8)

    End Sub

    ''' <summary>
    ''' Does the same for the eight sm Sonderheit fields. The source and target names differ only by
    ''' the sm prefix, so a copied line with the wrong prefix would still compile and silently
    ''' convert another group's string.
    ''' </summary>
    Public Sub SM_ZUBE_StringsAufbereiten()

        Utility_ErrPos = "01:SM_ZUBE_StringsAufbereiten"

        Dim unicode As New System.Text.UnicodeEncoding

        ReDim GlobalBufferV4.bau.EndAus_sm_Sonderheit1_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit1_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit1)
        ReDim GlobalBufferV4.bau.EndAus_sm_Sonderheit2_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit2_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit2)
        ReDim GlobalBufferV4.bau.EndAus_sm_Sonderheit3_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit3_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit3)
        ReDim GlobalBufferV4.bau.EndAus_sm_Sonderheit4_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit4_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit4)
        ReDim GlobalBufferV4.bau.EndAus_sm_Sonderheit5_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit5_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit5)
        ReDim GlobalBufferV4.bau.EndAus_sm_Sonderheit6_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit6_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit6)
        ReDim GlobalBufferV4.bau.EndAus_sm_Sonderheit7_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit7_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit7)
        ReDim GlobalBufferV4.bau.EndAus_sm_Sonderheit8_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_Sonderheit8_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit8)

    End Sub

    ''' <summary>
    ''' Converts the s material strings: code, code text, and six part fields from body to spring.
    ''' It has no flange or thread fields.
    ''' </summary>
    Public Sub S_MAT_StringsAufbereiten()

        Utility_ErrPos = "01:S_MAT_StringsAufbereiten"

        Dim unicode As New System.Text.UnicodeEncoding

        ' Same five-element ReDim as the other code fields, replaced by the encoded bytes, which
        ' take two bytes per character.
        ReDim GlobalBufferV4.bau.EndAus_s_mat_code_Unicode(4)
        GlobalBufferV4.bau.EndAus_s_mat_code_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_code)
        ReDim GlobalBufferV4.bau.EndAus_s_mat_code_text_Unicode(160)
        GlobalBufferV4.bau.EndAus_s_mat_code_text_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_code_text)
        ReDim GlobalBufferV4.bau.EndAus_s_mat_body_Unicode(80)
        GlobalBufferV4.bau.EndAus_s_mat_body_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_body)
        ReDim GlobalBufferV4.bau.EndAus_s_mat_bonnet_Unicode(80)
        GlobalBufferV4.bau.EndAus_s_mat_bonnet_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_bonnet)
        ReDim GlobalBufferV4.bau.EndAus_s_mat_nozzle_Unicode(80)
        GlobalBufferV4.bau.EndAus_s_mat_nozzle_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_nozzle)
        ReDim GlobalBufferV4.bau.EndAus_s_mat_disc_Unicode(80)
        GlobalBufferV4.bau.EndAus_s_mat_disc_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_disc)
        ReDim GlobalBufferV4.bau.EndAus_s_mat_bellows_Unicode(80)
        GlobalBufferV4.bau.EndAus_s_mat_bellows_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_bellows)
        ReDim GlobalBufferV4.bau.EndAus_s_mat_spring_Unicode(80)
        GlobalBufferV4.bau.EndAus_s_mat_spring_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_spring)

    End Sub

    ''' <summary>
    ''' Converts the sdin material group with the same fields and the same order as
    ''' S_MAT_StringsAufbereiten.
    ''' </summary>
    Public Sub SDIN_MAT_StringsAufbereiten()

        Utility_ErrPos = "01:SDIN_MAT_StringsAufbereiten"

        Dim unicode As New System.Text.UnicodeEncoding

        ' If EndAus_sdin_mat_code is Nothing, the exception is raised here, before any other sdin
        ' field has been touched except this zeroed array.
        ReDim GlobalBufferV4.bau.EndAus_sdin_mat_code_Unicode(4)
        GlobalBufferV4.bau.EndAus_sdin_mat_code_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_code)
        ReDim GlobalBufferV4.bau.EndAus_sdin_mat_code_text_Unicode(160)
        GlobalBufferV4.bau.EndAus_sdin_mat_code_text_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_code_text)
        ReDim GlobalBufferV4.bau.EndAus_sdin_mat_body_Unicode(80)
        GlobalBufferV4.bau.EndAus_sdin_mat_body_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_body)
        ReDim GlobalBufferV4.bau.EndAus_sdin_mat_bonnet_Unicode(80)
        GlobalBufferV4.bau.EndAus_sdin_mat_bonnet_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_bonnet)
        ReDim GlobalBufferV4.bau.EndAus_sdin_mat_nozzle_Unicode(80)
        GlobalBufferV4.bau.EndAus_sdin_mat_nozzle_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_nozzle)
        ReDim GlobalBufferV4.bau.EndAus_sdin_mat_disc_Unicode(80)
        GlobalBufferV4.bau.EndAus_sdin_mat_disc_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_disc)
        ReDim GlobalBufferV4.bau.EndAus_sdin_mat_bellows_Unicode(80)
        GlobalBufferV4.bau.EndAus_sdin_mat_bellows_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_bellows)
        ReDim GlobalBufferV4.bau.EndAus_sdin_mat_spring_Unicode(80)
        GlobalBufferV4.bau.EndAus_sdin_mat_spring_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_spring)

    End Sub

    ''' <summary>
    ''' Converts the sep material group with the same six part fields as S_MAT_StringsAufbereiten.
    ''' </summary>
    Public Sub SEP_MAT_StringsAufbereiten()

        Utility_ErrPos = "01:SEP_MAT_StringsAufbereiten"

        Dim unicode As New System.Text.UnicodeEncoding

        ReDim GlobalBufferV4.bau.EndAus_sep_mat_code_Unicode(4)
        GlobalBufferV4.bau.EndAus_sep_mat_code_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_code)
        ReDim GlobalBufferV4.bau.EndAus_sep_mat_code_text_Unicode(160)
        GlobalBufferV4.bau.EndAus_sep_mat_code_text_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_code_text)
        ReDim GlobalBufferV4.bau.EndAus_sep_mat_body_Unicode(80)
        GlobalBufferV4.bau.EndAus_sep_mat_body_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_body)
        ReDim GlobalBufferV4.bau.EndAus_sep_mat_bonnet_Unicode(80)
        GlobalBufferV4.bau.EndAus_sep_mat_bonnet_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_bonnet)
        ReDim GlobalBufferV4.bau.EndAus_sep_mat_nozzle_Unicode(80)
        GlobalBufferV4.bau.EndAus_sep_mat_nozzle_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_nozzle)
        ReDim GlobalBufferV4.bau.EndAus_sep_mat_disc_Unicode(80)
        GlobalBufferV4.bau.EndAus_sep_mat_disc_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_disc)
        ReDim GlobalBufferV4.bau.EndAus_sep_mat_bellows_Unicode(80)
        GlobalBufferV4.bau.EndAus_sep_mat_bellows_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_bellows)
        ReDim GlobalBufferV4.bau.EndAus_sep_mat_spring_Unicode(80)
        GlobalBufferV4.bau.EndAus_sep_mat_spring_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_spring)

    End Sub

    ''' <summary>
    ''' Converts the sm material group: the ten part fields of the vse group plus hubhilfe, which
    ''' makes it the longest material list here.
    ''' </summary>
    Public Sub SM_MAT_StringsAufbereiten()

        Utility_ErrPos = "01:SM_MAT_StringsAufbereiten"

        Dim unicode As New System.Text.UnicodeEncoding

        ReDim GlobalBufferV4.bau.EndAus_sm_mat_code_Unicode(4)
        GlobalBufferV4.bau.EndAus_sm_mat_code_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_code)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_code_text_Unicode(160)
        GlobalBufferV4.bau.EndAus_sm_mat_code_text_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_code_text)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_body_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_body_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_body)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_bonnet_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_bonnet_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_bonnet)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_nozzle_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_nozzle_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_nozzle)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_disc_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_disc_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_disc)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_bellows_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_bellows_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_bellows)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_spring_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_spring_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_spring)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_eflange_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_eflange_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_eflange)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_egew_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_egew_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_egew)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_aflange_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_aflange_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_aflange)
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_agew_Unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_agew_Unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_agew)
        ' The target is written with a lowercase _unicode suffix. VB identifiers are
        ' case-insensitive, so this names the same field however its declaration capitalises it.
        ReDim GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe_unicode(80)
        GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe_unicode = unicode.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe)
    End Sub

    ''' <summary>
    ''' Delegates all 38 conversions to UTILITYUnicode_AufString, passing each _Unicode field first
    ''' and its source string second. It creates no encoder and does not write Utility_ErrPos, so an
    ''' exception here leaves the marker naming whichever Sub last set it.
    ''' </summary>
    Public Sub SpezialVentilStringsAufbereiten()

        ' The calls are independent, and a throw in one stops the rest. Fields after it keep their
        ' previous byte contents.
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilMenge_Unicode, GlobalBufferV4.bau.SP_VentilMenge)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilSerie_Unicode, GlobalBufferV4.bau.SP_VentilSerie)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilHaube_Unicode, GlobalBufferV4.bau.SP_VentilHaube)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilAusfuehrung_Unicode, GlobalBufferV4.bau.SP_VentilAusfuehrung)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_StellringGewaehlt_Unicode, GlobalBufferV4.bau.SP_StellringGewaehlt)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilDS_Unicode, GlobalBufferV4.bau.SP_VentilDS)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilPN_Unicode, GlobalBufferV4.bau.SP_VentilPN)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilSKB_Unicode, GlobalBufferV4.bau.SP_VentilSKB)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilDNE_Unicode, GlobalBufferV4.bau.SP_VentilDNE)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilDNA_Unicode, GlobalBufferV4.bau.SP_VentilDNA)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_GewindeTextEintritt_Unicode, GlobalBufferV4.bau.SP_GewindeTextEintritt)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_GewindeTextAustritt_Unicode, GlobalBufferV4.bau.SP_GewindeTextAustritt)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Seat_Unicode, GlobalBufferV4.bau.SP_Seat)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Cap_Unicode, GlobalBufferV4.bau.SP_Cap)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_FlangeE_Unicode, GlobalBufferV4.bau.SP_FlangeE)
        ' Description and construction fields are converted in the same pass as the quantity,
        ' series and connection fields. Nothing here skips a field because it is empty.
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilBezEndauslegung_Unicode, GlobalBufferV4.bau.SP_VentilBezEndauslegung)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_SKB_Unicode, GlobalBufferV4.bau.SP_Konstruktion_SKB)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg_Unicode, GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Kappe_Unicode, GlobalBufferV4.bau.SP_Konstruktion_Kappe)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Sitz_Unicode, GlobalBufferV4.bau.SP_Konstruktion_Sitz)
        ' Inlet (E) and outlet (A) connection data are separate fields, and each is converted on
        ' its own.
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart_Unicode, GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Nennweite_Unicode, GlobalBufferV4.bau.SP_Anschluss_E_Nennweite)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Class_Unicode, GlobalBufferV4.bau.SP_Anschluss_E_Class)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung_Unicode, GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart_Unicode, GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Nennweite_Unicode, GlobalBufferV4.bau.SP_Anschluss_A_Nennweite)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Class_Unicode, GlobalBufferV4.bau.SP_Anschluss_A_Class)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung_Unicode, GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung)
        ' Imperial dimensions (inch, lbs) and metric dimensions (mm, kg) are held in separate
        ' strings. This Sub converts both sets and derives neither from the other, so both must be
        ' filled before it runs.
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_A_inch_Unicode, GlobalBufferV4.bau.SP_Abmasse_A_inch)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_B_inch_Unicode, GlobalBufferV4.bau.SP_Abmasse_B_inch)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_C_inch_Unicode, GlobalBufferV4.bau.SP_Abmasse_C_inch)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_S_inch_Unicode, GlobalBufferV4.bau.SP_Abmasse_S_inch)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs_Unicode, GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_A_mm_Unicode, GlobalBufferV4.bau.SP_Abmasse_A_mm)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_B_mm_Unicode, GlobalBufferV4.bau.SP_Abmasse_B_mm)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_C_mm_Unicode, GlobalBufferV4.bau.SP_Abmasse_C_mm)
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_S_mm_Unicode, GlobalBufferV4.bau.SP_Abmasse_S_mm)
        ' Last pair; once this call returns, every SP_ _Unicode field reflects the strings as they
        ' stood when the Sub began.
        UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg_Unicode, GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg)

    End Sub

End Module
