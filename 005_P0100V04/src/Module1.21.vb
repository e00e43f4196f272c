' Builds material text lines for the parts named in the buffer fields (body, bonnet, nozzle, disc,
' bellows, spring and more): the first routine fills twelve ByRef strings and the second fills
' seven, reading the shared GlobalBufferV4.bau record and the [Global] material tables. Both
' routines check in the same order. When druopt_sonderdruck1 is -1, every output becomes the
' placeholder "~". Otherwise EndAus_MatcodeEingabe = -1 takes hand-entered texts from the buffer,
' and EndAus_MatcodeEingabe = 0 looks up EndAus_MatCode in a code table and fills the part lines
' from further lookups. A blank result becomes "~", and a code row that is not found gives "~~" as
' the code. If EndAus_MatcodeEingabe is neither -1 nor 0, the outputs keep the values the caller
' passed in.
Partial Public Module Module1
    '===============================================================================
    '= Routine   : Aufbereiten_SM_Werkstoff
    '=
    '= Datum     : Januar 2005
    '===============================================================================
    Public Sub Aufbereiten_SM_Werkstoff(ByRef m1 As String, ByRef m2 As String, ByRef m3 As String, ByRef m4 As String, ByRef m5 As String, ByRef m6 As String, ByRef m7 As String, ByRef m8 As String, ByRef m9 As String, ByRef m10 As String, ByRef m11 As String, ByRef m12 As String)
        Dim i, k, ii, s As Integer
        Dim zeile = ""
        Dim zeile2 = ""
        'Werkstoffcodes
        Dim mm1 = ""
        Dim mm2 = ""
        Dim mm3 = ""
        Dim mm4 = ""
        Dim mm5 = ""
        Dim mm6 = ""
        Dim mm7 = ""
        Dim mm8 = ""
        Dim mm9 = ""
        Dim mm10 = ""
        Dim mm11 = ""
        Dim mm12 = ""
        Dim EndAus_SpezialVentilAktiviert As Integer

        ' The error-position marker is set before any buffer or table access.
        Utility.Utility_ErrPos = "01:Ausgabe_SM_Werkstoff"
        EndAus_SpezialVentilAktiviert = GlobalBufferV4.bau.EndAus_SpezialVentilAktiviert
        '   ARMATUR
        If GlobalBufferV4.bau.druopt_sonderdruck1 = -1 Then
            ' With the special-print option at -1, all twelve outputs are the placeholder and
            ' neither the buffer texts nor any table is read.
            m1 = "~"
            m2 = "~"
            m3 = "~"
            m4 = "~"
            m5 = "~"
            m6 = "~"
            m7 = "~"
            m8 = "~"
            m9 = "~"
            m10 = "~"
            m11 = "~"
            m12 = "~"
        Else
            ' Hand-entry mode. Each call is given a _Unicode field and its plain counterpart. All
            ' thirteen calls run before any plain field is read below, so the outputs see the
            ' plain fields as they stand after these calls.
            If GlobalBufferV4.bau.EndAus_MatcodeEingabe = -1 Then
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_code_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_code)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_code_text_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_code_text)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_body_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_body)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_bonnet_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_bonnet)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_nozzle_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_nozzle)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_disc_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_disc)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_bellows_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_bellows)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_spring_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_spring)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_eflange_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_eflange)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_egew_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_egew)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_aflange_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_aflange)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_agew_Unicode, GlobalBufferV4.bau.EndAus_sm_mat_agew)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe_unicode, GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe)

                ' m1 joins the code and its text with one space. The Trim test catches the case
                ' where both are empty, because " " trims to "" and becomes "~". Code "12" with an
                ' empty text stays "12 ", trailing space included, because only the test trims and
                ' the value itself is kept untrimmed.
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_code & " " & GlobalBufferV4.bau.EndAus_sm_mat_code_text
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m1 = zeile
                ' The remaining fields map one to one in a fixed order: body to m2, bonnet m3,
                ' nozzle m4, disc m5, bellows m6, spring m7, eflange m8, egew m9, aflange m10,
                ' agew m11, hubhilfe m12. Each is replaced by "~" only when it is blank after
                ' trimming.
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_body
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m2 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_bonnet
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m3 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_nozzle
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m4 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_disc
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m5 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_bellows
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m6 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_spring
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m7 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_eflange
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m8 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_egew
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m9 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_aflange
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m10 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_agew
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m11 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m12 = zeile
            End If
            ' This is a separate If, not ElseIf, so the lookup runs only for 0. A value other than
            ' -1 or 0 falls through both blocks and leaves m1..m12 unchanged.
            If GlobalBufferV4.bau.EndAus_MatcodeEingabe = 0 Then
                ' A blank code sets every output to "~" and leaves the routine at once, so neither
                ' the table search nor Aufbereiten_SM_Materialcode runs.
                If Trim(GlobalBufferV4.bau.EndAus_MatCode) = "" Then
                    m1 = "~"
                    m2 = "~"
                    m3 = "~"
                    m4 = "~"
                    m5 = "~"
                    m6 = "~"
                    m7 = "~"
                    m8 = "~"
                    m9 = "~"
                    m10 = "~"
                    m11 = "~"
                    m12 = "~"
                    Exit Sub
                End If        'matcode
                '.. Alle stahl-Datensaetze durchsuchen und den ersten erkannten Binary-Index greifen, alle anderen Anzeigen nicht mehr untersuchen
                zeile = ""
                zeile2 = ""
                ii = Val(GlobalBufferV4.bau.EndAus_MatCode)
                ' Linear search that stops at the first row whose first two characters equal
                ' EndAus_MatCode exactly, so later rows with the same code are ignored. Because
                ' the comparison is untrimmed, the code must match those two characters exactly:
                ' for example "7" does not match a row starting "07".
                For i = 0 To UBound([Global].sm_material)
                    zeile = [Global].sm_material(i)
                    ' A non-matching row is cleared so that, if no row matches, zeile ends as ""
                    ' and the brace step below finds nothing to append.
                    If Mid(zeile, 1, 2) <> GlobalBufferV4.bau.EndAus_MatCode Then zeile = "" : Continue For
                    ' On a match, the code part is the trimmed text before the first "|". A
                    ' matching row without "|" leaves zeile2 empty, which is handled below like no
                    ' match.
                    k = InStr(zeile, "|")
                    If 0 < k Then
                        zeile2 = Trim(Mid(zeile, 1, k - 1))
                    End If
                    Exit For
                Next i
                ' "~~" marks a code that was not found or a row without "|". m1 keeps only the
                ' first two characters: row "07 A|x" gives zeile2 "07 A" and m1 "07".
                If Trim(zeile2) = "" Then zeile2 = "~~"
                m1 = Mid(zeile2, 1, 2)
                ' An optional description is taken from between braces in the matched row and
                ' appended after a space. For example, row "07|x{Stahl}" gives m1 "07 Stahl". Both
                ' braces must be present, otherwise m1 stays the bare code.
                k = InStr(zeile, "{")
                s = InStr(zeile, "}")
                If k > 0 And s > 0 Then
                    ' The text is first cut after the first "{" and then searched again for "}",
                    ' so the closing brace used is the first one after the opening brace.
                    zeile = Mid(zeile, k + 1)
                    s = InStr(zeile, "}")
                    zeile = Mid(zeile, 1, s - 1)
                    m1 = m1 & " " & zeile
                End If

                ' Passes the routine label and the raw code and receives eleven part texts in
                ' mm1..mm11. These fill m2..m12 in order, shifted by one because m1 already holds
                ' the code line.
                Aufbereiten_SM_Materialcode("Ausgabe_SM_KonstruktionFlanscheWerkstoff", GlobalBufferV4.bau.EndAus_MatCode, mm1, mm2, mm3, mm4, mm5, mm6, mm7, mm8, mm9, mm10, mm11)
                zeile = mm1
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                ' The same blank-to-"~" rule is applied to every mm value; non-blank values are
                ' passed on untrimmed.
                m2 = zeile
                zeile = mm2
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m3 = zeile
                zeile = mm3
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m4 = zeile
                zeile = mm4
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m5 = zeile
                zeile = mm5
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m6 = zeile
                zeile = mm6
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m7 = zeile
                zeile = mm7
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m8 = zeile
                zeile = mm8
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m9 = zeile
                zeile = mm9
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m10 = zeile
                zeile = mm10
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m11 = zeile
                zeile = mm11
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m12 = zeile
            End If
        End If
    End Sub

    '===============================================================================
    '= Routine   : Public Sub Aufbereiten_SDIN_Werkstoff ..
    '=
    '= Datum     :  04/2018
    '===============================================================================
    Public Sub Aufbereiten_SDIN_Werkstoff(ByRef m1 As String, ByRef m2 As String, ByRef m3 As String, ByRef m4 As String, ByRef m5 As String, ByRef m6 As String, ByRef m7 As String)
        ' Seven outputs: m1 is the code line, and m2..m7 are body, bonnet, nozzle, disc, bellows
        ' and spring. The three-way choice matches the SM routine, but code lookup reads the local
        ' sdin tables directly instead of calling a helper, and the table set depends on the
        ' assortment.
        Dim i, k, ii, s As Integer
        Dim zeile = ""
        Dim zeile2 = ""
        Dim EndAus_SpezialVentilAktiviert As Integer

        Utility.Utility_ErrPos = "01:Ausgabe_SDIN_Werkstoff"
        EndAus_SpezialVentilAktiviert = GlobalBufferV4.bau.EndAus_SpezialVentilAktiviert
        '   ARMATUR
        If GlobalBufferV4.bau.druopt_sonderdruck1 = -1 Then
            ' The special-print option overrides both input modes and sets all seven outputs to
            ' "~".
            m1 = "~"
            m2 = "~"
            m3 = "~"
            m4 = "~"
            m5 = "~"
            m6 = "~"
            m7 = "~"
        Else
            If GlobalBufferV4.bau.EndAus_MatcodeEingabe = -1 Then
                ' Hand-entry mode for the seven SDIN fields. All conversions run before any plain
                ' field is read, as in the SM routine.
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sdin_mat_code_Unicode, GlobalBufferV4.bau.EndAus_sdin_mat_code)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sdin_mat_code_text_Unicode, GlobalBufferV4.bau.EndAus_sdin_mat_code_text)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sdin_mat_body_Unicode, GlobalBufferV4.bau.EndAus_sdin_mat_body)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sdin_mat_bonnet_Unicode, GlobalBufferV4.bau.EndAus_sdin_mat_bonnet)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sdin_mat_nozzle_Unicode, GlobalBufferV4.bau.EndAus_sdin_mat_nozzle)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sdin_mat_disc_Unicode, GlobalBufferV4.bau.EndAus_sdin_mat_disc)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sdin_mat_bellows_Unicode, GlobalBufferV4.bau.EndAus_sdin_mat_bellows)
                Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sdin_mat_spring_Unicode, GlobalBufferV4.bau.EndAus_sdin_mat_spring)

                ' The code and its text are joined with a space. An all-blank result becomes "~",
                ' and a code without text keeps its trailing space.
                zeile = GlobalBufferV4.bau.EndAus_sdin_mat_code & " " & GlobalBufferV4.bau.EndAus_sdin_mat_code_text
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m1 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sdin_mat_body
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m2 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sdin_mat_bonnet
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m3 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sdin_mat_nozzle
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m4 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sdin_mat_disc
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m5 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sdin_mat_bellows
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m6 = zeile
                zeile = GlobalBufferV4.bau.EndAus_sdin_mat_spring
                If Trim(zeile) = "" Then
                    zeile = "~"
                End If
                m7 = zeile
            End If
            ' marker11 selects the ANSI tables for assortments 1, 2, 3, 4, 7, 8, 13 and 14. Any
            ' other value, including 0, 5, 6, 9 to 12 or above 14, uses the plain tables. For
            ' example, assortment 7 reads sdin_material_ANSI and assortment 5 reads sdin_material.
            Dim marker11 = 0
            If GlobalBufferV4.bau.form1_iSortiment = 1 Then marker11 = -1 'H=R gg16  gg6
            If GlobalBufferV4.bau.form1_iSortiment = 2 Then marker11 = -1 'H=R gs230
            If GlobalBufferV4.bau.form1_iSortiment = 3 Then marker11 = -1 'H=R RST35.8
            If GlobalBufferV4.bau.form1_iSortiment = 4 Then marker11 = -1 'H=R RST37.8
            If GlobalBufferV4.bau.form1_iSortiment = 7 Then marker11 = -1 'H=R 1.8945 + 1.4982
            If GlobalBufferV4.bau.form1_iSortiment = 8 Then marker11 = -1 'H=R
            If GlobalBufferV4.bau.form1_iSortiment = 13 Then marker11 = -1 'H=R
            If GlobalBufferV4.bau.form1_iSortiment = 14 Then marker11 = -1 'H=R

            ' Both assortment branches act only when EndAus_MatcodeEingabe is 0, so in hand-entry
            ' mode the values set above are not overwritten, whatever the assortment.
            If marker11 = -1 Then
                If GlobalBufferV4.bau.EndAus_MatcodeEingabe = 0 Then
                    ' A blank code makes all seven outputs "~" and leaves the routine before any
                    ' table index is computed.
                    If Trim(GlobalBufferV4.bau.EndAus_MatCode) = "" Then
                        m1 = "~"
                        m2 = "~"
                        m3 = "~"
                        m4 = "~"
                        m5 = "~"
                        m6 = "~"
                        m7 = "~"

                        Exit Sub
                    End If        'matcode
                    '.. Alle stahl-Datensaetze durchsuchen und den ersten erkannten Binary-Index greifen, alle anderen Anzeigen nicht mehr untersuchen
                    zeile = ""
                    zeile2 = ""
                    ii = Val(GlobalBufferV4.bau.EndAus_MatCode)
                    ' First-match search over the ANSI code table, using the same exact
                    ' two-character prefix rule, "|" split and "~~" fallback as the SM routine.
                    For i = 0 To UBound([Global].sdin_material_ANSI)
                        zeile = [Global].sdin_material_ANSI(i)
                        If Mid(zeile, 1, 2) <> GlobalBufferV4.bau.EndAus_MatCode Then zeile = "" : Continue For
                        k = InStr(zeile, "|")
                        If 0 < k Then
                            zeile2 = Trim(Mid(zeile, 1, k - 1))
                        End If
                        Exit For
                    Next i
                    If Trim(zeile2) = "" Then zeile2 = "~~"
                    m1 = Mid(zeile2, 1, 2)
                    k = InStr(zeile, "{")
                    s = InStr(zeile, "}")
                    ' Appends the first brace-delimited text of the matched row to m1, as in the
                    ' SM routine.
                    If k > 0 And s > 0 Then
                        zeile = Mid(zeile, k + 1)
                        s = InStr(zeile, "}")
                        zeile = Mid(zeile, 1, s - 1)
                        m1 = m1 & " " & zeile
                    End If

                    ' ii comes from Val of the code and serves as the row index into
                    ' sdin_wcode_ANSI, whose columns 0 to 5 feed m2 to m7. For example, code "07"
                    ' gives row 7, and "1x" gives row 1 because Val stops at the first non-digit.
                    ' ii must lie within the table's first dimension, or the index raises
                    ' IndexOutOfRangeException.
                    zeile = [Global].sdin_wcode_ANSI(ii, 0)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m2 = zeile
                    zeile = [Global].sdin_wcode_ANSI(ii, 1)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m3 = zeile
                    zeile = [Global].sdin_wcode_ANSI(ii, 2)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m4 = zeile
                    zeile = [Global].sdin_wcode_ANSI(ii, 3)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m5 = zeile
                    ' The bellows line depends on the bonnet. For "O" or "C", m6 is "~" whatever
                    ' the tables hold. Otherwise the special-bellows flag at -1 takes the single
                    ' sdin_wcode_special text, and any other flag value takes column 4 of the row.
                    If GlobalBufferV4.bau.form1_VentilHaube = "O" Or GlobalBufferV4.bau.form1_VentilHaube = "C" Then
                        zeile = "~"
                        m6 = zeile
                    Else
                        If GlobalBufferV4.bau.EndAus_sdin_special_faltenbalg = -1 Then
                            zeile = [Global].sdin_wcode_special
                            If Trim(zeile) = "" Then
                                zeile = "~"
                            End If
                            m6 = zeile
                        Else
                            zeile = [Global].sdin_wcode_ANSI(ii, 4)
                            If Trim(zeile) = "" Then
                                zeile = "~"
                            End If
                            m6 = zeile
                        End If
                    End If

                    ' Column 5 fills m7 regardless of the bonnet check above.
                    zeile = [Global].sdin_wcode_ANSI(ii, 5)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m7 = zeile
                End If
            Else
                If GlobalBufferV4.bau.EndAus_MatcodeEingabe = 0 Then
                    If Trim(GlobalBufferV4.bau.EndAus_MatCode) = "" Then
                        m1 = "~"
                        m2 = "~"
                        m3 = "~"
                        m4 = "~"
                        m5 = "~"
                        m6 = "~"
                        m7 = "~"

                        Exit Sub
                    End If        'matcode
                    '.. Alle stahl-Datensaetze durchsuchen und den ersten erkannten Binary-Index greifen, alle anderen Anzeigen nicht mehr untersuchen
                    zeile = ""
                    zeile2 = ""
                    ii = Val(GlobalBufferV4.bau.EndAus_MatCode)
                    ' Plain-table variant of the search, with identical matching and fallback
                    ' rules, over sdin_material.
                    For i = 0 To UBound([Global].sdin_material)
                        zeile = [Global].sdin_material(i)
                        If Mid(zeile, 1, 2) <> GlobalBufferV4.bau.EndAus_MatCode Then zeile = "" : Continue For
                        k = InStr(zeile, "|")
                        If 0 < k Then
                            zeile2 = Trim(Mid(zeile, 1, k - 1))
                        End If
                        Exit For
                    Next i
                    If Trim(zeile2) = "" Then zeile2 = "~~"
                    m1 = Mid(zeile2, 1, 2)
                    k = InStr(zeile, "{")
                    s = InStr(zeile, "}")
                    If k > 0 And s > 0 Then
                        zeile = Mid(zeile, k + 1)
                        s = InStr(zeile, "}")
                        zeile = Mid(zeile, 1, s - 1)
                        m1 = m1 & " " & zeile
                    End If

                    ' Row ii of sdin_wcode supplies the part texts in the same column layout as
                    ' the ANSI table, so the same bounds precondition on ii applies.
                    zeile = [Global].sdin_wcode(ii, 0)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m2 = zeile
                    zeile = [Global].sdin_wcode(ii, 1)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m3 = zeile
                    zeile = [Global].sdin_wcode(ii, 2)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m4 = zeile
                    zeile = [Global].sdin_wcode(ii, 3)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m5 = zeile
                    ' The same bellows rule applies here as in the ANSI branch: bonnet "O" or "C"
                    ' blanks m6 before the special flag is consulted.
                    If GlobalBufferV4.bau.form1_VentilHaube = "O" Or GlobalBufferV4.bau.form1_VentilHaube = "C" Then
                        zeile = "~"
                        m6 = zeile
                    Else
                        If GlobalBufferV4.bau.EndAus_sdin_special_faltenbalg = -1 Then
                            zeile = [Global].sdin_wcode_special
                            If Trim(zeile) = "" Then
                                zeile = "~"
                            End If
                            m6 = zeile
                        Else
                            zeile = [Global].sdin_wcode(ii, 4)
                            If Trim(zeile) = "" Then
                                zeile = "~"
                            End If
                            m6 = zeile
                        End If
                    End If

                    ' The spring column is read unconditionally, like the ANSI branch, and only
                    ' blank values are replaced by "~".
                    zeile = [Global].sdin_wcode(ii, 5)
                    If Trim(zeile) = "" Then
                        zeile = "~"
                    End If
                    m7 = zeile

                End If
            End If
        End If
    End Sub
End Module
