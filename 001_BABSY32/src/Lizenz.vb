''' <summary>
''' Shows the license dialog, fills its labels and two read-only rich text panes with texts from
''' UDIALOG group 14, and stores a registration code the user types in. Load chooses between an
''' expired view and a normal view based on LabelStatus. In the normal view it reads the FLAGUSER
''' registry value. That is the same value Auswertung writes when the toolbar button is clicked, so
''' a stored code makes later openings show the registration period.
''' </summary>
Public Class Lizenz


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Evaluation always runs before closing, and the form closes whatever the outcome, so a
        ' rejected or ignored code gives no feedback.
        Call Auswertung()
        Me.Close()
    End Sub

    Private Sub Lizenz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' UTILITY_ErrPos is shared state that gets a new marker before each stage of Load, so it
        ' shows how far Load got.
        UTILITY_ErrPos = "01:START"

        ' LabelStatus must already hold its text before Load runs; only the exact text
        ' "ABGELAUFEN" selects the expired view with the date range in red.
        If LabelStatus.Text = "ABGELAUFEN" Then
            Me.Text = UDIALOG(14, 50)

            Label1.Text = UDIALOG(14, 51)

            Label4.Text = UTILITY_Register_Datum & " - " & UTILITY_Register_AblaufDatum

            Label4.ForeColor = System.Drawing.Color.Red

        Else
            Me.Text = UDIALOG(14, 0)

            Label1.Text = UDIALOG(14, 2)

            Label4.Text = ""

            Dim UTILITY_VBREG_BABSY32_Init_DATUM As String = ""

            ' Reads FLAGUSER into the local variable by reference; a blank result means no code
            ' was stored yet, and Label4 then stays empty.
            Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGUSER", "", UTILITY_VBREG_BABSY32_Init_DATUM)

            If Trim(UTILITY_VBREG_BABSY32_Init_DATUM) <> "" Then

                Label4.Text = UDIALOG(14, 25) & " " & UTILITY_Register_Datum & " - " & UTILITY_Register_AblaufDatum

            End If

        End If


        Label2.Text = UDIALOG(14, 3)

        Label3.Text = UDIALOG(14, 30)

        ' Clipboard.SetText rejects an empty string, so this needs tbCodeFuerMakeSetup to hold
        ' text when the form loads.
        My.Computer.Clipboard.SetText(tbCodeFuerMakeSetup.Text)

        UTILITY_ErrPos = "02:START"

        ToolStripButton1.ToolTipText = UDIALOG(14, 1)

        UTILITY_ErrPos = "03:START"

        ' The pane is made writable, rebuilt from scratch, then locked again so the user can only
        ' read it.
        RTB1.ReadOnly = False

        RTB1.Clear()

        ' Each run sets colour and font first, so the inserted SelectedText takes that style.
        RTB1.SelectionColor = Color.Blue
        RTB1.SelectionFont = New Font("Arial", 10, FontStyle.Underline)
        RTB1.SelectedText = UDIALOG(14, 4) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 5) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 6) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 7) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 8) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 9) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        ' Runs without vbCr stay on the current line. Texts 10, 11 and 12 form one line in black,
        ' red and black, and texts 15 to 18 build a mixed line the same way.
        RTB1.SelectedText = UDIALOG(14, 10)

        RTB1.SelectionColor = Color.Red
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 11)

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 12) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 13) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 14) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 15)

        RTB1.SelectionColor = Color.Red
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 16)

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 17)

        RTB1.SelectionColor = Color.Red
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = UDIALOG(14, 18) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Arial", 10)
        RTB1.SelectedText = UDIALOG(14, 19) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Arial", 10)
        RTB1.SelectedText = UDIALOG(14, 20) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Arial", 8)
        RTB1.SelectedText = UDIALOG(14, 21) & vbCr

        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Arial", 8)
        RTB1.SelectedText = UDIALOG(14, 22) & vbCr

        RTB1.Refresh()

        RTB1.ReadOnly = True

        UTILITY_ErrPos = "04:START"

        ' Same write-clear-insert-lock pattern as RTB1, here for texts 31 to 37.
        RTB2.ReadOnly = False

        RTB2.Clear()

        RTB2.SelectionColor = Color.Black
        RTB2.SelectionFont = New Font("Arial", 10)
        RTB2.SelectedText = UDIALOG(14, 31) & vbCr

        RTB2.SelectionColor = Color.Black
        RTB2.SelectionFont = New Font("Courier New", 8)
        RTB2.SelectedText = UDIALOG(14, 32) & vbCr

        RTB2.SelectionColor = Color.Black
        RTB2.SelectionFont = New Font("Courier New", 8)
        RTB2.SelectedText = UDIALOG(14, 33) & vbCr

        RTB2.SelectionColor = Color.Black
        RTB2.SelectionFont = New Font("Courier New", 8)
        RTB2.SelectedText = UDIALOG(14, 34) & vbCr

        RTB2.SelectionColor = Color.Black
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = UDIALOG(14, 35) & vbCr

        RTB2.SelectionColor = Color.Black
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = UDIALOG(14, 36) & vbCr

        RTB2.SelectionColor = Color.Black
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = UDIALOG(14, 37) & vbCr

        RTB2.Refresh()

        RTB2.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Handles the typed code by its length: blank stops at once, exactly 80 characters are stored
    ''' as they are, and more than 80 are split. Non-blank codes shorter than 80 are dropped without
    ''' a message.
    ''' </summary>
    Private Sub Auswertung()

        Dim eingabe_original As String = ""

        Dim eingabe As String = ""

        eingabe = Trim(Text1_1.Text)

        If eingabe = "" Then  'DAS IST ALSO DER REGISTRIERCODE - GGF. WIRD DER EINTRAG MIT DEM REGISTRIERCODE VON VORNHEREIN verboten ?

            Exit Sub

        End If

        ' Len counts the trimmed text, so spaces at either end don't change which branch runs.
        If Len(eingabe) = 80 Then

            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGUSER", eingabe)

        Else

            If Len(eingabe) > 80 Then

                eingabe_original = eingabe

                ' Mid is 1-based. For a 100-character entry, characters 1 to 80 go to FLAGUSER,
                ' and characters 81 to 100 (20 characters) form the second part.
                eingabe = Mid(eingabe, 1, 80)

                Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGUSER", eingabe)  'DER ERSTE INTEILE DAVON IST DER AUFRUFTEIL - MAN WIRD UNTER UMSTÄNDEN DRUM WEITERHIN HIER ÜBERPRÜFEN

                eingabe_original = Mid(eingabe_original, 81)   'DER SECOND TEIL VON FLAGUSER IST DER REGISTRIERUNGSTEIL

                ' The second part is decrypted with mode 2 and handed on as plain text to
                ' UTILITYBabsy32_DLL_Verschluesseln.
                eingabe_original = UTILITYDecrypt(eingabe_original, 2)  'DECRYPTIERUNG UND PRÜFUNG GEGEN DEN SOLL=WERT

                Call UTILITYBabsy32_DLL_Verschluesseln(eingabe_original)

            Else

            End If

        End If

    End Sub

End Class
