' Collects the data for a special valve on one dialog and writes it into the shared object bau, as
' text and as UTF-16 byte arrays. On load, the form picks inch or mm labels from the current
' bau.form1_iSortiment value. It then sizes and centres itself, and fills its controls through
' FormMitWertenBelegen while NichtAusfuehren is True. The first toolbar button copies the controls
' into bau through Auslesen and closes the dialog with DialogResult.No. The second toolbar button
' copies, clears and refills the values, then shows a message.
Partial Public Class SDINSpezialVentil
    Inherits System.Windows.Forms.Form
#Region " Vom Windows Form Designer generierter Code "


#End Region

    Private Sub SDINSpezialVentil_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Utility_ErrPos records the current routine so that error reports can name it.
        Utility_ErrPos = "01:SDINSpezialVentil"
        ' Both arrays are cut back to a single element, index 0, so no entries are left over from
        ' an earlier use of the form.
        ReDim efelder1(0)
        ReDim erlaubt1(0)

        ' Sortiment values 3, 4, 7, 8, 13 and 14 switch the form to inch units. Nothing here sets
        ' iAnsi back for other values, so it keeps whatever value it already had.
        If bau.form1_iSortiment = 3 Or bau.form1_iSortiment = 4 Or bau.form1_iSortiment = 7 Or bau.form1_iSortiment = 8 Or bau.form1_iSortiment = 13 Or bau.form1_iSortiment = 14 Then
            iAnsi = -1
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        ' NichtAusfuehren stays True while the controls are being filled and is set back to False
        ' just before the cursor is restored.
        NichtAusfuehren = True

        Global_FormModify = 0

        ' With KeyPreview on, the form gets key events before the control that has focus.
        Me.KeyPreview = True

        ' Captions come first because FormBeschriftung reads iAnsi, which was set just above, to
        ' choose the unit labels.
        FormBeschriftung()

        FormPosition()

        ' The Boolean result of FormMitWertenBelegen does not change what happens next, because
        ' the If block is empty.
        If FormMitWertenBelegen("LOAD") = False Then
        End If

        NichtAusfuehren = False

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Every caption comes from MDIALOG in section 7, apart from the first toolbar tooltip, which
    ''' comes from section 0. Label17 uses the same entry, 9, as Label3.
    ''' </summary>
    Public Sub FormBeschriftung()
        Me.Text = MDIALOG(7, 49)
        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)
        Check1.Text = MDIALOG(7, 2)
        GroupBox2.Text = MDIALOG(7, 3)
        GroupBox3.Text = MDIALOG(7, 4)
        GroupBox4.Text = MDIALOG(7, 5)
        GroupBox5.Text = MDIALOG(7, 6)
        Label1.Text = MDIALOG(7, 7)
        Label2.Text = MDIALOG(7, 8)
        Label3.Text = MDIALOG(7, 9)
        Label4.Text = MDIALOG(7, 10)
        Label5.Text = MDIALOG(7, 11)
        Label6.Text = MDIALOG(7, 34)
        Label8.Text = MDIALOG(7, 14)
        Label13.Text = MDIALOG(7, 12)
        Label12.Text = MDIALOG(7, 13)
        Label17.Text = MDIALOG(7, 9)

        Label24.Text = MDIALOG(7, 17)
        Label25.Text = MDIALOG(7, 18)
        Label27.Text = MDIALOG(7, 20)
        Label29.Text = MDIALOG(7, 15)
        Label30.Text = MDIALOG(7, 16)
        Label31.Text = MDIALOG(7, 21)
        Label32.Text = MDIALOG(7, 22)
        Label33.Text = MDIALOG(7, 23)
        Label34.Text = MDIALOG(7, 24)
        Label54.Text = MDIALOG(7, 35)
        Label55.Text = MDIALOG(7, 36)
        Label56.Text = MDIALOG(7, 37)

        ' iAnsi = -1 selects inch and text entry 47. Any other value selects mm and entry 48. The
        ' weight unit shows kg in both cases.
        If iAnsi = -1 Then
            Label26.Text = MDIALOG(7, 47)
            LabelUnit2_5.Text = "inch"
            LabelUnit2_6.Text = "inch"
            LabelUnit2_7.Text = "inch"
            LabelUnit2_9.Text = "kg"
        Else
            Label26.Text = MDIALOG(7, 48)
            LabelUnit2_5.Text = "mm"
            LabelUnit2_6.Text = "mm"
            LabelUnit2_7.Text = "mm"
            LabelUnit2_9.Text = "kg"
        End If

        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(7, 30)
    End Sub
  
    Private Sub FormPosition()
        ' With On Error Resume Next, a layout step that fails is skipped and the remaining steps
        ' still run.
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        Dim posi1 As System.Drawing.Size

        ' The form size is the smaller of 936x576 and the working area, taken for each side
        ' separately. For example, a 1280x1024 area gives 936x576, and a 800x600 area gives
        ' 800x576.
        If Utility_Arbeitsflaeche.Width > 936 Then
            posi1.Width = 936
        Else
            posi1.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 576 Then
            posi1.Height = 576
        Else
            posi1.Height = Utility_Arbeitsflaeche.Height
        End If

        ' MaximumSize is set before DesktopBounds, so the working-area width and height given
        ' below are held to posi1. Only the X and Y values from Global_FormLinks and
        ' Global_FormOben take full effect.
        Me.MaximumSize = posi1
        Me.Size = posi1

        Dim formpos As System.Drawing.Rectangle


        formpos.X = Global_FormLinks
        formpos.Y = Global_FormOben

        formpos.Width = Utility_Arbeitsflaeche.Width
        formpos.Height = Utility_Arbeitsflaeche.Height

        Me.DesktopBounds = formpos
        ' AutoScroll lets the user reach content that does not fit when the work area is smaller
        ' than the panel.
        Me.AutoScroll = True

        ' The divider lines are set to one pixel wide. linie6, 7, 9, 10 and 11 are also moved 2
        ' pixels to the right.
        linie1.Width = 1
        linie2.Width = 1
        linie3.Width = 1
        linie4.Width = 1

        linie5.Width = 1

        linie6.Width = 1
        linie7.Width = 1
        linie6.Left = linie6.Left + 2
        linie7.Left = linie7.Left + 2


        linie9.Width = 1
        linie10.Width = 1
        linie11.Width = 1

        linie9.Left = linie9.Left + 2
        linie10.Left = linie10.Left + 2
        linie11.Left = linie11.Left + 2

        linie12.Width = 1

        Panel1.BorderStyle = BorderStyle.None
        ' The panel is centred horizontally in the client area. The / operator gives a Double,
        ' which is rounded when it is stored in Left.
        Panel1.Left = (Me.ClientSize.Width - Panel1.Width) / 2
        ' The panel is centred vertically in the area below the toolbar. For example, a client
        ' height of 540, a toolbar of 40 and a panel of 400 give (540-40-400)/2+40 = 90.
        Panel1.Top = (Me.ClientSize.Height - ToolBar1.Height - Panel1.Height) / 2 + ToolBar1.Height
    End Sub
   
   

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' The buttons are told apart by their index in the Buttons collection, so changing their
        ' order changes what each one does.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Auslesen()
                ' Auslesen runs before DialogResult is set, so bau already holds the edits when
                ' the modal dialog closes.
                Me.DialogResult = DialogResult.No
            Case 1
                ' The values are saved first, then cleared through ErgebnisClear, then shown again
                ' by FormMitWertenBelegen. NichtAusfuehren is True while the controls are
                ' refilled.
                Auslesen()
                ErgebnisClear("TOOLBARBUTTON2", "")
                NichtAusfuehren = True
                If FormMitWertenBelegen("TOOLBARBUTTON2") = False Then
                End If
                NichtAusfuehren = False
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(7, 31)
                ' The info box has only an OK button, so Utility_Antwort does not affect what the
                ' code does.
                Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle), Utility_Titel)
        End Select
    End Sub
    '.................................................................................................

    Public Sub Auslesen(Optional ByVal woher As String = "")

        ' With On Error Resume Next, a statement that fails, for example a failed read of a
        ' control, is skipped and the remaining fields are still written.
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper
        ' CInt turns True into -1 and False into 0.
        bau.EndAus_SpezialVentilAktiviert = CInt(Check1.Checked)



        ' These four fields, and the S dimensions further down, are always set to empty strings
        ' and never take values from a control.
        bau.SP_VentilDS = ""
        bau.SP_Massbild = ""
        bau.SP_GewindeTextEintritt = ""
        bau.SP_GewindeTextAustritt = ""

        bau.SP_VentilMenge = Text1_0.Text
        bau.SP_VentilSerie = Text1_1.Text
        bau.SP_VentilHaube = Text1_2.Text
        bau.SP_VentilAusfuehrung = Text1_11.Text
        bau.SP_StellringGewaehlt = Text1_7.Text
        bau.SP_VentilClass_E = Text1_3.Text
        bau.SP_VentilSKB = Text1_4.Text
        ' Only the two nominal-size combos are trimmed. All other texts are copied exactly as
        ' entered.
        bau.SP_VentilDNE = Trim(Combo2.Text)
        bau.SP_VentilDNA = Trim(Combo3.Text)
        bau.SP_Seat = Text1_8.Text
        bau.SP_Cap = Text1_9.Text
        bau.SP_FlangeE = Text1_10.Text

        ' UnicodeEncoding writes UTF-16 little-endian, two bytes per character, and GetBytes adds
        ' no byte-order mark.
        Dim code1 As New System.Text.UnicodeEncoding

        ' GetBytes returns a new array that replaces the one made by ReDim. The stored length is
        ' therefore twice the character count, whatever bound ReDim gave. For example, "DN50"
        ' gives 8 bytes, and an empty text gives an array of length 0.
        ReDim bau.SP_VentilMenge_Unicode(10)
        bau.SP_VentilMenge_Unicode = code1.GetBytes(bau.SP_VentilMenge)
        ReDim bau.SP_VentilSerie_Unicode(10)
        bau.SP_VentilSerie_Unicode = code1.GetBytes(bau.SP_VentilSerie)
        ReDim bau.SP_StellringGewaehlt_Unicode(10)
        bau.SP_StellringGewaehlt_Unicode = code1.GetBytes(bau.SP_StellringGewaehlt)
        ReDim bau.SP_VentilHaube_Unicode(10)
        bau.SP_VentilHaube_Unicode = code1.GetBytes(bau.SP_VentilHaube)
        ReDim bau.SP_VentilAusfuehrung_Unicode(10)
        bau.SP_VentilAusfuehrung_Unicode = code1.GetBytes(bau.SP_VentilAusfuehrung)
        ReDim bau.SP_VentilDS_Unicode(10)
        bau.SP_VentilDS_Unicode = code1.GetBytes(bau.SP_VentilDS)
        ReDim bau.SP_VentilClass_E_Unicode(10)
        bau.SP_VentilClass_E_Unicode = code1.GetBytes(bau.SP_VentilClass_E)
        ReDim bau.SP_VentilSKB_Unicode(10)
        bau.SP_VentilSKB_Unicode = code1.GetBytes(bau.SP_VentilSKB)
        ReDim bau.SP_VentilDNE_Unicode(20)
        bau.SP_VentilDNE_Unicode = code1.GetBytes(bau.SP_VentilDNE)
        ReDim bau.SP_VentilDNA_Unicode(20)
        bau.SP_VentilDNA_Unicode = code1.GetBytes(bau.SP_VentilDNA)
        ReDim bau.SP_Seat_Unicode(10)
        bau.SP_Seat_Unicode = code1.GetBytes(bau.SP_Seat)
        ReDim bau.SP_Cap_Unicode(10)
        bau.SP_Cap_Unicode = code1.GetBytes(bau.SP_Cap)
        ReDim bau.SP_FlangeE_Unicode(10)
        bau.SP_FlangeE_Unicode = code1.GetBytes(bau.SP_FlangeE)



        ' The inch and mm dimensions are read from separate text boxes. No conversion is done
        ' between them, so the two sets can hold values that do not match.
        bau.SP_Abmasse_A_inch = Text2_0.Text
        bau.SP_Abmasse_B_inch = Text2_1.Text
        bau.SP_Abmasse_C_inch = Text2_2.Text
        bau.SP_Abmasse_S_inch = ""
        bau.SP_Abmasse_Gewicht_Lbs = Text2_4.Text
        bau.SP_Abmasse_A_mm = Text2_5.Text
        bau.SP_Abmasse_B_mm = Text2_6.Text
        bau.SP_Abmasse_C_mm = Text2_7.Text
        bau.SP_Abmasse_S_mm = ""
        bau.SP_Abmasse_Gewicht_kg = Text2_9.Text

        ReDim bau.SP_Abmasse_A_inch_Unicode(20)
        bau.SP_Abmasse_A_inch_Unicode = code1.GetBytes(bau.SP_Abmasse_A_inch)
        ReDim bau.SP_Abmasse_B_inch_Unicode(20)
        bau.SP_Abmasse_B_inch_Unicode = code1.GetBytes(bau.SP_Abmasse_B_inch)
        ReDim bau.SP_Abmasse_C_inch_Unicode(20)
        bau.SP_Abmasse_C_inch_Unicode = code1.GetBytes(bau.SP_Abmasse_C_inch)
        ReDim bau.SP_Abmasse_S_inch_Unicode(20)
        bau.SP_Abmasse_S_inch_Unicode = code1.GetBytes(bau.SP_Abmasse_S_inch)
        ReDim bau.SP_Abmasse_Gewicht_Lbs_Unicode(20)
        bau.SP_Abmasse_Gewicht_Lbs_Unicode = code1.GetBytes(bau.SP_Abmasse_Gewicht_Lbs)
        ReDim bau.SP_Abmasse_A_mm_Unicode(20)
        bau.SP_Abmasse_A_mm_Unicode = code1.GetBytes(bau.SP_Abmasse_A_mm)
        ReDim bau.SP_Abmasse_B_mm_Unicode(20)
        bau.SP_Abmasse_B_mm_Unicode = code1.GetBytes(bau.SP_Abmasse_B_mm)
        ReDim bau.SP_Abmasse_C_mm_Unicode(20)
        bau.SP_Abmasse_C_mm_Unicode = code1.GetBytes(bau.SP_Abmasse_C_mm)
        ReDim bau.SP_Abmasse_S_mm_Unicode(20)
        bau.SP_Abmasse_S_mm_Unicode = code1.GetBytes(bau.SP_Abmasse_S_mm)
        ReDim bau.SP_Abmasse_Gewicht_kg_Unicode(20)
        bau.SP_Abmasse_Gewicht_kg_Unicode = code1.GetBytes(bau.SP_Abmasse_Gewicht_kg)

        ' Each connection field has an inlet (E) entry and an outlet (A) entry. The flange-design
        ' entries come from Combo4 and Combo5, and the rest come from text boxes.
        bau.SP_Anschluss_E_Anschlussart = Text3_0.Text
        bau.SP_Anschluss_E_Nennweite = Text3_1.Text
        bau.SP_Anschluss_E_Class = Text3_2.Text
        bau.SP_Anschluss_E_Flanschausfuehrung = Combo4.Text
        bau.SP_Anschluss_A_Anschlussart = Text3_4.Text
        bau.SP_Anschluss_A_Nennweite = Text3_5.Text
        bau.SP_Anschluss_A_Class = Text3_6.Text
        bau.SP_Anschluss_A_Flanschausfuehrung = Combo5.Text

        ReDim bau.SP_Anschluss_E_Anschlussart_Unicode(60)
        bau.SP_Anschluss_E_Anschlussart_Unicode = code1.GetBytes(bau.SP_Anschluss_E_Anschlussart)
        ReDim bau.SP_Anschluss_E_Nennweite_Unicode(60)
        bau.SP_Anschluss_E_Nennweite_Unicode = code1.GetBytes(bau.SP_Anschluss_E_Nennweite)
        ReDim bau.SP_Anschluss_E_Class_Unicode(60)
        bau.SP_Anschluss_E_Class_Unicode = code1.GetBytes(bau.SP_Anschluss_E_Class)
        ReDim bau.SP_Anschluss_E_Flanschausfuehrung_Unicode(60)
        bau.SP_Anschluss_E_Flanschausfuehrung_Unicode = code1.GetBytes(bau.SP_Anschluss_E_Flanschausfuehrung)
        ReDim bau.SP_Anschluss_A_Anschlussart_Unicode(60)
        bau.SP_Anschluss_A_Anschlussart_Unicode = code1.GetBytes(bau.SP_Anschluss_A_Anschlussart)
        ReDim bau.SP_Anschluss_A_Nennweite_Unicode(60)
        bau.SP_Anschluss_A_Nennweite_Unicode = code1.GetBytes(bau.SP_Anschluss_A_Nennweite)
        ReDim bau.SP_Anschluss_A_Class_Unicode(60)
        bau.SP_Anschluss_A_Class_Unicode = code1.GetBytes(bau.SP_Anschluss_A_Class)
        ReDim bau.SP_Anschluss_A_Flanschausfuehrung_Unicode(60)
        bau.SP_Anschluss_A_Flanschausfuehrung_Unicode = code1.GetBytes(bau.SP_Anschluss_A_Flanschausfuehrung)

        ' The construction fields are converted in the same way as above. Two of them come from
        ' text boxes and two from combos, and all four are ReDim'd to bound 100 before being
        ' replaced by the GetBytes result.
        bau.SP_Konstruktion_SKB = Text4_0.Text
        bau.SP_Konstruktion_Faltenbalg = Text4_1.Text
        bau.SP_Konstruktion_Kappe = Combo6.Text
        bau.SP_Konstruktion_Sitz = Combo7.Text

        ReDim bau.SP_Konstruktion_SKB_Unicode(100)
        bau.SP_Konstruktion_SKB_Unicode = code1.GetBytes(bau.SP_Konstruktion_SKB)
        ReDim bau.SP_Konstruktion_Faltenbalg_Unicode(100)
        bau.SP_Konstruktion_Faltenbalg_Unicode = code1.GetBytes(bau.SP_Konstruktion_Faltenbalg)
        ReDim bau.SP_Konstruktion_Kappe_Unicode(100)
        bau.SP_Konstruktion_Kappe_Unicode = code1.GetBytes(bau.SP_Konstruktion_Kappe)
        ReDim bau.SP_Konstruktion_Sitz_Unicode(100)
        bau.SP_Konstruktion_Sitz_Unicode = code1.GetBytes(bau.SP_Konstruktion_Sitz)

    End Sub
End Class
