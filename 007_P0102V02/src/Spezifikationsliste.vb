''' <summary>
''' Shows a list of specification names read from the fixed-width index file named by
''' Utility_SpezIDX, lets the user search it, and can hand a chosen name back to the caller. On
''' load, captions and tooltips come from UDIALOG and the form is sized and centered. If the index
''' file exists, ListBox1 gets two filter entries, and selecting the first one raises
''' SelectedIndexChanged, which makes Spezifikationen fill ListBox2. Button1 searches ListBox2 up or
''' down from the current selection, depending on Richtung1 or Richtung2. Button2, shown only when
''' WAPRSpezifikationslisteMitUebernahme is -1, stores the selected name in
''' WAPRSpezifikationslisteSpezbz and ends the dialog with Yes, while ToolStripButton1 ends it with
''' No.
''' </summary>
Public Class SpezifikationsListe

    '####################################################################
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Setting DialogResult ends a modal dialog; No tells the caller nothing was taken over,
        ' and WAPRSpezifikationslisteSpezbz keeps the empty value set in Load.
        Me.DialogResult = DialogResult.No
    End Sub

    '####################################################################
    Private Sub FormPosition()

        ' Any failure while sizing or positioning is skipped, so the form still opens.
        On Error Resume Next

        Utility_ErrPos = "01:FormPosition"

        StartPosition = FormStartPosition.WindowsDefaultLocation

        Me.AutoScroll = False
        Dim maxSize As System.Drawing.Size
        ' Caps each dimension at 640 x 488 or the working area, whichever is smaller; a 1280 x 400
        ' working area gives 640 x 400.
        If Utility_Arbeitsflaeche.Width > 640 Then
            maxSize.Width = 640
        Else
            maxSize.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 488 Then
            maxSize.Height = 488
        Else
            maxSize.Height = Utility_Arbeitsflaeche.Height
        End If
        Me.MaximumSize = maxSize
        Me.Size = maxSize
        Dim rec As Rectangle
        ' Centers the form in the working area: for 1920 x 1080 and a 640 x 488 form, X = 640 and
        ' Y = 296. The Double from / is rounded when stored in the Integer fields.
        rec.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        rec.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        rec.Width = Utility_Arbeitsflaeche.Width
        rec.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = rec

        ' Runs after the default layout, so whatever UTILITYLeseSetze_FormPosition applies to the
        ' form comes last.
        UTILITYLeseSetze_FormPosition(Me)

    End Sub


    '####################################################################
    Private Sub SpezifikationsListe_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Utility_ErrPos = "01:STARTSpezifikationsliste"

        Cursor.Current = Cursors.WaitCursor

        Utility_ErrPos = "02:STARTSpezifikationsliste"
        ' Captions and tooltips come from row 4 of UDIALOG; row 0 supplies the message titles used
        ' further down.
        Me.Text = UDIALOG(4, 0)
        Me.GroupBox1.Text = UDIALOG(4, 2)
        Me.GroupBox2.Text = UDIALOG(4, 3)
        Me.GroupBox3.Text = UDIALOG(4, 4)
        Me.Richtung1.Text = UDIALOG(4, 5)
        Me.Richtung2.Text = UDIALOG(4, 6)

        Utility_ErrPos = "03:STARTSpezifikationsliste"
        Me.ToolStripButton1.ToolTipText = UDIALOG(4, 1)
        ToolTip1.SetToolTip(Me.Button1, UDIALOG(4, 7))
        ToolTip1.SetToolTip(Me.Button2, UDIALOG(4, 35))

        ToolTip1.SetToolTip(Me.Richtung1, UDIALOG(4, 30))
        ToolTip1.SetToolTip(Me.Richtung2, UDIALOG(4, 30))
        ToolTip1.SetToolTip(Me.ListBox1, UDIALOG(4, 32))
        ToolTip1.SetToolTip(Me.ListBox2, UDIALOG(4, 33))
        ToolTip1.SetToolTip(Me.Text1_0, UDIALOG(4, 34))

        Utility_ErrPos = "04:STARTSpezifikationsliste"
        ' Downward search is the default direction for Button1.
        Richtung1.Checked = False
        Richtung2.Checked = True

        Utility_ErrPos = "05:STARTSpezifikationsliste"
        Call FormPosition()

        ' Without the index file both lists stay empty; the form is shown first so the message box
        ' has it as owner, and the message names the missing path.
        If Not (UTILITYFindeDatei(Utility_SpezIDX, "")) Then

            Utility_ErrPos = "06:STARTSpezifikationsliste"

            Me.Show()
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 65) & Utility_NL
            Utility_Meldung = Utility_Meldung & Utility_SpezIDX
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            Utility_ErrPos = "07:STARTSpezifikationsliste"
            ' Selecting index 0 raises SelectedIndexChanged, which loads ListBox2 through
            ' Spezifikationen using the number after '|' in the entry text.
            Me.ListBox1.Items.Clear()
            Me.ListBox1.Items.Add(UDIALOG(4, 10))
            Me.ListBox1.Items.Add(UDIALOG(4, 11))
            Me.ListBox1.SelectedIndex = 0
        End If

        Utility_ErrPos = "08:STARTSpezifikationsliste"
        ' Cleared so a name from an earlier call is not returned when the dialog ends without
        ' Button2.
        WAPRSpezifikationslisteSpezbz = ""
        ' -1 is True in VB, so the take-over button appears only when the caller asked for it.
        If WAPRSpezifikationslisteMitUebernahme = -1 Then Me.Button2.Visible = True

        Utility_ErrPos = "09:STARTSpezifikationsliste"

        Me.Show()
        Text1_0.Focus()
        'circa 0,5 Sekunden oberste Ebene
        Me.TopMost = False
        Cursor.Current = Cursors.Default

    End Sub

    '####################################################################
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        Dim Fehler As Integer
        ' Fehler is not examined afterwards; errors are already reported inside Spezifikationen.
        Call Spezifikationen(Fehler)
        Cursor.Current = Cursors.Default
    End Sub

    '####################################################################
    Private Sub Spezifikationen(ByRef Fehler As Integer)

        Utility_ErrPos = "01:Spezifikationen"

        Fehler = 0

        Dim sr As IO.StreamReader = Nothing
        Dim UpdateAktiv As Boolean = False

        Try

            Utility_ErrPos = "02:Spezifikationen"

            Dim AA As String
            ' The filter number follows '|'; without '|', IndexOf gives -1 and the whole text is
            ' parsed. Val reads leading digits, so 'x | 5' gives Art = 5, and text without digits
            ' gives 0, which matches no record.
            AA = Me.ListBox1.SelectedItem.ToString
            Dim p As Integer
            p = AA.IndexOf("|")
            AA = Trim(AA.Substring(p + 1))
            Dim Art As Integer
            Art = Val(AA)

            Utility_ErrPos = "03:Spezifikationen"

            Me.ListBox2.BeginUpdate()
            ' UpdateAktiv records a pending BeginUpdate so Finally can balance it if reading fails
            ' midway.
            UpdateAktiv = True
            Me.ListBox2.Items.Clear()
            ' Sorting is off while filling, so items are appended in file order and sorted once at
            ' the end.
            Me.ListBox2.Sorted = False

            Utility_ErrPos = "04:Spezifikationen"

            ' Lines are decoded as Windows-1252 and treated as fixed-width records: columns 1-40
            ' hold the name, and columns 41-80 hold a second field whose 4th character, column 44,
            ' is tested.
            sr = New IO.StreamReader(Utility_SpezIDX, System.Text.Encoding.GetEncoding(1252))
            Dim Spezbz As String
            AA = sr.ReadLine
            While Not AA Is Nothing
                Utility_ErrPos = "05:Spezifikationen"
                AA = RTrim(AA)
                ' Mid$ returns a shorter or empty string for short lines instead of failing.
                Dim I1 As String = Mid$(AA, 1, 40)
                Dim I2 As String = Mid$(AA, 41, 40)
                ' Names equal to <DUMMY>, ignoring case and surrounding spaces, are skipped.
                If UCase(Trim(I1)) = "<DUMMY>" Then 'Dummy-Spezifikation weglassen
                Else
                    ' Art 1 takes every record, Art 5 only records with 'A' in column 44, and any
                    ' other Art leaves the list empty.
                    If (Art = 5 And Mid$(I2, 4, 1) = "A") OrElse Art = 1 Then 'SET_1 oder FAKTOR
                        Spezbz = RTrim$(I1)
                        Me.ListBox2.Items.Add(Spezbz)
                    End If
                End If
                AA = sr.ReadLine
            End While

            Utility_ErrPos = "05:Spezifikationen"

            sr.Close()
            If Me.ListBox2.Items.Count > 1 Then Me.ListBox2.Sorted = True
            Me.ListBox2.EndUpdate()
            UpdateAktiv = False


            Utility_ErrPos = "06:Spezifikationen"

            ' Preselects the first name so Button1 starts from a defined position and Button2 has
            ' a value to return.
            If Me.ListBox2.Items.Count > 0 Then Me.ListBox2.SelectedIndex = 0

        Catch ex As System.Exception
            ' The title carries the stage recorded in Utility_ErrPos; Fehler stays 0 even on
            ' error.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Finally
            ' Covers the case where an exception skipped the Close and EndUpdate above; closing
            ' twice does no harm.
            If sr IsNot Nothing Then sr.Close()
            If UpdateAktiv Then Me.ListBox2.EndUpdate()
        End Try

        Exit Sub

    End Sub

    '####################################################################
    Private Sub Spezifikationen_ALT(ByRef Fehler As Integer)

        ' Same filtering as Spezifikationen, but reads through the VB file-number API (FreeFile,
        ' FileOpen, LineInput) without trimming each line first, and reports under the same
        ' Utility_ErrPos labels.
        Utility_ErrPos = "01:Spezifikationen"

        Fehler = 0

        Dim AA As String

        Try

            Utility_ErrPos = "02:Spezifikationen"

            AA = Me.ListBox1.SelectedItem.ToString
            Dim p As Integer
            p = AA.IndexOf("|")
            AA = Trim(AA.Substring(p + 1))
            Dim Art As Integer
            Art = Val(AA)

            Utility_ErrPos = "03:Spezifikationen"

            Dim idnr As Integer = FreeFile()
            FileOpen(idnr, Utility_SpezIDX, OpenMode.Input, OpenAccess.Read)

            Utility_ErrPos = "04:Spezifikationen"

            Me.ListBox2.BeginUpdate()
            Me.ListBox2.Items.Clear()
            Me.ListBox2.Sorted = False
            Dim Spezbz As String
            While Not EOF(idnr)
                Utility_ErrPos = "05:Spezifikationen"
                AA = LineInput(idnr)
                Dim I1 As String = Mid$(AA, 1, 40)
                Dim I2 As String = Mid$(AA, 41, 40)
                If UCase(Trim(I1)) = "<DUMMY>" Then 'Dummy-Spezifikation weglassen
                Else
                    If (Art = 5 And Mid$(I2, 4, 1) = "A") OrElse Art = 1 Then 'SET_1 oder FAKTOR
                        Spezbz = RTrim$(I1)
                        Me.ListBox2.Items.Add(Spezbz)
                    End If
                End If
            End While
            Utility_ErrPos = "05:Spezifikationen"
            FileClose(idnr)
            If Me.ListBox2.Items.Count > 1 Then Me.ListBox2.Sorted = True
            Me.ListBox2.EndUpdate()


            Utility_ErrPos = "06:Spezifikationen"

            If Me.ListBox2.Items.Count > 0 Then Me.ListBox2.SelectedIndex = 0

        Catch ex As System.Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub


    '####################################################################
    Private Sub Text1_0_Enter(sender As Object, e As EventArgs) Handles Text1_0.Enter
        ' Selecting the whole text on entry lets the next typed term replace the previous one;
        ' sender is used late-bound.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    '####################################################################
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Cursor.Current = Cursors.WaitCursor

        Utility_ErrPos = "01:Button1_Click"

        Dim Suchtext As String
        Suchtext = Trim(Me.Text1_0.Text)
        ' An empty or all-blank term aborts through the end label, which also hides the progress
        ' bar and refocuses the box.
        If Len(Suchtext) = 0 Or Suchtext = Space(Len(Suchtext)) Then
            Utility_Titel = UDIALOG(0, 0)

            Utility_Meldung = UDIALOG(4, 8)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)


            Text1_0.Focus()
            GoTo Button1_Click_End
        End If

        Utility_ErrPos = "02:Button1_Click"

        Dim AA, idx As Integer
        Dim s As Integer
        idx = Me.ListBox2.SelectedIndex

        Dim StartIdx, EndeIdx, Schritt, anz As Integer
        If Me.Richtung1.Checked = True Then 'Suche nach oben
            EndeIdx = 0
            ' Upward search starts just above the selection and walks to 0: with item 5 selected,
            ' StartIdx = 4, anz = 4, and indices 4 to 0 are visited. With item 0 or nothing
            ' selected, StartIdx is -1 and the loop runs zero times.
            StartIdx = Me.ListBox2.SelectedIndex - 1
            If StartIdx < -1 Then StartIdx = -1
            Schritt = -1
            anz = StartIdx - EndeIdx
            If anz = 0 Then anz = 1
        ElseIf Me.Richtung2.Checked = True Then 'Suche nach unten
            ' Downward search runs from below the selection to the last item: with 10 items and
            ' item 5 selected, indices 6 to 9 are visited and anz = 3. From the last item,
            ' StartIdx exceeds EndeIdx and nothing is searched.
            StartIdx = Me.ListBox2.SelectedIndex + 1
            EndeIdx = Me.ListBox2.Items.Count - 1
            Schritt = 1
            anz = EndeIdx - StartIdx
            If anz = 0 Then anz = 1
        End If

        Utility_ErrPos = "03:Button1_Click"

        Me.PB1.Minimum = 0
        ' Maximum anz + 1 equals the number of visited items (5 and 4 in the examples above), so
        ' the increments below stay in range.
        Me.PB1.Maximum = anz + 1
        Me.PB1.Visible = True
        Me.PB1.Refresh()

        Utility_ErrPos = "04:Button1_Click"

        s = 0

        ' The untrimmed text is read again and only trailing blanks are removed in the InStr call,
        ' so leading spaces stay part of the term.
        Suchtext = Me.Text1_0.Text
        Dim Satz As String

        ' Each candidate is selected in order to read it, and BeginUpdate holds back repainting
        ' while the selection moves.
        Me.ListBox2.BeginUpdate()

        For AA = StartIdx To EndeIdx Step Schritt

            Me.PB1.Value += 1

            If Suchtext <> "" Then

                Me.ListBox2.SelectedIndex = AA
                Satz = Me.ListBox2.SelectedItem.ToString

                ' A hit is any occurrence of the term inside the name; the loop stops at the first
                ' one and leaves it selected.
                If InStr(Satz, RTrim(Suchtext)) > 0 Then
                    Me.ListBox2.SelectedIndex = AA
                    s = -1
                    Exit For
                End If

            End If

        Next AA

        Me.ListBox2.EndUpdate()

        If s = 0 Then
            ' With no hit, the selection has moved through every visited item, so the original
            ' index is restored, clearing the selection if it was -1.
            Me.ListBox2.SelectedIndex = idx
            Utility_Titel = UDIALOG(0, 1)

            Utility_Meldung = UDIALOG(4, 9)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

Button1_Click_End:

        '02.01.2010
        Me.PB1.Value = 0
        ' Reached on every path, including the aborted empty search, so the bar is always reset
        ' and hidden.
        Me.PB1.Visible = False

        Text1_0.Focus()

        Cursor.Current = Cursors.Default

    End Sub


    '####################################################################
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' SelectedItem is Nothing when nothing is selected; the resulting exception is caught
            ' and an empty name is returned.
            WAPRSpezifikationslisteSpezbz = Me.ListBox2.SelectedItem.ToString
        Catch
            WAPRSpezifikationslisteSpezbz = ""
        End Try
        ' Yes tells the caller to read WAPRSpezifikationslisteSpezbz.
        Me.DialogResult = DialogResult.Yes
    End Sub

End Class
