' Runs the dialog that collects data for a special valve: its type, bonnet, dimensions in inch and
' mm, inlet and outlet connections, and construction. On load the form sets captions from the
' MDIALOG text table, sizes and centres itself, and fills its controls through
' FormMitWertenBelegen while NichtAusfuehren is True. Auslesen copies every field into the shared
' bau record, each text both as a string and as its UTF-16 byte array. The toolbar calls Auslesen
' before it closes the dialog, and also before it clears and refills the controls, so bau holds
' the last entries in both cases.
Option Strict Off
Option Explicit On
Partial Public Class SSpezialVentil
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Marks the routine in Utility_ErrPos and resets efelder1 and erlaubt1 to one element each.
    ''' The wait cursor stays on through labelling, positioning and filling, and the default cursor
    ''' comes back only at the end.
    ''' </summary>
    Private Sub SSpezialVentil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Utility_ErrPos = "01:SSpezialVentil"
		ReDim efelder1(0)
		ReDim erlaubt1(0)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
		
		' NichtAusfuehren is True for exactly the span in which FormMitWertenBelegen writes the
		' controls, and is lowered once filling is done.
		NichtAusfuehren = True
		Global_FormModify = 0
        ' With KeyPreview on, the form receives key events before the focused control does.
        KeyPreview = True

        Call FormBeschriftung()

        Call FormPosition()

        If FormMitWertenBelegen("LOAD") = False Then
        End If

        NichtAusfuehren = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Caption texts come from row 7 of MDIALOG, so a change of dialog language only changes the
    ''' table and not this code.
    ''' </summary>
    Sub FormBeschriftung()
        Me.Text = MDIALOG(7, 0) '"Sonstiges"
        ' Joins the fixed label text with the column picked by Utility_DruckSprache, so the label
        ' shows the current output language.
        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache) 'Ausgabesprache

        '--------Form 7------Sonderventil------
        Check1.Text = MDIALOG(7, 2) '"Kugelventil mit gebolzter Haube ausrüsten"

        GroupBox2.Text = MDIALOG(7, 3) '"Kugeldrosselventil mbaX"
        GroupBox3.Text = MDIALOG(7, 4) '"Abmessungen"
        GroupBox4.Text = MDIALOG(7, 5) '"Anschlüsse"
        GroupBox5.Text = MDIALOG(7, 6) '"Konstruktion"


        Label1.Text = MDIALOG(7, 7) '"Anzahl"
        Label2.Text = MDIALOG(7, 8) '"Typ"
        Label3.Text = MDIALOG(7, 9) '"Haube"
        Label4.Text = MDIALOG(7, 10) '"Ventil-DS"
        Label5.Text = MDIALOG(7, 11) '"Ventil-SKB"

        ' Takes entry 34, out of the running order of its neighbours, so table indexes cannot be
        ' inferred from label numbers.
        Label6.Text = MDIALOG(7, 34) '"Gewählter Stellring" 

        Label8.Text = MDIALOG(7, 14) '"Sondermasse"

        Label24.Text = MDIALOG(7, 17) '"Gewicht"
        Label25.Text = MDIALOG(7, 18) '"A"
        ' Takes entry 47 rather than 19, the number between its neighbours.
        Label26.Text = MDIALOG(7, 47) '"B"
        Label27.Text = MDIALOG(7, 20) '"C"
        Label29.Text = MDIALOG(7, 15) '"Nennweite"
        Label30.Text = MDIALOG(7, 16) '"Class"

        Label31.Text = MDIALOG(7, 21) '"Anschlussart"
        Label32.Text = MDIALOG(7, 22) '"Flansch-Ausführung"
        Label33.Text = MDIALOG(7, 23) '"Anschlussart"
        Label34.Text = MDIALOG(7, 24) '"Flansch-Ausführung"

        Label54.Text = MDIALOG(7, 35) 'SeatMaterial
        Label55.Text = MDIALOG(7, 36) 'CapMaterial
        Label56.Text = MDIALOG(7, 37) 'Flanggue Eingang



        '------ToolBar TOOLBARBUTTON1------
        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        '------ToolBar TOOLBARBUTTON2------
        ToolBarButton2.ToolTipText = MDIALOG(7, 30)
    End Sub

    ''' <summary>
    ''' Any failing step is skipped because of On Error Resume Next, so the form still opens,
    ''' perhaps with a default size or layout.
    ''' </summary>
    Private Sub FormPosition()
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation

        Dim Groesse As System.Drawing.Size
        ' The size is capped at 936 x 548 or the work area, whichever is smaller. A 1280 x 720
        ' work area gives 936 x 548, and an 800 x 600 area gives 800 x 548.
        If Utility_Arbeitsflaeche.Width > 936 Then
            Groesse.Width = 936 ' Arbeitsflaechengroesse setzen Breite
        Else
            Groesse.Width = Utility_Arbeitsflaeche.Width ' Arbeitsflaechengroesse setzen Breite
        End If

        If Utility_Arbeitsflaeche.Height > 548 Then
            Groesse.Height = 548 ' Arbeitsflaechengroesse setzen Hoehe
        Else
            Groesse.Height = Utility_Arbeitsflaeche.Height ' Arbeitsflaechengroesse setzen Hoehe
        End If

        ' MaximumSize is set before the bounds, so the work-area width and height passed through
        ' DesktopBounds below are clamped back to Groesse, and only X and Y take effect.
        Me.MaximumSize = Groesse ' max Formulargroesse setzen
        Me.Size = Groesse ' Starformulargroesse setzen

        Dim Position As System.Drawing.Rectangle
        Position.X = Global_FormLinks
        Position.Y = Global_FormOben
        Position.Width = Utility_Arbeitsflaeche.Width
        Position.Height = Utility_Arbeitsflaeche.Height
        ' Global_FormLinks and Global_FormOben give the top-left corner, which replaces the
        ' WindowsDefaultLocation chosen above.
        Me.DesktopBounds = Position 'Fensterposition setzen


        ' AutoScroll adds scrollbars when the capped client area is smaller than the controls.
        Me.AutoScroll = True '                             , Scrollbars

        ' The line controls are narrowed to one pixel so they draw as thin separators.
        linie1.Width = 1 '                                 Linien setzen
        linie2.Width = 1 '                                 Linien setzen
        linie5.Width = 1 '                                  Linien setzen

        linie3.Width = 1 '                                    Linien setzen
        linie4.Width = 1 '                                    Linien setzen

        ' Only the lines that are thinned and then moved, here and in the second group below,
        ' shift two pixels right.
        linie3.Left = linie3.Left + 2 '                       Linien posizionieren links
        linie4.Left = linie4.Left + 2 '                       Linien posizionieren links


        'fuer Ventile mit RS
        linie9.Width = 1 '                                      Linien setzen
        linie10.Width = 1 '                                      Linien setzen
        linie11.Width = 1 '                                      Linien setzen


        linie9.Left = linie9.Left + 2 '                         Linien posizionieren links
        linie10.Left = linie10.Left + 2 '                         Linien posizionieren links
        linie11.Left = linie11.Left + 2 '                         Linien posizionieren links

        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.None   'Hintergrund unsichtbar
        ' Centres the panel across the client width. With Option Strict Off, "/" gives a Double
        ' that is rounded to an Integer. A client of 920 and a panel of 800 give 60.
        Panel1.Left = (Me.ClientSize.Width - Panel1.Width) / 2
        ' Centres the panel in the height left below the toolbar and then offsets it by the
        ' toolbar height. A client of 510, a toolbar of 28 and a panel of 400 give (510 - 28 -
        ' 400) / 2 + 28 = 69.
        Panel1.Top = (((Me.ClientSize.Height - ToolBar1.Height) - Panel1.Height) / 2) + ToolBar1.Height

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Each case is chosen by the button's position in the toolbar, so reordering the buttons
        ' changes which action runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            Case 0
                Call Auslesen()
                ' Auslesen runs first so bau holds the entries. Setting DialogResult then closes
                ' the form when it was opened modally.
                Me.DialogResult = System.Windows.Forms.DialogResult.No

            Case 1
                ' The entries are saved into bau before ErgebnisClear runs, and the controls are
                ' then refilled with NichtAusfuehren raised, as on load.
                Call Auslesen()
                Call ErgebnisClear("TOOLBARBUTTON2", "") 'TOOLBARBUTTON2  Eingaben löschen

                NichtAusfuehren = True
                If FormMitWertenBelegen("TOOLBARBUTTON2") = False Then
                End If
                NichtAusfuehren = False

                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(7, 31) '"Alle Eingaben wurden gelöscht."

                ' The message is shown only after the refill, so the user sees the cleared form
                ' behind it.
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

        End Select

    End Sub
    ''' <summary>
    ''' Errors are skipped with On Error Resume Next, so a failing assignment leaves that bau field
    ''' as it was and the rest are still copied.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")

        On Error Resume Next

        Utility_ErrPos = "01:Auslesen"
        ' ToUpper on a Nothing string fails, and that failure is passed over, leaving woher as it
        ' was.
        woher = woher.ToUpper()


        bau.EndAus_SpezialVentilAktiviert = Check1.Checked

        ' These drawing and thread texts are emptied on every read, so any earlier values in bau
        ' are discarded.
        bau.SP_Massbild = ""
        bau.SP_GewindeTextEintritt = ""
        bau.SP_GewindeTextAustritt = ""
        bau.SP_VentilDNE = ""
        bau.SP_VentilDNA = ""
        ' Each field keeps the raw control text with no check or conversion, so an empty box
        ' stores an empty string.
        bau.SP_VentilMenge = Text1_0.Text '   Anz		
        bau.SP_VentilSerie = Text1_1.Text ' Type	
        bau.SP_VentilHaube = Text1_2.Text '   Haube		
        bau.SP_StellringGewaehlt = Text1_7.Text '  gewählter Stellring

        bau.SP_VentilDS = Text1_3.Text '   Ds		
        bau.SP_VentilSKB = Text1_4.Text '   SKB		
        bau.SP_Seat = Text1_8.Text
        bau.SP_Cap = Text1_9.Text
        bau.SP_FlangeE = Text1_10.Text

        ' UnicodeEncoding writes UTF-16 little-endian without a byte-order mark, two bytes per
        ' character in the common case.
        Dim unicode1 As New System.Text.UnicodeEncoding
        ' 20 / 2 is a Double that is converted to the upper bound 10. GetBytes on the next line
        ' returns a new array, so the length stored is set by the text: "DN50" gives 8 bytes.
        ReDim bau.SP_VentilMenge_Unicode(20 / 2)
        bau.SP_VentilMenge_Unicode = unicode1.GetBytes(bau.SP_VentilMenge)  'globbau
        ReDim bau.SP_VentilSerie_Unicode(20 / 2)
        bau.SP_VentilSerie_Unicode = unicode1.GetBytes(bau.SP_VentilSerie)  'globbau
        ReDim bau.SP_StellringGewaehlt_Unicode(20 / 2)
        bau.SP_StellringGewaehlt_Unicode = unicode1.GetBytes(bau.SP_StellringGewaehlt)  'globbau

        ReDim bau.SP_VentilHaube_Unicode(20 / 2)
        bau.SP_VentilHaube_Unicode = unicode1.GetBytes(bau.SP_VentilHaube)  'globbau

        ReDim bau.SP_VentilDS_Unicode(20 / 2)
        bau.SP_VentilDS_Unicode = unicode1.GetBytes(bau.SP_VentilDS)  'globbau

        ReDim bau.SP_VentilSKB_Unicode(20 / 2)
        bau.SP_VentilSKB_Unicode = unicode1.GetBytes(bau.SP_VentilSKB)  'globbau

        ReDim bau.SP_Seat_Unicode(20 / 2)
        bau.SP_Seat_Unicode = unicode1.GetBytes(bau.SP_Seat)  'globbau

        ReDim bau.SP_Cap_Unicode(20 / 2)
        bau.SP_Cap_Unicode = unicode1.GetBytes(bau.SP_Cap)  'globbau

        ReDim bau.SP_FlangeE_Unicode(20 / 2)
        bau.SP_FlangeE_Unicode = unicode1.GetBytes(bau.SP_FlangeE)  'globbau


        bau.SP_Abmasse_A_inch = Text2_0.Text
        bau.SP_Abmasse_B_inch = Text2_1.Text
        bau.SP_Abmasse_C_inch = Text2_2.Text
        bau.SP_Abmasse_S_inch = Text2_3.Text
        bau.SP_Abmasse_Gewicht_Lbs = Text2_4.Text
        bau.SP_Abmasse_A_mm = Text2_5.Text
        bau.SP_Abmasse_B_mm = Text2_6.Text
        bau.SP_Abmasse_C_mm = Text2_7.Text
        bau.SP_Abmasse_S_mm = Text2_8.Text
        bau.SP_Abmasse_Gewicht_kg = Text2_9.Text

        ' The dimension and weight fields follow the same pattern with an upper bound of 20. A
        ' weight text of "12.5" becomes 8 bytes.
        ReDim bau.SP_Abmasse_A_inch_Unicode(40 / 2)
        bau.SP_Abmasse_A_inch_Unicode = unicode1.GetBytes(bau.SP_Abmasse_A_inch)  'globbau

        ReDim bau.SP_Abmasse_B_inch_Unicode(40 / 2)
        bau.SP_Abmasse_B_inch_Unicode = unicode1.GetBytes(bau.SP_Abmasse_B_inch)  'globbau

        ReDim bau.SP_Abmasse_C_inch_Unicode(40 / 2)
        bau.SP_Abmasse_C_inch_Unicode = unicode1.GetBytes(bau.SP_Abmasse_C_inch)  'globbau

        ReDim bau.SP_Abmasse_S_inch_Unicode(40 / 2)
        bau.SP_Abmasse_S_inch_Unicode = unicode1.GetBytes(bau.SP_Abmasse_S_inch)  'globbau

        ReDim bau.SP_Abmasse_Gewicht_Lbs_Unicode(40 / 2)
        bau.SP_Abmasse_Gewicht_Lbs_Unicode = unicode1.GetBytes(bau.SP_Abmasse_Gewicht_Lbs)  'globbau

        ReDim bau.SP_Abmasse_A_mm_Unicode(40 / 2)
        bau.SP_Abmasse_A_mm_Unicode = unicode1.GetBytes(bau.SP_Abmasse_A_mm)  'globbau

        ReDim bau.SP_Abmasse_B_mm_Unicode(40 / 2)
        bau.SP_Abmasse_B_mm_Unicode = unicode1.GetBytes(bau.SP_Abmasse_B_mm)  'globbau

        ReDim bau.SP_Abmasse_C_mm_Unicode(40 / 2)
        bau.SP_Abmasse_C_mm_Unicode = unicode1.GetBytes(bau.SP_Abmasse_C_mm)  'globbau

        ReDim bau.SP_Abmasse_S_mm_Unicode(40 / 2)
        bau.SP_Abmasse_S_mm_Unicode = unicode1.GetBytes(bau.SP_Abmasse_S_mm)  'globbau

        ReDim bau.SP_Abmasse_Gewicht_kg_Unicode(40 / 2)
        bau.SP_Abmasse_Gewicht_kg_Unicode = unicode1.GetBytes(bau.SP_Abmasse_Gewicht_kg)  'globbau


        bau.SP_Anschluss_E_Anschlussart = Text3_0.Text
        bau.SP_Anschluss_E_Nennweite = Text3_1.Text
        bau.SP_Anschluss_E_Class = Text3_2.Text
        ' Flange designs come from combo boxes, and their Text holds either the selected entry or
        ' text the user typed.
        bau.SP_Anschluss_E_Flanschausfuehrung = Combo4.Text

        bau.SP_Anschluss_A_Anschlussart = Text3_4.Text
        bau.SP_Anschluss_A_Nennweite = Text3_5.Text
        bau.SP_Anschluss_A_Class = Text3_6.Text
        bau.SP_Anschluss_A_Flanschausfuehrung = Combo5.Text

        ' Connection fields use an upper bound of 60, and the final length is again twice the
        ' number of characters.
        ReDim bau.SP_Anschluss_E_Anschlussart_Unicode(120 / 2)
        bau.SP_Anschluss_E_Anschlussart_Unicode = unicode1.GetBytes(bau.SP_Anschluss_E_Anschlussart)  'globbau

        ReDim bau.SP_Anschluss_E_Nennweite_Unicode(120 / 2)
        bau.SP_Anschluss_E_Nennweite_Unicode = unicode1.GetBytes(bau.SP_Anschluss_E_Nennweite)  'globbau

        ReDim bau.SP_Anschluss_E_Class_Unicode(120 / 2)
        bau.SP_Anschluss_E_Class_Unicode = unicode1.GetBytes(bau.SP_Anschluss_E_Class)  'globbau

        ReDim bau.SP_Anschluss_E_Flanschausfuehrung_Unicode(120 / 2)
        bau.SP_Anschluss_E_Flanschausfuehrung_Unicode = unicode1.GetBytes(bau.SP_Anschluss_E_Flanschausfuehrung)  'globbau

        ReDim bau.SP_Anschluss_A_Anschlussart_Unicode(120 / 2)
        bau.SP_Anschluss_A_Anschlussart_Unicode = unicode1.GetBytes(bau.SP_Anschluss_A_Anschlussart)  'globbau

        ReDim bau.SP_Anschluss_A_Nennweite_Unicode(120 / 2)
        bau.SP_Anschluss_A_Nennweite_Unicode = unicode1.GetBytes(bau.SP_Anschluss_A_Nennweite)  'globbau

        ReDim bau.SP_Anschluss_A_Class_Unicode(120 / 2)
        bau.SP_Anschluss_A_Class_Unicode = unicode1.GetBytes(bau.SP_Anschluss_A_Class)  'globbau

        ReDim bau.SP_Anschluss_A_Flanschausfuehrung_Unicode(120 / 2)
        bau.SP_Anschluss_A_Flanschausfuehrung_Unicode = unicode1.GetBytes(bau.SP_Anschluss_A_Flanschausfuehrung)  'globbau


        bau.SP_Konstruktion_SKB = Text4_0.Text
        bau.SP_Konstruktion_Faltenbalg = Text4_1.Text
        ' Cap and seat are read from combo boxes, while SKB and bellows are read from text boxes.
        bau.SP_Konstruktion_Kappe = Combo6.Text
        bau.SP_Konstruktion_Sitz = Combo7.Text

        ' Construction fields use an upper bound of 100 before GetBytes supplies the array that is
        ' actually stored.
        ReDim bau.SP_Konstruktion_SKB_Unicode(200 / 2)
        bau.SP_Konstruktion_SKB_Unicode = unicode1.GetBytes(bau.SP_Konstruktion_SKB)  'globbau

        ReDim bau.SP_Konstruktion_Faltenbalg_Unicode(200 / 2)
        bau.SP_Konstruktion_Faltenbalg_Unicode = unicode1.GetBytes(bau.SP_Konstruktion_Faltenbalg)  'globbau

        ReDim bau.SP_Konstruktion_Kappe_Unicode(200 / 2)
        bau.SP_Konstruktion_Kappe_Unicode = unicode1.GetBytes(bau.SP_Konstruktion_Kappe)  'globbau

        ReDim bau.SP_Konstruktion_Sitz_Unicode(200 / 2)
        bau.SP_Konstruktion_Sitz_Unicode = unicode1.GetBytes(bau.SP_Konstruktion_Sitz)  'globbau

    End Sub


End Class
