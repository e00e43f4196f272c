' Turns the global configuration record GlobalBufferV4.bau into display text, which is written
' into ByRef string parameters: accessory lists, hood and adjusting-ring text, rule set,
' connection type and medium. "~" is the placeholder for a field with nothing to show, and several
' branches leave a parameter unchanged when no case matches. The two accessory routines share one
' pattern: they temporarily append the record's enabled standard items to a global lookup array
' (sep_sonderheit or v_sonderheit), look up to eight accessory numbers by their first five
' characters, and then shrink the array back to its earlier upper bound. Each routine first stores
' its own tag in Utility_ErrPos. Label texts come from DRUCKDIALOG by fixed index.
Partial Public Module Module1

    ''' <summary>
    ''' Fills z1 to z8 with the texts of accessories 1 to 8, looked up in sep_sonderheit; zhubblock
    ''' is only reset to "~" and gets no other value here. A slot whose accessory number is blank
    ''' keeps "~", a number with no match gets "???", and a match whose text contains "80.1" becomes
    ''' an empty string. sep_sonderheit is enlarged during the call and cut back to its original
    ''' upper bound before returning, so the appended entries are gone again on exit.
    ''' </summary>
    Private Sub Aufbereiten_SEP_WahlZubehoer(ByRef z1 As String, ByRef z2 As String, ByRef z3 As String, ByRef z4 As String, ByRef z5 As String, ByRef z6 As String, ByRef z7 As String, ByRef z8 As String, ByRef zhubblock As String)

        Dim zcounter As Integer
        Dim zpointer As Integer

        Dim ZZubehoerNummer As String = ""
        Dim ZZubehoerText As String = ""

        ' Shared marker naming the routine now running; each routine in this module sets its own
        ' tag before doing any work.
        Utility_ErrPos = "01:Aufbereiten_SEP_WahlZubehoer"

        ' Every output starts as "~", the nothing-to-show placeholder; below, only slots with a
        ' non-blank accessory number are overwritten.
        z1 = "~"
        z2 = "~"
        z3 = "~"
        z4 = "~"
        z5 = "~"
        z6 = "~"
        z7 = "~"
        z8 = "~"
        zhubblock = "~"

        'Standardsonderheiten (integer...)
        Dim zsiS_value As Integer
        Dim zUBound_VsonderheitS As Integer

        ' The original upper bound is kept so that appended entries land at zUBound_VsonderheitS +
        ' 1 onward and the array can be cut back to exactly this size at the end.
        zUBound_VsonderheitS = UBound(sep_sonderheit)
        zcounter = 0
        ' The first pass only counts enabled flags so the array can be grown once. Comparing the
        ' Integer with TRUE converts True to -1, so only a flag equal to -1 counts; 1 or any other
        ' non-zero value is treated as off.
        For zpointer = 1 To 8
            If zpointer = 1 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit1
            If zpointer = 2 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit2
            If zpointer = 3 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit3
            If zpointer = 4 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit4
            If zpointer = 5 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit5
            If zpointer = 6 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit6
            If zpointer = 7 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit7
            If zpointer = 8 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit8

            'Standardsonderheiten
            If zsiS_value = TRUE Then
                zcounter = zcounter + 1
            End If
        Next
        ' Grows the array by the count while keeping existing entries, e.g. an upper bound of 20
        ' with three enabled flags becomes 23, and indexes 21 to 23 are then filled in flag order.
        ReDim Preserve sep_sonderheit(UBound(sep_sonderheit) + zcounter)

        zcounter = 0
        For zpointer = 1 To 8
            ' The second pass walks the same eight flags in the same order with the same -1 test,
            ' so the number of entries written equals the growth made above and the index never
            ' passes the new bound.
            zsiS_value = 0
            If zpointer = 1 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit1
            If zpointer = 2 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit2
            If zpointer = 3 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit3
            If zpointer = 4 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit4
            If zpointer = 5 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit5
            If zpointer = 6 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit6
            If zpointer = 7 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit7
            If zpointer = 8 Then zsiS_value = GlobalBufferV4.bau.EndAus_sep_iSonderheit8

            'Standardsonderheiten eintragen
            If zsiS_value = TRUE Then
                ' Each branch passes the Unicode field and the string field of the same item to
                ' UTILITYUnicode_AufString before the string field is read, so the stored text is
                ' whatever the string field holds after that call.
                If zpointer = 1 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sep_Sonderheit1_Unicode, GlobalBufferV4.bau.EndAus_sep_Sonderheit1)
                    zcounter = zcounter + 1
                    ' Appending 80 spaces and taking the first 80 characters gives a fixed width:
                    ' a 12-character text becomes 12 characters plus 68 spaces, and a
                    ' 100-character text is cut to 80.
                    sep_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_sep_Sonderheit1 + Space(80), 1, 80)
                ElseIf zpointer = 2 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sep_Sonderheit2_Unicode, GlobalBufferV4.bau.EndAus_sep_Sonderheit2)
                    zcounter = zcounter + 1
                    sep_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_sep_Sonderheit2 + Space(80), 1, 80)
                ElseIf zpointer = 3 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sep_Sonderheit3_Unicode, GlobalBufferV4.bau.EndAus_sep_Sonderheit3)
                    zcounter = zcounter + 1
                    sep_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_sep_Sonderheit3 + Space(80), 1, 80)
                ElseIf zpointer = 4 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sep_Sonderheit4_Unicode, GlobalBufferV4.bau.EndAus_sep_Sonderheit4)
                    zcounter = zcounter + 1
                    sep_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_sep_Sonderheit4 + Space(80), 1, 80)
                ElseIf zpointer = 5 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sep_Sonderheit5_Unicode, GlobalBufferV4.bau.EndAus_sep_Sonderheit5)
                    zcounter = zcounter + 1
                    sep_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_sep_Sonderheit5 + Space(80), 1, 80)
                ElseIf zpointer = 6 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sep_Sonderheit6_Unicode, GlobalBufferV4.bau.EndAus_sep_Sonderheit6)
                    zcounter = zcounter + 1
                    sep_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_sep_Sonderheit6 + Space(80), 1, 80)
                ElseIf zpointer = 7 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sep_Sonderheit7_Unicode, GlobalBufferV4.bau.EndAus_sep_Sonderheit7)
                    zcounter = zcounter + 1
                    sep_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_sep_Sonderheit7 + Space(80), 1, 80)
                ElseIf zpointer = 8 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_sep_Sonderheit8_Unicode, GlobalBufferV4.bau.EndAus_sep_Sonderheit8)
                    zcounter = zcounter + 1
                    sep_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_sep_Sonderheit8 + Space(80), 1, 80)
                End If
            End If
            'Ende Standardsonderheiten eintragen
        Next
        '/Standardsonderheiten

        'Auswahlsonderheiten
        Dim zFehler As Integer

        ' Second stage: each of the eight accessory-number fields is trimmed and, if non-blank,
        ' looked up; the result goes into the output slot with the same number.
        For zpointer = 1 To 8
            If zpointer = 1 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer1)
            If zpointer = 2 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer2)
            If zpointer = 3 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer3)
            If zpointer = 4 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer4)
            If zpointer = 5 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer5)
            If zpointer = 6 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer6)
            If zpointer = 7 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer7)
            If zpointer = 8 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer8)

            If ZZubehoerNummer <> "" Then

                ZZubehoerText = "~"
                zFehler = 0
                ' Linear search from index 0 over the enlarged array, so original entries are
                ' checked before the appended standard items, and the first match wins when a
                ' number occurs more than once.
                For zcounter = 0 To UBound(sep_sonderheit)
                    ' The key is the first five characters, trimmed, compared exactly with the
                    ' trimmed number; "12" matches an entry starting "12   " but not one starting
                    ' "123  ".
                    If Trim$(Mid$(sep_sonderheit(zcounter), 1, 5)) = ZZubehoerNummer Then
                        ' The stored text is the whole trimmed line, including the five-character
                        ' key, not just the part after it.
                        ZZubehoerText = Trim$(Mid$(sep_sonderheit(zcounter), 1, 80))
                        ' zFehler is an Integer used as a found flag: 0 means no match, and True
                        ' stores -1.
                        zFehler = True
                        Exit For
                    End If
                Next zcounter
                ' An unmatched number yields "???" instead of leaving "~". The following check
                ' blanks a found text containing "80.1" to an empty string, which differs from the
                ' "~" placeholder.
                If zFehler = 0 Then ZZubehoerText = "???"

                '80.1 ausblenden
                If InStr(ZZubehoerText, "80.1") > 0 Then ZZubehoerText = ""

                ' Only the slot matching the current index is written; slots whose number was
                ' blank keep "~".
                If zpointer = 1 Then z1 = ZZubehoerText
                If zpointer = 2 Then z2 = ZZubehoerText
                If zpointer = 3 Then z3 = ZZubehoerText
                If zpointer = 4 Then z4 = ZZubehoerText
                If zpointer = 5 Then z5 = ZZubehoerText
                If zpointer = 6 Then z6 = ZZubehoerText
                If zpointer = 7 Then z7 = ZZubehoerText
                If zpointer = 8 Then z8 = ZZubehoerText
            End If
        Next
        '/Auswahlsonderheiten

        ReDim Preserve sep_sonderheit(zUBound_VsonderheitS)

    End Sub

    ''' <summary>
    ''' Same lookup as the SEP routine but over v_sonderheit and the vse flags, with two extra
    ''' outputs, zhubblock and z123. Unlike the SEP routine, texts containing "80.1" are kept as
    ''' found.
    ''' </summary>
    Private Sub Aufbereiten_VSE_WahlZubehoer(ByRef z1 As String, ByRef z2 As String, ByRef z3 As String, ByRef z4 As String, ByRef z5 As String, ByRef z6 As String, ByRef z7 As String, ByRef z8 As String, ByRef zhubblock As String, ByRef z123 As String)

        Dim zcounter As Integer
        Dim zpointer As Integer

        Dim ZZubehoerNummer As String = ""
        Dim ZZubehoerText As String = ""

        Utility_ErrPos = "01:Aufbereiten_VSE_WahlZubehoer"

        z1 = "~"
        z2 = "~"
        z3 = "~"
        z4 = "~"
        z5 = "~"
        z6 = "~"
        z7 = "~"
        z8 = "~"
        ' zhubblock and z123 stay "~" unless one of the conditions below applies.
        zhubblock = "~"
        z123 = "~"

        'H-Block Hochtemperaturbereich aktiviert ?
        If GlobalBufferV4.bau.form2_HubblockAktiviert = True And GlobalBufferV4.bau.form1_iHubblock_OK = True Then
            ' Needs both the form2 switch and the form1 check to be True; uses the first 80
            ' characters of v_sonderheit_150, trimmed.
            zhubblock = Trim(Mid$(v_sonderheit_150, 1, 80))
        End If

        '123 ?
        If GlobalBufferV4.bau.form2_imedium = 4 And GlobalBufferV4.bau.v_123_124 = 0 Then
            ' z123 is set for medium 4 or 6, each only when v_123_124 is 0; both cases write the
            ' same text, and any other combination leaves "~".
            z123 = v_sonderheit_123
        End If

        '123SH 00 ?
        If GlobalBufferV4.bau.form2_imedium = 6 And GlobalBufferV4.bau.v_123_124 = 0 Then
            z123 = v_sonderheit_123
        End If

        'Standardsonderheiten (integer...)
        Dim zsiS_value As Integer
        Dim zUBound_VsonderheitS As Integer

        ' v_sonderheit is grown and shrunk around the lookup exactly as sep_sonderheit is in the
        ' SEP routine; entries past this bound exist only during the call.
        zUBound_VsonderheitS = UBound(v_sonderheit)
        zcounter = 0
        For zpointer = 1 To 8
            If zpointer = 1 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit1
            If zpointer = 2 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit2
            If zpointer = 3 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit3
            If zpointer = 4 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit4
            If zpointer = 5 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit5
            If zpointer = 6 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit6
            If zpointer = 7 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit7
            If zpointer = 8 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit8

            'Standardsonderheiten
            If zsiS_value = TRUE Then
                zcounter = zcounter + 1
            End If
        Next
        ' Growth equals the number of vse flags equal to -1; with none enabled, the array keeps
        ' its size and the loop below writes nothing.
        ReDim Preserve v_sonderheit(UBound(v_sonderheit) + zcounter)

        zcounter = 0
        For zpointer = 1 To 8
            zsiS_value = 0
            If zpointer = 1 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit1
            If zpointer = 2 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit2
            If zpointer = 3 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit3
            If zpointer = 4 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit4
            If zpointer = 5 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit5
            If zpointer = 6 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit6
            If zpointer = 7 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit7
            If zpointer = 8 Then zsiS_value = GlobalBufferV4.bau.EndAus_vse_iSonderheit8

            'Standardsonderheiten eintragen
            If zsiS_value = TRUE Then
                If zpointer = 1 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit1_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit1)
                    zcounter = zcounter + 1
                    ' Same 80-character padding or truncation as in the SEP routine; the written
                    ' index runs from one past the saved bound upward.
                    v_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_vse_Sonderheit1 + Space(80), 1, 80)
                ElseIf zpointer = 2 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit2_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit2)
                    zcounter = zcounter + 1
                    v_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_vse_Sonderheit2 + Space(80), 1, 80)
                ElseIf zpointer = 3 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit3_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit3)
                    zcounter = zcounter + 1
                    v_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_vse_Sonderheit3 + Space(80), 1, 80)
                ElseIf zpointer = 4 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit4_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit4)
                    zcounter = zcounter + 1
                    v_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_vse_Sonderheit4 + Space(80), 1, 80)
                ElseIf zpointer = 5 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit5_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit5)
                    zcounter = zcounter + 1
                    v_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_vse_Sonderheit5 + Space(80), 1, 80)
                ElseIf zpointer = 6 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit6_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit6)
                    zcounter = zcounter + 1
                    v_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_vse_Sonderheit6 + Space(80), 1, 80)
                ElseIf zpointer = 7 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit7_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit7)
                    zcounter = zcounter + 1
                    v_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_vse_Sonderheit7 + Space(80), 1, 80)
                ElseIf zpointer = 8 Then
                    Call UTILITYUnicode_AufString(GlobalBufferV4.bau.EndAus_vse_Sonderheit8_Unicode, GlobalBufferV4.bau.EndAus_vse_Sonderheit8)
                    zcounter = zcounter + 1
                    v_sonderheit(zUBound_VsonderheitS + zcounter) = Mid$(GlobalBufferV4.bau.EndAus_vse_Sonderheit8 + Space(80), 1, 80)
                End If
            End If
            'Ende Standardsonderheiten eintragen
        Next
        '/Standardsonderheiten

        'Auswahlsonderheiten
        Dim zFehler As Integer

        For zpointer = 1 To 8
            If zpointer = 1 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer1)
            If zpointer = 2 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer2)
            If zpointer = 3 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer3)
            If zpointer = 4 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer4)
            If zpointer = 5 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer5)
            If zpointer = 6 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer6)
            If zpointer = 7 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer7)
            If zpointer = 8 Then ZZubehoerNummer = Trim$(GlobalBufferV4.bau.EndAus_ZubehoerNummer8)

            If ZZubehoerNummer <> "" Then

                ZZubehoerText = "~"
                zFehler = 0
                ' Searches from index 0, so an original entry with the same five-character key
                ' takes precedence over an appended standard item.
                For zcounter = 0 To UBound(v_sonderheit)
                    If Trim$(Mid$(v_sonderheit(zcounter), 1, 5)) = ZZubehoerNummer Then
                        ZZubehoerText = Trim$(Mid$(v_sonderheit(zcounter), 1, 80))
                        zFehler = True
                        Exit For
                    End If
                Next zcounter
                ' A missing number shows "???"; a found text is copied unchanged, with no "80.1"
                ' filter in this routine.
                If zFehler = 0 Then ZZubehoerText = "???"

                If zpointer = 1 Then z1 = ZZubehoerText
                If zpointer = 2 Then z2 = ZZubehoerText
                If zpointer = 3 Then z3 = ZZubehoerText
                If zpointer = 4 Then z4 = ZZubehoerText
                If zpointer = 5 Then z5 = ZZubehoerText
                If zpointer = 6 Then z6 = ZZubehoerText
                If zpointer = 7 Then z7 = ZZubehoerText
                If zpointer = 8 Then z8 = ZZubehoerText
            End If
        Next
        '/Auswahlsonderheiten

        ReDim Preserve v_sonderheit(zUBound_VsonderheitS)

    End Sub

    ''' <summary>
    ''' Builds the hood and adjusting-ring label from the internal valve series, which is trimmed
    ''' and upper-cased; hood code and ring choice are compared exactly as stored. A series matching
    ''' none of the four branches leaves "~".
    ''' </summary>
    Public Sub Aufbereiten_HaubeStellring(ByRef SWert As String)

        Utility_ErrPos = "01:Aufbereiten_HaubeStellring"

        ' If the series matches but the hood code matches no expected value, "~" stays and the
        ' ring suffix is appended to it, e.g. "~ / " followed by DRUCKDIALOG(46) for SAPI.
        SWert = "~"

        'SAPI
        If Trim$(UCase(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "SAPI" Then
            ' Hood letters O, C and B map to entries 43, 44 and 45 and keep the letter as a
            ' prefix, e.g. "C=" followed by entry 44.
            If GlobalBufferV4.bau.form1_VentilHaube = "O" Then SWert = "O=" & DRUCKDIALOG(43)
            If GlobalBufferV4.bau.form1_VentilHaube = "C" Then SWert = "C=" & DRUCKDIALOG(44)
            If GlobalBufferV4.bau.form1_VentilHaube = "B" Then SWert = "B=" & DRUCKDIALOG(45)
            ' For SAPI, ring choice "L" gives " / L=" with entry 47, and any other value gives
            ' entry 46 without a letter; SDIN below uses 46 for "R" and 47 otherwise, the reverse
            ' pairing.
            If GlobalBufferV4.bau.EndAus_StellringGewaehlt = "L" Then
                SWert = SWert & " / L=" & DRUCKDIALOG(47)
            Else
                SWert = SWert & " / " & DRUCKDIALOG(46)
            End If

            'SM2
        ElseIf Trim$(UCase$(Mid$(GlobalBufferV4.bau.form1_VentilSerieIntern, 1, 2))) = "SM" Then
            ' Any series whose first two characters are SM takes this branch, which sets only the
            ' hood text and appends no ring suffix; SAPI is tested first, and SDIN is not caught
            ' here because it begins with SD.
            If GlobalBufferV4.bau.form1_VentilHaube = "O" Then SWert = "O=" & DRUCKDIALOG(43)
            If GlobalBufferV4.bau.form1_VentilHaube = "C" Then SWert = "C=" & DRUCKDIALOG(44)
            If GlobalBufferV4.bau.form1_VentilHaube = "B" Then SWert = "B=" & DRUCKDIALOG(45)
            '/SM2

            'SDIN
        ElseIf Trim$(UCase$(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "SDIN" Then
            If GlobalBufferV4.bau.form1_VentilHaube = "O" Then SWert = "O=" & DRUCKDIALOG(43)
            If GlobalBufferV4.bau.form1_VentilHaube = "C" Then SWert = "C=" & DRUCKDIALOG(44)
            If GlobalBufferV4.bau.form1_VentilHaube = "B" Then SWert = "B=" & DRUCKDIALOG(45)
            ' "R" adds " / R=" with entry 46; every other value, blank included, adds entry 47
            ' without a letter.
            If GlobalBufferV4.bau.EndAus_StellringGewaehlt = "R" Then
                SWert = SWert & " / R=" & DRUCKDIALOG(46)
            Else
                SWert = SWert & " / " & DRUCKDIALOG(47)
            End If
            '/SDIN

            'VSE
        ElseIf Trim$(UCase$(GlobalBufferV4.bau.form1_VentilSerieIntern)) = "VSE" Then
            ' VSE uses numeric hood codes and no prefix: 0, 2 and 4 map to entry 44, 1 to 43 and 5
            ' to 45; code 3 or any other value leaves "~".
            If GlobalBufferV4.bau.form1_VentilHaube = "0" Then SWert = DRUCKDIALOG(44)
            If GlobalBufferV4.bau.form1_VentilHaube = "1" Then SWert = DRUCKDIALOG(43)
            If GlobalBufferV4.bau.form1_VentilHaube = "2" Then SWert = DRUCKDIALOG(44)
            If GlobalBufferV4.bau.form1_VentilHaube = "4" Then SWert = DRUCKDIALOG(44)
            If GlobalBufferV4.bau.form1_VentilHaube = "5" Then SWert = DRUCKDIALOG(45)
            ' Unlike SDIN, the non-R case here is labelled "E=" before entry 47.
            If GlobalBufferV4.bau.EndAus_StellringGewaehlt = "R" Then
                SWert = SWert & " / R=" & DRUCKDIALOG(46)
            Else
                SWert = SWert & " / E=" & DRUCKDIALOG(47)
            End If
            '/ VSE

        End If 'SerieIntern
    End Sub

    ''' <summary>
    ''' Writes the rule-set label to SWert, a second label to SWert1 and the connection label to
    ''' SWert2. Nothing is reset first, so a form2_iregelwerk outside 1 to 8 leaves SWert and SWert1
    ''' as the caller passed them, and a form1_iAnschluss other than 1 or 2 leaves SWert2 unchanged.
    ''' </summary>
    Public Sub Aufbereiten_RegelwerkCodeAnschluss(ByRef SWert As String, ByRef SWert1 As String, ByRef SWert2 As String)

        Utility_ErrPos = "01:Aufbereiten_RegelwerkCodeAnschluss"

        '***** Regelwerk
        If GlobalBufferV4.bau.form2_iregelwerk = 1 Then
                ' Only rule sets 1 and 2 yield a second label, entries 37 and 38; rule sets 3 to 8
                ' set SWert1 to "~".
                SWert = DRUCKDIALOG(31) 'TRD10
                SWert1 = DRUCKDIALOG(37) 'FEPs
            ElseIf GlobalBufferV4.bau.form2_iregelwerk = 2 Then
                SWert = DRUCKDIALOG(32) 'UDT20
                SWert1 = DRUCKDIALOG(38) 'UEPs
            ElseIf GlobalBufferV4.bau.form2_iregelwerk = 3 Then
                SWert = DRUCKDIALOG(33) 'SRZ
                SWert1 = "~"
            ElseIf GlobalBufferV4.bau.form2_iregelwerk = 4 Then
                SWert = DRUCKDIALOG(34) 'TRDSEP
                SWert1 = "~"
            ElseIf GlobalBufferV4.bau.form2_iregelwerk = 5 Then
                SWert = DRUCKDIALOG(35) 'TRD20
                SWert1 = "~"
        ElseIf GlobalBufferV4.bau.form2_iregelwerk = 6 Then
            SWert = DRUCKDIALOG(36) 'FEP
            SWert1 = "~"
        ElseIf GlobalBufferV4.bau.form2_iregelwerk = 7 Then
            ' Rule set 7 picks its text by medium: media 2 and 3 get entry 136, every other medium
            ' gets entry 95.
            If GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                SWert = DRUCKDIALOG(136) 'UEP (GFK)
            Else
                SWert = DRUCKDIALOG(95) 'UEP
            End If
            SWert1 = "~"
        ElseIf GlobalBufferV4.bau.form2_iregelwerk = 8 Then
            SWert = DRUCKDIALOG(160) 'UEP (klein) K'ES
            SWert1 = "~"
        End If

        '***** Anschlussart
        If GlobalBufferV4.bau.form1_iAnschluss = 1 Then
            ' Connection type 1 maps to entry 39 and type 2 to entry 40.
            SWert2 = DRUCKDIALOG(39)
        ElseIf GlobalBufferV4.bau.form1_iAnschluss = 2 Then
            SWert2 = DRUCKDIALOG(40)
        End If

    End Sub

    ''' <summary>
    ''' Writes the medium text for the selected medium kind: kinds 1 and 4 read a free-text field,
    ''' while kinds 2, 3, 5 and 6 set "~". A form2_imedium outside 1 to 6 leaves Swert as passed in.
    ''' </summary>
    Public Sub Aufbereiten_Medium(ByRef Swert As String)

        Utility_ErrPos = "01:Aufbereiten_Medium"

        ' Kind 1 reads the form3 field and kind 4 the form6 field; each first passes its Unicode
        ' field and string field to UTILITYUnicode_AufString, then reads the string field.
        If GlobalBufferV4.bau.form2_imedium = 1 Then 'UT
            Call UTILITYUnicode_AufString(GlobalBufferV4.bau.form3_MediumUnicode, GlobalBufferV4.bau.form3_Medium)
            Swert = GlobalBufferV4.bau.form3_Medium

            ' A blank or all-space text becomes "~", so kinds 1 and 4 yield the same placeholder
            ' as the other kinds when no medium was entered.
            If Trim(Swert) = "" Then Swert = "~"
        ElseIf GlobalBufferV4.bau.form2_imedium = 2 Then 'Nicht modulierend UT
            Swert = "~"
        ElseIf GlobalBufferV4.bau.form2_imedium = 3 Then 'Nicht modulierend UDT, ThM 132
            Swert = "~"
        ElseIf GlobalBufferV4.bau.form2_imedium = 4 Then '123
            Call UTILITYUnicode_AufString(GlobalBufferV4.bau.form6_MediumUnicode, GlobalBufferV4.bau.form6_Medium)
            Swert = GlobalBufferV4.bau.form6_Medium

            If Trim(Swert) = "" Then Swert = "~"
        ElseIf GlobalBufferV4.bau.form2_imedium = 5 Then '123sh00
            Swert = "~"
        ElseIf GlobalBufferV4.bau.form2_imedium = 6 Then  '141
            Swert = "~"
        End If

    End Sub

End Module
