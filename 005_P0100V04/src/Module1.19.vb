' Looks up up to eight chosen accessory numbers and returns their 80-character description texts.
' Three routines do the same steps, each against its own module-level table: sm_sonderheit,
' s_sonderheit or sdin_sonderheit. Each routine resets its nine ByRef outputs to "~" and
' optionally fills the lift-block text. It then appends the free-text special entries flagged -1
' on bau to the end of its table and searches the enlarged table for each accessory number. Last,
' it cuts the table back to its former upper bound, so the appended rows exist only while the
' routine runs.
Imports System
Imports System.Math
Imports System.Data.OleDb
Imports System.Reflection

Partial Public Module Module1

    ''' <summary>
    ''' Fills z1 to z8 with the texts found for bau.EndAus_ZubehoerNummer1 to 8, and zhubblock with
    ''' the lift-block text. It reads from sm_sonderheit and the EndAus_sm_ fields of bau. An output
    ''' stays "~" when its slot has no number, or for zhubblock when the two flags are not both -1.
    ''' It becomes "???" when a number is given but no table row matches.
    ''' </summary>
    Private Sub Aufbereiten_SM_WahlZubehoer(ByRef z1 As String, ByRef z2 As String, ByRef z3 As String, ByRef z4 As String, ByRef z5 As String, ByRef z6 As String, ByRef z7 As String, ByRef z8 As String, ByRef zhubblock As String)
        ' Deklaration
        Dim i As Integer
        Dim Count As Integer
        Dim Zusatz As Integer
        Dim sNummer1 As String = ""
        Dim sText1 As String = ""
        Dim er As Integer

        ' Records this routine's name in the module-level Utility_ErrPos before any other step.
        Utility_ErrPos = "01:Aufbereiten_SM_WahlZubehoer"

        ' All nine outputs start as "~", so a caller can tell an empty slot from an unmatched
        ' number, which gets "???" instead.
        z1 = "~"
        z2 = "~"
        z3 = "~"
        z4 = "~"
        z5 = "~"
        z6 = "~"
        z7 = "~"
        z8 = "~"
        zhubblock = "~"

        ' Hubblock
        If bau.form2_HubblockAktiviert = -1 And bau.form1_iHubblock_OK = -1 Then
            ' Only when both the activation flag and the OK flag equal -1 does zhubblock get the
            ' first 80 characters of sm_sonderheit_150, trimmed of spaces; otherwise it keeps "~".
            zhubblock = Trim(Mid(sm_sonderheit_150, 1, 80))
        End If
        '
        Dim iSonder As Integer

        ' Count keeps the table's original upper bound. It is the base index for the appended rows
        ' and the size the table is restored to at the end.
        Count = UBound(sm_sonderheit)

        i = 0
        ' The first pass only counts the flagged slots, so the table can be enlarged once. iSonder
        ' is not reset here, but each pass assigns it from exactly one flag, so no stale value
        ' carries over.
        For Zusatz = 1 To 8
            ' Test, ob das Zusatzzubehoer mit "01" belegt ist.
            If Zusatz = 1 Then iSonder = bau.EndAus_sm_iSonderheit1
            If Zusatz = 2 Then iSonder = bau.EndAus_sm_iSonderheit2
            If Zusatz = 3 Then iSonder = bau.EndAus_sm_iSonderheit3
            If Zusatz = 4 Then iSonder = bau.EndAus_sm_iSonderheit4
            If Zusatz = 5 Then iSonder = bau.EndAus_sm_iSonderheit5
            If Zusatz = 6 Then iSonder = bau.EndAus_sm_iSonderheit6
            If Zusatz = 7 Then iSonder = bau.EndAus_sm_iSonderheit7
            If Zusatz = 8 Then iSonder = bau.EndAus_sm_iSonderheit8
            If iSonder = -1 Then i = i + 1
        Next Zusatz
        ' ReDim Preserve keeps the existing rows and adds one empty row per flagged slot. Example:
        ' Count = 40 with flags 1, 3 and 7 equal to -1 gives i = 3, so the table grows to upper
        ' bound 43 with new rows at 41, 42 and 43.
        ReDim Preserve sm_sonderheit(UBound(sm_sonderheit) + i)

        ' " und Leerzeichen auflösen. Falls ungleich Leerzeichen wird dieses zusätzlich in der Tabelle aufgenommen.
        i = 0
        For Zusatz = 1 To 8
            ' Test, ob das Zusatzzubehoer mit "01" belegt ist.
            iSonder = 0
            If Zusatz = 1 Then iSonder = bau.EndAus_sm_iSonderheit1
            If Zusatz = 2 Then iSonder = bau.EndAus_sm_iSonderheit2
            If Zusatz = 3 Then iSonder = bau.EndAus_sm_iSonderheit3
            If Zusatz = 4 Then iSonder = bau.EndAus_sm_iSonderheit4
            If Zusatz = 5 Then iSonder = bau.EndAus_sm_iSonderheit5
            If Zusatz = 6 Then iSonder = bau.EndAus_sm_iSonderheit6
            If Zusatz = 7 Then iSonder = bau.EndAus_sm_iSonderheit7
            If Zusatz = 8 Then iSonder = bau.EndAus_sm_iSonderheit8
            ' i counts appended rows from 1, so rows are packed by order, not by slot number. In
            ' the example above, slot 7 lands at row 43, not at Count + 7.
            If iSonder = -1 Then
                If Zusatz = 1 Then
                    ' bau.EndAus_sm_Sonderheit1 is passed to UTILITYUnicode_AufString together
                    ' with its Unicode field and is read for the new row only after this call
                    ' returns.
                    UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit1_Unicode, bau.EndAus_sm_Sonderheit1)
                    i = i + 1
                    ' Appending 80 spaces and taking the first 80 characters pads a short text and
                    ' cuts a long one, so every appended row is exactly 80 characters wide.
                    ' Example: a 10-character text becomes that text followed by 70 spaces.
                    sm_sonderheit(Count + i) = Mid(bau.EndAus_sm_Sonderheit1 + Space(80), 1, 80)
                End If
                If Zusatz = 2 Then
                    UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit2_Unicode, bau.EndAus_sm_Sonderheit2)
                    i = i + 1
                    sm_sonderheit(Count + i) = Mid(bau.EndAus_sm_Sonderheit2 + Space(80), 1, 80)
                End If
                If Zusatz = 3 Then
                    UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit3_Unicode, bau.EndAus_sm_Sonderheit3)
                    i = i + 1
                    sm_sonderheit(Count + i) = Mid(bau.EndAus_sm_Sonderheit3 + Space(80), 1, 80)
                End If
                If Zusatz = 4 Then
                    UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit4_Unicode, bau.EndAus_sm_Sonderheit4)
                    i = i + 1
                    sm_sonderheit(Count + i) = Mid(bau.EndAus_sm_Sonderheit4 + Space(80), 1, 80)
                End If
                If Zusatz = 5 Then
                    UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit5_Unicode, bau.EndAus_sm_Sonderheit5)
                    i = i + 1
                    sm_sonderheit(Count + i) = Mid(bau.EndAus_sm_Sonderheit5 + Space(80), 1, 80)
                End If
                If Zusatz = 6 Then
                    UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit6_Unicode, bau.EndAus_sm_Sonderheit6)
                    i = i + 1
                    sm_sonderheit(Count + i) = Mid(bau.EndAus_sm_Sonderheit6 + Space(80), 1, 80)
                End If
                If Zusatz = 7 Then
                    UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit7_Unicode, bau.EndAus_sm_Sonderheit7)
                    i = i + 1
                    sm_sonderheit(Count + i) = Mid(bau.EndAus_sm_Sonderheit7 + Space(80), 1, 80)
                End If
                If Zusatz = 8 Then
                    UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit8_Unicode, bau.EndAus_sm_Sonderheit8)
                    i = i + 1
                    sm_sonderheit(Count + i) = Mid(bau.EndAus_sm_Sonderheit8 + Space(80), 1, 80)
                End If
            End If
        Next Zusatz

        '
        For Zusatz = 1 To 8
            ' The third pass resolves each accessory number. sNummer1 is reassigned on every pass,
            ' so an empty field in one slot never reuses the previous slot's number.
            If Zusatz = 1 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer1)
            If Zusatz = 2 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer2)
            If Zusatz = 3 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer3)
            If Zusatz = 4 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer4)
            If Zusatz = 5 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer5)
            If Zusatz = 6 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer6)
            If Zusatz = 7 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer7)
            If Zusatz = 8 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer8)
            ' An empty or all-space number skips the search and leaves the matching output at "~".
            If sNummer1 <> "" Then
                sText1 = "~"
                er = 0
                ' Linear search over the whole enlarged table: original rows first, then the
                ' appended ones. The first row whose leading five characters, trimmed, equal the
                ' number wins. So an original row with the same key takes precedence over an
                ' appended special entry. A number longer than five characters can never match.
                For i = 0 To UBound(sm_sonderheit)
                    If Trim(Mid(sm_sonderheit(i), 1, 5)) = sNummer1 Then
                        ' The returned text is the whole 80-character row, key included and
                        ' trimmed at both ends, not only the part after the key.
                        sText1 = Trim(Mid(sm_sonderheit(i), 1, 80))
                        er = -1
                        Exit For
                    End If
                Next i
                ' er stays 0 only when the loop ran to the end without a match, which turns the
                ' result into "???".
                If er = 0 Then sText1 = "???"
                '
                If Zusatz = 1 Then z1 = sText1
                If Zusatz = 2 Then z2 = sText1
                If Zusatz = 3 Then z3 = sText1
                If Zusatz = 4 Then z4 = sText1
                If Zusatz = 5 Then z5 = sText1
                If Zusatz = 6 Then z6 = sText1
                If Zusatz = 7 Then z7 = sText1
                If Zusatz = 8 Then z8 = sText1
            End If
            '
        Next Zusatz
        '
        ReDim Preserve sm_sonderheit(Count)

        ' By this point the table has been cut back to upper bound Count. That drops the rows
        ' appended above and leaves the original rows unchanged for later callers.
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same steps as Aufbereiten_SM_WahlZubehoer, but against s_sonderheit, s_sonderheit_150 and
    ''' the EndAus_s_ flag and text fields of bau. It reads the same EndAus_ZubehoerNummer1 to 8
    ''' fields for the numbers to look up.
    ''' </summary>
    Private Sub Aufbereiten_S_WahlZubehoer(ByRef z1 As String, ByRef z2 As String, ByRef z3 As String, ByRef z4 As String, ByRef z5 As String, ByRef z6 As String, ByRef z7 As String, ByRef z8 As String, ByRef zhubblock As String)
        ' Deklaration
        Dim i As Integer
        Dim Count As Integer
        Dim Zusatz As Integer
        Dim sNummer1 As String = ""
        Dim sText1 As String = ""
        Dim er As Integer

        Utility_ErrPos = "01:Aufbereiten_S_WahlZubehoer"

        ' The "~" defaults mark unused slots; "???" is reserved for numbers that were given but
        ' not found.
        z1 = "~"
        z2 = "~"
        z3 = "~"
        z4 = "~"
        z5 = "~"
        z6 = "~"
        z7 = "~"
        z8 = "~"
        zhubblock = "~"
        ' Hubblock
        If bau.form2_HubblockAktiviert = -1 And bau.form1_iHubblock_OK = -1 Then
            ' Filled from s_sonderheit_150 only if both lift-block flags equal -1.
            zhubblock = Trim(Mid(s_sonderheit_150, 1, 80))
        End If
        '
        Dim iSonder As Integer

        ' Original upper bound of s_sonderheit; new rows go after it, and the table is shrunk back
        ' to it before returning.
        Count = UBound(s_sonderheit)

        i = 0
        For Zusatz = 1 To 8
            ' Test, ob das Zusatzzubehoer mit "01" belegt ist.
            If Zusatz = 1 Then iSonder = bau.EndAus_s_iSonderheit1
            If Zusatz = 2 Then iSonder = bau.EndAus_s_iSonderheit2
            If Zusatz = 3 Then iSonder = bau.EndAus_s_iSonderheit3
            If Zusatz = 4 Then iSonder = bau.EndAus_s_iSonderheit4
            If Zusatz = 5 Then iSonder = bau.EndAus_s_iSonderheit5
            If Zusatz = 6 Then iSonder = bau.EndAus_s_iSonderheit6
            If Zusatz = 7 Then iSonder = bau.EndAus_s_iSonderheit7
            If Zusatz = 8 Then iSonder = bau.EndAus_s_iSonderheit8
            '##############################################################################################################
            If iSonder = -1 Then i = i + 1
            '##############################################################################################################
        Next Zusatz
        ' With no flag equal to -1, i stays 0, this ReDim keeps the same bound, and the next loop
        ' writes nothing, so the search sees only the original rows.
        ReDim Preserve s_sonderheit(UBound(s_sonderheit) + i)

        ' " und Leerzeichen auflösen. Falls ungleich Leerzeichen wird dieses zusätzlich in der Tabelle aufgenommen.
        i = 0
        ' Counter restarts so the rows fill Count + 1 upward in slot order, matching the count
        ' taken just before.
        For Zusatz = 1 To 8
            ' Test, ob das Zusatzzubehoer mit "01" belegt ist.
            iSonder = 0
            If Zusatz = 1 Then iSonder = bau.EndAus_s_iSonderheit1
            If Zusatz = 2 Then iSonder = bau.EndAus_s_iSonderheit2
            If Zusatz = 3 Then iSonder = bau.EndAus_s_iSonderheit3
            If Zusatz = 4 Then iSonder = bau.EndAus_s_iSonderheit4
            If Zusatz = 5 Then iSonder = bau.EndAus_s_iSonderheit5
            If Zusatz = 6 Then iSonder = bau.EndAus_s_iSonderheit6
            If Zusatz = 7 Then iSonder = bau.EndAus_s_iSonderheit7
            If Zusatz = 8 Then iSonder = bau.EndAus_s_iSonderheit8
            '##############################################################################################################
            If iSonder = -1 Then
                If Zusatz = 1 Then
                    UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit1_Unicode, bau.EndAus_s_Sonderheit1)
                    i = i + 1
                    ' The flagged text, passed through UTILITYUnicode_AufString first, becomes a
                    ' row padded or cut to 80 characters.
                    s_sonderheit(Count + i) = Mid(bau.EndAus_s_Sonderheit1 + Space(80), 1, 80)
                End If
                If Zusatz = 2 Then
                    UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit2_Unicode, bau.EndAus_s_Sonderheit2)
                    i = i + 1
                    s_sonderheit(Count + i) = Mid(bau.EndAus_s_Sonderheit2 + Space(80), 1, 80)
                End If
                If Zusatz = 3 Then
                    UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit3_Unicode, bau.EndAus_s_Sonderheit3)
                    i = i + 1
                    s_sonderheit(Count + i) = Mid(bau.EndAus_s_Sonderheit3 + Space(80), 1, 80)
                End If
                If Zusatz = 4 Then
                    UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit4_Unicode, bau.EndAus_s_Sonderheit4)
                    i = i + 1
                    s_sonderheit(Count + i) = Mid(bau.EndAus_s_Sonderheit4 + Space(80), 1, 80)
                End If
                If Zusatz = 5 Then
                    UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit5_Unicode, bau.EndAus_s_Sonderheit5)
                    i = i + 1
                    s_sonderheit(Count + i) = Mid(bau.EndAus_s_Sonderheit5 + Space(80), 1, 80)
                End If
                If Zusatz = 6 Then
                    UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit6_Unicode, bau.EndAus_s_Sonderheit6)
                    i = i + 1
                    s_sonderheit(Count + i) = Mid(bau.EndAus_s_Sonderheit6 + Space(80), 1, 80)
                End If
                If Zusatz = 7 Then
                    UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit7_Unicode, bau.EndAus_s_Sonderheit7)
                    i = i + 1
                    s_sonderheit(Count + i) = Mid(bau.EndAus_s_Sonderheit7 + Space(80), 1, 80)
                End If
                If Zusatz = 8 Then
                    UTILITYUnicode_AufString(bau.EndAus_s_Sonderheit8_Unicode, bau.EndAus_s_Sonderheit8)
                    i = i + 1
                    s_sonderheit(Count + i) = Mid(bau.EndAus_s_Sonderheit8 + Space(80), 1, 80)
                End If
            End If
        Next Zusatz

        '
        For Zusatz = 1 To 8
            If Zusatz = 1 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer1)
            If Zusatz = 2 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer2)
            If Zusatz = 3 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer3)
            If Zusatz = 4 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer4)
            If Zusatz = 5 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer5)
            If Zusatz = 6 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer6)
            If Zusatz = 7 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer7)
            If Zusatz = 8 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer8)
            If sNummer1 <> "" Then
                sText1 = "~"
                er = 0
                ' The key is compared on the row's first five characters after trimming. Example:
                ' number "7" matches a row starting "7    " but not one starting "70   ", since
                ' "70" is not equal to "7".
                For i = 0 To UBound(s_sonderheit)
                    If Trim(Mid(s_sonderheit(i), 1, 5)) = sNummer1 Then
                        sText1 = Trim(Mid(s_sonderheit(i), 1, 80))
                        er = -1
                        Exit For
                    End If
                Next i
                ' No match anywhere in the enlarged table gives "???".
                If er = 0 Then sText1 = "???"
                '
                If Zusatz = 1 Then z1 = sText1
                If Zusatz = 2 Then z2 = sText1
                If Zusatz = 3 Then z3 = sText1
                If Zusatz = 4 Then z4 = sText1
                If Zusatz = 5 Then z5 = sText1
                If Zusatz = 6 Then z6 = sText1
                If Zusatz = 7 Then z7 = sText1
                If Zusatz = 8 Then z8 = sText1
            End If
            '
        Next Zusatz
        '
        ReDim Preserve s_sonderheit(Count)

        ' The table is already back at its original upper bound here, so the appended rows do not
        ' remain in s_sonderheit after the call.
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same steps as the two routines above, but against sdin_sonderheit, sdin_sonderheit_150 and
    ''' the EndAus_sdin_ fields of bau, with the shared EndAus_ZubehoerNummer1 to 8 fields as keys.
    ''' </summary>
    Private Sub Aufbereiten_SDIN_WahlZubehoer(ByRef z1 As String, ByRef z2 As String, ByRef z3 As String, ByRef z4 As String, ByRef z5 As String, ByRef z6 As String, ByRef z7 As String, ByRef z8 As String, ByRef zhubblock As String)
        ' Deklaration
        Dim i As Integer
        Dim Count As Integer
        Dim Zusatz As Integer
        Dim sNummer1 As String = ""
        Dim sText1 As String = ""
        Dim er As Integer

        Utility_ErrPos = "01:Aufbereiten_SDIN_WahlZubehoer"

        z1 = "~"
        z2 = "~"
        z3 = "~"
        z4 = "~"
        z5 = "~"
        z6 = "~"
        z7 = "~"
        z8 = "~"
        zhubblock = "~"

        ' Hubblock
        If bau.form2_HubblockAktiviert = -1 And bau.form1_iHubblock_OK = -1 Then
            ' Filled from sdin_sonderheit_150 only when both lift-block flags equal -1.
            zhubblock = Trim(Mid(sdin_sonderheit_150, 1, 80))
        End If
        '
        Dim iSonder As Integer

        ' Count is both the base index for the appended rows and the bound the table returns to at
        ' the end.
        Count = UBound(sdin_sonderheit)

        i = 0
        For Zusatz = 1 To 8
            ' Test, ob das Zusatzzubehoer mit "01" belegt ist.
            If Zusatz = 1 Then iSonder = bau.EndAus_sdin_iSonderheit1
            If Zusatz = 2 Then iSonder = bau.EndAus_sdin_iSonderheit2
            If Zusatz = 3 Then iSonder = bau.EndAus_sdin_iSonderheit3
            If Zusatz = 4 Then iSonder = bau.EndAus_sdin_iSonderheit4
            If Zusatz = 5 Then iSonder = bau.EndAus_sdin_iSonderheit5
            If Zusatz = 6 Then iSonder = bau.EndAus_sdin_iSonderheit6
            If Zusatz = 7 Then iSonder = bau.EndAus_sdin_iSonderheit7
            If Zusatz = 8 Then iSonder = bau.EndAus_sdin_iSonderheit8
            '##############################################################################################################
            If iSonder = -1 Then i = i + 1
            '##############################################################################################################
        Next Zusatz
        ' Example: with all eight flags equal to -1 and Count = 40, i = 8 and the table grows to
        ' upper bound 48.
        ReDim Preserve sdin_sonderheit(UBound(sdin_sonderheit) + i)

        ' " und Leerzeichen auflösen. Falls ungleich Leerzeichen wird dieses zusätzlich in der Tabelle aufgenommen.
        i = 0
        ' iSonder is reset to 0 before the eight checks, so only a flag equal to -1 in the current
        ' slot appends a row.
        For Zusatz = 1 To 8
            ' Test, ob das Zusatzzubehoer mit "01" belegt ist.
            iSonder = 0
            If Zusatz = 1 Then iSonder = bau.EndAus_sdin_iSonderheit1
            If Zusatz = 2 Then iSonder = bau.EndAus_sdin_iSonderheit2
            If Zusatz = 3 Then iSonder = bau.EndAus_sdin_iSonderheit3
            If Zusatz = 4 Then iSonder = bau.EndAus_sdin_iSonderheit4
            If Zusatz = 5 Then iSonder = bau.EndAus_sdin_iSonderheit5
            If Zusatz = 6 Then iSonder = bau.EndAus_sdin_iSonderheit6
            If Zusatz = 7 Then iSonder = bau.EndAus_sdin_iSonderheit7
            If Zusatz = 8 Then iSonder = bau.EndAus_sdin_iSonderheit8
            '##############################################################################################################
            If iSonder = -1 Then
                If Zusatz = 1 Then
                    UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit1_Unicode, bau.EndAus_sdin_Sonderheit1)
                    i = i + 1
                    ' Each appended row is exactly 80 characters, so the five-character key test
                    ' and the 80-character read below work the same on appended and original rows.
                    sdin_sonderheit(Count + i) = Mid(bau.EndAus_sdin_Sonderheit1 + Space(80), 1, 80)
                End If
                If Zusatz = 2 Then
                    UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit2_Unicode, bau.EndAus_sdin_Sonderheit2)
                    i = i + 1
                    sdin_sonderheit(Count + i) = Mid(bau.EndAus_sdin_Sonderheit2 + Space(80), 1, 80)
                End If
                If Zusatz = 3 Then
                    UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit3_Unicode, bau.EndAus_sdin_Sonderheit3)
                    i = i + 1
                    sdin_sonderheit(Count + i) = Mid(bau.EndAus_sdin_Sonderheit3 + Space(80), 1, 80)
                End If
                If Zusatz = 4 Then
                    UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit4_Unicode, bau.EndAus_sdin_Sonderheit4)
                    i = i + 1
                    sdin_sonderheit(Count + i) = Mid(bau.EndAus_sdin_Sonderheit4 + Space(80), 1, 80)
                End If
                If Zusatz = 5 Then
                    UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit5_Unicode, bau.EndAus_sdin_Sonderheit5)
                    i = i + 1
                    sdin_sonderheit(Count + i) = Mid(bau.EndAus_sdin_Sonderheit5 + Space(80), 1, 80)
                End If
                If Zusatz = 6 Then
                    UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit6_Unicode, bau.EndAus_sdin_Sonderheit6)
                    i = i + 1
                    sdin_sonderheit(Count + i) = Mid(bau.EndAus_sdin_Sonderheit6 + Space(80), 1, 80)
                End If
                If Zusatz = 7 Then
                    UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit7_Unicode, bau.EndAus_sdin_Sonderheit7)
                    i = i + 1
                    sdin_sonderheit(Count + i) = Mid(bau.EndAus_sdin_Sonderheit7 + Space(80), 1, 80)
                End If
                If Zusatz = 8 Then
                    UTILITYUnicode_AufString(bau.EndAus_sdin_Sonderheit8_Unicode, bau.EndAus_sdin_Sonderheit8)
                    i = i + 1
                    sdin_sonderheit(Count + i) = Mid(bau.EndAus_sdin_Sonderheit8 + Space(80), 1, 80)
                End If
            End If
        Next Zusatz

        '
        For Zusatz = 1 To 8
            If Zusatz = 1 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer1)
            If Zusatz = 2 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer2)
            If Zusatz = 3 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer3)
            If Zusatz = 4 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer4)
            If Zusatz = 5 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer5)
            If Zusatz = 6 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer6)
            If Zusatz = 7 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer7)
            If Zusatz = 8 Then sNummer1 = Trim(bau.EndAus_ZubehoerNummer8)
            ' A blank number leaves the output at "~" and skips the search.
            If sNummer1 <> "" Then
                sText1 = "~"
                er = 0
                ' First match wins, searching original rows before appended ones.
                For i = 0 To UBound(sdin_sonderheit)
                    If Trim(Mid(sdin_sonderheit(i), 1, 5)) = sNummer1 Then
                        sText1 = Trim(Mid(sdin_sonderheit(i), 1, 80))
                        er = -1
                        Exit For
                    End If
                Next i
                ' er = 0 means the whole table was scanned without a match.
                If er = 0 Then sText1 = "???"
                '
                If Zusatz = 1 Then z1 = sText1
                If Zusatz = 2 Then z2 = sText1
                If Zusatz = 3 Then z3 = sText1
                If Zusatz = 4 Then z4 = sText1
                If Zusatz = 5 Then z5 = sText1
                If Zusatz = 6 Then z6 = sText1
                If Zusatz = 7 Then z7 = sText1
                If Zusatz = 8 Then z8 = sText1
            End If
            '
        Next Zusatz
        '
        ReDim Preserve sdin_sonderheit(Count)

        ' sdin_sonderheit has already been cut back to upper bound Count, keeping only its
        ' original rows.
        Exit Sub

    End Sub

End Module
