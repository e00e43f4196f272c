' Reads a drive setup from the form's controls into bau fields, fills the drive-head list boxes
' from a matching VDATEN record, loads four data pools while showing progress text, and appends
' icon-prefixed lines to the RTB1 rich text box. Auslesen picks one of four branches from the
' radio buttons and reads list-box item strings by fixed columns: characters 1 to 30 as display
' text and the characters from column 32 as a code. AntriebsKopfBelegen needs GewDS, GewDN,
' GewSitz, VDATEN and VDATENanz set before it runs, and it matches against column 32 of AK_deu in
' the same layout. Every item it adds goes to all three drive-head lists, so they hold the same
' entries in the same order. Each method first sets Utility_ErrPos to a position tag.
Option Strict Off
Option Explicit On

Partial Public Class daten2
    Inherits System.Windows.Forms.Form

    Sub Auslesen(Optional ByVal woher As String = "")
        ' Any runtime error, such as an empty SelectedItem, skips only that statement, so the
        ' matching bau field keeps whatever value it had before.
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"
        woher = Trim(UCase(woher))
        ' Agew is reset to 0 first, so if no radio button is checked the HR branch below runs. If
        ' several are checked, the later test wins, e.g. RB1_0 and RB1_2 both checked gives 1
        ' (AUMA).
        bau.form7_Agew = 0
        If RB1_0.Checked = True Then bau.form7_Agew = 5
        If RB1_1.Checked = True Then bau.form7_Agew = 0
        If RB1_2.Checked = True Then bau.form7_Agew = 1
        If RB1_3.Checked = True Then bau.form7_Agew = 2

        ' Only the branch for the chosen Agew writes its fields. Fields a branch does not touch,
        ' e.g. werte1_6 and werte1_7 in HR or gopt2 outside AUMA/EMG, keep their earlier values.
        If bau.form7_Agew = 5 Then
            'Wir sind in VARIO
            bau.form7_antriebstext = MDIALOG(7, 2)
            WertAuslesen(Text0_0, bau.form7_werte1_0)
            WertAuslesen(Text0_1, bau.form7_werte1_1)
            WertAuslesen(Text0_2, bau.form7_werte1_2)
            WertAuslesen(Text0_3, bau.form7_werte1_3)
            WertAuslesen(Text0_4, bau.form7_werte1_4)
            WertAuslesen(Text0_5, bau.form7_werte1_5)
            With LBMediumKraft
                ' Val on the three characters from column 32 takes the leading number and ignores
                ' leading spaces, e.g. "  7" gives 7. Text that does not start with a digit gives
                ' 0.
                bau.form7_imedium = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_mediumtext = Mid(.SelectedItem.ToString, 1, 30)
            End With
        End If
        If bau.form7_Agew = 0 Then
            'Wir sind in HR
            bau.form7_antriebstext = MDIALOG(7, 3)
            WertAuslesen(Text1_0, bau.form7_werte1_0)
            WertAuslesen(Text1_1, bau.form7_werte1_1)
            WertAuslesen(Text1_2, bau.form7_werte1_2)
            WertAuslesen(Text1_3, bau.form7_werte1_3)
            WertAuslesen(Text1_4, bau.form7_werte1_4)
            WertAuslesen(Text1_5, bau.form7_werte1_5)
            WertAuslesen(Text1_8, bau.form7_werte1_8)
            With LBMediumHR
                bau.form7_imedium = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_mediumtext = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBAntriebskopfHR
                ' AKgew keeps the single character at column 32 as text rather than a number. It
                ' is the same character AntriebsKopfBelegen matched when it filled this list.
                bau.form7_AKgew = Mid(.SelectedItem.ToString, 32, 1)
            End With
            With LBGetriebeTypHR
                bau.form7_Ggew = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_getriebetext = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBGetriebeHR
                bau.form7_gopt1 = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_getriebeoption1text = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBAntriebHR
                bau.form7_aopt1 = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_antriebopt1text = Mid(.SelectedItem.ToString, 1, 30)
            End With
        End If
        If bau.form7_Agew = 1 Then
            'Wir sind in AUMA
            bau.form7_antriebstext = MDIALOG(7, 4)
            WertAuslesen(Text2_0, bau.form7_werte1_0)
            WertAuslesen(Text2_1, bau.form7_werte1_1)
            WertAuslesen(Text2_2, bau.form7_werte1_2)
            WertAuslesen(Text2_3, bau.form7_werte1_3)
            WertAuslesen(Text2_4, bau.form7_werte1_4)
            WertAuslesen(Text2_5, bau.form7_werte1_5)
            WertAuslesen(Text2_6, bau.form7_werte1_6)
            WertAuslesen(Text2_7, bau.form7_werte1_7)
            With LBMediumAUMA
                bau.form7_imedium = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_mediumtext = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBAntriebskopfAUMA
                bau.form7_AKgew = Mid(.SelectedItem.ToString, 32, 1)
            End With
            With LBGetriebeTypAUMA
                bau.form7_Ggew = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_getriebetext = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBGetriebeAUMA
                bau.form7_gopt1 = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_getriebeoption1text = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBAntriebsOptionAUMA
                bau.form7_gopt2 = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_getriebeoption2text = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBAntriebAUMA
                ' Only the first 10 characters of the item are stored. SelectedIndex is kept
                ' alongside and is -1 when nothing is selected.
                bau.form7_spannungfrequenz = Mid(.SelectedItem.ToString, 1, 10)
                bau.form7_LBAntriebIndex = .SelectedIndex
            End With
        End If
        If bau.form7_Agew = 2 Then
            'Wir sind in EMG
            bau.form7_antriebstext = MDIALOG(7, 5)
            WertAuslesen(Text3_0, bau.form7_werte1_0)
            WertAuslesen(Text3_1, bau.form7_werte1_1)
            WertAuslesen(Text3_2, bau.form7_werte1_2)
            WertAuslesen(Text3_3, bau.form7_werte1_3)
            WertAuslesen(Text3_4, bau.form7_werte1_4)
            WertAuslesen(Text3_5, bau.form7_werte1_5)
            WertAuslesen(Text3_6, bau.form7_werte1_6)
            WertAuslesen(Text3_7, bau.form7_werte1_7)
            With LBMediumEMG
                bau.form7_imedium = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_mediumtext = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBAntriebskopfEMG
                bau.form7_AKgew = Mid(.SelectedItem.ToString, 32, 1)
            End With
            With LBGetriebeTypEMG
                bau.form7_Ggew = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_getriebetext = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBGetriebeEMG
                bau.form7_gopt1 = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_getriebeoption1text = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBAntriebsOptionEMG
                bau.form7_gopt2 = Val(Mid(.SelectedItem.ToString, 32, 3))
                bau.form7_getriebeoption2text = Mid(.SelectedItem.ToString, 1, 30)
            End With
            With LBAntriebEMG
                bau.form7_spannungfrequenz = Mid(.SelectedItem.ToString, 1, 10)
                bau.form7_LBAntriebIndex = .SelectedIndex
            End With
        End If
    End Sub

    ''' <summary>
    ''' s picks the language of the added entries: "D" adds AK_deu, "E" adds AK_eng, and any other
    ''' value adds nothing. The lists are not cleared before the search, so entries are appended to
    ''' what is already there.
    ''' </summary>
    Private Sub AntriebsKopfBelegen(ByVal s As String)
        Dim TMP(10) As String
        Dim i As Integer, ai As Integer, s1 As String, s2 As String, s3 As String
        Dim sfak As String = "", gfak As String = "", afak As String = "", afak1 As String = ""
        Dim Pos As Integer
        Dim tfak As String, tmp1 As String, tmp2 As String
        Utility_ErrPos = "01:AntriebsKopfBelegen"
        ' Pos is set once outside the loop. Because the loop leaves after the first match, the
        ' four codes are always read at columns 56, 60, 64 and 68 of that record.
        Pos = 56
        For i = 0 To (VDATENanz)
            ' Mid uses 1-based positions, so the keys are the 7 characters starting at columns 2,
            ' 10 and 18, trimmed. They are compared as strings with GewDS, GewDN and GewSitz.
            s1 = Trim(Mid(VDATEN(i), 1 + 1, 6 + 1))
            s2 = Trim(Mid(VDATEN(i), 9 + 1, 6 + 1))
            s3 = Trim(Mid(VDATEN(i), 17 + 1, 6 + 1))
            If GewDS = s1 And GewDN = s2 And GewSitz = s3 Then
                Pos = Pos + 0
                sfak = Mid(Trim(Mid(VDATEN(i), Pos, 3)), 1, 3)
                Pos = Pos + 4
                gfak = Mid(Trim(Mid(VDATEN(i), Pos, 3)), 1, 3)
                Pos = Pos + 4
                afak = Mid(Trim(Mid(VDATEN(i), Pos, 3)), 1, 3)
                Pos = Pos + 4
                afak1 = Mid(Trim(Mid(VDATEN(i), Pos, 3)), 1, 3)
                ' The codes are compared by their second character, and any later code that
                ' repeats an earlier one becomes "###". For example, if sfak and afak share the
                ' same second character, afak is dropped. A code already replaced by "###" then
                ' compares as "#".
                tmp1 = Mid(sfak, 1 + 1, 1)
                tmp2 = Mid(gfak, 1 + 1, 1)
                If tmp1 = tmp2 Then gfak = "###"
                tmp2 = Mid(afak, 1 + 1, 1)
                If tmp1 = tmp2 Then afak = "###"
                tmp2 = Mid(afak1, 1 + 1, 1)
                If tmp1 = tmp2 Then afak1 = "###"
                tmp1 = Mid(gfak, 1 + 1, 1)
                tmp2 = Mid(afak, 1 + 1, 1)
                If tmp1 = tmp2 Then afak = "###"
                tmp2 = Mid(afak1, 1 + 1, 1)
                If tmp1 = tmp2 Then afak1 = "###"
                tmp1 = Mid(afak, 1 + 1, 1)
                tmp2 = Mid(afak1, 1 + 1, 1)
                If tmp1 = tmp2 Then afak1 = "###"
                If sfak <> "###" Then
                    'den vorderen wert in die liste übertragen
                    tfak = Mid(sfak, 1 + 1, 1)
                    ' Only indexes 0 to 4 of AK_deu are searched. Matching always uses the German
                    ' table's column 32, even when s is "E", so AK_eng(ai) must stay index-aligned
                    ' with AK_deu(ai).
                    For ai = 0 To 4
                        tmp2 = Mid(AK_deu(ai), 32, 1)
                        If tfak = tmp2 Then
                            If s = "D" Then Call LBAntriebskopfHR.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfHR.Items.Add(AK_eng(ai))

                            If s = "D" Then Call LBAntriebskopfAUMA.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfAUMA.Items.Add(AK_eng(ai))

                            If s = "D" Then Call LBAntriebskopfEMG.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfEMG.Items.Add(AK_eng(ai))
                        End If
                    Next ai
                End If
                If gfak <> "###" Then
                    'den vorderen wert in die liste übertragen
                    tfak = Mid(gfak, 1 + 1, 1)
                    For ai = 0 To 4
                        tmp2 = Mid(AK_deu(ai), 32, 1)
                        If tfak = tmp2 Then
                            If s = "D" Then Call LBAntriebskopfHR.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfHR.Items.Add(AK_eng(ai))

                            If s = "D" Then Call LBAntriebskopfAUMA.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfAUMA.Items.Add(AK_eng(ai))

                            If s = "D" Then Call LBAntriebskopfEMG.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfEMG.Items.Add(AK_eng(ai))
                        End If
                    Next ai
                End If
                If afak <> "###" Then
                    'den vorderen wert in die liste übertragen
                    tfak = Mid(afak, 1 + 1, 1)
                    For ai = 0 To 4
                        tmp2 = Mid(AK_deu(ai), 32, 1)
                        If tfak = tmp2 Then
                            If s = "D" Then Call LBAntriebskopfHR.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfHR.Items.Add(AK_eng(ai))

                            If s = "D" Then Call LBAntriebskopfAUMA.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfAUMA.Items.Add(AK_eng(ai))

                            If s = "D" Then Call LBAntriebskopfEMG.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfEMG.Items.Add(AK_eng(ai))
                        End If
                    Next ai
                End If
                If afak1 <> "###" Then
                    'den vorderen wert in die liste übertragen
                    tfak = Mid(afak1, 1 + 1, 1)
                    For ai = 0 To 4
                        tmp2 = Mid(AK_deu(ai), 32, 1)
                        If tfak = tmp2 Then
                            If s = "D" Then Call LBAntriebskopfHR.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfHR.Items.Add(AK_eng(ai))
                            If s = "D" Then Call LBAntriebskopfAUMA.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfAUMA.Items.Add(AK_eng(ai))
                            If s = "D" Then Call LBAntriebskopfEMG.Items.Add(AK_deu(ai))
                            If s = "E" Then Call LBAntriebskopfEMG.Items.Add(AK_eng(ai))
                        End If
                    Next ai
                End If
                ' Only the first VDATEN record whose three keys match is used. With no match, the
                ' lists receive nothing from this loop.
                Exit For
            End If
        Next i
        ' The HR list is the only one checked and copied, and its contents are re-added to all
        ' three lists. This relies on the three lists holding the same items. With 0 or 1 entries,
        ' no X entry is put in front.
        If LBAntriebskopfHR.Items.Count > 1 Then
            'Jetzt noch das x einfüpgen damit auch ohne Antrieb gebaut werden kann
            For i = 0 To UBound(TMP)
                TMP(i) = ""
            Next i
            For i = 0 To LBAntriebskopfHR.Items.Count - 1
                TMP(i) = LBAntriebskopfHR.Items.Item(i).ToString
            Next i
            LBAntriebskopfHR.Items.Clear()
            LBAntriebskopfAUMA.Items.Clear()
            LBAntriebskopfEMG.Items.Clear()
            ' The X entry is added first, so it ends up at index 0 ahead of the restored entries
            ' in each list.
            If s = "D" Then Call LBAntriebskopfHR.Items.Add(AK_deuX)
            If s = "E" Then Call LBAntriebskopfHR.Items.Add(AK_engX)
            If s = "D" Then Call LBAntriebskopfAUMA.Items.Add(AK_deuX)
            If s = "E" Then Call LBAntriebskopfAUMA.Items.Add(AK_engX)
            If s = "D" Then Call LBAntriebskopfEMG.Items.Add(AK_deuX)
            If s = "E" Then Call LBAntriebskopfEMG.Items.Add(AK_engX)
            For i = 0 To UBound(TMP)
                If Not TMP(i) = "" Then
                    LBAntriebskopfHR.Items.Add(TMP(i))
                    LBAntriebskopfAUMA.Items.Add(TMP(i))
                    LBAntriebskopfEMG.Items.Add(TMP(i))
                End If
            Next i
        End If
        TMP = Nothing
    End Sub

    Private Sub DatenpoolBelegen()
        'vom Datenpool einlesen
        Utility_ErrPos = "01:DatenpoolBelegen"
        Dim i As Integer
        Dim ad As Integer, em As Integer, st As Integer, kg As Integer
        Dim Datei As String
        Dim fehler As Integer
        ' The same i value of 1 is passed to every pool load.
        i = 1
        ' All four flags are set to -1 here, so every If below is taken. The pools load in the
        ' order AUMA, EMG, Welvenor ST, Welvenor KG.
        ad = -1 : em = -1 : st = -1 : kg = -1
        If ad = -1 Then
            ' Refresh repaints the label right away, so the text shows while the pool loads.
            MyWait.LabelInfo.Text = "Datenpool : AUMA"
            MyWait.LabelInfo.Refresh()
            Datei = Utility_Lokal_Babsy32TempDir & ANTRIEB_AUMA
            DatenpoolArmaturAntriebGetriebeDATEN(i, fehler, Datei, LVAUMA)
            ' A non-zero fehler after any load skips all later loads. For example, a failure in
            ' the EMG pool means neither Welvenor pool is read.
            If Not fehler = 0 Then GoTo end_proc
        End If

        If em = -1 Then
            MyWait.LabelInfo.Text = "Datenpool : EMG"
            MyWait.LabelInfo.Refresh()
            Datei = Utility_Lokal_Babsy32TempDir & ANTRIEB_EMG
            DatenpoolArmaturAntriebGetriebeDATEN(i, fehler, Datei, LVEMG)
            If Not fehler = 0 Then GoTo end_proc
        End If

        If st = -1 Then
            MyWait.LabelInfo.Text = "Datenpool : Welvenor ST"
            MyWait.LabelInfo.Refresh()
            Datei = Utility_Lokal_Babsy32TempDir & SEMPELLST
            DatenpoolArmaturAntriebGetriebeDATEN(i, fehler, Datei, LVST)
            If Not fehler = 0 Then GoTo end_proc
        End If
        If kg = -1 Then
            MyWait.LabelInfo.Text = "Datenpool : Welvenor KG"
            MyWait.LabelInfo.Refresh()
            Datei = Utility_Lokal_Babsy32TempDir & SEMPELLKG
            DatenpoolArmaturAntriebGetriebeDATEN(i, fehler, Datei, LVKG)
            If Not fehler = 0 Then GoTo end_proc
        End If
        Exit Sub
' Both the early jump and a normal finish end here without any further work.
end_proc:
    End Sub


    ''' <summary>
    ''' Appends one line to RTB1 made of optional indent bitmaps, an icon bitmap and coloured text.
    ''' Empty optional arguments fall back to INFO.BMP, Courier New, size 8 and black.
    ''' </summary>
    Private Sub FehlerInfoText(ByVal einzug As Integer, ByVal datei As String, ByVal text As String, ByVal zusatz1 As String, Optional ByVal zeichensatz As String = "", Optional ByVal groesse As Integer = 0, Optional ByVal farbe As String = "", Optional ByVal ordner As String = "")
        Utility_ErrPos = "01:ErgebnisText"
        Dim ausgabe As String, s As String = ""
        Dim ordnerpfad As String, i As Integer
        Dim rbed1 As Integer
        Dim Farbe1 As Color
        ' The original ReadOnly state is saved as an Integer (True becomes -1) and restored at the
        ' end. The box is unlocked in between so text and bitmaps can be inserted.
        rbed1 = RTB1.ReadOnly
        RTB1.ReadOnly = False

        ausgabe = text
        ' zusatz1 is appended directly after text with no separator, and only when it is not
        ' blank.
        If Not Trim(zusatz1) = "" Then ausgabe = ausgabe & zusatz1

        If Trim(datei) = "" Then datei = "INFO.BMP"

        If Trim(zeichensatz) = "" Then zeichensatz = "Courier New"
        If groesse = 0 Then groesse = 8
        Farbe1 = Color.Black
        ' Colour names are matched after trimming and upper-casing. Only BLACK, ROT, BLAU and
        ' DUNKELGRÜN are recognised, and any other value stays black.
        If UCase(Trim(farbe)) = "BLACK" Then Farbe1 = Color.Black
        If UCase(Trim(farbe)) = "ROT" Then Farbe1 = Color.Red
        If UCase(Trim(farbe)) = "BLAU" Then Farbe1 = Color.Blue
        If UCase(Trim(farbe)) = "DUNKELGRÜN" Then Farbe1 = Color.DarkGreen

        'Welchen Ordner wählen
        ordnerpfad = Utility_ProgPfadSystemBilder
        ' ordner is trimmed and upper-cased, so "TEMP" in any case or with spaces picks the temp
        ' directory. Anything else uses the system picture folder.
        If UCase(Trim(ordner)) = "TEMP" Then ordnerpfad = Utility_Lokal_Babsy32TempDir

        'fokus
        RTB1.Focus()
        'Wie weit einziehen
        If (einzug > 0) Then
            ' Each indent level inserts one LEER.BMP, always taken from the system picture folder
            ' even when ordner is "TEMP". For example, einzug = 2 puts two of them before the
            ' icon.
            For i = 1 To einzug
                UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "LEER.BMP")
            Next
        End If

        'Bitmap einfügen
        UTILITYBitmapEinfuegen(RTB1, ordnerpfad & datei)

        ' Colour and font are set on the current selection before SelectedText is assigned, so
        ' only the newly inserted text takes them. The trailing vbCr ends the line, so the next
        ' call starts on a new one.
        RTB1.SelectionColor = Farbe1
        RTB1.SelectionFont = New Font(zeichensatz, groesse)
        RTB1.SelectedText = s & ausgabe & vbCr
        ' Scrolling to the caret keeps the newest line visible after each append.
        RTB1.ScrollToCaret()
        RTB1.Refresh()
        If rbed1 = True Then
            RTB1.ReadOnly = True
        Else
            RTB1.ReadOnly = False
        End If
    End Sub


End Class
