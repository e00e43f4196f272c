' Three routines prepare the material lines of a printout, each for its own family of items, and
' hand them back through ByRef string parameters. In those parameters "~" marks an empty slot. All
' three read shared state from `bau`. A special-print flag blanks every slot.
' EndAus_MatcodeEingabe then chooses between texts typed in by hand (-1) and a lookup by material
' code (0). The lookup searches a one-dimensional material list for the code to build the first
' line, then reads the component texts from row Val(code) of a two-dimensional table.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Module Module1

    ''' <summary>
    ''' Fills m1 with the code line and m2 to m4 with body, bonnet and nozzle, reading columns 0, 1
    ''' and 2 of sep_wcode on the lookup path. Output is written only by the blanking exits and the
    ''' two EndAus_MatcodeEingabe branches, so any other flag value assigns nothing.
    ''' </summary>
    Sub Aufbereiten_SEP_Werkstoff(ByRef m1 As String, ByRef m2 As String, ByRef m3 As String, ByRef m4 As String, ByRef m5 As String, ByRef m6 As String, ByRef m7 As String)
        Dim ueberschrift As String = ""
        Dim text As String = ""
        Dim h As Integer
        Dim i As Integer
        Dim j As Integer
        Dim option22 As Integer

        Dim mat_temp As String = ""
        Dim matinhalt As String = ""
        Dim klammer_ag As Integer
        Dim klammer_ge As Integer

        ' Records this routine's position text in the shared Utility_ErrPos before any table
        ' access.
        Utility_ErrPos = "01:Ausgabe_SEP_Werkstoff"
        option22 = bau.EndAus_SpezialVentilAktiviert

        ' Flags here follow the VB convention that -1 means True. A special print blanks all seven
        ' slots and returns before either input branch runs.
        If (bau.druopt_sonderdruck1 = -1) Then
            m1 = "~" '      1 Matcode
            m2 = "~" '      2 Body
            m3 = "~" '      3 Bonnet
            m4 = "~" '      4 Nozzle
            m5 = "~" '      5
            m6 = "~" '      6
            m7 = "~" '      7
            Exit Sub
        End If

        ' Manual entry: the texts come from the EndAus_sep_mat_* fields instead of the tables.
        If (bau.EndAus_MatcodeEingabe = -1) Then
            ' Each call pairs a _Unicode field with the plain field of the same name that is read
            ' just below, so these calls must run before those reads.
            UTILITYUnicode_AufString(bau.EndAus_sep_mat_code_Unicode, bau.EndAus_sep_mat_code)
            UTILITYUnicode_AufString(bau.EndAus_sep_mat_code_text_Unicode, bau.EndAus_sep_mat_code_text)
            UTILITYUnicode_AufString(bau.EndAus_sep_mat_body_Unicode, bau.EndAus_sep_mat_body)
            UTILITYUnicode_AufString(bau.EndAus_sep_mat_bonnet_Unicode, bau.EndAus_sep_mat_bonnet)
            UTILITYUnicode_AufString(bau.EndAus_sep_mat_nozzle_Unicode, bau.EndAus_sep_mat_nozzle)

            ' Code and code text are joined by one space. If both are empty the result is " ",
            ' which trims to "" and becomes "~".
            ueberschrift = bau.EndAus_sep_mat_code & " " & bau.EndAus_sep_mat_code_text
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m1 = ueberschrift

            ueberschrift = bau.EndAus_sep_mat_body
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m2 = ueberschrift

            ueberschrift = bau.EndAus_sep_mat_bonnet
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m3 = ueberschrift

            ueberschrift = bau.EndAus_sep_mat_nozzle
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m4 = ueberschrift
        End If

        ' Lookup by material code. A blank code blanks every slot and returns before Val and the
        ' table reads run.
        If (bau.EndAus_MatcodeEingabe = 0) Then
            If (Trim(bau.EndAus_MatCode) = "") Then
                m1 = "~" '                      1 Matcode
                m2 = "~" '                      2 Body
                m3 = "~" '                      3 Bonnet
                m4 = "~" '                      4 Nozzle
                m5 = "~" '                      5
                m6 = "~" '                      6
                m7 = "~" '                      7
                Exit Sub
            End If

            ueberschrift = ""
            text = ""

            ' Val turns the code into the row index used for sep_wcode, e.g. "07" gives 7. A
            ' non-numeric code gives 0, and Option Strict Off lets the Double result go into the
            ' Integer.
            h = Val(bau.EndAus_MatCode)

            ' An entry matches when its first two characters equal the whole untrimmed code. A
            ' code longer than two characters therefore never matches. On a match, text becomes
            ' the trimmed part before the first "|".
            For i = 0 To UBound(sep_material)
                ueberschrift = sep_material(i)
                If (Mid(ueberschrift, 1, 2) = bau.EndAus_MatCode) Then
                    j = InStr(ueberschrift, "|")
                    If (j > 0) Then
                        text = Trim(Mid(ueberschrift, 1, j - 1))
                    End If
                    Exit For
                End If
            Next i
            ' After a full loop with no Exit For, i is UBound + 1 and ueberschrift still holds the
            ' last entry. Clearing it keeps that entry's braces out of m1.
            If (i > UBound(sep_material)) Then ueberschrift = ""

            ' 1. Zeile
            If (Trim(text) = "") Then text = "~~"
            ' A match without "|" or a missing entry leaves text empty, so the first line then
            ' starts with "~~".
            matinhalt = Mid(text, 1, 2)

            ' Both braces must be present somewhere in the entry before any text is appended to
            ' the first line.
            klammer_ag = InStr(ueberschrift, "{")
            klammer_ge = InStr(ueberschrift, "}")

            If (klammer_ag > 0 And klammer_ge > 0) Then
                ' The "}" position is searched again after cutting, because the cut shifts
                ' positions and the first "}" after "{" is wanted. Example: entry "07 X|y {Cr}"
                ' gives text "07 X", then "07", and m1 = "07 Cr".
                ueberschrift = Mid(ueberschrift, klammer_ag + 1)
                klammer_ge = InStr(ueberschrift, "}")
                ueberschrift = Mid(ueberschrift, 1, klammer_ge - 1)
                matinhalt = matinhalt & " " & ueberschrift
            End If

            m1 = matinhalt

            ' Component texts come from row h of sep_wcode. A blank or whitespace-only cell
            ' becomes "~".
            ueberschrift = sep_wcode(h, 0)                             ' body
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m2 = ueberschrift

            ueberschrift = sep_wcode(h, 1)                              ' bonnet
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m3 = ueberschrift

            ueberschrift = sep_wcode(h, 2)                              '  nozzle
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m4 = ueberschrift

        End If
    End Sub

    ''' <summary>
    ''' Fills m1 to m11 (code, body, bonnet, nozzle, disc, bellows, spring, inlet and outlet flange
    ''' and thread) and matmeld. m12 is only ever set to "~".
    ''' </summary>
    Sub Aufbereiten_VSE_Werkstoff(ByRef m1 As String, ByRef m2 As String, ByRef m3 As String, ByRef m4 As String, ByRef m5 As String, ByRef m6 As String, ByRef m7 As String, ByRef m8 As String, ByRef m9 As String, ByRef m10 As String, ByRef m11 As String, ByRef m12 As String, ByRef matmeld As String)
        '            m12 ausgrenzen
        Dim ueberschrift As String = ""
        Dim text As String = ""
        Dim h As Integer
        Dim i As Integer
        Dim j As Integer
        Dim option22 As Integer

        Dim mat_temp As String = ""
        Dim matinhalt As String = ""
        Dim klammer_ag As Integer
        Dim klammer_ge As Integer

        Utility_ErrPos = "01:Ausgabe_VSE_Werkstoff"
        option22 = bau.EndAus_SpezialVentilAktiviert

        ' init
        m1 = "~" '      1 Matcode
        m2 = "~" '      2 Body
        m3 = "~" '      3 Bonnet
        m4 = "~" '      4 Nozzle
        m5 = "~" '      5 Disc
        m6 = "~" '      6 Bellows
        m7 = "~" '      7 Spring
        m8 = "~" '     8 eflange
        m9 = "~" '     9 egew
        m10 = "~" '     10 aflange
        m11 = "~" '       11 agew
        m12 = "~" '       12 Matcode Klartext 3 Zeilig übergabe
        matmeld = "~"

        ' The special print needs no reassignment here because the initial values already blank
        ' every slot.
        If (bau.druopt_sonderdruck1 = -1) Then
            Exit Sub
        End If

        ' Manual entry fills eleven slots from the EndAus_vse_mat_* fields. matmeld keeps "~" on
        ' this path.
        If (bau.EndAus_MatcodeEingabe = -1) Then
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_code_Unicode, bau.EndAus_vse_mat_code)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_code_text_Unicode, bau.EndAus_vse_mat_code_text)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_body_Unicode, bau.EndAus_vse_mat_body)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_bonnet_Unicode, bau.EndAus_vse_mat_bonnet)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_nozzle_Unicode, bau.EndAus_vse_mat_nozzle)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_disc_Unicode, bau.EndAus_vse_mat_disc)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_bellows_Unicode, bau.EndAus_vse_mat_bellows)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_spring_Unicode, bau.EndAus_vse_mat_spring)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_eflange_Unicode, bau.EndAus_vse_mat_eflange)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_egew_Unicode, bau.EndAus_vse_mat_egew)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_aflange_Unicode, bau.EndAus_vse_mat_aflange)
            UTILITYUnicode_AufString(bau.EndAus_vse_mat_agew_Unicode, bau.EndAus_vse_mat_agew)

            ueberschrift = bau.EndAus_vse_mat_code & " " & bau.EndAus_vse_mat_code_text
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m1 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_body
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m2 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_bonnet
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m3 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_nozzle
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m4 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_disc
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m5 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_bellows
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m6 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_spring
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m7 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_eflange
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m8 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_egew
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m9 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_aflange
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m10 = ueberschrift

            ueberschrift = bau.EndAus_vse_mat_agew
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m11 = ueberschrift

        End If

        ' Same code search and first-line build as in Aufbereiten_SEP_Werkstoff, but over
        ' v_material and v_wcode.
        If (bau.EndAus_MatcodeEingabe = 0) Then
            If (Trim(bau.EndAus_MatCode) = "") Then
                m1 = "~" '      1 Matcode
                m2 = "~" '      2 Body
                m3 = "~" '      3 Bonnet
                m4 = "~" '      4 Nozzle
                m5 = "~" '      5 Disc
                m6 = "~" '      6 Bellows
                m7 = "~" '      7 Spring
                m8 = "~" '     8 eflange
                m9 = "~" '     9 egew
                m10 = "~" '     10 aflange
                m11 = "~" '       11 agew
                matmeld = "~"
                Exit Sub
            End If

            ueberschrift = ""
            text = ""

            h = Val(bau.EndAus_MatCode)

            For i = 0 To UBound(v_material)
                ueberschrift = v_material(i)
                If (Mid(ueberschrift, 1, 2) = bau.EndAus_MatCode) Then
                    j = InStr(ueberschrift, "|")
                    If (j > 0) Then
                        text = Trim(Mid(ueberschrift, 1, j - 1))
                    End If
                    Exit For
                End If
            Next i
            If (i > UBound(v_material)) Then ueberschrift = ""

            ' 1. Zeile
            If (Trim(text) = "") Then text = "~~"
            matinhalt = Mid(text, 1, 2)

            klammer_ag = InStr(ueberschrift, "{")
            klammer_ge = InStr(ueberschrift, "}")

            If (klammer_ag > 0 And klammer_ge > 0) Then
                ueberschrift = Mid(ueberschrift, klammer_ag + 1)
                klammer_ge = InStr(ueberschrift, "}")
                ueberschrift = Mid(ueberschrift, 1, klammer_ge - 1)
                matinhalt = matinhalt & " " & ueberschrift
            End If

            m1 = matinhalt

            ' The v_wcode columns are not in slot order: body 0, bonnet 6, nozzle 3, disc 7,
            ' bellows 8, spring 9, inlet flange 5, outlet flange 1.
            ueberschrift = v_wcode(h, 0)                             ' body
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m2 = ueberschrift

            ueberschrift = v_wcode(h, 6)                              ' bonnet
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m3 = ueberschrift

            ueberschrift = v_wcode(h, 3)                              '  nozzle
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m4 = ueberschrift

            ueberschrift = v_wcode(h, 7)                              '  disc
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m5 = ueberschrift

            ' For bonnet types "0", "1", "2" or "4" the bellows slot stays empty, whatever the
            ' tables hold.
            If (bau.form1_VentilHaube = "0" Or bau.form1_VentilHaube = "1" Or bau.form1_VentilHaube = "2" Or bau.form1_VentilHaube = "4") Then
                ueberschrift = "~"
                m6 = ueberschrift
            Else
                ' The special-bellows flag takes the single v_wcode_special text instead of the
                ' row-specific value.
                If (bau.EndAus_vse_special_faltenbalg = -1) Then
                    ' 06 wird über userdef.mdb ebe+mf_86 verwaltet
                    ueberschrift = v_wcode_special
                    If (Trim(ueberschrift) = "") Then ueberschrift = "~"
                    m6 = ueberschrift
                Else
                    ueberschrift = v_wcode(h, 8)                              '  bellows
                    ' A non-blank EndAus_vse_special_mat_faltenbalg overrides the table cell. It
                    ' is checked before the blank test, so an override made of spaces is ignored.
                    If (Trim(bau.EndAus_vse_special_mat_faltenbalg) <> "") Then
                        ueberschrift = bau.EndAus_vse_special_mat_faltenbalg
                    End If
                    If (Trim(ueberschrift) = "") Then ueberschrift = "~"
                    m6 = ueberschrift
                End If
            End If

            ueberschrift = v_wcode(h, 9)                              '  spring
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m7 = ueberschrift

            ueberschrift = v_wcode(h, 5)                             ' 8 eflange
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m8 = ueberschrift

            ' The lookup path never supplies thread texts, so m9 and m11 stay "~".
            m9 = "~"

            ueberschrift = v_wcode(h, 1)                           ' aflange
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m10 = ueberschrift

            m11 = "~"

            matmeld = "~"
            ' matmeld gets a text from DRUCKDIALOG only when EndAus_MatcodeMeld is set (-1).
            ' Otherwise it stays "~".
            If (bau.EndAus_MatcodeMeld = -1) Then matmeld = DRUCKDIALOG(119)

        End If
    End Sub

    ''' <summary>
    ''' Fills m1 with the code line and m2 to m7 with body, bonnet, nozzle, disc, bellows and
    ''' spring. The lookup path reads columns 0 to 5 of s_wcode in slot order. As in the SEP
    ''' routine, outputs are written only by the blanking exits and the two input branches.
    ''' </summary>
    Sub Aufbereiten_S_Werkstoff(ByRef m1 As String, ByRef m2 As String, ByRef m3 As String, ByRef m4 As String, ByRef m5 As String, ByRef m6 As String, ByRef m7 As String)
        Dim ueberschrift As String = ""
        Dim text As String = ""
        Dim h As Integer
        Dim i As Integer
        Dim j As Integer
        Dim option22 As Integer

        Dim mat_temp As String = ""
        Dim matinhalt As String = ""
        Dim klammer_ag As Integer
        Dim klammer_ge As Integer

        Utility_ErrPos = "01:Ausgabe_S_Werkstoff"
        option22 = bau.EndAus_SpezialVentilAktiviert

        If (bau.druopt_sonderdruck1 = -1) Then
            m1 = "~" '      1 Matcode
            m2 = "~" '      2 Body
            m3 = "~" '      3 Bonnet
            m4 = "~" '      4 Nozzle
            m5 = "~" '      5 Disc
            m6 = "~" '      6 Bellows
            m7 = "~" '      7 Spring
            Exit Sub
        End If

        ' Manual entry fills all seven slots from the EndAus_s_mat_* fields after the _Unicode
        ' pairing calls.
        If (bau.EndAus_MatcodeEingabe = -1) Then
            UTILITYUnicode_AufString(bau.EndAus_s_mat_code_Unicode, bau.EndAus_s_mat_code)
            UTILITYUnicode_AufString(bau.EndAus_s_mat_code_text_Unicode, bau.EndAus_s_mat_code_text)
            UTILITYUnicode_AufString(bau.EndAus_s_mat_body_Unicode, bau.EndAus_s_mat_body)
            UTILITYUnicode_AufString(bau.EndAus_s_mat_bonnet_Unicode, bau.EndAus_s_mat_bonnet)
            UTILITYUnicode_AufString(bau.EndAus_s_mat_nozzle_Unicode, bau.EndAus_s_mat_nozzle)
            UTILITYUnicode_AufString(bau.EndAus_s_mat_disc_Unicode, bau.EndAus_s_mat_disc)
            UTILITYUnicode_AufString(bau.EndAus_s_mat_bellows_Unicode, bau.EndAus_s_mat_bellows)
            UTILITYUnicode_AufString(bau.EndAus_s_mat_spring_Unicode, bau.EndAus_s_mat_spring)

            ueberschrift = bau.EndAus_s_mat_code & " " & bau.EndAus_s_mat_code_text
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m1 = ueberschrift

            ueberschrift = bau.EndAus_s_mat_body
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m2 = ueberschrift

            ueberschrift = bau.EndAus_s_mat_bonnet
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m3 = ueberschrift

            ueberschrift = bau.EndAus_s_mat_nozzle
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m4 = ueberschrift

            ueberschrift = bau.EndAus_s_mat_disc
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m5 = ueberschrift

            ueberschrift = bau.EndAus_s_mat_bellows
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m6 = ueberschrift

            ueberschrift = bau.EndAus_s_mat_spring
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m7 = ueberschrift
        End If

        ' Same code search and first-line build as in Aufbereiten_SEP_Werkstoff, but over
        ' s_material with row h of s_wcode.
        If (bau.EndAus_MatcodeEingabe = 0) Then
            If (Trim(bau.EndAus_MatCode) = "") Then
                m1 = "~" '      1 Matcode
                m2 = "~" '      2 Body
                m3 = "~" '      3 Bonnet
                m4 = "~" '      4 Nozzle
                m5 = "~" '      5 Disc
                m6 = "~" '      6 Bellows
                m7 = "~" '      7 Spring
                Exit Sub
            End If

            ueberschrift = ""
            text = ""

            h = Val(bau.EndAus_MatCode)

            For i = 0 To UBound(s_material)
                ueberschrift = s_material(i)
                If (Mid(ueberschrift, 1, 2) = bau.EndAus_MatCode) Then
                    j = InStr(ueberschrift, "|")
                    If (j > 0) Then
                        text = Trim(Mid(ueberschrift, 1, j - 1))
                    End If
                    Exit For
                End If
            Next i
            If (i > UBound(s_material)) Then ueberschrift = ""

            ' 1. Zeile
            If (Trim(text) = "") Then text = "~~"
            matinhalt = Mid(text, 1, 2)

            klammer_ag = InStr(ueberschrift, "{")
            klammer_ge = InStr(ueberschrift, "}")

            If (klammer_ag > 0 And klammer_ge > 0) Then
                ueberschrift = Mid(ueberschrift, klammer_ag + 1)
                klammer_ge = InStr(ueberschrift, "}")
                ueberschrift = Mid(ueberschrift, 1, klammer_ge - 1)
                matinhalt = matinhalt & " " & ueberschrift
            End If

            m1 = matinhalt

            ueberschrift = s_wcode(h, 0)                             ' body
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m2 = ueberschrift

            ueberschrift = s_wcode(h, 1)                              ' bonnet
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m3 = ueberschrift

            ueberschrift = s_wcode(h, 2)                              '  nozzle
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m4 = ueberschrift

            ueberschrift = s_wcode(h, 3)                              '  disc
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m5 = ueberschrift

            ' Here the bonnet types "O" and "C" suppress the bellows slot. These are letters,
            ' unlike the digit codes tested in Aufbereiten_VSE_Werkstoff.
            If (bau.form1_VentilHaube = "O" Or bau.form1_VentilHaube = "C") Then
                ueberschrift = "~"
                m6 = ueberschrift
            Else
                ' The special-bellows flag uses s_wcode_special. Unlike the VSE routine, there is
                ' no separate override field for the table value.
                If (bau.EndAus_s_special_faltenbalg = -1) Then
                    ' 06 wird über userdef.mdb ebe+mf_86 verwaltet
                    ueberschrift = s_wcode_special
                    If (Trim(ueberschrift) = "") Then ueberschrift = "~"
                    m6 = ueberschrift
                Else
                    ueberschrift = s_wcode(h, 4)                              '  bellows
                    If (Trim(ueberschrift) = "") Then ueberschrift = "~"
                    m6 = ueberschrift
                End If
            End If

            ' Spring is column 5, the last slot filled before the routine returns.
            ueberschrift = s_wcode(h, 5)                              '  spring
            If (Trim(ueberschrift) = "") Then ueberschrift = "~"
            m7 = ueberschrift

        End If
    End Sub

End Module
