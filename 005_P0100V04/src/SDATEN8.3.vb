' A Windows Forms dialog for final design data, with a three-button navigation toolbar and a
' fourth button that opens a special-valve dialog. On load it sizes the shared wait window's
' arrays, captions and layout, then fills its fields and, if flagged, the special-valve fields.
' Toolbar clicks call Auslesen first and then work from GlobalBufferV4.bau. The navigation buttons
' store a direction in Global_Navigator and run EndKontrolle, whose abbruch result (0 to go on, -1
' to stay) decides whether DialogResult is set. Shared state goes through Utility_* globals, the
' NichtAusfuehren flag and GlobalBufferV4.bau.
Partial Public Class sdaten8
    Inherits System.Windows.Forms.Form
#Region "Declarations"
    ' Error Handling Labels für jedes SUB und Function: "02: " 


#End Region

#Region "Aktionen"
    ''' <summary>
    ''' Load order matters: the wait window is shown before the slow steps, and NichtAusfuehren
    ''' stays True from before FormPosition until both fill steps are done.
    ''' </summary>
    Private Sub sdaten8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Error Handling Labels für jedes SUB und Function: "02: " 
        Utility_ErrPos = "01:SDATEN8"

        ' ReDim without Preserve gives each array indices 0 to 7 (eight elements) and drops any
        ' earlier contents, so each load starts with fresh arrays.
        ReDim efelder1(7)
        ReDim erlaubt1(7)
        ReDim efelder2(7)
        ReDim erlaubt2(7)

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        MyWaitGlobal.Show()
        MyWaitGlobal.Text = "P0100"
        MyWaitGlobal.Refresh()
        MyWaitGlobal.LabelInfo.Text = "Bitte warten... / Please wait..."
        MyWaitGlobal.LabelInfo.Refresh()
        ' The wait window's second label and three progress bars are stored in shared variables so
        ' other routines can report progress through them while this form fills.
        clabelinfo1 = MyWaitGlobal.LabelInfo2
        pbar1 = MyWaitGlobal.cPBar1
        pbar2 = MyWaitGlobal.cPBar2
        pbar3 = MyWaitGlobal.cPBar3

        'Hilfedateien
        Me.HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        NichtAusfuehren = True '# Wenn die FormPosition() ausgeführt wird, bekomme ich Change's und dergleichen

        ' Global_FormModify is reset to 0 on every load, before any field is filled.
        Global_FormModify = 0

        ' With KeyPreview on, the form's own key events fire before those of the focused control.
        Me.KeyPreview = True

        FormBeschriftung()


        FormPosition()

        ' The empty If discards the result, so a False return from FormMitWertenBelegen does not
        ' stop the load.
        If Not FormMitWertenBelegen("LOAD") Then
        End If

        ' wenn aktiviert, dann form2_BereichSpezial = -1
        If GlobalBufferV4.bau.form2_BereichSpezial = -1 Then
            'Auslesen für ein etwaiges zweites Spezial-Ventil
            FormMitWertenBelegenSpezialVentil("LOAD")
        End If

        ' Cleared only after both fill steps, so every value change those steps make happens while
        ' the flag is True.
        NichtAusfuehren = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        MyWaitGlobal.Hide()

    End Sub
    ''' <summary>
    ''' Result icons come from files in Utility_ProgPfadSystemBilder, and result texts come from
    ''' UDIALOG. Every other caption and tooltip comes from MDIALOG. This Sub has no error handler
    ''' of its own, so an exception in the unguarded captions below goes back to sdaten8_Load.
    ''' </summary>
    Sub FormBeschriftung()
        ' Each image is loaded in its own Try, so a missing bitmap does not skip the texts in this
        ' block. The captions after the block still run.
        Try
            PBErgebnisOK.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "OK.BMP")
        Catch
        End Try
        Try
            PBErgebnisNO.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "NO.BMP")
        Catch
        End Try
        Try
            PBErgebnisINFO.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "INFO.BMP")
        Catch
        End Try
        Try
            PBergebnisWARN.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "WARN.BMP")
        Catch
        End Try
        ' All label and tooltip texts here share one Try, so if one UDIALOG call throws, the rest
        ' of this block is skipped and the previous texts stay.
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
        Try
            PBergebnisOK1.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "OK1.BMP")
        Catch
        End Try
        Try
            LabelErgebnisOK1.Text = UDIALOG(0, 99)
            ToolTip1.SetToolTip(PBergebnisOK1, UDIALOG(0, 100))
            ToolTip1.SetToolTip(LabelErgebnisOK1, UDIALOG(0, 100))
        Catch
        End Try


        ' Form captions use MDIALOG with first argument 9. The first three toolbar tooltips use
        ' first argument 0, and the fourth button uses 9 again.
        Me.Text = MDIALOG(9, 1)
        Me.option1_0.Text = MDIALOG(9, 7)
        Me.option1_1.Text = MDIALOG(9, 8)

        Me.GroupBox1.Text = MDIALOG(9, 10)
        Me.GroupBox3.Text = MDIALOG(9, 20)
        Me.GroupBox4.Text = MDIALOG(9, 21)
        Me.Label0.Text = MDIALOG(9, 11)

        Me.GroupBox6.Text = MDIALOG(9, 14)
        Me.GroupBox7.Text = MDIALOG(9, 15)
        Me.GroupBox8.Text = MDIALOG(9, 16)


        Me.ButtonInfo.Text = MDIALOG(9, 27)

        Me.Check1.Text = MDIALOG(9, 41)
        Me.Check2.Text = MDIALOG(9, 32)


        Me.LabelM1.Text = MDIALOG(9, 34)
        Me.LabelM2.Text = MDIALOG(9, 35)
        Me.LabelM3.Text = MDIALOG(9, 36)
        Me.LabelM4.Text = MDIALOG(9, 37)
        Me.LabelM5.Text = MDIALOG(9, 38)
        Me.LabelM6.Text = MDIALOG(9, 39)
        Me.LabelM7.Text = MDIALOG(9, 40)
        Me.LabelSpezialVentilX.Text = MDIALOG(9, 50)


        Me.Label2.Text = MDIALOG(9, 31)

        Me.Label3.Text = MDIALOG(9, 44)

        Me.ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        Me.ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        Me.ToolBarButton3.ToolTipText = MDIALOG(0, 52)
        Me.ToolBarButton4.ToolTipText = MDIALOG(9, 65)

        ToolTip1.SetToolTip(ButtonInfoAN, MDIALOG(9, 28))

        ' The two list tooltips reuse the texts of Label2 and Label3, MDIALOG(9, 31) and
        ' MDIALOG(9, 44).
        ToolTip1.SetToolTip(List2_0, MDIALOG(9, 31))
        ToolTip1.SetToolTip(List2_1, MDIALOG(9, 44))
    End Sub

    ''' <summary>
    ''' On Error Resume Next skips any failing line and carries on, so a failed layout step leaves
    ''' that control where it was.
    ''' </summary>
    Private Sub FormPosition()
        On Error Resume Next


        ' Error Handling Labels für jedes SUB und Function: "02: " 
        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        ' Size is held to at least 1024 x 768. For example, a 1280 x 720 work area gives 1280 x
        ' 768, and AutoScroll is then turned on below.
        Dim Size As Size

        '#############################################
        '1024 x 768 Auflösung
        If Utility_Arbeitsflaeche.Width < 1024 Then
            Size.Width = 1024
        Else
            Size.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height < 768 Then
            Size.Height = 768
        Else
            Size.Height = Utility_Arbeitsflaeche.Height
        End If
        Me.MaximumSize = Size
        Me.Size = Size

        ' The desktop bounds use the real work area, not the clamped Size. On an 800 x 600 work
        ' area the maximum is 1024 x 768, but the form is placed at
        ' Global_FormLinks/Global_FormOben at 800 x 600, and AutoScroll handles the rest.
        Dim dsbo As Rectangle
        dsbo.X = Global_FormLinks
        dsbo.Y = Global_FormOben
        dsbo.Width = Utility_Arbeitsflaeche.Width
        dsbo.Height = Utility_Arbeitsflaeche.Height

        Me.DesktopBounds = dsbo

        Me.AutoScroll = False

        '1.Control Material / Code
        LabelMatCodeM.Top = LabelMatCode.Top
        LabelMatCodeM.Left = LabelMatCode.Left

        Panel1.BorderStyle = BorderStyle.None

        '#############################################################
        '#Panel linke obere Ecke Y 
        Panel1.Left = (Me.ClientSize.Width - Panel1.Width) / 2
        Panel1.Top = 48


        If Utility_Arbeitsflaeche.Height < 768 Then
            Me.AutoScroll = True
        End If

        ' PanelInfo is centred in the client area below the toolbar. For example, a client height
        ' of 740, a toolbar of 28 and a panel of 200 give (740 - 28 - 200) / 2 + 28 = 284.
        PanelInfo.Left = (Me.ClientSize.Width - PanelInfo.Width) / 2
        PanelInfo.Top = (Me.ClientSize.Height - ToolBar1.Height - PanelInfo.Height) / 2 + ToolBar1.Height

        LabelInfo2.Left = LabelSerie.Left
        LabelInfo2.Top = LabelSerie.Top + LabelSerie.Height + 4

        ' This runs after AutoScroll is set, so the scroll bar state is known. GetSystemMetrics(SM_CXVSCROLL)
        ' is the width of a vertical scroll bar, added so the bar does not cover content.
        If Me.VerticalScroll.Visible = True Then
            ' The form is widened only when UTILITYCheckForSmallFonts returns False. For example,
            ' a width of 1280 with a 17-pixel scroll bar becomes 1297, and the maximum size is
            ' raised first so the new size is allowed.
            If Not Utility.UTILITYCheckForSmallFonts("P0109", 0, 0) Then
                Dim a As Integer
                'Keine kleinen Fonts voreingestellt oder ADS
                a = GetSystemMetrics(SM_CXVSCROLL)
                Size.Width += a
                Size.Height = Size.Height
                Me.MaximumSize = Size
                Me.Size = Size
            End If
        End If

    End Sub


    ''' <summary>
    ''' Button positions are fixed: 0, 1 and 2 navigate and 3 opens the special-valve dialog. Any
    ''' other index, including -1 from IndexOf, does nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim intBtn As Int32
        ' ergebnis starts at 0 and EndKontrolle does not assign abbruch when all checks pass
        ' silently, so that default is what lets the form close on success.
        Dim ergebnis As Int32


        intBtn = Me.ToolBar1.Buttons.IndexOf(e.Button)

        Select Case intBtn
            Case 0, 1, 2

                If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then
                    Global_Navigator = ""
                End If

                If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then
                    Global_Navigator = "Z"
                End If

                If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then
                    Global_Navigator = "V"
                End If



                ' Auslesen runs before EndKontrolle so the checks see the values just entered.
                Auslesen("")

                EndKontrolle(Global_Navigator, ergebnis)

                If ergebnis = 0 Then
                    ' Setting DialogResult closes the form when it was shown with ShowDialog. When
                    ' the result is -1, the form stays open for corrections.
                    Me.DialogResult = System.Windows.Forms.DialogResult.No
                End If

            Case 3

                Auslesen("")

                ' The eight special-feature pairs are checked in order. The first call that
                ' returns 0 ends the handler before the special-valve dialog opens.
                If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit1, GlobalBufferV4.bau.EndAus_sdin_iSonderheit1, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit2, GlobalBufferV4.bau.EndAus_sdin_iSonderheit2, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit3, GlobalBufferV4.bau.EndAus_sdin_iSonderheit3, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit4, GlobalBufferV4.bau.EndAus_sdin_iSonderheit4, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit5, GlobalBufferV4.bau.EndAus_sdin_iSonderheit5, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit6, GlobalBufferV4.bau.EndAus_sdin_iSonderheit6, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit7, GlobalBufferV4.bau.EndAus_sdin_iSonderheit7, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit8, GlobalBufferV4.bau.EndAus_sdin_iSonderheit8, "") = 0 Then Exit Sub

                ' PanelInfo and LabelInfo2 are hidden before the modal dialog opens.
                Me.PanelInfo.Visible = False
                Me.LabelInfo2.Visible = False

                ' Neue Form aufrufen
                Dim formSpezialVentil = New SSpezialVentil()
                ' ShowDialog blocks until SSpezialVentil closes, and a modal form is not disposed
                ' on close, so Dispose is called here. The stored result is not checked in this
                ' handler.
                Utility_Result = formSpezialVentil.ShowDialog()
                formSpezialVentil.Dispose()

                'Auslesen für ein etwaiges zweites Spezial-Ventil

                If GlobalBufferV4.bau.EndAus_SpezialVentilAktiviert = -1 Then
                    FormMitWertenBelegenSpezialVentil("TOOLBAR1_TRUE")
                Else
                    FormMitWertenBelegenSpezialVentil("TOOLBAR1_FALSE")
                End If

        End Select

    End Sub

    ''' <summary>
    ''' abbruch is set to -1 to keep the user on the form and to 0 to let it close. On a path with
    ''' no prompts it is not assigned, so the caller's value stands. woher is the navigation code:
    ''' "", "Z" or "V".
    ''' </summary>
    Sub EndKontrolle(ByVal woher As String, ByRef abbruch As Integer)
        Dim ret_value As String = ""
        Dim flanscha_txt As String = ""

        ' With Resume Next, a failing statement is skipped and the checks go on, so an error does
        ' not by itself set abbruch.
        On Error Resume Next


        ' Error Handling Labels für jedes SUB und Function: "02: " 
        Utility_ErrPos = "01:EndKontrolle"

        ' The value is upper-cased so lower-case codes match, and because woher is ByVal the
        ' caller's Global_Navigator stays as it was.
        woher = woher.ToUpper

        '#####################################################################
        '#Kontrolle der Endauslegung 1 sollte immer OK sein
        '##############################################
        If GlobalBufferV4.bau.form1_iEndauslegung_OK = 0 Then
            ' When the flag is 0, "" or "Z" returns 0 at once, so the form closes with no further
            ' checks. "V" goes on to the Yes/No prompt below.
            If woher = "" Or woher = "Z" Then
                abbruch = 0
                Exit Sub
            End If
        End If

        If GlobalBufferV4.bau.form1_iEndauslegung_OK = 0 Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(9, 42) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(9, 24) '"Drücken Sie JA zum Fortfahren. / Drücken Sie NEIN zum Ändern der Angaben"
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
                abbruch = 0
            Else
                abbruch = -1
                Exit Sub
            End If

        End If


        ' Same eight special-feature checks as the toolbar's button 3, but here a 0 result sets
        ' abbruch to -1 so the form stays open.
        If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit1, GlobalBufferV4.bau.EndAus_sdin_iSonderheit1, "") = 0 Then abbruch = -1 : Exit Sub
        If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit2, GlobalBufferV4.bau.EndAus_sdin_iSonderheit2, "") = 0 Then abbruch = -1 : Exit Sub
        If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit3, GlobalBufferV4.bau.EndAus_sdin_iSonderheit3, "") = 0 Then abbruch = -1 : Exit Sub
        If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit4, GlobalBufferV4.bau.EndAus_sdin_iSonderheit4, "") = 0 Then abbruch = -1 : Exit Sub
        If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit5, GlobalBufferV4.bau.EndAus_sdin_iSonderheit5, "") = 0 Then abbruch = -1 : Exit Sub
        If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit6, GlobalBufferV4.bau.EndAus_sdin_iSonderheit6, "") = 0 Then abbruch = -1 : Exit Sub
        If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit7, GlobalBufferV4.bau.EndAus_sdin_iSonderheit7, "") = 0 Then abbruch = -1 : Exit Sub
        If AuswertenManuellesZubehoer(GlobalBufferV4.bau.EndAus_sdin_Sonderheit8, GlobalBufferV4.bau.EndAus_sdin_iSonderheit8, "") = 0 Then abbruch = -1 : Exit Sub


        ' Prüfung ob Materialcode eingegeben
        If GlobalBufferV4.bau.EndAus_MatcodeEingabe = 0 Then
            If Trim(GlobalBufferV4.bau.EndAus_MatCode) = "" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(9, 23) & Utility_NL
                Utility_Meldung = Utility_Meldung & MDIALOG(9, 24) '"Drücken Sie JA zum Fortfahren. / Drücken Sie NEIN zum Ändern der Angaben"

                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
            ' FaltenbalgAbminderung runs in this branch whether the code was present or the user
            ' answered Yes.
            FaltenbalgAbminderung()
        Else
            ' Prüfung ob Interner Code eingegeben
            If Trim(GlobalBufferV4.bau.EndAus_s_mat_code) = "" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(9, 33) & Utility_NL
                Utility_Meldung = Utility_Meldung & MDIALOG(9, 24) '"Drücken Sie JA zum Fortfahren. / Drücken Sie NEIN zum Ändern der Angaben"
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                    Exit Sub
                End If

            End If

            ' bei Spezial-Ventil kein silizium
            'Prüfung auf silizium
            If Trim(GlobalBufferV4.bau.form1_VentilHaube) = "B" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(9, 101)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            End If
        End If


        'bei einem Zweit-Spezial-Ventil auf Bearbeitung "Ausschluß" kommen
        If GlobalBufferV4.bau.EndAus_SpezialVentilAktiviert = -1 Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(9, 66) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(9, 67) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(9, 68) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(9, 69)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        Else


            '############################################################################

            ''#Flanschblätter

            flanscha_txt = CStr(Me.List1_2.SelectedItem)
            ' SAusschlussKontrolle1 reports through ret_value, and the string "TRUE" on the
            ' EFLANSCH check for the selected List1_2 item keeps the form open.
            P0100_SBerechnung.SAusschlussKontrolle1("EFLANSCH", flanscha_txt, ret_value)
            If ret_value = "TRUE" Then
                abbruch = -1
                Exit Sub
            Else
                ' A "TRUE" on the AFLANSCH check does not abort. It only clears EndAus_FlangeA.
                P0100_SBerechnung.SAusschlussKontrolle1("AFLANSCH", "", ret_value)
                If ret_value = "TRUE" Then
                    GlobalBufferV4.bau.EndAus_FlangeA = ""
                End If
            End If


            '# Sitzkontrolle aufrufen
            sitz_kontrolle()

        End If


        ' Spezial-Ventil verwenden?
        GlobalBufferV4.bau.EndAus_SpezialVentilMatZube = 0
        AuswertenSpezialVentilZubehoer()
        AuswertenSpezialVentilMaterial()


    End Sub

#End Region

End Class
