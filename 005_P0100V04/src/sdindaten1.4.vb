' Runs the end-data layout form (Form 013). On load it sizes the plausibility arrays, sets the
' ANSI flag from the assortment, and shows the shared wait window. It then labels and positions
' the form and fills it, with a second fill for the special valve range. Toolbar buttons 0–2 set
' global_Navigator and call Auslesen, then EndKontrolle; when EndKontrolle leaves its ByRef flag
' at 0 the form answers DialogResult.No. Button 3 runs the same eight accessory checks and then
' opens the special valve dialog. Most state is shared through the global bau record and iAnsi,
' which EndKontrolle reads to choose the ANSI or plain exclusion checks.
Imports P0100V04.Utility
Imports P0100V04.[Global]
Imports P0100V04.GlobalBufferV4
Partial Public Class sdindaten1
    Inherits System.Windows.Forms.Form

    'Programm: SDINDATEN1
    ' Form 013: Enddatenauslegung 

    Private Sub sdindaten1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Debug-Aufzeichnung
        UTILITYDebugAusgabe(Utility_myWriter_SDIN, "FORM13=ENDAUSLEGUNG", 0, 0, 0)

        ' Each routine here writes its own name into Utility_ErrPos on entry, so it holds the
        ' routine entered last.
        Utility_ErrPos = "01:SDINDATEN1"

        ' An upper bound of 7 gives eight elements, 0 to 7. ReDim without Preserve drops any
        ' earlier contents, so every load starts with empty arrays.
        ReDim efelder1(7) ' Plausidaten
        ReDim erlaubt1(7)
        ReDim efelder2(7) ' Plausidaten
        ReDim erlaubt2(7)

        Dim [iS] As Integer = 0

        ' Assortments 1, 2, 3, 4, 7, 8, 13 and 14 switch to ANSI. For example, 7 sets iS and then
        ' iAnsi to -1. For any other value, such as 5, iAnsi keeps whatever value it already had
        ' and is not set to 0 here.
        If (bau.form1_iSortiment = 1 Or bau.form1_iSortiment = 2 Or bau.form1_iSortiment = 3 Or bau.form1_iSortiment = 4 Or bau.form1_iSortiment = 7 Or bau.form1_iSortiment = 8 Or bau.form1_iSortiment = 13 Or bau.form1_iSortiment = 14) Then
            [iS] = -1
        End If
        If ([iS] = -1) Then iAnsi = -1

        ' The wait cursor and the wait window stay up for the whole labelling, positioning and
        ' filling sequence. Both are undone at the end of Load.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        MyWaitGlobal.Show()
        MyWaitGlobal.Text = "P0100"
        MyWaitGlobal.Refresh()
        MyWaitGlobal.LabelInfo.Text = "Bitte warten... / Please wait..."
        MyWaitGlobal.LabelInfo.Refresh()

        ' These fields are pointed at the wait window's own label and progress bars, so code that
        ' writes to them updates that window.
        clabelinfo1 = MyWaitGlobal.LabelInfo2
        pbar1 = MyWaitGlobal.cPBar1
        pbar2 = MyWaitGlobal.cPBar2
        pbar3 = MyWaitGlobal.cPBar3

        ' Initialisieren Hilfe
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        ' Stays True through both fill calls and is cleared only after them, so anything that
        ' reads it during the fill sees True.
        NichtAusfuehren = True

        Global_FormModify = 0

        ' With KeyPreview on, the form gets key events before the focused control does.
        Me.KeyPreview = True

        ' Formulare beschriften
        FormBeschriftung()

        ' Formular positionieren
        FormPosition()

        ' Formular mit Werten belegen

        If FormMitWertenBelegen("LOAD") = False Then

        End If
        ' The special valve fill runs only for BereichSpezial = -1, and always after the normal
        ' fill, so its values are applied on top of the normal ones.
        If bau.form2_BereichSpezial = -1 Then
            FormMitWertenBelegenSpezialVentil("LOAD")
        End If

        NichtAusfuehren = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        MyWaitGlobal.Hide()

    End Sub
    ''' <summary>
    ''' Takes every caption and tooltip from the UDIALOG or MDIALOG tables, addressed by group and
    ''' index. The form title and controls use group 34.
    ''' </summary>
    Sub FormBeschriftung()
        ' A missing or unreadable picture skips only the later pictures of its block, so the labels
        ' and tooltips are still set. The MDIALOG texts below are outside the blocks.
        Try
            PBErgebnisOK.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "OK.BMP")
            PBErgebnisNO.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "NO.BMP")
            PBErgebnisINFO.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "INFO.BMP")
            PBergebnisWARN.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "WARN.BMP")
        Catch ex As Exception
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
            ' This picture loads only after every tooltip above it has been set, so a failing
            ' UDIALOG call in this block also leaves it unloaded.
            PBergebnisOK1.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "OK1.BMP")
        Catch ex As Exception
        End Try
        Try
            LabelErgebnisOK1.Text = UDIALOG(0, 99)
            ToolTip1.SetToolTip(PBergebnisOK1, UDIALOG(0, 100))
            ToolTip1.SetToolTip(LabelErgebnisOK1, UDIALOG(0, 100))
        Catch ex As Exception
        End Try
        ' These MDIALOG calls sit outside any Try, so an exception here reaches Load directly.
        Me.Text = MDIALOG(34, 1)  ' Enddatenauslegung

        option1_0.Text = (MDIALOG(34, 7))
        option1_1.Text = (MDIALOG(34, 8))
        GroupBox1.Text = (MDIALOG(34, 10))  ' Nomineller Durchmesser
        GroupBox3.Text = (MDIALOG(34, 20))  ' Antrieb 
        GroupBox4.Text = (MDIALOG(34, 21))  ' Sicherung der Endlage 
        GroupBox6.Text = (MDIALOG(34, 14))  ' Dichtung 
        GroupBox7.Text = (MDIALOG(34, 15))  ' Anschlussgröße
        GroupBox8.Text = (MDIALOG(34, 16))  ' Werkstoff 
        ButtonInfo.Text = (MDIALOG(34, 27))

        Check1.Text = (MDIALOG(34, 41))  '  Bitte markieren um O2-clean vorzugeben Please select to show product as O2 clean

        Check2.Text = (MDIALOG(34, 32))  ' Bitte geben Sie die Zubehörteile als Endung zum Material-Code an. Bsp.: 006581U064 / Please specify additional accessories as an ending for the material code. Ex.: 006581U064

        LabelM1.Text = (MDIALOG(34, 34))  ' Ventil Auswahl
        LabelM2.Text = (MDIALOG(34, 35))  ' Beschriftung 
        LabelM3.Text = (MDIALOG(34, 36))  ' Ausschluss-Regeln 
        LabelM4.Text = (MDIALOG(34, 37))  ' Umrechnung der Ventilkoeffizienten 
        LabelM5.Text = (MDIALOG(34, 38))  ' Material-CODE 
        LabelM6.Text = (MDIALOG(34, 39))  ' Material-Code 
        LabelM7.Text = (MDIALOG(34, 40))  ' Material-Code 

        LabelSpezialVentilX.Text = (MDIALOG(34, 50))  ' Der Spezial-Sitzdichtung 
        Label1.Text = (MDIALOG(34, 31)) ' Bestellangaben Flansch 
        ' Bestellangaben 
        Label4.Text = (MDIALOG(34, 44)) ' Spannung/Druckluftanschluss der Stellungsregler: 

        ' The tooltips for buttons 0–3 match the button indices handled in ToolBar1_ButtonClick.
        ToolBarButton1.ToolTipText = MDIALOG(0, 50) ' Start/Berechnen
        ToolBarButton2.ToolTipText = MDIALOG(0, 51) ' erneut Berechnen
        ToolBarButton3.ToolTipText = MDIALOG(0, 52) ' Beenden
        ToolBarButton4.ToolTipText = (MDIALOG(34, 65))
        ToolTip1.SetToolTip(Me.ButtonInfoAN, (MDIALOG(34, 28)))  ' Info 
        ToolTip1.SetToolTip(Me.List2_0, (MDIALOG(34, 31)))
        ToolTip1.SetToolTip(Me.List2_1, (MDIALOG(34, 44)))
    End Sub
    Private Sub FormPosition()
        ' Resume Next skips any statement that fails, so a failed step leaves that value unchanged
        ' and positioning goes on.
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"
        Dim neueGroesse As System.Drawing.Size
        Dim kleinschrift As Boolean
        Dim schriftGroesse As Integer
        Dim bx As Integer

        StartPosition = Windows.Forms.FormStartPosition.WindowsDefaultLocation

        ' Caps the form at 1024×768 of the work area. A 1280×1024 area gives 1024×768, and an
        ' 800×600 area keeps 800×600.
        If Utility_Arbeitsflaeche.Width > 1024 Then
            neueGroesse.Width = 1024
        Else
            neueGroesse.Width = Utility_Arbeitsflaeche.Width
        End If

        If Utility_Arbeitsflaeche.Height > 768 Then
            neueGroesse.Height = 768
        Else
            neueGroesse.Height = Utility_Arbeitsflaeche.Height
        End If

        Me.MaximumSize = neueGroesse
        Me.Size = neueGroesse

        Dim rec1 As System.Drawing.Rectangle

        ' The bounds use the full work-area size, but WinForms clamps a form's size to
        ' MaximumSize, which is already set. The capped size therefore holds, and the location
        ' comes from Global_FormLinks and Global_FormOben.
        rec1.X = Global_FormLinks
        rec1.Y = Global_FormOben
        rec1.Width = Utility_Arbeitsflaeche.Width
        rec1.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = rec1

        Me.AutoScroll = False

        LabelMatCodeM.Top = LabelMatCode.Top
        LabelMatCodeM.Left = LabelMatCode.Left

        Panel1.BorderStyle = Windows.Forms.BorderStyle.None
        ' Centres the panel horizontally. The "/" division yields a Double that is rounded into
        ' the Integer Left; for example, client width 1016 and panel width 900 give 58.
        Panel1.Left = ((ClientSize.Width - Panel1.Width) / 2)
        Panel1.Top = 48

        ' Scrolling is turned on only when the work area is shorter than 768.
        If Utility_Arbeitsflaeche.Height < 768 Then
            Me.AutoScroll = True
        End If
        ' PANEL INFO
        PanelInfo.Left = ((ClientSize.Width - PanelInfo.Width) / 2)
        ' Centres the panel in the area below the toolbar. With client height 730, toolbar 28 and
        ' panel 300: (730 − 28 − 300) / 2 + 28 = 229.
        PanelInfo.Top = ((ClientSize.Height - ToolBar1.Height - PanelInfo.Height) / 2) + ToolBar1.Height

        LabelInfo2.Left = LabelSerie.Left
        LabelInfo2.Top = LabelSerie.Top + LabelSerie.Height + 4

        ' With a vertical scrollbar and no small fonts, the form is widened by the system
        ' scrollbar width. If that width is 17, for example, 1024 becomes 1041. The height is left
        ' unchanged.
        If Me.VerticalScroll.Visible = True Then
            kleinschrift = UTILITYCheckForSmallFonts("P0109", schriftGroesse, False)
            If kleinschrift = False Then
                bx = GetSystemMetrics(SM_CXVSCROLL)
                neueGroesse.Width = neueGroesse.Width + bx
                neueGroesse.Height = neueGroesse.Height
                Me.MaximumSize = neueGroesse
                Me.Size = neueGroesse
            End If
        End If

    End Sub
    
    ''' <summary>
    ''' Buttons 0, 1 and 2 differ only in the navigator code they pass on: "", "Z" or "V".
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' i starts at 0 and is passed ByRef. EndKontrolle sets it only on some paths, so a run
        ' that hits no prompt leaves it at 0 and the form answers No.
        Dim i As Integer
        Dim antwort2 As Integer

        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0, 1, 2
                If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then
                    global_Navigator = ""
                End If
                If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then
                    global_Navigator = "Z"
                End If
                If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then
                    global_Navigator = "V"
                End If

                Auslesen("")

                Call EndKontrolle(global_Navigator, i)
                If i = 0 Then
                    ' On a form shown with ShowDialog, setting DialogResult closes the form.
                    ' Otherwise the form stays open and only the value is set.
                    Me.DialogResult = Windows.Forms.DialogResult.No
                End If

            ' The eight accessory entries are checked in order, and the first that returns 0 ends
            ' the click with nothing else done.
            Case 3
                Auslesen("")

                antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit1, bau.EndAus_sdin_iSonderheit1, "")
                If antwort2 = 0 Then Exit Sub
                antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit2, bau.EndAus_sdin_iSonderheit2, "")
                If antwort2 = 0 Then Exit Sub
                antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit3, bau.EndAus_sdin_iSonderheit3, "")
                If antwort2 = 0 Then Exit Sub
                antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit4, bau.EndAus_sdin_iSonderheit4, "")
                If antwort2 = 0 Then Exit Sub
                antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit5, bau.EndAus_sdin_iSonderheit5, "")
                If antwort2 = 0 Then Exit Sub
                antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit6, bau.EndAus_sdin_iSonderheit6, "")
                If antwort2 = 0 Then Exit Sub
                antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit7, bau.EndAus_sdin_iSonderheit7, "")
                If antwort2 = 0 Then Exit Sub
                antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit8, bau.EndAus_sdin_iSonderheit8, "")
                If antwort2 = 0 Then Exit Sub
                PanelInfo.Visible = False
                LabelInfo2.Visible = False
                ' The special valve dialog is modal and disposed right after it closes. The refill
                ' mode then depends on whether the dialog left the special valve active (-1).
                Dim form80 As New SDINSpezialVentil
                Utility_Result = form80.ShowDialog()
                form80.Dispose()
                If bau.EndAus_SpezialVentilAktiviert = -1 Then
                    FormMitWertenBelegenSpezialVentil("TOOLBAR1_TRUE")
                Else
                    FormMitWertenBelegenSpezialVentil("TOOLBAR1_FALSE")
                End If
            ' Any other button index does nothing.
            Case Else
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' abbruch = -1 means stay on the form. 0, or leaving the caller's value as it is, lets the
    ''' caller go on. Every check below exits at its first -1.
    ''' </summary>
    Public Sub EndKontrolle(ByVal woher As String, ByRef abbruch As Integer)
        Dim mweiter As String = ""
        Dim flname As String = ""
        ' Because of Resume Next, a failing line is skipped. For example, if no item is selected
        ' in List1_2, the ToString call fails and flname stays "".
        On Error Resume Next
        Utility_ErrPos = "01:EndKontrolle"

        ' Upper-casing means "z" is treated the same as "Z".
        woher = woher.ToUpper

        ' When the end layout is not confirmed, navigators "" and "Z" return 0 at once and skip
        ' every check. Any other navigator, such as "V", gets a Yes/No prompt first, where No
        ' returns -1.
        If bau.form1_iEndauslegung_OK = 0 Then
            If woher = "" Or woher = "Z" Then
                abbruch = 0
                Exit Sub
            End If
        End If

        If bau.form1_iEndauslegung_OK = 0 Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(34, 42) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(34, 24)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
                abbruch = 0
            Else
                abbruch = -1
                Exit Sub
            End If
        End If

        ' Each of the eight accessory entries must give a non-zero answer. The first 0 returns -1,
        ' and the later entries are not checked.
        Dim antwort2 As Integer
        antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit1, bau.EndAus_sdin_iSonderheit1, "")
        If antwort2 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit2, bau.EndAus_sdin_iSonderheit2, "")
        If antwort2 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit3, bau.EndAus_sdin_iSonderheit3, "")
        If antwort2 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit4, bau.EndAus_sdin_iSonderheit4, "")
        If antwort2 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit5, bau.EndAus_sdin_iSonderheit5, "")
        If antwort2 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit6, bau.EndAus_sdin_iSonderheit6, "")
        If antwort2 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit7, bau.EndAus_sdin_iSonderheit7, "")
        If antwort2 = 0 Then
            abbruch = -1
            Exit Sub
        End If
        antwort2 = AuswertenManuellesZubehoer(bau.EndAus_sdin_Sonderheit8, bau.EndAus_sdin_iSonderheit8, "")
        If antwort2 = 0 Then
            abbruch = -1
            Exit Sub
        End If

        ' With MatcodeEingabe 0, an empty material code asks to continue, and
        ' FaltenbalgAbminderung runs whenever the user continues. Otherwise the entered code is
        ' checked instead, and hood "B" shows a notice without changing abbruch.
        If bau.EndAus_MatcodeEingabe = 0 Then
            If Trim(bau.EndAus_MatCode) = "" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(34, 23) & Utility_NL
                Utility_Meldung = Utility_Meldung & MDIALOG(34, 24)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
            Call FaltenbalgAbminderung()  ' Faltenbalg doppelt gelegt

        Else
            If Trim(bau.EndAus_sdin_mat_code) = "" Then
                Utility_Titel = UDIALOG(0, 1)  ' ACHTUNG
                Utility_Meldung = MDIALOG(34, 33) & Utility_NL
                Utility_Meldung = Utility_Meldung & MDIALOG(34, 24)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
            If Trim(bau.form1_VentilHaube) = "B" Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(34, 101)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            End If

        End If

        ' An active special valve shows only a four-line notice. It skips both flange exclusion
        ' checks and sitz_kontrolle.
        If bau.EndAus_SpezialVentilAktiviert = -1 Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(34, 66) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(34, 67) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(34, 68) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(34, 69)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        Else

            flname = List1_2.SelectedItem.ToString
            ' iAnsi picks the ANSI or plain exclusion check. A value other than -1 or 0 runs
            ' neither, so mweiter stays "".
            If iAnsi = -1 Then
                Call SDINAusschlussKontrolle1_ANSI("EFLANSCH", flname, mweiter)
            End If
            If iAnsi = 0 Then
                Call SDINAusschlussKontrolle1("EFLANSCH", flname, mweiter)
            End If
            ' "TRUE" from the EFLANSCH check blocks leaving the form. "TRUE" from the AFLANSCH
            ' check only clears FlangeA and lets the run continue.
            If mweiter = "TRUE" Then
                abbruch = -1
                Exit Sub
            End If
            If iAnsi = -1 Then
                Call SDINAusschlussKontrolle1_ANSI("AFLANSCH", "", mweiter)
            End If
            If iAnsi = 0 Then
                Call SDINAusschlussKontrolle1("AFLANSCH", "", mweiter)
            End If
            If mweiter = "TRUE" Then
                bau.EndAus_FlangeA = ""
            End If

            Call sitz_kontrolle()

        End If

        ' Reset on every path that reaches here, before the special valve accessory and material
        ' evaluations run.
        bau.EndAus_SpezialVentilMatZube = 0

        Call AuswertenSpezialVentilZubehoer()

        Call AuswertenSpezialVentilMaterial()

    End Sub

End Class
