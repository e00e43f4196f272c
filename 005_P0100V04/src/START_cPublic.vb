' The START form sizes and centres itself, puts captions on its controls, filters and checks
' typing in its twelve text boxes (Text0_0 and Text1_0 to Text1_10), and copies their contents
' into bau. FormPosition lays out the window and panels inside Utility_Arbeitsflaeche and stores
' the window position in Global_FormLinks and Global_FormOben, which START_Move keeps current
' after each move. All twelve boxes share one set of handlers: KeyPress fixes decimal separators
' and rejects characters missing from the box's ERLAUBT list, and Validating passes the full text
' to EingabeKontrolle, then either cancels leaving the box or writes back the checked value. Each
' accepted keystroke and each Delete press calls ErgebnisClear and then ErgebnisBelegen with the
' upper-cased box name plus "_KEYPRESS". Auslesen stores the trimmed texts in bau, each with its
' UTF-16 bytes.
Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routine zum "Positionieren" des Formulars
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormPosition()
        ' Any statement that fails is skipped and the layout carries on, so a single bad step can
        ' leave some controls only partly placed.
        On Error Resume Next

        Dim topposition As Integer
        Dim heightposition As Single
        Dim weightposition As Single

        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        Dim XX As New System.Drawing.Size

        ' The target size of 1024x720 is cut down on each axis to the working area, so a 1280x680
        ' working area gives 1024x680. The same value is also set as MaximumSize, so the form
        ' cannot be made larger than it.
        XX.Width = 1024
        XX.Height = 720

        If Utility_Arbeitsflaeche.Width < XX.Width Then XX.Width = Utility_Arbeitsflaeche.Width
        If Utility_Arbeitsflaeche.Height < XX.Height Then XX.Height = Utility_Arbeitsflaeche.Height

        Me.MaximumSize = XX
        Me.Size = XX

        Dim YY As New System.Drawing.Rectangle

        ' The form is centred in the working area: 1280x680 with a 1024x680 form gives X = 128 and
        ' Y = 0. The width and height are set to the full working area, but the MaximumSize set
        ' above still caps the form at XX.
        YY.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        YY.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        YY.Width = Utility_Arbeitsflaeche.Width
        YY.Height = Utility_Arbeitsflaeche.Height

        Me.DesktopBounds = YY

        Me.AutoScroll = True
        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

        ' Panel1 is centred vertically in the client area below ToolStrip1. With client height
        ' 680, toolstrip 25 and panel 400: (655 - 400) / 2 = 127.5, plus 25 = 152.5. The Single
        ' keeps the half until topposition, where the conversion to Integer rounds it to 152.
        heightposition = Me.ClientSize.Height - ToolStrip1.Height

        heightposition = (heightposition - (Panel1.Height)) / 2
        heightposition = heightposition + ToolStrip1.Height
        Panel1.Left = (Me.ClientSize.Width - Panel1.Width) / 2

        topposition = heightposition
        Panel1.Top = topposition

        ' PanelWord starts hidden, with its top and right edges lined up with Panel1, and GBWord
        ' is centred inside it.
        PanelWord.Top = Panel1.Top
        PanelWord.Left = (Panel1.Left + Panel1.Width) - PanelWord.Width
        PanelWord.Visible = False

        GBWord.Top = ((PanelWord.Height - GBWord.Height) / 2)
        GBWord.Left = ((PanelWord.Width - GBWord.Width) / 2)

        ' Panel4 is placed exactly over Panel2, so whichever of the two is visible fills the same
        ' area.
        Panel4.Top = Panel2.Top
        Panel4.Left = Panel2.Left
        Panel4.Height = Panel2.Height
        Panel4.Width = Panel2.Width

        ' In "[SEP]" mode Panel4 replaces Panel2, ToolStripLabel1 takes PBSEP's image, and
        ' PictureBox4 is centred horizontally: a panel 300 wide with a picture 100 wide gives Left
        ' = 150 - 50 = 100. In any other mode Panel2 is shown together with CBHubBlock and
        ' Button7.
        If Utility_Diverses = "[SEP]" Then
            Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Panel4.Height = Panel4.Height + 1
            Panel4.Visible = True
            Panel2.Visible = False
            ToolStripLabel1.Image = PBSEP.Image
            PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
            weightposition = Panel4.Width / 2
            weightposition = weightposition - PictureBox4.Width / 2
            PictureBox4.Left = weightposition
        Else
            Panel4.Visible = False
            Panel2.Visible = True
            CBHubBlock.Visible = True '17.07.13
            Button7.Visible = True '26.11.14
        End If

        ' LabelInfo covers Panel2's bounds, so it sits in the same place whichever panel is shown.
        LabelInfo.Top = Panel2.Top
        LabelInfo.Left = Panel2.Left
        LabelInfo.Height = Panel2.Height
        LabelInfo.Width = Panel2.Width

        'hier werden die Globalen Positions Variablen geschrieben
        Global_FormLinks = Me.Left
        Global_FormOben = Me.Top

        UTILITYSchreibe_FormGroesse(Me)

        ' LabelEntwicklung sits in the top-right corner at toolstrip height. It becomes visible
        ' only when the network flag is set and the program path contains the fixed marker text.
        LabelEntwicklung.Left = Me.ClientSize.Width - LabelEntwicklung.Width
        LabelEntwicklung.Height = ToolStrip1.Height
        LabelEntwicklung.Top = 0

        If Utility_WelvenorNetz Then
            If InStr(Utility_ProgPfad, "__Mustermann: Dieser String soll nie gefunden werden__") > 0 Then
                LabelEntwicklung.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the global position in step after every move, and ignores any exception.
    ''' </summary>
    Private Sub START_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        Try
            Global_FormLinks = Me.Left
            Global_FormOben = Me.Top
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Delete produces no KeyPress character, so this KeyDown handler repeats the result refresh
    ''' for it. The name is upper-cased to give the same key that KeyPress builds.
    ''' </summary>
    Private Sub Text0_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1_1.KeyDown, Text1_0.KeyDown, Text1_10.KeyDown, Text1_9.KeyDown, Text1_8.KeyDown, Text1_7.KeyDown, Text1_6.KeyDown, Text1_5.KeyDown, Text1_4.KeyDown, Text1_3.KeyDown, Text1_2.KeyDown, Text0_0.KeyDown
        Dim FeldName As String = ""

        FeldName = sender.name
        FeldName = FeldName.ToUpper
        If e.KeyCode = Keys.Delete Then
            ErgebnisClear(FeldName + "_KEYPRESS", "")
            ErgebnisBelegen(FeldName + "_KEYPRESS", "")
        End If
    End Sub


    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_1.KeyPress, Text1_0.KeyPress, Text1_10.KeyPress, Text1_9.KeyPress, Text1_8.KeyPress, Text1_7.KeyPress, Text1_6.KeyPress, Text1_5.KeyPress, Text1_4.KeyPress, Text1_3.KeyPress, Text1_2.KeyPress, Text0_0.KeyPress
        Dim FeldName As String = ""
        Dim gefunden As Integer
        Dim I As Integer = 0
        Dim Eingabemaske As String = ""
        Dim TestSeparator As String = ""

        ' While NichtAusfuehren is True, all filtering and the result refresh are skipped.
        If NichtAusfuehren = True Then Exit Sub

        ' Enter is swallowed and replaced by a Tab, which moves focus on and so fires this box's
        ' Validating. No other step runs for Enter.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.SendWait("{TAB}")

            Exit Sub
        End If

        ' Mit der Maske die Eingaben bestätigen
        DatenZurTextboxErmitteln("EFELDER", sender.name, Eingabemaske, I)
        ' mal gucken ob numerisch oder ALPHA
        Select Case Mid(Eingabemaske, 1, 1)
            ' For masks beginning with "N", either separator key is changed to Utility_sdecimal.
            ' With "," as the decimal sign, a typed "." becomes ",". The ERLAUBT check below sees
            ' this converted character.
            Case "N"
                TestSeparator = e.KeyChar
                If TestSeparator = "." And Utility_sdecimal = "," Then
                    e.KeyChar = Utility_sdecimal
                Else
                    If TestSeparator = "," And Utility_sdecimal = "." Then
                        e.KeyChar = Utility_sdecimal
                    End If
                End If
        End Select

        ' Prüfen, ob auf das Eingegbene Zeichen Sonderzeichen bestehen
        FeldName = sender.name
        FeldName = FeldName.ToUpper
        DatenZurTextboxErmitteln("ERLAUBT", FeldName, Eingabemaske, I)
        ' An empty ERLAUBT list lets every character through. Otherwise a character, including a
        ' control character such as Backspace, is accepted only if it appears in the list; if not,
        ' it is dropped with a beep.
        If Eingabemaske <> "" Then
            TestSeparator = e.KeyChar
            gefunden = Eingabemaske.IndexOf(TestSeparator)

            If gefunden = -1 Then    ' Das Zeichen ist nicht erlaubt
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If

        ' Only accepted characters get here. The previous result is cleared before it is built
        ' again for this box.
        ErgebnisClear(FeldName & "_KEYPRESS", "") '20.01.17
        ErgebnisBelegen(FeldName & "_KEYPRESS", "")


    End Sub


    ''' <summary>
    ''' The whole content is selected on focus, so the first keystroke replaces it. sender is used
    ''' late-bound, as in the other handlers.
    ''' </summary>
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_1.Enter, Text1_0.Enter, Text1_10.Enter, Text1_9.Enter, Text1_8.Enter, Text1_7.Enter, Text1_6.Enter, Text1_5.Enter, Text1_4.Enter, Text1_3.Enter, Text1_2.Enter, Text0_0.Enter
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub


    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_1.Validating, Text1_0.Validating, Text1_10.Validating, Text1_9.Validating, Text1_8.Validating, Text1_7.Validating, Text1_6.Validating, Text1_5.Validating, Text1_4.Validating, Text1_3.Validating, Text1_2.Validating, Text0_0.Validating
        Dim Errortext As String = ""
        Dim Dateiname As String = ""
        Dim Eingabemaske As String = ""
        Dim nichterlaubt As Integer = 0  ' Fehlercode
        Dim aktuellerWert As String = "" ' Temp ( Wert aus der Textbox )
        Dim Eingabetestwert As String = ""

        ' Gerade bearbeitetes Feld?
        Dateiname = sender.name
        Dim TextBoxLaenge As Integer = 0
        DatenZurTextboxErmitteln("EFELDER", Dateiname, Eingabemaske, TextBoxLaenge)

        aktuellerWert = sender.Text

        ' EingabeKontrolle checks the text against the EFELDER mask and length. It returns a code
        ' in nichterlaubt, a message in Errortext and the checked value in Eingabetestwert.
        EingabeKontrolle(nichterlaubt, Errortext, Eingabemaske, aktuellerWert, Eingabetestwert, TextBoxLaenge, -1)

        ' Code 1 empties the box and code 2 keeps the text. Both cancel the focus change and show
        ' Errortext under the UDIALOG(0, 0) title. Any other code writes back the checked value
        ' with trailing blanks removed.
        If nichterlaubt = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Errortext
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        ElseIf nichterlaubt = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Errortext
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            sender.Text = RTrim(Eingabetestwert)
        End If

    End Sub

    ''' <summary>
    ''' Diese Routine dient zur Beschriftung ALLER Texte, welche sich in diesem Formular befinden
    ''' Dadurch kann sehr einfach erkannt werden, ob sich Beschriftungen doppelt (oder anderweitig falsch) auf dem Formular befinden
    ''' </summary>
    ''' <remarks>16.02.17</remarks>
    Public Sub FormBeschriftung()

        ' Captions and tooltips come from the MDIALOG and UDIALOG tables, looked up by section and
        ' index.
        Utility_ErrPos = "01:FormBeschriftung"

        ' If an image file is missing, only the images after it in its Try are skipped; the result
        ' captions and tooltips and the MDIALOG captions below are still set.
        Try
            PBErgebnisOK.Image = Global.System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder + "OK.BMP")
            PBErgebnisNO.Image = Global.System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder + "NO.BMP")
            PBErgebnisINFO.Image = Global.System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder + "INFO.BMP")
            PBergebnisWARN.Image = Global.System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder + "WARN.BMP")
        Catch
        End Try
        Try

            LabelErgebnisOK.Text = UDIALOG(0, 75)
            LabelErgebnisNO.Text = UDIALOG(0, 76)
            LabelErgebnisINFO.Text = UDIALOG(0, 79)
            LabelErgebnisWARN.Text = UDIALOG(0, 81)

            ToolTip1.SetToolTip(PBErgebnisOK, UDIALOG(0, 77))
            ToolTip1.SetToolTip(LabelErgebnisOK, UDIALOG(0, 77))
            ToolTip1.SetToolTip(PBErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(LabelErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(PBErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(LabelErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(PBergebnisWARN, UDIALOG(0, 82))
            ToolTip1.SetToolTip(LabelErgebnisWARN, UDIALOG(0, 82))

            PBergebnisOK1.Image = Global.System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder + "OK1.BMP")
        Catch
        End Try
        ' This has its own Try, so the OK1 caption and tooltips are still set if OK1.BMP fails to
        ' load in the block above.
        Try
            LabelErgebnisOK1.Text = UDIALOG(0, 99)
            ToolTip1.SetToolTip(PBergebnisOK1, UDIALOG(0, 100))
            ToolTip1.SetToolTip(LabelErgebnisOK1, UDIALOG(0, 100))
        Catch
        End Try
        ' From here on nothing is inside a Try, so an exception from a lookup leaves the routine
        ' and every caption after it stays unset.
        LabelWord.Text = MDIALOG(0, 300)
        GBWord.Text = MDIALOG(0, 301)
        GBWordBlatt1.Text = MDIALOG(0, 302)
        GBWordBlatt2.Text = MDIALOG(0, 303)
        GBWordBlatt3.Text = MDIALOG(0, 304)
        GBWordBlatt4.Text = MDIALOG(0, 305)
        GBWordBlatt5.Text = MDIALOG(0, 306)
        Me.Text = MDIALOG(1, 1)
        Label0_0.Text = MDIALOG(1, 2)
        Label1_0.Text = MDIALOG(1, 39)
        Label1_1.Text = MDIALOG(1, 40)
        Label1_2.Text = MDIALOG(1, 41)
        Label1_3.Text = MDIALOG(1, 42)
        Label1_4.Text = MDIALOG(1, 43)
        Label1_5.Text = MDIALOG(1, 44)
        Label1_6.Text = MDIALOG(1, 45)
        Button2.Text = MDIALOG(1, 7)
        Button3.Text = MDIALOG(1, 8)
        Button4.Text = ""
        Button5.Text = MDIALOG(1, 10)
        Button6.Text = MDIALOG(1, 11)
        Button7.Text = MDIALOG(1, 12)
        Button1.Text = MDIALOG(1, 13)
        Button8.Text = MDIALOG(1, 14)
        ButtonClear.Text = MDIALOG(1, 25)
        ToolTip1.SetToolTip(ButtonErgGross, UDIALOG(0, 106))

        ' ToolStrip
        ToolStripEXIT.ToolTipText = MDIALOG(0, 10)
        ToolStripLOAD.ToolTipText = MDIALOG(0, 11)
        ToolStripSAVE.ToolTipText = MDIALOG(0, 12)
        ToolStripWORDDRUCKEN.ToolTipText = MDIALOG(0, 16)
        ToolStripOPTIONEN.ToolTipText = MDIALOG(0, 15)
        ToolStripWORDNEU.ToolTipText = MDIALOG(0, 13)
        ToolStripMODULGRUNDLAGEN.ToolTipText = MDIALOG(0, 14)
        ToolStripINFO.ToolTipText = MDIALOG(0, 23)
        ToolStripWORDANZEIGEN.ToolTipText = MDIALOG(0, 18)
        ToolStripWORDNEU1.ToolTipText = MDIALOG(0, 21)
        ToolStripEXCEL.ToolTipText = MDIALOG(0, 22)

        ' Statusbar  
        StatusBarPanelDateinamen.ToolTipText = MDIALOG(0, 1)
        StatusBarPanelBerechnungsstatus.ToolTipText = MDIALOG(0, 2)
        StatusBarPanelModulversion.ToolTipText = MDIALOG(0, 3)
        StatusBarPanelSpeicherstatus.ToolTipText = MDIALOG(0, 4)

        ' ToolTips
        ToolTip1.SetToolTip(Text0_0, MDIALOG(1, 3))
        ToolTip1.SetToolTip(Button2, MDIALOG(1, 16))
        ToolTip1.SetToolTip(Button3, MDIALOG(1, 17))
        ToolTip1.SetToolTip(Button5, MDIALOG(1, 19))
        ToolTip1.SetToolTip(Button6, MDIALOG(1, 20))
        ToolTip1.SetToolTip(Button1, MDIALOG(1, 15))
        ToolTip1.SetToolTip(Button7, MDIALOG(1, 21))
        ToolTip1.SetToolTip(Button8, MDIALOG(1, 22))

    End Sub

    ''' <summary>
    ''' Auslesen und berechnungen dieses Formulars
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Auslesen(Optional woher As String = "")
        Dim Dateiname As String = ""

        ' A failing assignment skips only that statement, so the other bau fields are still
        ' filled.
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper
        ' UnicodeEncoding gives UTF-16 little-endian bytes without a byte order mark, two bytes
        ' per character.
        Dim UnicodeConverter As New System.Text.UnicodeEncoding()

        ' Each box's text is trimmed and stored as a string, then as bytes. The 161-element array
        ' created first is replaced by the array GetBytes returns, so its length is twice the
        ' trimmed text length: "Abc" gives 6 bytes and an empty box gives 0.
        bau.ModulBezeichnung = Trim(Text0_0.Text)
        bau.ModulBezeichnungUnicode = New Byte(160) {} : bau.ModulBezeichnungUnicode = UnicodeConverter.GetBytes(bau.ModulBezeichnung)
        bau.form1_Kunde = Trim(Text1_0.Text)
        bau.form1_Kunde_Unicode = New Byte(160) {} : bau.form1_Kunde_Unicode = UnicodeConverter.GetBytes(bau.form1_Kunde)
        bau.form1_AnlageProjekt = Trim(Text1_1.Text)
        bau.form1_AnlageProjekt_Unicode = New Byte(160) {} : bau.form1_AnlageProjekt_Unicode = UnicodeConverter.GetBytes(bau.form1_AnlageProjekt)
        bau.form1_AngebotKommission = Trim(Text1_2.Text)
        bau.form1_AngebotKommission_Unicode = New Byte(160) {} : bau.form1_AngebotKommission_Unicode = UnicodeConverter.GetBytes(bau.form1_AngebotKommission)
        bau.form1_AnfrageBestellNr = Trim(Text1_3.Text)
        bau.form1_AnfrageBestellNr_Unicode = New Byte(160) {} : bau.form1_AnfrageBestellNr_Unicode = UnicodeConverter.GetBytes(bau.form1_AnfrageBestellNr)
        bau.form1_Abnahme = Trim(Text1_4.Text)
        bau.form1_Abnahme_Unicode = New Byte(160) {} : bau.form1_Abnahme_Unicode = UnicodeConverter.GetBytes(bau.form1_Abnahme)
        bau.form1_Auslieferungstermin = Trim(Text1_5.Text)
        bau.form1_Auslieferungstermin_Unicode = New Byte(160) {} : bau.form1_Auslieferungstermin_Unicode = UnicodeConverter.GetBytes(bau.form1_Auslieferungstermin)
        bau.form1_KomponentenNr = Trim(Text1_6.Text)
        bau.form1_KomponentenNr_Unicode = New Byte(160) {} : bau.form1_KomponentenNr_Unicode = UnicodeConverter.GetBytes(bau.form1_KomponentenNr)
        bau.form1_ProjektDummy2 = Trim(Text1_7.Text)
        bau.form1_ProjektDummy2_Unicode = New Byte(160) {} : bau.form1_ProjektDummy2_Unicode = UnicodeConverter.GetBytes(bau.form1_ProjektDummy2)
        bau.form1_ProjektDummy3 = Trim(Text1_8.Text)
        bau.form1_ProjektDummy3_Unicode = New Byte(160) {} : bau.form1_ProjektDummy3_Unicode = UnicodeConverter.GetBytes(bau.form1_ProjektDummy3)
        bau.form1_ProjektDummy4 = Trim(Text1_9.Text)
        bau.form1_ProjektDummy4_Unicode = New Byte(160) {} : bau.form1_ProjektDummy4_Unicode = UnicodeConverter.GetBytes(bau.form1_ProjektDummy4)
        bau.form1_ProjektDummy5 = Trim(Text1_10.Text)
        bau.form1_ProjektDummy5_Unicode = New Byte(160) {} : bau.form1_ProjektDummy5_Unicode = UnicodeConverter.GetBytes(bau.form1_ProjektDummy5)

    End Sub

End Class
