' Loads, lays out and checks a Windows Forms dialog. Its values are held in the shared bau object,
' and its captions come by index from the MDIALOG and UDIALOG text tables. On load it resets the
' input-field arrays, shows the shared wait window, then labels, sizes and fills the form while
' NichtAusfuehren is True. The first three toolbar buttons set Global_Navigator, read the form
' with Auslesen and hand the direction to EndKontrolle, whose abbruch result decides whether the
' dialog closes. The fourth button only re-checks the eight manual accessory items, and
' NochmalRangeKontrolle re-checks one text box against its allowed range.
Partial Public Class sepdaten1
    Inherits System.Windows.Forms.Form

    'FORM: ---------------------------------------------------------------

    'END FORM: -----------------------------------------------------------
    'EVENT: --------------------------------------------------------------

    Private Sub sepdaten1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '#######################################################################################################
        'Start Textzuweisungen
        UTILITY_ERRPOS = "01:SEPDATEN1"

        ' ReDim without Preserve drops any earlier contents, so each load starts with empty
        ' arrays: indexes 0 to 7 (eight slots) for the first two pairs and 0 to 1 (two slots) for
        ' the third pair.
        ReDim efelder1(7)
        ReDim erlaubt1(7)

        ReDim efelder2(7)
        ReDim erlaubt2(7)

        ReDim efelder3(1)
        ReDim erlaubt3(1)
        'End Textzuweisungen

        'Start Mauszeiger=Warten
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        'End Mauszeiger=Warten
        MyWaitGlobal.Show()
        ' The wait window is shown and refreshed at once because the load runs on the UI thread,
        ' and without Refresh the text would not paint until loading ends.
        MyWaitGlobal.Text = "P0100"
        MyWaitGlobal.Refresh()
        MyWaitGlobal.LabelInfo.Text = "Bitte warten... / Please wait..."
        MyWaitGlobal.LabelInfo.Refresh()

        ' The shared label and progress-bar references point at the wait window's controls, so any
        ' code that writes through CLABELINFO1 or pbar1 to pbar3 during the fill updates that
        ' window.
        CLABELINFO1 = MyWaitGlobal.LabelInfo2
        pbar1 = MyWaitGlobal.cPBar1
        pbar2 = MyWaitGlobal.cPBar2
        pbar3 = MyWaitGlobal.cPBar3

        HelpProvider1.HelpNamespace = UTILITY_PROGPFADSYSTEMHILFE & UTILITY_HilfeDatei 'Helpdatei suchen

        ' NichtAusfuehren is True only around the labelling, positioning and fill calls below, and
        ' it goes back to False just before the wait window is hidden.
        NichtAusfuehren = True

        GLOBAL_FormModify = 0
        ' With KeyPreview set, the form gets key events before the focused control does.
        Me.KeyPreview = True

        Call FormBeschriftung()
        Call FormPosition()
        ' The Boolean result does not change the flow, so loading continues whether the fill
        ' reports success or not.
        If Me.FormMitWertenBelegen("LOAD") = False Then
        End If
        ' -1 is the value VB uses for True, so the special-valve fill runs only when
        ' form2_BereichSpezial holds that value.
        If bau.form2_BereichSpezial = -1 Then Call FormMitWertenBelegenSpezialVentil("LOAD")

        NichtAusfuehren = False
        'Mauszeiger=Normal
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MyWaitGlobal.Hide()

    End Sub
    'END EVENT: ----------------------------------------------------------
    'FORMPOSITION und -BESCHRIFTUNG: -------------------------------------
    'Formbeschriftung
    Sub FormBeschriftung()

        'Ergebnisanzeige
        Try
            ' A missing bitmap ends its block at that line, so the icons after it in that block
            ' stay unset. The captions and tooltips are in blocks of their own.
            Me.PBErgebnisOK.Image = Image.FromFile(UTILITY_PROGPFADSYSTEMBILDER & "OK.BMP")
            Me.PBErgebnisNO.Image = Image.FromFile(UTILITY_PROGPFADSYSTEMBILDER & "NO.BMP")
            Me.PBErgebnisINFO.Image = Image.FromFile(UTILITY_PROGPFADSYSTEMBILDER & "INFO.BMP")
            Me.PBergebnisWARN.Image = Image.FromFile(UTILITY_PROGPFADSYSTEMBILDER & "WARN.BMP")
        Catch
        End Try
        ' UDIALOG(0, n) supplies the result-legend captions and tooltips. If one call throws, the
        ' rest of this block is skipped, including the OK1 icon, which is loaded last so that its
        ' own failure costs nothing else.
        Try
            Me.LabelErgebnisOK.Text = UDIALOG(0, 75)
            Me.LabelErgebnisNO.Text = UDIALOG(0, 76)
            Me.LabelErgebnisINFO.Text = UDIALOG(0, 79)
            Me.LabelErgebnisWARN.Text = UDIALOG(0, 81)
            Me.ToolTip1.SetToolTip(PBErgebnisOK, UDIALOG(0, 77))
            Me.ToolTip1.SetToolTip(LabelErgebnisOK, UDIALOG(0, 77))
            Me.ToolTip1.SetToolTip(PBErgebnisNO, UDIALOG(0, 78))
            Me.ToolTip1.SetToolTip(LabelErgebnisNO, UDIALOG(0, 78))
            Me.ToolTip1.SetToolTip(PBErgebnisINFO, UDIALOG(0, 80))
            Me.ToolTip1.SetToolTip(LabelErgebnisINFO, UDIALOG(0, 80))
            Me.ToolTip1.SetToolTip(PBergebnisWARN, UDIALOG(0, 82))
            Me.ToolTip1.SetToolTip(LabelErgebnisWARN, UDIALOG(0, 82))
            Me.PBergebnisOK1.Image = Image.FromFile(UTILITY_PROGPFADSYSTEMBILDER & "OK1.BMP")
        Catch
        End Try
        Try
            Me.LabelErgebnisOK1.Text = UDIALOG(0, 99)
            Me.ToolTip1.SetToolTip(PBergebnisOK1, UDIALOG(0, 100))
            Me.ToolTip1.SetToolTip(LabelErgebnisOK1, UDIALOG(0, 100))

        Catch
        End Try

        ' From here on the MDIALOG(33, n) captions are not in a Try, so a failing lookup ends
        ' FormBeschriftung and the exception goes back to the Load handler.
        Me.Text = MDIALOG(33, 1)

        Me.GroupBox1.Text = MDIALOG(33, 10)
        Me.GBMaterial.Text = MDIALOG(33, 20)
        Me.GBZube.Text = MDIALOG(33, 21)
        Me.GBSitz.Text = MDIALOG(33, 14)
        Me.GBKappe.Text = MDIALOG(33, 15)
        Me.GBEFlansch.Text = MDIALOG(33, 16)
        Me.GBFailSafeStatus.Text = MDIALOG(33, 102)
        Me.GBPneumatik.Text = MDIALOG(33, 103)

        Me.ButtonInfo.Text = MDIALOG(33, 27)

        Me.Check1.Text = MDIALOG(33, 41)

        Me.Check2.Text = MDIALOG(33, 32)
        Me.LabelM1.Text = MDIALOG(33, 34)
        Me.LabelM2.Text = MDIALOG(33, 35)
        Me.LabelM3.Text = MDIALOG(33, 36)
        Me.LabelM4.Text = MDIALOG(33, 37)
        Me.LabelM5.Text = MDIALOG(33, 38)
        Me.LabelM6.Text = MDIALOG(33, 39)
        Me.LabelM7.Text = MDIALOG(33, 40)

        Me.LabelSpezialVentilX.Text = MDIALOG(33, 50)

        Me.LabelText3_0.Text = MDIALOG(33, 104)
        Me.LabelText3_1.Text = MDIALOG(33, 105)

        Me.Label1.Text = MDIALOG(33, 31)
        Me.Label4.Text = MDIALOG(33, 44)

        'ToolBar ToolTipText
        Me.ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ' Buttons 0 to 2 take their tooltips from group 0, and button 3 takes its tooltip from
        ' group 33. This matches the click handler, where indexes 0 to 2 navigate and index 3
        ' re-checks the accessories.
        Me.ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        Me.ToolBarButton3.ToolTipText = MDIALOG(0, 52)
        Me.ToolBarButton4.ToolTipText = MDIALOG(33, 65)

        'ToolTip-Info
        Me.ToolTip1.SetToolTip(ButtonInfoAN, MDIALOG(33, 28))
        Me.ToolTip1.SetToolTip(List2_0, MDIALOG(33, 31))
        Me.ToolTip1.SetToolTip(List2_1, MDIALOG(33, 44))
    End Sub

    Private Sub FormPosition()

        ' Under On Error Resume Next, any statement that fails is skipped and positioning goes on
        ' with the next one.
        On Error Resume Next
        UTILITY_ERRPOS = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        ' The form size is 1024 x 720, reduced to the work area in each dimension. For example, an
        ' 800 x 600 work area gives 800 x 600, and a 1280 x 1024 one keeps 1024 x 720.
        Dim maxsize As Size
        maxsize.Width = 1024
        maxsize.Height = 720

        'Formgröße
        If UTILITY_ARBEITSFLAECHE.Width < maxsize.Width Then maxsize.Width = UTILITY_ARBEITSFLAECHE.Width
        If UTILITY_ARBEITSFLAECHE.Height < maxsize.Height Then maxsize.Height = UTILITY_ARBEITSFLAECHE.Height

        ' MaximumSize is set before Size, so the new size is never clipped by an earlier, smaller
        ' maximum.
        Me.MaximumSize = maxsize

        Me.Size = maxsize

        'Desktopposition
        Dim point As Rectangle
        ' DesktopBounds asks for the full work-area size at the shared left/top position. Because
        ' MaximumSize was already set to the clamped size, the form keeps maxsize, and in effect
        ' only its position changes.
        point.X = GLOBAL_FormLinks
        point.Y = GLOBAL_FormOben
        point.Width = UTILITY_ARBEITSFLAECHE.Width
        point.Height = UTILITY_ARBEITSFLAECHE.Height

        Me.DesktopBounds = point

        Me.AutoScroll = True

        Me.Panel1.BorderStyle = BorderStyle.FixedSingle
        Me.Panel1.Left = 5
        Me.Panel1.Top = 50

        ' PanelInfo is centred in the client area below the toolbar. With a client area of 1000 x
        ' 700, a 40-high toolbar and a 400 x 200 panel, Left = 300 and Top = (700 - 40 - 200) / 2
        ' + 40 = 270. A half result such as 150.5 is rounded to the even 150 when stored.
        Me.PanelInfo.Left = (Me.ClientSize.Width - Me.PanelInfo.Width) / 2
        Me.PanelInfo.Top = (Me.ClientSize.Height - Me.ToolBar1.Height - Me.PanelInfo.Height) / 2 + Me.ToolBar1.Height


        Me.LabelInfo2.Left = Me.LabelSerie.Left
        Me.LabelInfo2.Top = Me.LabelSerie.Top + Me.LabelSerie.Height + 4

        ' LabelMatCodeM is put on exactly the same spot as LabelMatCode.
        LabelMatCodeM.Top = LabelMatCode.Top
        LabelMatCodeM.Left = LabelMatCode.Left

        ' A visible vertical scrollbar after sizing means the content does not fit. In that case,
        ' unless UTILITYCheckForSmallFonts returns True, the form is widened by the system's
        ' vertical-scrollbar width, for example 1024 + 17 = 1041.
        If Me.VerticalScroll.Visible = True Then
            'Resolution<1024
            Dim fontname As String
            Dim fontsize As Integer
            Dim fontheight As Integer
            Dim Resu As Boolean
            Dim SBreite As Integer
            fontname = "P0109"
            fontsize = 0
            fontheight = 0
            Resu = UTILITYCheckForSmallFonts(fontname, fontsize, fontheight)
            If Resu = False Then
                'Scrollbarbreite ermitteln und zur Formgröße addieren
                SBreite = GetSystemMetrics(SM_CXVSCROLL)
                maxsize.Width = maxsize.Width + SBreite
                maxsize.Height = maxsize.Height

                ' MaximumSize must be raised first, or the larger Size would be cut back to the
                ' old maximum.
                Me.MaximumSize = maxsize

                Me.Size = maxsize
            End If
        End If

    End Sub
    'END FORMPOSITION und -BESCHRIFTUNG: ---------------------------------
    'TOOLBAREVENT: -------------------------------------------------------
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button's position decides the action. Indexes 0, 1 and 2 give Global_Navigator the
        ' values "", "Z" and "V", and EndKontrolle turns that value into its woher argument.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0, 1, 2
                If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = ""
                If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z"
                If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V"

                Auslesen("")

                ' abbruch starts at 0 and stays 0 if EndKontrolle completes without assigning it.
                ' Only 0 leads to DialogResult.No, and setting DialogResult closes a form shown
                ' with ShowDialog. A value of -1 leaves the dialog open.
                Dim abbruch As Integer

                EndKontrolle(Global_Navigator, abbruch)
                If abbruch = 0 Then
                    DialogResult = Windows.Forms.DialogResult.No
                    Exit Sub
                End If
            ' Index 3 does not navigate. It reads the form and checks the eight manual accessory
            ' items in order, stopping at the first one that returns 0; only when all eight pass
            ' are the info panel and LabelInfo2 hidden.
            Case 3
                Auslesen("")
                If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit1, bau.EndAus_sep_iSonderheit1, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit2, bau.EndAus_sep_iSonderheit2, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit3, bau.EndAus_sep_iSonderheit3, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit4, bau.EndAus_sep_iSonderheit4, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit5, bau.EndAus_sep_iSonderheit5, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit6, bau.EndAus_sep_iSonderheit6, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit7, bau.EndAus_sep_iSonderheit7, "") = 0 Then Exit Sub
                If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit8, bau.EndAus_sep_iSonderheit8, "") = 0 Then Exit Sub

                Me.PanelInfo.Visible = False
                Me.LabelInfo2.Visible = False
        End Select
        Exit Sub
    End Sub

    'END TOOLBAREVENT ----------------------------------------------------

    Public Sub EndKontrolle(ByVal woher As String, ByRef abbruch As Integer)

        ' EndKontrolle decides through abbruch whether the dialog may be left: 0 means leave and
        ' -1 means stay. It checks, in order, the end-design flag, the eight accessory items, the
        ' material code and either the special valve or the flange and seat checks, then refreshes
        ' the derived values.
        Dim sAuslegungAF As String
        Dim EingangAF As String

        sAuslegungAF = ""
        EingangAF = ""


        ' Under On Error Resume Next, a failing statement is skipped. For example, if List1_2 has
        ' no selected item, EingangAF keeps its earlier value and the checks go on.
        On Error Resume Next
        UTILITY_ERRPOS = "01:EndKontrolle"
        woher = woher.ToUpper
        ' When the end design is not confirmed, the back ("") and "Z" directions leave at once
        ' with abbruch = 0 and no prompt. Because woher was upper-cased, "z" is handled the same
        ' way.
        If bau.form1_iEndauslegung_OK = 0 Then
            If woher = "" Or woher = "Z" Then
                abbruch = 0
                Exit Sub
            End If
        End If

        'Endauslegungskontrolle
        If bau.form1_iEndauslegung_OK = 0 Then


            ' Only the "V" direction gets here with an unconfirmed end design. Yes on the prompt
            ' leaves the dialog, and No keeps it open.
            UTILITY_TITEL = UDIALOG(0, 1)
            UTILITY_MELDUNG = MDIALOG(33, 42) + UTILITY_NL
            UTILITY_MELDUNG = UTILITY_MELDUNG + MDIALOG(33, 24)

            UTILITY_RESULT = System.Windows.Forms.MessageBox.Show(Me, UTILITY_MELDUNG, UTILITY_TITEL, MessageBoxButtons.YesNo, MessageBoxIcon.Information)

            If UTILITY_RESULT = Windows.Forms.DialogResult.Yes Then
                abbruch = 0
                Exit Sub
            Else
                abbruch = -1
                Exit Sub
            End If
        End If

        'Sonderheiten
        If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit1, bau.EndAus_sep_iSonderheit1, "") = 0 Then
            ' The first accessory item that returns 0 keeps the dialog open, and the items after
            ' it are not checked.
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit2, bau.EndAus_sep_iSonderheit2, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit3, bau.EndAus_sep_iSonderheit3, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit4, bau.EndAus_sep_iSonderheit4, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit5, bau.EndAus_sep_iSonderheit5, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit6, bau.EndAus_sep_iSonderheit6, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit7, bau.EndAus_sep_iSonderheit7, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If
        If AuswertenManuellesZubehoer(bau.EndAus_sep_Sonderheit8, bau.EndAus_sep_iSonderheit8, "") = 0 Then
            abbruch = -1
            Exit Sub
        End If

        'Matcode
        If bau.EndAus_MatcodeEingabe = 0 Then
            ' When EndAus_MatcodeEingabe is 0, EndAus_MatCode is checked; otherwise
            ' EndAus_sep_mat_code is checked. A blank or whitespace-only code brings up a Yes/No
            ' prompt, where Yes leaves without the code and No stays.
            If Trim(bau.EndAus_MatCode) = "" Then
                UTILITY_TITEL = UDIALOG(0, 1)
                UTILITY_MELDUNG = MDIALOG(33, 23) + UTILITY_NL
                UTILITY_MELDUNG = UTILITY_MELDUNG + MDIALOG(33, 24)

                UTILITY_RESULT = System.Windows.Forms.MessageBox.Show(Me, UTILITY_MELDUNG, UTILITY_TITEL, MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                If UTILITY_RESULT = Windows.Forms.DialogResult.Yes Then
                    abbruch = 0
                    Exit Sub
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
        Else
            If Trim(bau.EndAus_sep_mat_code) = "" Then
                UTILITY_TITEL = UDIALOG(0, 1)
                UTILITY_MELDUNG = MDIALOG(33, 33) + UTILITY_NL
                UTILITY_MELDUNG = UTILITY_MELDUNG + MDIALOG(33, 24)

                UTILITY_RESULT = System.Windows.Forms.MessageBox.Show(Me, UTILITY_MELDUNG, UTILITY_TITEL, MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                If UTILITY_RESULT = Windows.Forms.DialogResult.Yes Then
                    abbruch = 0
                    Exit Sub
                Else
                    abbruch = -1
                    Exit Sub
                End If
            End If
        End If

        ' An active special valve only shows a four-line notice and skips the flange and seat
        ' checks. The special-valve evaluation below runs on both branches.
        If bau.EndAus_SpezialVentilAktiviert = True Then
            UTILITY_TITEL = UDIALOG(0, 1)
            UTILITY_MELDUNG = MDIALOG(33, 66) + UTILITY_NL
            UTILITY_MELDUNG = UTILITY_MELDUNG + MDIALOG(33, 67) + UTILITY_NL
            UTILITY_MELDUNG = UTILITY_MELDUNG + MDIALOG(33, 68) + UTILITY_NL
            UTILITY_MELDUNG = UTILITY_MELDUNG + MDIALOG(33, 69)
            UTILITY_ANTWORT = MsgBox(UTILITY_MELDUNG, MsgBoxStyle.Information, UTILITY_TITEL)
        Else

            'Eingangskontrolle A-FLANSCH
            EingangAF = List1_2.SelectedItem.ToString
            ' A "TRUE" answer for the entry flange keeps the dialog open.
            Call SEPAusschlussKontrolle1("EFLANSCH", EingangAF, sAuslegungAF)
            If sAuslegungAF = "TRUE" Then
                abbruch = -1
                Exit Sub
            End If

            'Eingangskontrolle A-FLANSCH automatisch
            Call SEPAusschlussKontrolle1("AFLANSCH", "", sAuslegungAF)
            If sAuslegungAF = "TRUE" Then bau.EndAus_FlangeA = ""


            Call sitz_kontrolle()
        End If

        ' EndAus_SpezialVentilMatZube is reset to 0 before each evaluation, so the two calls below
        ' start from that value every time.
        bau.EndAus_SpezialVentilMatZube = 0
        Call AuswertenSpezialVentilZubehoer()
        Call AuswertenSpezialVentilMaterial()


        Call Auslesen("")

        ' The pneumatic calculation runs only when EndAus_PneumatikMark is True, and Auslesen runs
        ' both before and after it.
        If bau.EndAus_PneumatikMark = True Then Call Pneumatik_Berechnen("EndKontrolle", bau.EndAus_Pneumatik)

        Call Auslesen("")

    End Sub

    ''' <summary>
    ''' Returns True unless the sender's text fails its range check. Sender is late-bound, so any
    ''' control with name and text members works.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean

        On Error Resume Next

        NochmalRangeKontrolle = True

        Dim NewValue As Integer
        Dim mgText As String
        Dim ekontrolle As String
        Dim erlaubt As String
        Dim name As String
        Dim wert As String
        Dim Kontrolliert As Integer

        mgText = ""
        ekontrolle = ""
        erlaubt = ""
        name = ""
        wert = ""

        name = sender.name
        wert = sender.text
        ' DatenZurTextboxErmitteln looks up the allowed range and the check mode for this
        ' control's name in the "EFELDER" data. EingabeKontrolle then sets NewValue and the
        ' message text for the given value.
        Call DatenZurTextboxErmitteln("EFELDER", name, erlaubt, Kontrolliert)

        Call EingabeKontrolle(NewValue, mgText, erlaubt, wert, ekontrolle, Kontrolliert, -1)

        ' NewValue 1 and 2 are handled the same way: a critical message box shows mgText, and the
        ' result becomes False. Any other value, including 0 when EingabeKontrolle leaves it
        ' unset, keeps the True set at the start.
        If NewValue = 1 Then
            NochmalRangeKontrolle = False
            UTILITY_TITEL = UDIALOG(0, 0)
            UTILITY_MELDUNG = mgText
            UTILITY_ANTWORT = MsgBox(UTILITY_MELDUNG, MsgBoxStyle.Critical, UTILITY_TITEL)
        End If
        If NewValue = 2 Then
            NochmalRangeKontrolle = False
            UTILITY_TITEL = UDIALOG(0, 0)
            UTILITY_MELDUNG = mgText
            UTILITY_ANTWORT = MsgBox(UTILITY_MELDUNG, MsgBoxStyle.Critical, UTILITY_TITEL)
        End If

    End Function

End Class
