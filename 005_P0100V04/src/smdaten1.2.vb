' A settings form that fills its controls from the shared bau object, lays itself out within the
' work area, and runs a final check when a toolbar button is pressed. Load shows the shared wait
' window and sets captions, then position, then values. NichtAusfuehren stays True the whole time.
' Toolbar buttons 0 to 2 pick a navigation code, read the fields back with Auslesen and call
' EndKontrolle; the form closes only if that reports abbruch 0. Button 3 opens the SMSpezialVentil
' dialog and then refills the special-valve controls. State passes through bau and the Utility_
' and Global_ variables.
Partial Class smdaten1
    Inherits System.Windows.Forms.Form


    Private Sub smdaten1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each method here writes its own tag into Utility_ErrPos as its first step.
        Utility_ErrPos = "01:SMDATEN1"
        ' ReDim takes upper bounds, so efelder1 and erlaubt1 get 13 elements (0 to 12) and the
        ' second pair gets 8 (0 to 7). All four are created again, empty, on every load.
        ReDim efelder1(12)
        ReDim erlaubt1(12)
        ReDim efelder2(7)
        ReDim erlaubt2(7)
        ' The wait cursor and the shared wait window stay up until the end of Load, where both are
        ' reset.
        Cursor.Current = Cursors.WaitCursor
        MyWaitGlobal.Show()
        MyWaitGlobal.Text = "P0100"
        MyWaitGlobal.Refresh()
        MyWaitGlobal.LabelInfo.Text = "Bitte warten... / Please wait..."
        MyWaitGlobal.LabelInfo.Refresh()
        ' The form-level fields now point at the wait window's second label and its three progress
        ' bars, so later code can drive them through those fields.
        clabelinfo1 = MyWaitGlobal.LabelInfo2
        pbar1 = MyWaitGlobal.cPBar1
        pbar2 = MyWaitGlobal.cPBar2
        pbar3 = MyWaitGlobal.cPBar3

        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe + Utility_HilfeDatei

        ' NichtAusfuehren is True only while captions, layout and values are being filled, and
        ' goes back to False at the end of Load.
        NichtAusfuehren = True
        Global_FormModify = 0
        ' With KeyPreview on, the form gets key events before the focused control does.
        KeyPreview = True
        FormBeschriftung()
        FormPosition()
        If FormMitWertenBelegen("LOAD") = False Then
        End If

        ' The special-valve fill runs only when form2_BereichSpezial holds -1, the numeric value
        ' of True.
        If bau.form2_BereichSpezial = -1 Then
            FormMitWertenBelegenSpezialVentil("LOAD")
        End If

        NichtAusfuehren = False
        Cursor.Current = Cursors.Default
        MyWaitGlobal.Hide()
    End Sub


    Sub FormBeschriftung()

        ' A missing bitmap jumps to the empty Catch of its block, so the icons after it in that
        ' block stay unset. The texts are in blocks of their own and the MDIALOG texts below run.
        Try
            PBErgebnisOK.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "OK.BMP")
            PBErgebnisNO.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "NO.BMP")
            PBErgebnisINFO.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "INFO.BMP")
            PBergebnisWARN.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "WARN.BMP")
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

            PBergebnisOK1.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "OK1.BMP")
        Catch
        End Try
        Try
            LabelErgebnisOK1.Text = UDIALOG(0, 99)
            ToolTip1.SetToolTip(PBergebnisOK1, UDIALOG(0, 100))
            ToolTip1.SetToolTip(LabelErgebnisOK1, UDIALOG(0, 100))


        Catch

        End Try


        ' The MDIALOG assignments are not inside any Try, so an exception here travels up to the
        ' Load handler.
        Me.Text = MDIALOG(30, 1)

        GroupBox1.Text = MDIALOG(30, 10)

        GroupBox3.Text = MDIALOG(30, 20)
        GroupBox4.Text = MDIALOG(30, 21)
        GroupBox6.Text = MDIALOG(30, 14)
        GroupBox7.Text = MDIALOG(30, 15)
        GroupBox8.Text = MDIALOG(30, 16) 'Ergebnis der Sitzkontrolle

        ButtonInfo.Text = MDIALOG(30, 27)
        Check1.Text = MDIALOG(30, 41)
        Check2.Text = MDIALOG(30, 32)
        LabelM1.Text = MDIALOG(30, 34)
        LabelM2.Text = MDIALOG(30, 35)
        LabelM3.Text = MDIALOG(30, 36)
        LabelM4.Text = MDIALOG(30, 37)
        LabelM5.Text = MDIALOG(30, 38)
        LabelM6.Text = MDIALOG(30, 39)
        LabelM7.Text = MDIALOG(30, 40)

        LabelM8.Text = MDIALOG(30, 45)
        LabelM9.Text = MDIALOG(30, 46)
        LabelM10.Text = MDIALOG(30, 47)
        LabelM11.Text = MDIALOG(30, 48)
        LabelM12.Text = MDIALOG(30, 80)
        LabelSpezialVentilX.Text = MDIALOG(30, 50)


        Label3.Text = MDIALOG(30, 31)
        Label4.Text = MDIALOG(30, 44)

        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        ToolBarButton3.ToolTipText = MDIALOG(0, 52)
        ToolBarButton4.ToolTipText = MDIALOG(30, 65)


        ToolTip1.SetToolTip(ButtonInfoAN, MDIALOG(30, 28)) 'Info über Antrieb
        ToolTip1.SetToolTip(List2_0, MDIALOG(30, 31))
        ToolTip1.SetToolTip(List2_1, MDIALOG(30, 44))

    End Sub


    Private Sub FormPosition()
        ' On Error Resume Next skips any statement that fails and goes on with the next, so one
        ' bad control does not stop the layout.
        On Error Resume Next

        Dim macheweniger As Integer
        Dim macheweniger1 As Integer


        Dim FormMaximumSize As System.Drawing.Size
        Dim rect1 As Rectangle

        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        ' The form size is the work area capped at 1024 by 768. A 1280 by 1024 work area gives
        ' 1024 by 768; an 800 by 600 one gives 800 by 600.
        If Utility_Arbeitsflaeche.Width > 1024 Then
            FormMaximumSize.Width = 1024
        Else
            FormMaximumSize.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 768 Then
            FormMaximumSize.Height = 768
        Else
            FormMaximumSize.Height = Utility_Arbeitsflaeche.Height
        End If
        Me.MaximumSize = FormMaximumSize
        Me.Size = FormMaximumSize

        ' The location comes from Global_FormLinks and Global_FormOben. The MaximumSize set above
        ' holds the width and height to the capped size, not to the full work area.
        rect1.X = Global_FormLinks
        rect1.Y = Global_FormOben
        rect1.Width = Utility_Arbeitsflaeche.Width
        rect1.Height = Utility_Arbeitsflaeche.Height

        Me.DesktopBounds = rect1
        Me.AutoScroll = False


        ' LabelMatCodeM is placed exactly over LabelMatCode.
        LabelMatCodeM.Top = LabelMatCode.Top
        LabelMatCodeM.Left = LabelMatCode.Left


        Panel1.BorderStyle = BorderStyle.None
        ' CInt rounds halves to even. For a client width of 1009 and a panel width of 900, (1009 -
        ' 900) / 2 = 54.5 becomes 54.
        Panel1.Left = CInt((ClientSize.Width - Panel1.Width) / 2)
        Panel1.Top = 48
        ' Scrolling is switched on only when the work area is shorter than 768, which is exactly
        ' when the form is shorter than its 768 cap.
        If Utility_Arbeitsflaeche.Height < 768 Then

            Me.AutoScroll = True
        End If

        PanelInfo.Left = CInt((ClientSize.Width - PanelInfo.Width) / 2)
        ' PanelInfo is centred in the area below the toolbar. With a client height of 740, a
        ' toolbar of 28 and a panel of 300: (740 - 28 - 300) / 2 + 28 = 234.
        PanelInfo.Top = CInt(((ClientSize.Height - ToolBar1.Height) - PanelInfo.Height) / 2 + ToolBar1.Height)

        LabelInfo2.Left = LabelSerie.Left
        LabelInfo2.Top = LabelSerie.Top + LabelSerie.Height + 4


        ' Row 12 moves up into row 10's place and Label1_10 into Label1_8's place, then the
        ' controls of rows 10 and 11 are hidden.
        LabelM12.Top = LabelM10.Top
        Text1_12.Top = Text1_10.Top
        Label1_10.Top = Label1_8.Top
        LabelM10.Visible = False
        Text1_10.Visible = False
        Label1_8.Visible = False
        LabelM11.Visible = False
        Text1_11.Visible = False
        Label1_9.Visible = False
        ' When a vertical scroll bar shows, the form may be widened by one system scroll-bar width
        ' (SM_CXVSCROLL).
        If Me.VerticalScroll.Visible = True Then
            Dim Key As String
            Dim macheweniger2 As Integer
            Dim macheweniger3 As Integer
            Key = "P0109"
            macheweniger2 = 0
            macheweniger3 = 0
            ' macheweniger is an Integer, so the comparison with False below is really a test for
            ' 0. Only a 0 result widens the form.
            macheweniger = UTILITYCheckForSmallFonts(Key, macheweniger2, macheweniger3)
            If macheweniger = False Then
                macheweniger1 = GetSystemMetrics(SM_CXVSCROLL)
                FormMaximumSize.Width = FormMaximumSize.Width + macheweniger1
                FormMaximumSize.Height = FormMaximumSize.Height
                Me.MaximumSize = FormMaximumSize
                Me.Size = FormMaximumSize
            End If
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Dim fehler As Integer
        Dim index1 As Integer

        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            ' The three buttons differ only in Global_Navigator: "", "Z" or "V". EndKontrolle uses
            ' this value to decide whether it may skip its checks.
            Case 0, 1, 2 'Berechnen
                If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = "" 'die letzte exe nicht übergehen!!!
                If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z" 'die letzte exe nicht übergehen!!!
                If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V" 'die letzte exe nicht übergehen!!!
                Auslesen("")
                EndKontrolle(Global_Navigator, fehler)
                ' fehler starts at 0, so if EndKontrolle returns without assigning abbruch, the
                ' form still closes. Setting DialogResult is what closes the modal form.
                If fehler = 0 Then
                    Me.DialogResult = DialogResult.No
                End If
            Case 3 'Spezialventil

                Auslesen("")


                ' The first accessory pair whose evaluation returns 0 ends the handler before the
                ' dialog opens. The later pairs are then not evaluated.
                index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit1, bau.EndAus_sm_iSonderheit1, "")
                If index1 = 0 Then Exit Sub
                index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit2, bau.EndAus_sm_iSonderheit2, "")
                If index1 = 0 Then Exit Sub
                index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit3, bau.EndAus_sm_iSonderheit3, "")
                If index1 = 0 Then Exit Sub
                index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit4, bau.EndAus_sm_iSonderheit4, "")
                If index1 = 0 Then Exit Sub
                index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit5, bau.EndAus_sm_iSonderheit5, "")
                If index1 = 0 Then Exit Sub
                index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit6, bau.EndAus_sm_iSonderheit6, "")
                If index1 = 0 Then Exit Sub
                index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit7, bau.EndAus_sm_iSonderheit7, "")
                If index1 = 0 Then Exit Sub
                index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit8, bau.EndAus_sm_iSonderheit8, "")
                If index1 = 0 Then Exit Sub


                ' The info panel and its label are hidden before the special-valve dialog opens.
                PanelInfo.Visible = False
                LabelInfo2.Visible = False
                Dim MSS As New SMSpezialVentil
                Utility_Result = MSS.ShowDialog()
                MSS.Dispose()
                'Rohventil auswerten und Spezialventil aufrufen

                If bau.EndAus_SpezialVentilAktiviert = True Then
                    FormMitWertenBelegenSpezialVentil("TOOLBAR1_TRUE")
                Else
                    FormMitWertenBelegenSpezialVentil("TOOLBAR1_FALSE")
                End If
        End Select


    End Sub


    ''' <summary>
    ''' abbruch becomes 0 to go on or -1 to stop. On paths where no prompt or check assigns it, the
    ''' caller's value stays as it was.
    ''' </summary>
    Public Sub EndKontrolle(ByVal woher As String, ByRef abbruch As Integer)

        Dim txt1 As String
        Dim txt2 As String
        Dim index1 As Integer

        txt1 = ""
        txt2 = ""


        ' Under Resume Next a failing statement is skipped. For example, if List1_2 has no
        ' selected item, SelectedItem.ToString fails and txt2 keeps "".
        On Error Resume Next
        Utility_ErrPos = "01:EndKontrolle"

        ' Upper-casing makes "z" and "v" behave like "Z" and "V".
        woher = woher.ToUpper


        ' With form1_iEndauslegung_OK at 0, the codes "" and "Z" return at once with abbruch 0 and
        ' skip every check. "V" instead reaches the Yes/No prompt below, where No stops with -1.
        If bau.form1_iEndauslegung_OK = 0 Then
            If woher = "" Or woher = "Z" Then
                abbruch = 0
                Exit Sub
            End If
        End If

        If bau.form1_iEndauslegung_OK = 0 Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(30, 42) + Utility_NL
            Utility_Meldung = Utility_Meldung + MDIALOG(30, 24)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If Utility_Result = DialogResult.Yes Then
                abbruch = 0
            Else
                abbruch = -1
                Exit Sub
            End If
        End If

        ' The eight accessory pairs are checked in order, and the first result of 0 stops with
        ' abbruch -1.
        index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit1, bau.EndAus_sm_iSonderheit1)
        If index1 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit2, bau.EndAus_sm_iSonderheit2)
        If index1 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit3, bau.EndAus_sm_iSonderheit3)
        If index1 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit4, bau.EndAus_sm_iSonderheit4)
        If index1 = 0 Then
            abbruch = -1
            Exit Sub
        End If


        index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit5, bau.EndAus_sm_iSonderheit5)
        If index1 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit6, bau.EndAus_sm_iSonderheit6)
        If index1 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit7, bau.EndAus_sm_iSonderheit7)
        If index1 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        index1 = AuswertenManuellesZubehoer(bau.EndAus_sm_Sonderheit8, bau.EndAus_sm_iSonderheit8)
        If index1 = 0 Then
            abbruch = -1
            Exit Sub
        End If


        ' When EndAus_MatcodeEingabe is 0, the generated EndAus_MatCode is checked; otherwise the
        ' manual EndAus_sm_mat_code is. In both cases, a blank value after Trim asks Yes/No and No
        ' stops with -1.
        If bau.EndAus_MatcodeEingabe = 0 Then 'automatisch gebildete matcodes
            If Trim(bau.EndAus_MatCode) = "" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(30, 23) + Utility_NL
                Utility_Meldung = Utility_Meldung + MDIALOG(30, 24)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Utility_Result = DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
            ' FaltenbalgAbminderung runs only on the generated-code branch, and it also runs after
            ' the user answers Yes to a blank code.
            FaltenbalgAbminderung() 'ACHTUNG!!!
        Else 'manuell eingegebener Matcode
            If Trim(bau.EndAus_sm_mat_code) = "" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(30, 33) + Utility_NL
                Utility_Meldung = Utility_Meldung + MDIALOG(30, 24)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Utility_Result = DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
            ' With a manual code and VentilHaube "B", only an information box appears and abbruch
            ' is left unchanged.
            If Trim(bau.form1_VentilHaube) = "B" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(30, 101)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            End If
        End If

        ' When the special valve is active, only an information message is shown, and the flange
        ' exclusion and seat checks in the Else branch are skipped.
        If bau.EndAus_SpezialVentilAktiviert = True Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(30, 66) + Utility_NL
            Utility_Meldung = Utility_Meldung + MDIALOG(30, 67) + Utility_NL
            Utility_Meldung = Utility_Meldung + MDIALOG(30, 68) + Utility_NL
            Utility_Meldung = Utility_Meldung + MDIALOG(30, 69)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)



        Else

            ' SMAusschlussKontrolle1 reports through txt1. "TRUE" for the inlet flange stops the
            ' check, while for the outlet flange it only clears bau.EndAus_FlangeA.
            txt2 = List1_2.SelectedItem.ToString
            SMAusschlussKontrolle1("EFLANSCH", txt2, txt1)
            If txt1 = "TRUE" Then
                abbruch = -1
                Exit Sub
            End If
            SMAusschlussKontrolle1("AFLANSCH", "", txt1)
            If txt1 = "TRUE" Then
                bau.EndAus_FlangeA = ""
            End If

            'EndKontrolle...
            sitz_kontrolle()
            'BerechnungsModul starten


        End If

        ' Both branches reach this point, and EndAus_SpezialVentilMatZube is reset to 0 before the
        ' special-valve accessory and material evaluations run.
        bau.EndAus_SpezialVentilMatZube = 0

        AuswertenSpezialVentilZubehoer()
        AuswertenSpezialVentilMaterial()
    End Sub

End Class
