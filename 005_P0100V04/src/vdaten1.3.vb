' Runs a settings dialog that reads its captions from the MDIALOG and UDIALOG text tables and
' fills its fields from the shared bau record. On load it shows the shared MyWaitGlobal window and
' keeps NichtAusfuehren True while captions, size and field values are set. The toolbar then
' drives it: the first three buttons set Global_Navigator and ask EndKontrolle whether the dialog
' may close, and the fourth checks the eight accessory slots. EndKontrolle answers through
' abbruch, with 0 meaning go on and -1 meaning stay. Result icons are loaded as private bitmap
' copies, and these are disposed when the form is disposed.
Partial Public Class vdaten1
    Inherits System.Windows.Forms.Form

    Private Sub vdaten1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utility_ErrPos = "01:VSEDATEN1"
        ' ReDim with an upper bound of 11 gives twelve elements (0 to 11) and discards any earlier
        ' contents, so these arrays start empty on every load.
        ReDim efelder1(11) : ReDim erlaubt1(11) : ReDim efelder2(7) : ReDim erlaubt2(7)

        ' The wait cursor and wait window go up before the slow steps, and Refresh makes them
        ' paint at once, since no paint messages are handled while Load is still running.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        MyWaitGlobal.Show()
        MyWaitGlobal.Text = "P0100"
        MyWaitGlobal.Refresh()
        MyWaitGlobal.LabelInfo.Text = "Bitte warten... / Please wait..."
        MyWaitGlobal.LabelInfo.Refresh()

        ' These module-level variables now point at the wait window's own label and progress bars,
        ' so code that writes to clabelinfo1 or pbar1 to pbar5 changes that window.
        clabelinfo1 = MyWaitGlobal.LabelInfo2
        pbar1 = MyWaitGlobal.cPBar1
        pbar2 = MyWaitGlobal.cPBar2
        pbar3 = MyWaitGlobal.cPBar3
        pbar4 = MyWaitGlobal.cPBar4
        pbar5 = MyWaitGlobal.cPBar5

        Me.HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe + Utility_HilfeDatei
        ' NichtAusfuehren stays True across the caption, position and fill steps below and is
        ' cleared only after them.
        NichtAusfuehren = True
        Global_FormModify = 0
        ' With KeyPreview on, the form gets key events before the control that has focus does.
        Me.KeyPreview = True
        ' Formposition
        Call FormBeschriftung()
        Call FormPosition()
        ' Werte WIEDER Eintragen
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        ' The special-valve values are filled in only when form2_BereichSpezial is -1, the numeric
        ' value of True in Visual Basic.
        If bau.form2_BereichSpezial = -1 Then Call FormMitWertenBelegenSpezialVentil("LOAD")
        NichtAusfuehren = False
        ' The cursor and wait window are restored only when Load reaches this point.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MyWaitGlobal.Hide()
    End Sub

    ''' <summary>
    ''' Most captions come from row 39 of MDIALOG, while the first three toolbar tooltips come from
    ''' its shared row 0.
    ''' </summary>
    Public Sub FormBeschriftung()
        ' BildLaden reports a missing or unreadable bitmap file and goes on, so the UDIALOG
        ' captions and tooltips are still set. The MDIALOG captions after End Try are set too.
        Try
            Call BildLaden(Me.PBErgebnisOK, "OK.BMP")
            Call BildLaden(Me.PBErgebnisNO, "NO.BMP")
            Call BildLaden(Me.PBErgebnisINFO, "INFO.BMP")
            Call BildLaden(Me.PBergebnisWARN, "WARN.BMP")
            'Ergebnis Dialog
            Me.LabelErgebnisOK.Text = UDIALOG(0, 75)
            Me.LabelErgebnisNO.Text = UDIALOG(0, 76)
            Me.LabelErgebnisINFO.Text = UDIALOG(0, 79)
            Me.LabelErgebnisWARN.Text = UDIALOG(0, 81)
            Me.ToolTip1.SetToolTip(Me.PBErgebnisOK, UDIALOG(0, 77))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisOK, UDIALOG(0, 77))
            Me.ToolTip1.SetToolTip(Me.PBErgebnisNO, UDIALOG(0, 78))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisNO, UDIALOG(0, 78))
            Me.ToolTip1.SetToolTip(Me.PBErgebnisINFO, UDIALOG(0, 80))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisINFO, UDIALOG(0, 80))
            Me.ToolTip1.SetToolTip(Me.PBergebnisWARN, UDIALOG(0, 82))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisWARN, UDIALOG(0, 82))
            ' The OK1 icon, caption and tooltip are handled apart from the other four result
            ' entries but are caught by the same Try.
            Call BildLaden(Me.PBergebnisOK1, "OK1.BMP")
            Me.LabelErgebnisOK1.Text = UDIALOG(0, 99)
            Me.ToolTip1.SetToolTip(Me.PBergebnisOK1, UDIALOG(0, 100))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisOK1, UDIALOG(0, 100))
        Catch
        End Try

        ' These MDIALOG lookups are outside the Try, so an exception here leaves this method and
        ' reaches vdaten1_Load.
        Me.Text = MDIALOG(39, 1)
        Me.option1_0.Text = MDIALOG(39, 7)
        Me.option1_1.Text = MDIALOG(39, 8)

        Me.GroupBox1.Text = MDIALOG(39, 10)
        Me.GroupBox3.Text = MDIALOG(39, 20)
        Me.GroupBox4.Text = MDIALOG(39, 21)

        Me.ButtonInfo.Text = MDIALOG(39, 27)

        Me.Check1.Text = MDIALOG(39, 41)
        Me.Check2.Text = MDIALOG(39, 32)

        Me.LabelM1.Text = MDIALOG(39, 34)
        Me.LabelM2.Text = MDIALOG(39, 35)
        Me.LabelM3.Text = MDIALOG(39, 36)
        Me.LabelM4.Text = MDIALOG(39, 37)
        Me.LabelM5.Text = MDIALOG(39, 38)
        Me.LabelM6.Text = MDIALOG(39, 39)
        Me.LabelM7.Text = MDIALOG(39, 40)
        Me.LabelM8.Text = MDIALOG(39, 45)
        Me.LabelM9.Text = MDIALOG(39, 46)
        Me.LabelM10.Text = MDIALOG(39, 47)
        Me.LabelM11.Text = MDIALOG(39, 48)

        Me.LabelSpezialVentilX.Text = MDIALOG(39, 50)
        Me.Label4.Text = MDIALOG(39, 31)
        Me.Label5.Text = MDIALOG(39, 44)
        Me.ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        Me.ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        Me.ToolBarButton3.ToolTipText = MDIALOG(0, 52)
        Me.ToolBarButton4.ToolTipText = MDIALOG(39, 65)
        Me.ToolTip1.SetToolTip(Me.ButtonInfoAN, MDIALOG(39, 28))
        Me.ToolTip1.SetToolTip(Me.List2_0, MDIALOG(39, 31))
        Me.ToolTip1.SetToolTip(Me.List2_1, MDIALOG(39, 44))
    End Sub

    ''' <summary>
    ''' The file name is appended directly to Utility_ProgPfadSystemBilder, so that path must
    ''' already end with a separator.
    ''' </summary>
    Private Sub BildLaden(ByVal pb As System.Windows.Forms.PictureBox, ByVal datei As String)
        Dim alt As System.Drawing.Image = pb.Image
        Try
            ' Image.FromFile keeps the file locked while the image lives. Copying it into a new
            ' Bitmap and disposing the original at End Using frees the file, and the picture box
            ' owns only the copy.
            Using bild As System.Drawing.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & datei)
                pb.Image = New System.Drawing.Bitmap(bild)
            End Using
            ' The old image is disposed only after the new one is in place. If loading fails, the
            ' box keeps its previous image and a warning is shown instead.
            If alt IsNot Nothing Then alt.Dispose()
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, UDIALOG(0, 1), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub vdaten1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' These five boxes are the ones BildLaden fills. The Nothing checks cover a box whose
        ' image never loaded.
        For Each pb As System.Windows.Forms.PictureBox In New System.Windows.Forms.PictureBox() {Me.PBErgebnisOK, Me.PBErgebnisNO, Me.PBErgebnisINFO, Me.PBergebnisWARN, Me.PBergebnisOK1}
            If pb IsNot Nothing AndAlso pb.Image IsNot Nothing Then pb.Image.Dispose()
        Next
    End Sub

    Private Sub FormPosition()
        ' With Resume Next, a step that fails is skipped and the rest of the layout still runs.
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Dim f_groesse As System.Drawing.Size
        ' The form is capped at 1024 by 768. A 1280 by 1024 work area gives 1024 by 768, and an
        ' 800 by 600 work area gives 800 by 600.
        If Utility_Arbeitsflaeche.Width > 1024 Then
            f_groesse.Width = 1024
        Else
            f_groesse.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 768 Then
            f_groesse.Height = 768
        Else
            f_groesse.Height = Utility_Arbeitsflaeche.Height
        End If
        Me.MaximumSize = f_groesse
        Me.Size = f_groesse
        ' The full work-area size given here is capped by the MaximumSize set above, so in effect
        ' only the position comes from Global_FormLinks and Global_FormOben.
        Dim MyLocate As System.Drawing.Rectangle
        MyLocate.X = Global_FormLinks
        MyLocate.Y = Global_FormOben
        MyLocate.Width = Utility_Arbeitsflaeche.Width
        MyLocate.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = MyLocate
        Me.AutoScroll = False
        ' LabelMatCodeM is placed exactly on top of LabelMatCode.
        Me.LabelMatCodeM.Top = LabelMatCode.Top
        Me.LabelMatCodeM.Left = LabelMatCode.Left

        Panel1.BorderStyle = Windows.Forms.BorderStyle.None
        ' Dividing with / gives a Double, and assigning it to Left rounds half to even. A client
        ' width of 1009 and a panel width of 900 give 54.5, which becomes 54.
        Panel1.Left = (Me.ClientSize.Width - Panel1.Width) / 2
        Panel1.Top = 48

        ' Scrolling is turned back on when the work area is shorter than 768, because the form has
        ' then been shrunk below its design height.
        If Utility_Arbeitsflaeche.Height < 768 Then
            Me.AutoScroll = True
        End If
        PanelInfo.Left = (Me.ClientSize.Width - PanelInfo.Width) / 2
        ' PanelInfo is centred in the client area below the toolbar. A client height of 730,
        ' toolbar 28 and panel 300 give (730 - 28 - 300) / 2 + 28 = 229.
        PanelInfo.Top = (Me.ClientSize.Height - ToolBar1.Height - PanelInfo.Height) / 2 + ToolBar1.Height
        ' LabelInfo2 sits 4 pixels below LabelSerie, and TextDS takes the position and width of
        ' LabelDS.
        LabelInfo2.Left = LabelSerie.Left
        LabelInfo2.Top = LabelSerie.Top + LabelSerie.Height + 4
        TextDS.Left = LabelDS.Left
        TextDS.Top = LabelDS.Top
        TextDS.Width = LabelDS.Width
        ' The form is widened only when a vertical scroll bar is showing and
        ' UTILITYCheckForSmallFonts returns False.
        If Me.VerticalScroll.Visible = True Then
            Dim pMid As String = "P0109"
            Dim pVersion As Integer = 0
            Dim pBuild As Integer = 0
            If UTILITYCheckForSmallFonts(pMid, pVersion, pBuild) = False Then
                ' GetSystemMetrics(SM_CXVSCROLL) is the width of a vertical scroll bar.
                ' MaximumSize is raised before Size because a form caps its Size at MaximumSize.
                Dim Deltaw As Integer = GetSystemMetrics(SM_CXVSCROLL)
                f_groesse.Width += Deltaw
                f_groesse.Height = f_groesse.Height
                Me.MaximumSize = f_groesse
                Me.Size = f_groesse
            End If
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button index 0 sets Global_Navigator to an empty string, 1 sets "Z" and 2 sets "V". That
        ' value then steers EndKontrolle.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0, 1, 2 ' Beenden
                If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then
                    Global_Navigator = ""
                End If
                If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then
                    Global_Navigator = "Z"
                End If
                If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then
                    Global_Navigator = "V"
                End If
                ' Auslesen runs before EndKontrolle, and EndKontrolle decides only from the bau
                ' fields and the user's answers.
                Call Auslesen("")
                Dim ab3 As Integer
                Call EndKontrolle(Global_Navigator, ab3)
                ' ab3 starts at 0 and keeps it unless EndKontrolle writes -1. Setting DialogResult
                ' closes the form when it was opened with ShowDialog.
                If ab3 = 0 Then
                    Me.DialogResult = Windows.Forms.DialogResult.No
                End If

            Case 3 ' Info
                ' The slots are checked in order and the first one that returns 0 stops the
                ' handler, leaving PanelInfo and LabelInfo2 visible. Both are hidden only when all
                ' eight slots pass.
                Call Auslesen("")
                If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit1, bau.EndAus_vse_iSonderheit1, "") = 0 Then
                    Exit Sub
                End If
                If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit2, bau.EndAus_vse_iSonderheit2, "") = 0 Then
                    Exit Sub
                End If
                If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit3, bau.EndAus_vse_iSonderheit3, "") = 0 Then
                    Exit Sub
                End If
                If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit4, bau.EndAus_vse_iSonderheit4, "") = 0 Then
                    Exit Sub
                End If
                If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit5, bau.EndAus_vse_iSonderheit5, "") = 0 Then
                    Exit Sub
                End If
                If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit6, bau.EndAus_vse_iSonderheit6, "") = 0 Then
                    Exit Sub
                End If
                If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit7, bau.EndAus_vse_iSonderheit7, "") = 0 Then
                    Exit Sub
                End If
                If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit8, bau.EndAus_vse_iSonderheit8, "") = 0 Then
                    Exit Sub
                End If
                PanelInfo.Visible = False
                LabelInfo2.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' abbruch is written only when a check decides. On a path with no prompt and no failing slot
    ''' it keeps the caller's value, which is 0 from the toolbar handler.
    ''' </summary>
    Public Sub EndKontrolle(ByVal woher As String, ByRef abbruch As Integer)
        Dim dummys1 As String = ""
        Dim dummys2 As String = ""
        On Error Resume Next
        Utility_ErrPos = "01:EndKontrolle"
        ' Upper-casing the value makes "z" and "v" match the same as "Z" and "V".
        woher = woher.ToUpper
        ' When form1_iEndauslegung_OK is 0 and the call comes from navigator "" or "Z", the method
        ' returns 0 at once and skips every later check.
        If bau.form1_iEndauslegung_OK = 0 Then
            If woher = "" Or woher = "Z" Then
                abbruch = 0
                Exit Sub
            End If
        End If

        ' Any other navigator value with form1_iEndauslegung_OK at 0 asks for confirmation.
        ' Answering No returns -1 before the accessory slots are checked.
        If bau.form1_iEndauslegung_OK = 0 Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(39, 42) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(34, 24)
            Utility_Result = System.Windows.Forms.MessageBox.Show(Me, Utility_Meldung, Utility_Titel, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
            If Utility_Result = Windows.Forms.DialogResult.Yes Then
                abbruch = 0
            Else
                abbruch = -1
                Exit Sub
            End If
        End If

        ' A slot returning 0 stops the method with -1, so later slots and the material-code checks
        ' do not run.
        If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit1, bau.EndAus_vse_iSonderheit1, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit2, bau.EndAus_vse_iSonderheit2, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit3, bau.EndAus_vse_iSonderheit3, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit4, bau.EndAus_vse_iSonderheit4, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit5, bau.EndAus_vse_iSonderheit5, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit6, bau.EndAus_vse_iSonderheit6, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit7, bau.EndAus_vse_iSonderheit7, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_vse_Sonderheit8, bau.EndAus_vse_iSonderheit8, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        ' The EndAus_MatcodeEingabe flag picks which material code must not be blank. An empty
        ' code only asks, and Yes goes on with abbruch 0.
        If bau.EndAus_MatcodeEingabe = 0 Then
            If Trim(bau.EndAus_MatCode) = "" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(39, 23) & Utility_NL
                Utility_Meldung = Utility_Meldung & MDIALOG(39, 24)
                Utility_Result = System.Windows.Forms.MessageBox.Show(Me, Utility_Meldung, Utility_Titel, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
                If Utility_Result = Windows.Forms.DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
            ' FaltenbalgAbminderung runs only in the EndAus_MatcodeEingabe = 0 branch, after the
            ' code check has passed or been confirmed.
            Call FaltenbalgAbminderung()
        Else
            If Trim(bau.EndAus_vse_mat_code) = "" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(39, 33) & Utility_NL
                Utility_Meldung = Utility_Meldung & MDIALOG(34, 24)
                Utility_Result = System.Windows.Forms.MessageBox.Show(Me, Utility_Meldung, Utility_Titel, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
                If Utility_Result = Windows.Forms.DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
            ' A VentilHaube of "5" shows an information box only and does not change abbruch.
            If Trim(bau.form1_VentilHaube) = "5" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(39, 101)
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            End If
        End If
        ' Both flags are reset just before the two evaluations, which run only when no earlier
        ' step returned -1.
        bau.EndAus_SpezialVentilMatZube = 0
        bau.EndAus_MatcodeMeld = 0
        Call AuswertenSpezialVentilZubehoer()
        Call AuswertenSpezialVentilMaterial()
    End Sub

End Class
