''' <summary>
''' Form with two tabs: one sends an e-mail with up to four checked attachments, and the other sends
''' a network message to a chosen PC or pings it. On load, captions come from UDIALOG table 18, and
''' the two recipient lists are filled from EMAILEMPFAENGER.DAT and NETZEMPFAENGER.DAT in the data
''' path. Before an e-mail is sent, an unknown recipient is appended to the e-mail list file, and
''' LB2 is reloaded after sending; LB3 is reloaded after each network message. Picking an entry in
''' LB2 or LB3 copies it into the matching recipient box, and GlobalFlag suppresses that copy while
''' the code moves LB2's selection itself. Utility_ErrPos is set before each step and marks the last
''' position reached.
''' </summary>
Public Class SendeEmail

    ''' <summary>
    ''' Set to -1 while EmpfaengerSchreiben steps through LB2's selection, so
    ''' LB2_SelectedIndexChanged ignores those changes; 0 otherwise.
    ''' </summary>
    Dim GlobalFlag As Integer = 0

    '####################################################################################
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
        ' After Dispose this form instance cannot be shown again; a new one must be created.
        Me.Dispose()
    End Sub


    '####################################################################################
    Private Sub SendeEmail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        Utility_ErrPos = "01:START"
        Me.Text = UDIALOG(18, 0)
        Label1_0.Text = UDIALOG(18, 5)
        Label1_1.Text = UDIALOG(18, 6)
        Label1_2.Text = UDIALOG(18, 7)

        Label2_0.Text = UDIALOG(18, 5)
        Label2_1.Text = UDIALOG(18, 7)

        Label1.Text = UDIALOG(18, 8)
        Button1.Text = UDIALOG(18, 9)
        Button2.Text = UDIALOG(18, 9)
        Button3.Text = UDIALOG(18, 18)

        TabPage1.Text = UDIALOG(18, 12)
        TabPage2.Text = UDIALOG(18, 13)
        '
        Utility_ErrPos = "02:START"
        ToolStripButton1.ToolTipText = UDIALOG(18, 1)

        Dim Info As String
        ' Label2 holds the sender's identity, and Button2_Click appends it to every network
        ' message.
        Info = UDIALOG(18, 16) + Utility_NWUserName + "," + Utility_UserDomainName
        Label2.Text = Info
        '
        Utility_ErrPos = "03:START"
        ' "LOAD" makes a missing or unreadable list file raise a message box; later reloads with
        ' "" stay silent on an open failure.
        EmpfaengerLesen("LOAD")
        Text1_1.Text = "BABSY32"
        ' Default subject and body; the body ends with the current date and time.
        Text1_2.Text = "Automatische E-Mail vom Bauteil-Berechnungs-System BABSY32 : " & Now
        EmpfaengerLesenNetz("LOAD")
        '
        Utility_ErrPos = "98:START"
        FormPosition()
        If Utility_Diktator = -1 Then
        Else
        End If
        '
        Utility_ErrPos = "99:START"
        Me.TopMost = True
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Caps the form at 784 x 592, or at the work area if that is smaller, then centres it; On
    ''' Error Resume Next skips any step that fails. Example: a 1280 x 1024 work area gives size 784
    ''' x 592 and position (248, 216).
    ''' </summary>
    Private Sub FormPosition()
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Me.AutoScroll = False
        Dim Size2 As Size
        If Utility_Arbeitsflaeche.Width > 784 Then
            Size2.Width = 784
        Else
            Size2.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 592 Then
            Size2.Height = 592
        Else
            Size2.Height = Utility_Arbeitsflaeche.Height
        End If
        Me.MaximumSize = Size2
        Me.Size = Size2
        Dim rec As Rectangle
        ' "/" divides as floating point; an odd difference is rounded when stored in the Integer
        ' X.
        rec.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        rec.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        rec.Width = Utility_Arbeitsflaeche.Width
        rec.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = rec
    End Sub


    '####################################################################################
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim An As String = ""
        Dim CC As String = ""
        Dim BCC As String = ""
        Dim Subj As String = ""
        Dim Text As String = ""
        Dim Anhang1 As String = ""
        Dim Anhang2 As String = ""
        Dim Anhang3 As String = ""
        Dim Anhang4 As String = ""

        Dim c1 As Integer
        Dim Lauf As Integer
        Dim temp As String = ""

        Utility_ErrPos = "01:Button1_Click"
        CC = ""
        BCC = ""
        '
        An = Trim(Text1_0.Text)
        ' An empty recipient only shows a notice and returns focus; nothing is written or sent.
        If An = "" Then
            Utility_Titel = UDIALOG(18, 2)
            Utility_Meldung = UDIALOG(18, 3)
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            Text1_0.Focus()
        Else
            ' Records the recipient before the attachment check, so it is kept even when sending
            ' is refused below.
            EmpfaengerSchreiben()
            Subj = Trim(Text1_1.Text)
            Text = Trim(Text1_2.Text)
            c1 = 0
            ' The first four checked items, in list order, become Anhang1 to Anhang4; c1 keeps
            ' counting past four so the check below can see the overflow.
            For Lauf = 0 To LB1.Items.Count - 1
                ' Selecting each item makes SelectedItem return the text of the item being
                ' examined.
                LB1.SelectedIndex = Lauf
                If LB1.GetItemCheckState(Lauf) = CheckState.Checked Then
                    temp = LB1.SelectedItem.ToString()
                    c1 += 1
                    If c1 = 1 Then Anhang1 = temp
                    If c1 = 2 Then Anhang2 = temp
                    If c1 = 3 Then Anhang3 = temp
                    If c1 = 4 Then Anhang4 = temp
                End If
            Next Lauf
            ' Five or more checked attachments abort the send with a notice.
            If c1 > 4 Then
                Utility_Titel = UDIALOG(18, 2)
                Utility_Meldung = UDIALOG(18, 4)
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
                Exit Sub
            End If
            Utility_ErrPos = "02:Button1_Click"
            ' CC and BCC are always passed empty; unused attachment slots are passed as "".
            UTILITYNotesMailSend(An, CC, BCC, Subj, Text, Anhang1, Anhang2, Anhang3, Anhang4)
            Utility_ErrPos = "03:Button1_Click"
            ' Reload so a recipient added by EmpfaengerSchreiben shows up in LB2.
            EmpfaengerLesen("")
            Text1_0.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Refills LB2 from the e-mail recipient file, trimming and upper-casing each line and skipping
    ''' lines that start with ";", such as the header EmpfaengerSchreiben writes. Only a leading ";"
    ''' is filtered, so a blank line becomes an empty entry.
    ''' </summary>
    Private Sub EmpfaengerLesen(Optional ByVal woher As String = "")
        Dim FileName As String
        Dim FileNr As Integer
        Dim Line As String
        '
        LB2.Items.Clear()
        FileName = Utility_ProgPfadDaten + "EMAILEMPFAENGER.DAT"
        Try
            FileNr = FreeFile()
            FileOpen(FileNr, FileName, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Catch ex As Exception
            If UCase(Trim(woher)) = "LOAD" Then
                Utility_Titel = UDIALOG(18, 10) + " [EmpfaengerLesen1]"
                Utility_Meldung = UDIALOG(18, 11) + Utility_NL
                Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
                Utility_Meldung = Utility_Meldung + FileName
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            End If
            Exit Sub
        End Try
        '
        Try
            While Not EOF(FileNr)
                Line = LineInput(FileNr)
                Line = UCase(Trim(Line))
                If Mid(Line, 1, 1) <> ";" Then
                    LB2.Items.Add(Line)
                End If
            End While
        Catch ex As Exception
            ' A read error is reported whatever woher holds, and reading stops at that line.
            Utility_Titel = UDIALOG(18, 10) + " [EmpfaengerLesen2]"
            Utility_Meldung = UDIALOG(18, 11) + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
            Utility_Meldung = Utility_Meldung + FileName
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Sub
        End Try
        FileClose(FileNr)
    End Sub
    '
    '
    Private Sub EmpfaengerSchreiben()
        Dim FileName As String
        Dim FileNr As Integer
        Dim temp As String = ""
        Dim Found As Integer = 0
        Dim X As String
        Dim I As Integer
        '
        X = UCase(Trim(Text1_0.Text))
        ' Blocks the selection handler, which would otherwise copy each stepped item into Text1_0
        ' and overwrite X's source.
        GlobalFlag = -1
        For I = 0 To LB2.Items.Count - 1
            LB2.SelectedIndex = I
            temp = LB2.SelectedItem.ToString()
            temp = UCase(Trim(temp))
            ' Both sides are trimmed and upper-cased, so the match ignores case and surrounding
            ' spaces.
            If X = temp Then
                Found = -1
                Exit For
            End If
        Next
        If LB2.Items.Count > 0 Then
            ' Resets the selection while GlobalFlag is still -1, so the reset does not overwrite
            ' Text1_0.
            LB2.SelectedIndex = 0
            LB2.SelectedIndex = 0
        End If
        GlobalFlag = 0
        Text1_0.Focus()
        If Found = -1 Then Exit Sub
        '
        FileName = Utility_ProgPfadDaten + "EMAILEMPFAENGER.DAT"
        If UTILITYFindeDatei(FileName, "") = False Then
            FileNr = FreeFile()
            FileOpen(FileNr, FileName, OpenMode.Output, OpenAccess.Write)
            PrintLine(FileNr, (";" + "--"))
            PrintLine(FileNr, (";" + "-- Start : " & Now))
            PrintLine(FileNr, (";" + "--"))
            FileClose(FileNr)
        End If
        '
        Try
            FileNr = FreeFile()
            FileOpen(FileNr, FileName, OpenMode.Append, OpenAccess.Write)
            ' LB2 is not updated here; the caller reloads it from the file.
            PrintLine(FileNr, (X))
            FileClose(FileNr)
        Catch
            Utility_Titel = UDIALOG(18, 10) + " [EmpfaengerSchreiben]"
            Utility_Meldung = UDIALOG(18, 11) + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
            Utility_Meldung = Utility_Meldung + FileName
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try
    End Sub


    '####################################################################################
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim NetSend1 As NetSend = New NetSend
        Dim AN As String
        Dim Text As String
        Dim rc As Integer
        '
        Utility_ErrPos = "01:Button2_Click"
        AN = UCase(Trim(Text2_0.Text))
        ' LB3 entries have the form "NAME >> PC", so only the text after ">>" is used as the
        ' target; "USER1 >> PC042" gives "PC042". A plain entry without ">>" is used as typed.
        rc = InStr(AN, ">>")
        If rc > 0 Then AN = Trim(Mid(AN, rc + 2))
        Text = UCase(Trim(Text2_1.Text))
        ' The message is upper-cased and followed on a new line by "(" + sender info + "," +
        ' current time + ")".
        Text = Text + Utility_NL + "(" + Label2.Text + "," & Now & ")"
        If AN = "" Then
            Utility_Titel = UDIALOG(18, 2)
            Utility_Meldung = UDIALOG(18, 3)
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            Text2_0.Focus()
        Else
            Utility_ErrPos = "02:Button2_Click"
            rc = NetSend1.Sende(AN, Text)
            Utility_ErrPos = "03:Button2_Click"
            ' A return code of 0 reports success; any other code reports failure.
            If rc = 0 Then
                Utility_Titel = UDIALOG(18, 2)
                Utility_Meldung = UDIALOG(18, 15)
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            Else
                ' Code 2273 gets an extra explanatory line from UDIALOG instead of the raw number,
                ' which other codes show.
                If rc = 2273 Then
                    Utility_Titel = UDIALOG(18, 10)
                    Utility_Meldung = UDIALOG(18, 14) + Utility_NL
                    Utility_Meldung = Utility_Meldung + UDIALOG(18, 17)
                    Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
                Else
                    Utility_Titel = UDIALOG(18, 10)
                    Utility_Meldung = UDIALOG(18, 14) + Utility_NL
                    Utility_Meldung = Utility_Meldung & rc
                    Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
                End If
            End If
            Utility_ErrPos = "04:Button2_Click"
            EmpfaengerLesenNetz("")
            Text2_0.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Refills LB3 from the network recipient file, skipping blank lines and lines starting with
    ''' ";". Each entry is the text inside "[NWUN:...]" padded to 20 characters, then "&gt;&gt; ",
    ''' then the text inside "[PCN:...]"; a missing tag leaves that part empty.
    ''' </summary>
    Private Sub EmpfaengerLesenNetz(Optional ByVal woher As String = "")
        Dim FileNr As Integer
        Dim FileName As String = ""
        Dim Line As String = ""
        Dim r As Integer
        Dim Name As String = ""
        Dim PC As String = ""
        '
        LB3.Items.Clear()
        FileName = Utility_ProgPfadDaten + "NETZEMPFAENGER.DAT"
        Try
            FileNr = FreeFile()
            FileOpen(FileNr, FileName, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Catch ex As Exception
            If UCase(Trim(woher)) = "LOAD" Then
                Utility_Titel = UDIALOG(18, 10) + " [EmpfaengerLesenNetz1]"
                Utility_Meldung = UDIALOG(18, 11) + Utility_NL
                Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
                Utility_Meldung = Utility_Meldung + FileName
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            End If
            Exit Sub
        End Try
        '
        Try
            While Not EOF(FileNr)
                Line = LineInput(FileNr)
                Line = UCase(Line)
                If Trim(Line) <> "" Then
                    If Mid(Line, 1, 1) <> ";" Then
                        Name = ""
                        PC = ""
                        r = InStr(Line, "[NWUN:")
                        If r > 0 Then
                            ' Cutting Line at the "[NWUN:" tag drops everything before it, so a
                            ' "[PCN:" tag must follow the name tag to be found.
                            Line = Mid(Line, r)
                            UTILITYStringReplace("[NWUN:", "", Line)
                            r = InStr(Line, "]")
                            ' If no "]" follows the tag, r is 0 and Mid gets a length of -1, which
                            ' throws; the Catch below then reports the error and stops reading.
                            Name = Mid(Line, 1, r - 1)
                        End If
                        r = InStr(Line, "[PCN:")
                        If r > 0 Then
                            Line = Mid(Line, r)
                            UTILITYStringReplace("[PCN:", "", Line)
                            r = InStr(Line, "]")
                            PC = Mid(Line, 1, r - 1)
                        End If
                        ' Pads or truncates the name to exactly 20 characters so the ">>" markers
                        ' line up; longer names are cut.
                        Name = Mid(Name & Space(20), 1, 20)
                        Line = Name & ">> " & PC
                        LB3.Items.Add(Line)
                    End If
                End If
            End While
        Catch ex As Exception
            Utility_Titel = UDIALOG(18, 10) + " [EmpfaengerLesenNetz2]"
            Utility_Meldung = UDIALOG(18, 11) + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
            Utility_Meldung = Utility_Meldung + FileName
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Sub
        End Try
        FileClose(FileNr)
    End Sub

    ''' <summary>
    ''' Moves the clicked recipient into Text1_0 and clears the selection so the same entry can be
    ''' picked again. Clearing it raises this event again with no selected item; ToString then
    ''' throws, and the empty Catch ends that second call.
    ''' </summary>
    Private Sub LB2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LB2.SelectedIndexChanged
        Dim empf As String
        If GlobalFlag = -1 Then
            Exit Sub
        End If
        Try
            empf = LB2.SelectedItem.ToString()
            LB2.SetSelected(LB2.SelectedIndex, False)
            Text1_0.Text = UCase(Trim(empf))
            Text1_0.Focus()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Copies the whole "NAME &gt;&gt; PC" entry into Text2_0; Button2_Click and Button3_Click
    ''' extract the part after "&gt;&gt;". This also triggers Text2_0_TextChanged.
    ''' </summary>
    Private Sub LB3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LB3.SelectedIndexChanged
        Dim netsend As String
        Dim Name As String
        Try
            netsend = LB3.SelectedItem.ToString()
            Name = UCase(Trim(netsend))
            Text2_0.Text = UCase(Trim(Name))
            Text2_0.Focus()
            Label3.Text = ""
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Pings the PC named in Text2_0 by writing a one-line batch file that redirects ping's output
    ''' to a result file in the local temp folder. It runs the batch file hidden, then shows the
    ''' result lines, run through convert, joined without separators in Label3.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Dim Batchfile As String = Utility_Lokal_Babsy32TempDir + "PING.BAT"
        Dim Resultfile As String = Utility_Lokal_Babsy32TempDir + "PINGERG.TXT"
        Dim PC As String
        Dim rc As Integer
        Dim FileNr As Integer
        Dim Text1 As String
        '
        Utility_ErrPos = "01:Button3_Click"
        Label3.Text = ""
        PC = UCase(Trim(Text2_0.Text))
        rc = InStr(PC, ">>")
        If rc > 0 Then PC = Trim(Mid(PC, rc + 2))
        If PC = "" Then
            Utility_Titel = UDIALOG(18, 2)
            Utility_Meldung = UDIALOG(18, 3)
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            Text2_0.Focus()
            Exit Sub
        End If
        ' Only letters, digits and ". _ : -" reach the batch line; spaces or other characters get
        ' the same notice as an empty target.
        If Not System.Text.RegularExpressions.Regex.IsMatch(PC, "^[A-Z0-9._:-]+$") Then
            Utility_Titel = UDIALOG(18, 2)
            Utility_Meldung = UDIALOG(18, 3)
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            Text2_0.Focus()
            Exit Sub
        End If
        Utility_ErrPos = "02:Button3_Click"
        Try
            Dim objWriter As New System.IO.StreamWriter(Batchfile)
            Dim PCTMP As String = PC
            Dim XAnz As Integer

            With objWriter
                .WriteLine("ping.exe " + PCTMP + " > " + Resultfile)
                .Close()
            End With
            ' With Wait set to True, Shell returns only after the batch file has finished, so the
            ' result file is complete before it is read.
            XAnz = Shell(Batchfile, AppWinStyle.Hide, True)
        Catch ex As Exception
            Utility_Titel = UDIALOG(18, 10) + " [PING]"
            Utility_Meldung = UDIALOG(18, 11) + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Sub
        End Try
        Utility_ErrPos = "03:Button3_Click"
        Try
            FileNr = FreeFile()
            FileOpen(FileNr, Resultfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Catch ex As Exception
            Utility_Titel = UDIALOG(18, 10) + " [PING1]"
            Utility_Meldung = UDIALOG(18, 11) + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
            Utility_Meldung = Utility_Meldung + Resultfile
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Sub
        End Try
        Try
            While Not EOF(FileNr)
                Text1 = LineInput(FileNr)
                Text1 = Trim(Text1)
                convert(Text1)
                Label3.Text = Label3.Text + Text1
            End While
        Catch ex As Exception
            Utility_Titel = UDIALOG(18, 10) + " [PING2]"
            Utility_Meldung = UDIALOG(18, 11) + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
            Utility_Meldung = Utility_Meldung + Resultfile
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Sub
        End Try
        FileClose(FileNr)
    End Sub
    ''' <summary>
    ''' Replaces, in place in the caller's string, each character in Hans with the character in
    ''' Quelle at the same index. Each pass replaces the first occurrence, and GoTo Nochmal repeats
    ''' until none is left. A final loop turns every "Ø" into "ø", so Chr(237) ends up as "ø".
    ''' </summary>
    Sub convert(ByRef Text As String)
        Dim Hans(9) As String
        Dim Quelle(9) As String
        Dim I As Integer
        Dim J As Integer
        Utility_ErrPos = "01:Convert"
        Hans(0) = Chr(142) : Quelle(0) = "Ä"
        Hans(1) = Chr(153) : Quelle(1) = "Ö"
        Hans(2) = Chr(154) : Quelle(2) = "Ü"
        Hans(3) = Chr(132) : Quelle(3) = "ä"
        Hans(4) = Chr(148) : Quelle(4) = "ö"
        Hans(5) = Chr(129) : Quelle(5) = "ü"
        Hans(6) = Chr(225) : Quelle(6) = "ß"
        Hans(7) = Chr(253) : Quelle(7) = "²"
        Hans(8) = Chr(237) : Quelle(8) = "Ø"
        Hans(9) = Chr(248) : Quelle(9) = "°"
        For I = 0 To 9
Nochmal:
            J = 0
            J = InStr(Text, Hans(I))
            If J > 0 Then
                ' The Mid statement overwrites one character with one character, so the string
                ' length and later positions stay unchanged.
                Mid(Text, J, 1) = Quelle(I)
            End If
            If J <> 0 Then GoTo Nochmal
        Next
Wieder:
        J = 0
        J = InStr(Text, "Ø")
        If J > 0 Then
            Mid(Text, J, 1) = "ø"
            GoTo Wieder
        End If
        '
        Hans = Nothing
        Quelle = Nothing
    End Sub
    Private Sub Text2_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2_0.TextChanged
        ' Clears the previous ping result whenever the target is edited or replaced from LB3.
        Label3.Text = ""
    End Sub


End Class
