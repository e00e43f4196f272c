' Shows a report form: on load it sets localized captions, sizes and centers itself, fills the
' LVReport list from REPORTDATEN entries, and shows status labels and the module designation in
' Text0_0. The KeyPress and Validating handlers check each keystroke and the final text against
' rule strings kept in efelder0 and erlaubt0, which FormMitWertenBelegen fills and
' DatenZurTextboxErmitteln reads. Any accepted edit goes through ErgebnisClear, which drops the
' computed result and marks the module as unsaved. Toolbar buttons open dialogs, or call Auslesen
' to copy the form into bau before a Word document is printed or opened. Closing asks for
' confirmation while changes are unsaved, and Closed releases both data files and ends the module.
Option Strict Off
Option Explicit On

Partial Public Class START
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles both Resize and Move, so UTILITYSchreibe_FormGroesse receives the form after every
    ''' size or position change, not only after a resize.
    ''' </summary>
    Private Sub START_Resize(sender As Object, e As EventArgs) Handles Me.Resize, Me.Move
        Call UTILITYSchreibe_FormGroesse(Me)
    End Sub

    ''' <summary>
    ''' The order matters: the rule arrays must exist before FormMitWertenBelegen fills them, and
    ''' NichtAusfuehren stays True until the end so that keystrokes arriving during loading are
    ''' ignored by Text0_0_KeyPress.
    ''' </summary>
    Private Sub START_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Each array gets one element, index 0, which is the only slot that FormMitWertenBelegen
        ' writes and DatenZurTextboxErmitteln reads.
        ReDim efelder0(0)
        ReDim erlaubt0(0)

        ' Utility_ErrPos is set before every step in the form "nn:method", so it always holds the
        ' last step that was reached.
        Utility_ErrPos = "00:START"
        Cursor.Current = Cursors.WaitCursor

        Utility_ErrPos = "01:START"
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        Utility_ErrPos = "02:START"
        NichtAusfuehren = True

        Utility_ErrPos = "03:START"
        ' With KeyPreview set, the form receives key events before the focused control does.
        Me.KeyPreview = True

        Utility_ErrPos = "04:START"
        Call FormBeschriftung()

        Utility_ErrPos = "05:START"
        ' The panel shows the data file name and appends the Word data file in brackets only when
        ' one is set, giving "data [word]".
        StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
        If Utility_AktuelleWORDDatendatei <> "" Then
            StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility_AktuelleWORDDatendatei & "]"
        End If

        Utility_ErrPos = "06:START"
        StatusBarPanelModulversion.Text = Utility_ModulVersionIntern


        Utility_ErrPos = "07:START"
        ' The If body is empty, so loading goes on whatever the call returns; in the code shown it
        ' only ever returns True.
        If FormMitWertenBelegen("LOAD") = False Then
        End If


        Utility_ErrPos = "08:START"
        ' Runs after the values are filled, so the toolbar buttons it hides and the size it sets
        ' apply to the finished form.
        Call FormPosition()

        Utility_ErrPos = "09:START"
        ' MyWait is closed first, then the form is shown and painted before the Word readers below
        ' run.
        MyWait.Close()
        Me.Show()
        Me.Refresh()

        Utility_ErrPos = "10:START"
        ' RTB1 is writable only around the two Word readers and becomes read-only again right
        ' after them; TopMost holds the form in front during those calls.
        RTB1.ReadOnly = False
        RTB1.Clear()
        RTB1.Focus()
        Me.TopMost = True
        Me.Refresh()
        Call LeseWORDDeckblatt()
        Call LeseWORDAusgabeSprache()
        RTB1.ReadOnly = True
        Utility_ErrPos = "99:START"
        Me.TopMost = False

        NichtAusfuehren = False
        Cursor.Current = Cursors.Default

        Dim Inhalt As String
        Utility_ErrPos = "101:START"
        ' Both labels start hidden and auto-sized at top 5. Each is right-aligned 4 pixels inside
        ' the toolbar width; for example, a toolbar 800 wide and a label 120 wide give Left 676.
        LabelRevision.Visible = False
        LabelRevision.AutoSize = True
        LabelVeraltet.Visible = False
        LabelVeraltet.AutoSize = True
        LabelRevision.Top = 5
        LabelVeraltet.Top = 5
        ' A label gets text and becomes visible only when UTILITYModulStatus returns True. If the
        ' revision label is shown, the obsolete label moves down to 25 so the two stack instead of
        ' overlapping.
        If UTILITYModulStatus("REVISION", -1, Inhalt) = True Then
            LabelRevision.Text = Inhalt
            LabelRevision.Left = ToolBar1.Width - LabelRevision.Width - 4
            LabelRevision.Visible = True
            LabelVeraltet.Top = 25
        End If
        If UTILITYModulStatus("VERALTET", -1, Inhalt) = True Then
            LabelVeraltet.Text = Inhalt
            LabelVeraltet.Left = ToolBar1.Width - LabelVeraltet.Width - 4
            LabelVeraltet.Visible = True
        End If

        ' The info strip spans the full toolbar width directly below it, and becomes visible only
        ' for a True status with non-blank text.
        LabelNichtFreiInfo.Left = 0
        LabelNichtFreiInfo.Top = ToolBar1.Height
        LabelNichtFreiInfo.Width = ToolBar1.Width

        If UTILITYModulStatus("INFO", 0, Inhalt) = True Then
            LabelNichtFreiInfo.Text = Inhalt
            If Trim(Inhalt) <> "" Then
                LabelNichtFreiInfo.Visible = True
                LabelNichtFreiInfo.Refresh()
            End If
        End If
    End Sub

    Private Sub START_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Writes "TRUE" to DATEN/CreateDATEN only when the module was started by the calling
        ' program.
        If Utility_ModulAufgerufenDurchBABSY32 = True Then Call UTILITYSchreibeVBREG("", "DATEN", "CreateDATEN", "TRUE")


        ' Each file is closed and released in its own Try, so a failure with the data file still
        ' lets the Word data file be closed, and UTILITYModulBeenden runs in both cases.
        Try
            FileClose(Utility_AktuelleDatendateiOpenIO)
            UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleDatendatei)
        Catch
        End Try
        Try
            FileClose(Utility_AktuelleWORDDatendateiOpenIO)
            UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleWORDDatendatei)
        Catch
        End Try
        Call UTILITYModulBeenden("")

    End Sub

    ''' <summary>
    ''' This prompt appears only while changes are unsaved. Yes lets the close go on with
    ''' Utility_abbruch True; No cancels the close with Utility_abbruch False. With nothing unsaved,
    ''' the close is never cancelled.
    ''' </summary>
    Private Sub START_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Utility_MussModulGespeichertWerden = True Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 20) & Utility_NL
            Utility_Meldung = Utility_Meldung & UDIALOG(0, 21)

            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If Utility_Result = Windows.Forms.DialogResult.Yes Then
                Utility_abbruch = True
                e.Cancel = False
                Exit Sub
            End If
            Utility_abbruch = False
            e.Cancel = True
            Exit Sub
        End If

    End Sub

  	''' <summary>
  	''' Action and textbox name are compared in upper case, so "Text0_0" matches "TEXT0_0". Only
  	''' TEXT0_0 is known; for any other name or action, v1 keeps the value it came in with.
  	''' ZusatzNachkommanStelle is always returned as 0.
  	''' </summary>
  	Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        Dim i As Integer
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ZusatzNachkommanStelle = 0
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT0_0" Then
                v1 = erlaubt0(0)
            End If
        End If
        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT0_0" Then
                v1 = efelder0(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every edit invalidates the result: Berechnet becomes 1, and the status text UDIALOG(0, 18)
    ''' is the same one FormMitWertenBelegen shows for 1. The module is marked unsaved ("T"), RTB1
    ''' is emptied and only the computed values in bau are blanked. Woher and aktion are upper-cased
    ''' but not used afterwards.
    ''' </summary>
    Private Sub ErgebnisClear(Optional Woher As String = "", Optional aktion As String = "")
        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper
        aktion = aktion.ToUpper
        Utility_ErrPos = "02:ErgebnisClear"
        bau.Berechnet = 1
        bau.BerechnetOK = ""
        StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        Utility_MussModulGespeichertWerden = True
        StatusBarPanelSpeicherstatus.Text = "T"

        Utility_ErrPos = "03:ErgebnisClear"
        RTB1.Clear()

        Utility_ErrPos = "04:ErgebnisClear"
        Call BauBlank("NURBERECHNETEWERTE")

    End Sub

    Private Sub ErgebnisBelegen(Optional Woher As String = "", Optional aktion As String = "")

    End Sub

    Private Sub FormPosition()
        ' With On Error Resume Next, a failing statement is skipped and the rest of the
        ' positioning still runs.
        On Error Resume Next
        ToolBarButton5.Visible = False
        ToolBarButton2.Visible = False
        ToolBarButton3.Visible = False
        Platzhalter3.Visible = False
        ToolBarButton10.Visible = False
        ToolBarButton11.Visible = False
        Platzhalter5.Visible = False
        ToolBarButton8.Visible = False

        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Dim fenstergroesse_Renamed As Size
        ' The size is the work area capped at 1024 x 768; a work area of 1280 x 720 gives 1024 x
        ' 720.
        If Utility_Arbeitsflaeche.Width > 1024 Then
            fenstergroesse_Renamed.Width = 1024
        Else
            fenstergroesse_Renamed.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 768 Then
            fenstergroesse_Renamed.Height = 768
        Else
            fenstergroesse_Renamed.Height = Utility_Arbeitsflaeche.Height
        End If

        ' MaximumSize is set to the same cap, so the work-area width and height put into
        ' DesktopBounds are limited back to it. Only the X and Y of tmp move the form.
        Me.MaximumSize = fenstergroesse_Renamed
        Me.Size = fenstergroesse_Renamed
        Dim tmp As System.Drawing.Rectangle
        ' Centers the form in the work area. For 1920 x 1080 and a 1024 x 768 form, X = 448 and Y
        ' = 156. The "/" yields a Double, which Option Strict Off converts back to Integer.
        tmp.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        tmp.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        tmp.Width = Utility_Arbeitsflaeche.Width
        tmp.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = tmp
        Me.AutoScroll = True
        ' Panel1 is centered inside the form the same way; a form 1024 wide and a panel 600 wide
        ' give Left 212.
        Panel1.Left = (Me.Width - Panel1.Width) / 2
        Panel1.Top = (Me.Height - Panel1.Height) / 2

        Call UTILITYSchreibe_FormGroesse(Me)

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim i As Integer
        Call UTILITYSchreibe_FormGroesse(Me)
        ' The button's position in the Buttons collection picks the action, so reordering buttons
        ' in the designer changes which case runs. Indexes without a body do nothing.
        i = ToolBar1.Buttons.IndexOf(e.Button)
        Select Case i
            Case 0
                Call Schaltknoepfe(0)
            Case 1
            Case 2
                Dim myOptionen As New Optionen
                Utility_Result = myOptionen.ShowDialog()
                myOptionen.Dispose()

                ' The output-language label is rebuilt after the Options dialog closes because it
                ' reads Utility_DruckSprache.
                LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)
                Me.Refresh()
            Case 3
                Dim myModulGrundlagen As New ModulGrundlagen
                Utility_Result = myModulGrundlagen.ShowDialog()
                myModulGrundlagen.Dispose()
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8
                Call Schaltknoepfe(8)

            Case 9
                ' Auslesen runs first so that bau holds the current designation and creator before
                ' the Word document is printed (9) or opened (10).
                Call Auslesen()
                Call UTILITYWORDDokumentDruckenAnzeigen(Me, "PRINT")
            Case 10
                Call Auslesen()
                Call UTILITYWORDDokumentDruckenAnzeigen(Me, "OPEN")
            Case 11

            Case 12
            Case 13
            Case 14
            Case 15
        End Select


    End Sub

    Private Sub Text0_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text0_0.KeyDown
        ' Delete raises no KeyPress, so it is caught here to invalidate the result as well.
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            Call ErgebnisClear()
        End If
    End Sub

    Private Sub Text0_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text0_0.KeyPress
        Dim EingabePruefung As String
        Dim ZusatzNachkommaStelle As Integer
        Dim typ As String
        Dim i As Integer
        Dim TextboxName As String
        Dim Erlaubt1 As String
        ' The one-element rule arrays must be filled before keystrokes are checked, which is why
        ' loading keeps this flag True.
        If NichtAusfuehren = True Then Exit Sub
        ' Enter is swallowed and turned into Tab, so it moves focus on and triggers Validating
        ' instead of going into the text.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        Else
            Call DatenZurTextboxErmitteln("EFELDER", sender.name, EingabePruefung, ZusatzNachkommaStelle)
            ' A rule string starting with "N" swaps '.' and ',' to the local decimal separator.
            ' For example, with Utility_sdecimal = ",", a typed "." is inserted as ",". The rule
            ' set on load starts with "A", so no swap happens for it.
            typ = Mid(EingabePruefung, 1, 1)
            If typ = "N" Then
                Erlaubt1 = e.KeyChar
                If Erlaubt1 = "." And Utility_sdecimal = "," Then
                    e.KeyChar = Utility_sdecimal
                ElseIf Erlaubt1 = "," And Utility_sdecimal = "." Then
                    e.KeyChar = Utility_sdecimal
                End If
            End If
            TextboxName = sender.name
            TextboxName = TextboxName.ToUpper
            ' EingabePruefung is reused and now holds the allowed-character set. An empty set, as
            ' set on load, accepts every character. Otherwise any character not in the set,
            ' control characters included, beeps and is discarded without clearing the result.
            Call DatenZurTextboxErmitteln("ERLAUBT", TextboxName, EingabePruefung, ZusatzNachkommaStelle)
            If EingabePruefung <> "" Then
                Erlaubt1 = e.KeyChar
                i = EingabePruefung.IndexOf(Erlaubt1)
                If i = -1 Then
                    Call Beep()
                    e.Handled = True
                    Exit Sub
                End If
            End If
            Call ErgebnisClear()
        End If
    End Sub

    Private Sub Text0_0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text0_0.Enter
        ' Selecting the whole text on entry lets the next keystroke replace it.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub Text0_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text0_0.Validating
        Dim Meldung As String
        Dim tmpVar As String
        Dim strNameKey As String = sender.name
        Dim EingabePruefung As String
        Dim countErrors As Integer
        Dim typ As String
        Dim ZusatzNachkommaStelle As Integer
        Dim tmpTextZurVerfugung As String
        Call DatenZurTextboxErmitteln("EFELDER", strNameKey, EingabePruefung, ZusatzNachkommaStelle)
        tmpVar = sender.Text
        ' EingabeKontrolle reports through countErrors. A value of 1 empties the box, and 2 keeps
        ' the text; both cancel the focus change and show Meldung. Any other value writes back the
        ' checked text, trimmed on the right.
        Call EingabeKontrolle(countErrors, Meldung, EingabePruefung, tmpVar, tmpTextZurVerfugung, ZusatzNachkommaStelle)
        If countErrors = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        ElseIf countErrors = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        Else
            sender.Text = RTrim(tmpTextZurVerfugung)
        End If
    End Sub

    ''' <summary>
    ''' All captions and tooltips come from UDIALOG and MDIALOG lookups by group and index, so
    ''' changing a text means changing the lookup, not this code.
    ''' </summary>
    Sub FormBeschriftung()

        ' The images have a Try of their own, so a missing bitmap skips only the later images,
        ' not the captions and tooltips.
        Try
            PBErgebnisOK.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "OK.BMP")
            PBErgebnisNO.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "NO.BMP")
            PBErgebnisINFO.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "INFO.BMP")
            PBergebnisWARN.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "WARN.BMP")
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
        Catch
        End Try

        ' These lines after the two Try blocks are unguarded, so a failure here reaches the
        ' caller.
        Me.Text = MDIALOG(1, 1)

        Label0_0.Text = MDIALOG(1, 2)

        Label1.Text = MDIALOG(1, 9)

        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)


        ' Indexes 0 to 4 are used, so LVReport must have at least five columns.
        Me.LVReport.Columns(0).Text = MDIALOG(1, 4)
        Me.LVReport.Columns(1).Text = MDIALOG(1, 5)
        Me.LVReport.Columns(2).Text = MDIALOG(1, 6)
        Me.LVReport.Columns(3).Text = MDIALOG(1, 7)
        Me.LVReport.Columns(4).Text = MDIALOG(1, 8)

        Me.ToolTip1.SetToolTip(ButtonErgGross, UDIALOG(0, 106))

        ToolBarButton1.ToolTipText = MDIALOG(0, 10)
        ToolBarButton2.ToolTipText = MDIALOG(0, 11)
        ToolBarButton3.ToolTipText = MDIALOG(0, 12)
        ToolBarButton4.ToolTipText = MDIALOG(0, 16)
        ToolBarButton5.ToolTipText = MDIALOG(0, 15)
        ToolBarButton6.ToolTipText = MDIALOG(0, 13)
        ToolBarButton7.ToolTipText = MDIALOG(0, 14)
        ToolBarButton8.ToolTipText = MDIALOG(0, 17)
        ToolBarButton9.ToolTipText = MDIALOG(0, 18)
        ToolBarButton10.ToolTipText = MDIALOG(0, 19)
        ToolBarButton11.ToolTipText = MDIALOG(0, 20)

        StatusBarPanelDateinamen.ToolTipText = MDIALOG(0, 1)
        StatusBarPanelBerechnungsstatus.ToolTipText = MDIALOG(0, 2)
        StatusBarPanelModulversion.ToolTipText = MDIALOG(0, 3)
        StatusBarPanelSpeicherstatus.ToolTipText = MDIALOG(0, 4)

        ToolTip1.SetToolTip(Text0_0, MDIALOG(1, 3))


    End Sub

    Sub Auslesen(Optional ByVal woher As String = "")
        ' Any failing statement is skipped, so a partial copy into bau gives no error.
        On Error Resume Next
        Dim UnicodeE As System.Text.UnicodeEncoding

        Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper
        ' Preserve keeps the existing contents while the arrays grow or shrink to 1001 elements
        ' (indexes 0 to 1000).
        ReDim Preserve bau.SingleDummy(1000)
        ReDim Preserve bau.IntegerDummy(1000)
        ReDim Preserve bau.StringDummy(1000)

        bau.ModulBezeichnung = Trim$(Text0_0.Text)

        UnicodeE = New System.Text.UnicodeEncoding
        ReDim bau.ModulBezeichnungUnicode(160)
        ' GetBytes returns a new array, which replaces the one made by the ReDim above. It holds
        ' UTF-16 bytes, two per character, so "Abc" becomes 6 bytes.
        bau.ModulBezeichnungUnicode = UnicodeE.GetBytes(bau.ModulBezeichnung)
        ' The creation date is the current time, converted to a string in the current culture's
        ' format.
        bau.form1_ErstellerDatum = CType(Date.Now, String)
        ' Depending on the network flag, both creator fields take the network and local user
        ' names, or both take Utility_Benutzer(0).
        If Utility_WelvenorNetz = True Then
            bau.form1_NWErsteller = Utility_NWUserName
            bau.form1_Ersteller = Utility_UserName
        Else
            bau.form1_NWErsteller = Utility_Benutzer(0)
            bau.form1_Ersteller = Utility_Benutzer(0)
        End If

    End Sub

    ''' <summary>
    ''' Called on load with "LOAD"; only LOAD or DATENLADEN leads to ErgebnisBelegen at the end. The
    ''' return value is set to True at the start and never changed.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim Item1 As ListViewItem
        Dim myICONVarA As String
        Dim myICONVarB As String
        Dim i As Integer

        Utility_ErrPos = "00:FormMitWertenBelegen"
        Dim formular_Renamed As Object


        FormMitWertenBelegen = True
        woher = Trim$(woher.ToUpper)
        RTB1.Clear()

        Utility_ErrPos = "01:FormMitWertenBelegen"


        ' All image saves share one Try, so the first failing save skips the remaining ones.
        Try
            PF0.Image.Save(Utility_Lokal_Babsy32TempDir & "pf0.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF1.Image.Save(Utility_Lokal_Babsy32TempDir & "pf1.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF2.Image.Save(Utility_Lokal_Babsy32TempDir & "pf2.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF3.Image.Save(Utility_Lokal_Babsy32TempDir & "pf3.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF4.Image.Save(Utility_Lokal_Babsy32TempDir & "pf4.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF5.Image.Save(Utility_Lokal_Babsy32TempDir & "pf5.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF6.Image.Save(Utility_Lokal_Babsy32TempDir & "pf6.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF7.Image.Save(Utility_Lokal_Babsy32TempDir & "pf7.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF8.Image.Save(Utility_Lokal_Babsy32TempDir & "pf8.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF9.Image.Save(Utility_Lokal_Babsy32TempDir & "pf9.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PF10.Image.Save(Utility_Lokal_Babsy32TempDir & "pf10.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            PBWord.Image.Save(Utility_Lokal_Babsy32TempDir & "pword.bmp", System.Drawing.Imaging.ImageFormat.Bmp)

        Catch
        End Try

        Utility_ErrPos = "02:FormMitWertenBelegen"
        ' The save panel shows "T" or "F". Berechnet values 0, 1 and 2 map to UDIALOG(0, 17), (0,
        ' 18) and (0, 19); any other value leaves the status text unchanged.
        If Utility_MussModulGespeichertWerden = True Then StatusBarPanelSpeicherstatus.Text = "T"
        If Utility_MussModulGespeichertWerden = False Then StatusBarPanelSpeicherstatus.Text = "F"
        If bau.Berechnet = 0 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 17)
        If bau.Berechnet = 1 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        If bau.Berechnet = 2 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)


        Utility_ErrPos = "03:FormMitWertenBelegen"

        ' These are the rules read by DatenZurTextboxErmitteln for TEXT0_0: the entry rule used by
        ' KeyPress and EingabeKontrolle, and an empty allowed-character set.
        efelder0(0) = "A-          -          -  -  "

        Utility_ErrPos = "04:FormMitWertenBelegen"
        erlaubt0(0) = ""


        Utility_ErrPos = "05:FormMitWertenBelegen"
        ' The stored designation bytes are turned back into bau.ModulBezeichnung before it is
        ' shown, the reverse of what Auslesen does.
        Call UTILITYUnicode_AufString(bau.ModulBezeichnungUnicode, bau.ModulBezeichnung)
        Text0_0.Text = Trim$(bau.ModulBezeichnung)

        InfoLabel3.Text = Trim$(Utility_KomPfadDaten)

        LVReport.Items.Clear()

        ' Reads at most 1001 rows, each with 16 values S000 to S015; i = 7 gives the key
        ' "R007_S003". Format gives "1000" for the last row.
        For i = 0 To 1000

        Dim tmpRaNSa00 As Integer
        Dim tmpRaNSa01 As String
        Dim tmpRaNSa02 As String
        Dim tmpRaNSa03 As String
        Dim tmpRaNSa04 As String
        Dim tmpRaNSa05 As String
        Dim tmpRaNSa06 As String
        Dim tmpRaNSa07 As String
        Dim tmpRaNSa08 As String
        Dim tmpRaNSa09 As String
        Dim tmpRaNSa10 As String
        Dim tmpRaNSa11 As String
        Dim tmpRaNSa12 As String
        Dim tmpRaNSa13 As String
        Dim tmpRaNSa14 As String
        Dim tmpRaNSa15 As String
        Dim tmpRNa As String
        Dim tmpRNb As String
        Dim tmpRNSa0 As String
        Dim tmpRNSa1 As String
        Dim tmpRNSa2 As String
        Dim tmpRNSa3 As String
        Dim tmpRNSa4 As String
        Dim tmpRNSa5 As String
        Dim tmpRNSa6 As String
        Dim tmpRNSa7 As String
        Dim tmpRNSa8 As String
        Dim tmpRNSa9 As String
        Dim tmpRNSa10 As String
        Dim tmpRNSa11 As String
        Dim tmpRNSa12 As String
        Dim tmpRNSa13 As String
        Dim tmpRNSa14 As String
        Dim tmpRNSa15 As String

            tmpRNb = Format(i, "000")

            tmpRNa = "R" & tmpRNb & "_S000"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa0)

            tmpRNa = "R" & tmpRNb & "_S001"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa1)

            tmpRNa = "R" & tmpRNb & "_S002"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa2)

            tmpRNa = "R" & tmpRNb & "_S003"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa3)

            tmpRNa = "R" & tmpRNb & "_S004"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa4)

            tmpRNa = "R" & tmpRNb & "_S005"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa5)

            tmpRNa = "R" & tmpRNb & "_S006"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa6)

            tmpRNa = "R" & tmpRNb & "_S007"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa7)

            tmpRNa = "R" & tmpRNb & "_S008"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa8)

            tmpRNa = "R" & tmpRNb & "_S009"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa9)

            tmpRNa = "R" & tmpRNb & "_S010"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa10)

            tmpRNa = "R" & tmpRNb & "_S011"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa11)

            tmpRNa = "R" & tmpRNb & "_S012"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa12)

            tmpRNa = "R" & tmpRNb & "_S013"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa13)

            tmpRNa = "R" & tmpRNb & "_S014"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa14)

            tmpRNa = "R" & tmpRNb & "_S015"
            Call UTILITYLeseVBREG("", "REPORTDATEN", tmpRNa, "", tmpRNSa15)


            ' The first row with an empty S000 ends the list, so rows after a gap are never shown.
            If tmpRNSa0 = "" Then Exit For
            ' The image index comes from S012 through Val, so "3" gives 3, and an empty or
            ' non-numeric value gives 0.
            tmpRaNSa00 = Val(tmpRNSa12)

            ' S000 becomes the item text and S001 to S015 its subitems, in key order.
            Item1 = New ListViewItem(tmpRNSa0, tmpRaNSa00)
            Item1.SubItems.Add(tmpRNSa1)
            Item1.SubItems.Add(tmpRNSa2)
            Item1.SubItems.Add(tmpRNSa3)
            Item1.SubItems.Add(tmpRNSa4)
            Item1.SubItems.Add(tmpRNSa5)
            Item1.SubItems.Add(tmpRNSa6)
            Item1.SubItems.Add(tmpRNSa7)
            Item1.SubItems.Add(tmpRNSa8)
            Item1.SubItems.Add(tmpRNSa9)
            Item1.SubItems.Add(tmpRNSa10)
            Item1.SubItems.Add(tmpRNSa11)
            Item1.SubItems.Add(tmpRNSa12)
            Item1.SubItems.Add(tmpRNSa13)
            Item1.SubItems.Add(tmpRNSa14)
            Item1.SubItems.Add(tmpRNSa15)

            LVReport.Items.AddRange(New ListViewItem() {Item1})

        Next


        Utility_ErrPos = "06:FormMitWertenBelegen"
        ' Only LOAD and DATENLADEN with a computed result (Berechnet = 2) call ErgebnisBelegen.
        If woher = "LOAD" Or woher = "DATENLADEN" Then
            If bau.Berechnet = 2 Then
                Call ErgebnisBelegen("FORMMITWERTENBELEGEN")
            End If
        End If

    End Function


End Class
