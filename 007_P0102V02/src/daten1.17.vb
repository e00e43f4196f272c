' Formats the results for the valve entries on this form and writes them to result labels, list
' view headers and the Temperg list boxes. Each AE helper reads from bau when pos is -99 and
' otherwise reads entry pos of a Temperg list. The numeric helpers share the UNIT variables as
' scratch space and must call UnitUmrechnen, UnitAufbereiten, UTILITYFixWert and UnitBestimmenText
' in that order, because each step reads what the previous one left there. TypAufbereiten adds one
' entry per pass to several Temperg lists, so index i in each list belongs to entry i of
' Temperg_12. Each routine first stores its name in Utility_ErrPos, which the error handler in
' TypAufbereiten shows in its message title.
Imports DatenLibrary
Imports Export

Partial Public Class daten1
    Inherits Form

    ''' <summary>
    ''' Reads characters 3 to 6 of bau.form2_erganschlusskon and sets two labels for each character.
    ''' " " clears the labels and makes them black; "O", "E" and "I" show MDIALOG(2, 93), (2, 94) or
    ''' (2, 91) in dark green, red or blue. Any other character, or a string too short to reach that
    ''' position (Mid then returns ""), leaves the pair's text and colour as they were.
    ''' </summary>
    Private Sub AEPNorCL()

        If Mid(bau.form2_erganschlusskon, 3, 1) = " " Then
            ErgLabel_5.Text = ""
            ErgLabel_21.Text = ""
            ErgLabel_5.ForeColor = Color.Black
            ErgLabel_21.ForeColor = Color.Black
        ElseIf Mid(bau.form2_erganschlusskon, 3, 1) = "O" Then
            ErgLabel_5.Text = MDIALOG(2, 93)
            ErgLabel_21.Text = MDIALOG(2, 93)
            ErgLabel_5.ForeColor = Color.DarkGreen
            ErgLabel_21.ForeColor = Color.DarkGreen
        ElseIf Mid(bau.form2_erganschlusskon, 3, 1) = "E" Then
            ErgLabel_5.Text = MDIALOG(2, 94)
            ErgLabel_21.Text = MDIALOG(2, 94)
            ErgLabel_5.ForeColor = Color.Red
            ErgLabel_21.ForeColor = Color.Red
        ElseIf Mid(bau.form2_erganschlusskon, 3, 1) = "I" Then
            ErgLabel_5.Text = MDIALOG(2, 91)
            ErgLabel_21.Text = MDIALOG(2, 91)
            ErgLabel_5.ForeColor = Color.Blue
            ErgLabel_21.ForeColor = Color.Blue
        End If

        ' Character 4 drives ErgLabel_10 and ErgLabel_22. It uses the same code-to-text and
        ' code-to-colour mapping as character 3 above.
        If Mid(bau.form2_erganschlusskon, 4, 1) = " " Then
            ErgLabel_10.Text = ""
            ErgLabel_22.Text = ""
            ErgLabel_10.ForeColor = Color.Black
            ErgLabel_22.ForeColor = Color.Black
        ElseIf Mid(bau.form2_erganschlusskon, 4, 1) = "O" Then
            ErgLabel_10.Text = MDIALOG(2, 93)
            ErgLabel_22.Text = MDIALOG(2, 93)
            ErgLabel_10.ForeColor = Color.DarkGreen
            ErgLabel_22.ForeColor = Color.DarkGreen
        ElseIf Mid(bau.form2_erganschlusskon, 4, 1) = "E" Then
            ErgLabel_10.Text = MDIALOG(2, 94)
            ErgLabel_22.Text = MDIALOG(2, 94)
            ErgLabel_10.ForeColor = Color.Red
            ErgLabel_22.ForeColor = Color.Red
        ElseIf Mid(bau.form2_erganschlusskon, 4, 1) = "I" Then
            ErgLabel_10.Text = MDIALOG(2, 91)
            ErgLabel_22.Text = MDIALOG(2, 91)
            ErgLabel_10.ForeColor = Color.Blue
            ErgLabel_22.ForeColor = Color.Blue
        End If

        ' Character 5 drives ErgLabel_17 and ErgLabel_25.
        If Mid(bau.form2_erganschlusskon, 5, 1) = " " Then
            ErgLabel_17.Text = ""
            ErgLabel_25.Text = ""
            ErgLabel_17.ForeColor = Color.Black
            ErgLabel_25.ForeColor = Color.Black
        ElseIf Mid(bau.form2_erganschlusskon, 5, 1) = "O" Then
            ErgLabel_17.Text = MDIALOG(2, 93)
            ErgLabel_25.Text = MDIALOG(2, 93)
            ErgLabel_17.ForeColor = Color.DarkGreen
            ErgLabel_25.ForeColor = Color.DarkGreen
        ElseIf Mid(bau.form2_erganschlusskon, 5, 1) = "E" Then
            ErgLabel_17.Text = MDIALOG(2, 94)
            ErgLabel_25.Text = MDIALOG(2, 94)
            ErgLabel_17.ForeColor = Color.Red
            ErgLabel_25.ForeColor = Color.Red
        ElseIf Mid(bau.form2_erganschlusskon, 5, 1) = "I" Then
            ErgLabel_17.Text = MDIALOG(2, 91)
            ErgLabel_25.Text = MDIALOG(2, 91)
            ErgLabel_17.ForeColor = Color.Blue
            ErgLabel_25.ForeColor = Color.Blue
        End If

        ' Character 6 drives ErgLabel_18 and ErgLabel_28. This is the last position that AEPNorCL
        ' reads.
        If Mid(bau.form2_erganschlusskon, 6, 1) = " " Then
            ErgLabel_18.Text = ""
            ErgLabel_28.Text = ""
            ErgLabel_18.ForeColor = Color.Black
            ErgLabel_28.ForeColor = Color.Black
        ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "O" Then
            ErgLabel_18.Text = MDIALOG(2, 93)
            ErgLabel_28.Text = MDIALOG(2, 93)
            ErgLabel_18.ForeColor = Color.DarkGreen
            ErgLabel_28.ForeColor = Color.DarkGreen
        ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "E" Then
            ErgLabel_18.Text = MDIALOG(2, 94)
            ErgLabel_28.Text = MDIALOG(2, 94)
            ErgLabel_18.ForeColor = Color.Red
            ErgLabel_28.ForeColor = Color.Red
        ElseIf Mid(bau.form2_erganschlusskon, 6, 1) = "I" Then
            ErgLabel_18.Text = MDIALOG(2, 91)
            ErgLabel_28.Text = MDIALOG(2, 91)
            ErgLabel_18.ForeColor = Color.Blue
            ErgLabel_28.ForeColor = Color.Blue
        End If

    End Sub
    ''' <summary>
    ''' Covers characters 1 and 2 of the same string with one label each, ErgLabel_19 and
    ''' ErgLabel_20. The mapping is the same as in AEPNorCL, and an unmatched character again leaves
    ''' the label unchanged.
    ''' </summary>
    Private Sub AEZYL()

        If Mid(bau.form2_erganschlusskon, 1, 1) = " " Then
            ErgLabel_19.Text = ""
            ErgLabel_19.ForeColor = Color.Black
        ElseIf Mid(bau.form2_erganschlusskon, 1, 1) = "O" Then
            ErgLabel_19.Text = MDIALOG(2, 93)
            ErgLabel_19.ForeColor = Color.DarkGreen
        ElseIf Mid(bau.form2_erganschlusskon, 1, 1) = "E" Then
            ErgLabel_19.Text = MDIALOG(2, 94)
            ErgLabel_19.ForeColor = Color.Red
        ElseIf Mid(bau.form2_erganschlusskon, 1, 1) = "I" Then
            ErgLabel_19.Text = MDIALOG(2, 91)
            ErgLabel_19.ForeColor = Color.Blue
        End If

        If Mid(bau.form2_erganschlusskon, 2, 1) = " " Then
            ErgLabel_20.Text = ""
            ErgLabel_20.ForeColor = Color.Black
        ElseIf Mid(bau.form2_erganschlusskon, 2, 1) = "O" Then
            ErgLabel_20.Text = MDIALOG(2, 93)
            ErgLabel_20.ForeColor = Color.DarkGreen
        ElseIf Mid(bau.form2_erganschlusskon, 2, 1) = "E" Then
            ErgLabel_20.Text = MDIALOG(2, 94)
            ErgLabel_20.ForeColor = Color.Red
        ElseIf Mid(bau.form2_erganschlusskon, 2, 1) = "I" Then
            ErgLabel_20.Text = MDIALOG(2, 91)
            ErgLabel_20.ForeColor = Color.Blue
        End If

    End Sub
    ''' <summary>
    ''' Returns a percentage string through raadruckprozent. pos = -99 takes
    ''' bau.form2_armaturpaprozent; otherwise the value is the six characters starting at position
    ''' 17 of Temperg_13 entry pos.
    ''' </summary>
    Private Sub AEADRUCK(ByVal pos As Integer, ByRef raadruckprozent As String)

        Utility_ErrPos = "01:AEADRUCK"
        If pos = -99 Then
            raadruckprozent = bau.form2_armaturpaprozent
        Else
            raadruckprozent = Mid(Temperg_13.Items(pos).ToString, 17, 6)
        End If
        ' Trims the value before UTILITYFixWert(3, 2, ...) processes it. " %" is appended only
        ' after that call. For example, "  12.5" taken from the list becomes "12.5", is passed
        ' through the fix step, and then gets the percent sign.
        raadruckprozent = Trim$(raadruckprozent)
        UTILITYFixWert(3, 2, raadruckprozent, "")
        raadruckprozent = raadruckprozent + " %"

    End Sub
    ''' <summary>
    ''' Sets the captions of list view columns 0 to 8 from MDIALOG(2, 75) to MDIALOG(2, 85), so LV1
    ''' must already have at least nine columns.
    ''' </summary>
    Private Sub InitListView()

        Utility_ErrPos = "01:InitListview"
        LV1.Columns.Item(0).Text = MDIALOG(2, 75)
        LV1.Columns.Item(1).Text = MDIALOG(2, 76)
        ' The header of column 2 depends on two radio button groups. RB1_1 always gives text 78.
        ' RB1_0 gives text 77 when RB3_1 or RB4_1 is checked and text 79 otherwise. If neither RB1
        ' button is checked, the header keeps its previous text.
        If RB3_1.Checked Or RB4_1.Checked Then
            If RB1_0.Checked Then
                LV1.Columns.Item(2).Text = MDIALOG(2, 77)
            Else
                If RB1_1.Checked Then
                    LV1.Columns.Item(2).Text = MDIALOG(2, 78)
                End If
            End If
        Else
            If RB1_0.Checked Then
                LV1.Columns.Item(2).Text = MDIALOG(2, 79)
            Else
                If RB1_1.Checked Then
                    LV1.Columns.Item(2).Text = MDIALOG(2, 78)
                End If
            End If
        End If
        LV1.Columns.Item(3).Text = MDIALOG(2, 80)
        LV1.Columns.Item(4).Text = MDIALOG(2, 81)
        LV1.Columns.Item(5).Text = MDIALOG(2, 82)
        LV1.Columns.Item(6).Text = MDIALOG(2, 83)
        LV1.Columns.Item(7).Text = MDIALOG(2, 84)
        LV1.Columns.Item(8).Text = MDIALOG(2, 85)

    End Sub
    ''' <summary>
    ''' Builds rapvs as "value unit" in unit group 17, converting from unit 1 to the output unit
    ''' stored in bau.AusgabeUnit(17). rapvs is cleared first, so every path that does not format a
    ''' value returns "".
    ''' </summary>
    Private Sub AEPVS(ByVal pos As Integer, ByVal vflag As Integer, ByRef rapvs As String)

        Utility_ErrPos = "01:AEPVS"
        rapvs = ""

        ' Uses bau.form2_armaturpvs only when pos is -99 and the field differs from 3.0E+33. Every
        ' other case goes to the list branch.
        If bau.form2_armaturpvs <> 3.0E+33F AndAlso pos = -99 Then
            UNITWert = bau.form2_armaturpvs
            UNITGruppe = 17
            UNITEinheitNeu = CInt(bau.AusgabeUnit(17))
            UNITEinheit = 1
            ' The conversion result goes into UNITErgebnis. UnitAufbereiten then writes the
            ' formatted text to UNITra with Utility_sdecimal, and UTILITYFixWert(4, 3, ...)
            ' handles UNITra before UnitBestimmenText supplies the unit label that is joined after
            ' a space.
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 1)
            UTILITYFixWert(4, 3, UNITra, "")
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            rapvs = UNITra + " " + UNITText
        Else
            Utility_ErrPos = "02:AEPVS"
            ' Only vflag = -1 reads the first 10 characters of Temperg_4 entry pos as the value.
            ' Any other vflag leaves rapvs empty.
            If vflag = -1 Then
                UNITGruppe = 17
                UNITEinheitNeu = CInt(bau.AusgabeUnit(17))
                UNITEinheit = 1
                UNITWert = Mid(Temperg_4.Items.Item(pos), 1, 10)
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 1)
                UTILITYFixWert(4, 3, UNITra, "")
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                rapvs = UNITra + " " + UNITText
            Else
                rapvs = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' Formats the value from bau.form2_armatursitz (pos = -99) or from Temperg_8 entry pos. It
    ''' converts in unit group 3 from unit 3 to bau.AusgabeUnit(3) and returns "value unit" in
    ''' rasitz. Unlike AEPVS and AEVMAX there is no 3.0E+33 check and no vflag test, so a value is
    ''' always formatted.
    ''' </summary>
    Private Sub AESITZ(ByVal pos As Integer, ByRef rasitz As String)

        Utility_ErrPos = "01:AESITZ"
        UNITGruppe = 3
        UNITEinheitNeu = CInt(bau.AusgabeUnit(3))
        UNITEinheit = 3
        If pos = -99 Then
            UNITWert = bau.form2_armatursitz
        Else
            UNITWert = Temperg_8.Items.Item(pos).ToString
        End If
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
        ' Uses the fix arguments 4, 2 here, where AEPVS and AEVMAX pass 4, 3.
        UTILITYFixWert(4, 2, UNITra, "")
        UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
        rasitz = UNITra + " " + UNITText

    End Sub
    ''' <summary>
    ''' Returns a formatted value in unit group 9 together with its percent string. The source is
    ''' either bau (pos = -99 and bau.form2_armaturvmax differs from 3.0E+33) or one of Temperg_1,
    ''' Temperg_2 or Temperg_3 at entry pos, chosen from those three values.
    ''' </summary>
    Private Sub AEVMAX(ByVal pos As Integer, ByVal vflag As Integer, ByRef ravmax As String, ByRef ravmaxprozent As String)

        Dim vm(2) As Single
        Dim i As Single
        Dim fehler As Integer
        Dim Index As Integer
        Dim imax As Integer

        Utility_ErrPos = "01:AEVMAX"

        ravmax = ""
        ravmaxprozent = ""

        ' In the bau branch, the percent comes from bau.form2_armaturvmaxprozent. It is trimmed,
        ' fixed with (3, 2), and then gets " %" appended, as in AEADRUCK.
        If bau.form2_armaturvmax <> 3.0E+33F AndAlso pos = -99 Then
            UNITWert = bau.form2_armaturvmax
            UNITGruppe = 9
            UNITEinheitNeu = CInt(bau.AusgabeUnit(9))
            UNITEinheit = 1
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
            UTILITYFixWert(4, 3, UNITra, "")
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            ravmax = UNITra + " " + UNITText
            ravmaxprozent = Trim$(bau.form2_armaturvmaxprozent)
            UTILITYFixWert(3, 2, ravmaxprozent, "")
            ravmaxprozent = ravmaxprozent + " %"
        Else
            Utility_ErrPos = "02:AEVMAX"
            ' Loads the first 10 characters of entry pos from the three lists into vm. The
            ' string-to-Single conversion is implicit. UTILITYMaxWert receives vm with 2 as the
            ' last index.
            If vflag = -1 Then
                vm(0) = Mid(Temperg_1.Items.Item(pos).ToString, 1, 10)
                vm(1) = Mid(Temperg_2.Items.Item(pos).ToString, 1, 10)
                vm(2) = Mid(Temperg_3.Items.Item(pos).ToString, 1, 10)
                imax = UTILITYMaxWert(vm, 2, i, fehler)
                Index = 0
                ' Maps the fehler value returned by UTILITYMaxWert to a list: 0 selects Temperg_1,
                ' 1 selects Temperg_2 and 2 selects Temperg_3. For any other fehler, Index stays
                ' 0, no list entry is read, and ravmaxprozent is only " %".
                If fehler = 0 Then
                    Index = 1
                End If
                If fehler = 1 Then
                    Index = 2
                End If
                If fehler = 2 Then
                    Index = 3
                End If
                If Index = 1 Then
                    UNITWert = Mid(Temperg_1.Items.Item(pos).ToString, 1, 10)
                End If
                If Index = 2 Then
                    UNITWert = Mid(Temperg_2.Items.Item(pos).ToString, 1, 10)
                End If
                If Index = 3 Then
                    UNITWert = Mid(Temperg_3.Items.Item(pos).ToString, 1, 10)
                End If
                UNITGruppe = 9
                UNITEinheitNeu = CInt(bau.AusgabeUnit(9))
                UNITEinheit = 1
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                UTILITYFixWert(4, 3, UNITra, "")
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
                ravmax = UNITra + " " + UNITText
                ' The percent is taken from characters 17 to 22 of the same entry that supplied
                ' the value, so the value and its percent always come from the same list.
                If Index = 1 Then
                    ravmaxprozent = Mid(Temperg_1.Items.Item(pos).ToString, 17, 6)
                End If
                If Index = 2 Then
                    ravmaxprozent = Mid(Temperg_2.Items.Item(pos).ToString, 17, 6)
                End If
                If Index = 3 Then
                    ravmaxprozent = Mid(Temperg_3.Items.Item(pos).ToString, 17, 6)
                End If
                ravmaxprozent = Trim$(ravmaxprozent)
                UTILITYFixWert(3, 2, ravmaxprozent, "")
                ravmaxprozent = ravmaxprozent + " %"
            Else
                ravmax = ""
                ravmaxprozent = ""
            End If
        End If

        vm = Nothing

    End Sub
    ''' <summary>
    ''' Fills the parallel Temperg lists for each of the erganzahl entries in Temperg_12. It looks
    ''' up each entry's VDATEN record and cuts fields out of it by fixed positions. If a step fails,
    ''' L0 reports the error and Resume Next continues with the following statement, so the loop
    ''' carries on with the next step.
    ''' </summary>
    Private Sub TypAufbereiten(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByRef fehler As Integer, ByVal norm As String, ByVal druckstufe_ber As String, _
                           ByVal dinnenL As Single, ByVal dinnenR As Single, ByVal daussenL As Single, ByVal daussenR As Single)

        Dim cls As Integer
        Dim vdatensatz As String
        Dim ra As String
        Dim besttemp As String
        Dim konstruktion As String
        Dim vdatensuch As String
        Dim i As Integer
        Dim dn As Single
        Dim prest As String
        Dim prerun As String
        Dim preunder As String
        Dim armatur As String
        Dim raclass As String
        Dim raanschluss As String
        Dim ranorm As String
        Dim rads As String
        Dim DH As Single
        Dim faktor As String
        Dim resdinnenl As String
        Dim resdaussenl As String
        Dim restext As String
        Dim zetasitz As Single
        Dim zetaprerun As Single
        Dim zetafirst As Single
        Dim zetalength As Single
        Dim ekl As String
        Dim rer As String
        Dim [rem] As String
        Dim rel As String
        Dim rez As String
        Dim raz As String
        Dim rek As String
        Dim vdatenz As String

        On Error GoTo L0
        Utility_ErrPos = "01:TypAufbereiten"
        UTILITYDebugAusgabe(TW, "[" + Utility_ErrPos + "]", 1, 0, 0)
        fehler = 0

        norm = UCase(norm)

        ' Construction and connection parts are worked out once before the loop, and every entry
        ' then reuses them.
        TYPAUFBEREITEN_KONSTRUKTION(konstruktion)
        TYPAUFBEREITEN_ANSCHLUSS(norm, ra, raanschluss, [rem], rel)

        For i = 0 To erganzahl - 1
            besttemp = RTrim(Temperg_12.Items(i).ToString())
            ' The last five characters of the right-trimmed entry give the VDATEN index. For
            ' example, an entry ending in "   42" selects VDATEN(42).
            cls = Val(Microsoft.VisualBasic.Right(besttemp, 5))
            vdatensatz = VDATEN(cls)
            UTILITYDebugAusgabe(TW, "VdatenTyp : " + vdatensatz + " |", 2, 0, 0)
            ' Takes fields from fixed positions: characters 13 and 14 of the entry (plus a space),
            ' record characters 2 to 5 (left-trimmed), record characters 10 to 13, and 10
            ' characters starting at ArmaPos.
            armatur = Mid(besttemp, 13, 2) + " "
            prest = LTrim(Mid(vdatensatz, 2, 4))
            prerun = Mid(vdatensatz, 10, 4)
            raclass = RTrim(Mid(vdatensatz, ArmaPos, 10))
            ' preunder copies prest before TYPAUFBEREITEN_DS receives it. As a result, vdatenz,
            ' Temperg_18 and Temperg_19 hold the value as read from the record, while vdatensuch,
            ' Temperg_9 and Temperg_11 hold whatever prest is after that call.
            preunder = prest
            TYPAUFBEREITEN_DS(norm, [rem], rel, ranorm, rads, prest)
            vdatensuch = raclass + " "
            vdatensuch = vdatensuch + armatur + " "
            vdatensuch = vdatensuch + prest + " "
            vdatensuch = vdatensuch + prerun + " "
            vdatensuch = vdatensuch + konstruktion + " "
            vdatensuch = vdatensuch + ra
            vdatenz = raclass + " "
            vdatenz = vdatenz + armatur + " "
            vdatenz = vdatenz + preunder + " "
            vdatenz = vdatenz + prerun + " "
            vdatenz = vdatenz + konstruktion + " "
            vdatenz = vdatenz + ra

            ' Padding with 30 spaces and then cutting to 30 characters gives every key exactly 30
            ' characters. For example, a 22-character key gets 8 trailing spaces and a
            ' 35-character key loses its last 5.
            Temperg_9.Items.Add(Mid(vdatensuch + Space(30), 1, 30))
            Temperg_10.Items.Add(Trim$(prerun))
            Temperg_11.Items.Add(Trim$(prest))
            Temperg_18.Items.Add(Trim$(preunder))
            Temperg_19.Items.Add(Mid(vdatenz + Space(30), 1, 30))

            ' Reads the five characters starting at position 38 with Val and stores them with
            ' three decimals. For example, "   50" becomes "50.000".
            dn = Val(Mid(vdatensatz, 38, 5))
            Temperg_8.Items.Add(Format(dn, "#####0.000"))
            ' When bau.form23_konzetasitz equals 3.0E+33, each entry gets its own value. The value
            ' comes from VA500_VA510_ZETASITZ for classes VA500 and VA510 (compared
            ' case-insensitively after trimming) and from the record at ZetaSitzPos for all other
            ' classes. Otherwise the bau value is stored for every entry.
            If bau.form23_konzetasitz = 3.0E+33F Then
                If UCase(RTrim(raclass)) = "VA500" Then
                    VA500_VA510_ZETASITZ(TW, norm, [rem], prerun, prest, dn, dinnenL, daussenL, dinnenR, daussenR, _
                                         zetasitz, zetaprerun, zetafirst, zetalength, faktor, resdinnenl, resdaussenl, restext)
                Else
                    If UCase(RTrim(raclass)) = "VA510" Then
                        VA500_VA510_ZETASITZ(TW, norm, [rem], prerun, prest, dn, dinnenL, daussenL, dinnenR, daussenR, _
                                             zetasitz, zetaprerun, zetafirst, zetalength, faktor, resdinnenl, resdaussenl, restext)
                    Else
                        zetasitz = Val(Mid(vdatensatz, ZetaSitzPos, 7))
                    End If
                End If
                If zetasitz = 3.0E+33F Then
                    ' A computed 3.0E+33 is stored as the literal "3E+33     " instead of being
                    ' passed to the "######0.00" format.
                    Temperg_17.Items.Add("3E+33     ")
                Else
                    Temperg_17.Items.Add(Format(zetasitz, "######0.00"))
                End If
            Else
                Temperg_17.Items.Add(Format(bau.form23_konzetasitz, "######0.00"))
            End If
            TYPAUFBEREITEN_PNorCL_KON(TW, norm, druckstufe_ber, [rem], rel, ekl, rer, rez, raz, rek)
            ' Joins the five connection parts with "|" into one entry, in the order ekl, rer, rez,
            ' raz, rek.
            Temperg_22.Items.Add(ekl + "|" + rer + "|" + rez + "|" + raz + "|" + rek)
            ' A handwheel value of 3.0E+33 is stored as 0. For example, "125" becomes "125.00" and
            ' 3.0E+33 becomes "0.00".
            DH = Val(Mid(vdatensatz, DHandradPos, 10))
            If DH = 3.0E+33F Then
                DH = 0
            End If
            Temperg_23.Items.Add(Format(DH, "######0.00"))
        Next i
        Utility_ErrPos = "99:TypAufbereiten"
        UTILITYDebugAusgabe(TW, "[" + Utility_ErrPos + "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub

' The handler's message title includes the last Utility_ErrPos, which names the failing routine
' and step. Resume Next then returns to the statement after the one that raised the error.
L0:     Utility_Titel = UDIALOG(0, 0) + " " + "[" + Utility_ErrPos + "]"
        Utility_Meldung = UDIALOG(0, 9) + Utility_NL
        Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next

    End Sub
    ''' <summary>
    ''' Returns in konstruktion the trimmed first seven characters of the first LB8_1 entry whose
    ''' number matches bau.form2_ikonstruktion. If no entry matches, it returns "?".
    ''' </summary>
    Private Sub TYPAUFBEREITEN_KONSTRUKTION(ByRef konstruktion As String)

        On Error Resume Next

        Utility_ErrPos = "01:TYPAUFBEREITEN_KONSTRUKTION"
        konstruktion = "?"
        Dim i As Integer
        Dim kattemp As String
        Dim intkat As Integer
        Dim sp As Integer

        For i = 0 To LB8_1.Items.Count - 1
            kattemp = LB8_1.Items(i).ToString
            ' The number is read as four characters following the first "|". For example, "ABC
            ' |0012" gives sp = 7 and Substring(8, 4) = "0012", which Val turns into 12. When an
            ' entry has no "|", IndexOf returns -1 and the number is read from the first four
            ' characters.
            sp = kattemp.IndexOf("|")
            intkat = Val(kattemp.Substring(sp + 1, 4))
            If intkat = bau.form2_ikonstruktion Then
                konstruktion = Trim(Mid(kattemp, 1, 7))
                Exit For
            End If
        Next i
        Utility_ErrPos = "99:TYPAUFBEREITEN_KONSTRUKTION"

    End Sub

End Class
