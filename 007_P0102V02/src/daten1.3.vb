' Prepares the daten1 input form when it opens. The Load handler sizes and positions the window,
' hides one tab page, fills the material combos and the stored field values, sets every caption
' and tooltip, and builds the list view. The NichtAusfuehren flag, marked as a guard against
' endless loops, is held True for that whole sequence. Captions come from the MDIALOG and UDIALOG
' text tables, looked up by group and number. LeseWerkstoffdateiname maps a material number to a
' file name taken from the combo items, and F5 runs Schaltknoepfe("BERECHNEN").
Imports System.Xml.XPath
Imports System.Windows.Forms
Imports System.Math

Partial Public Class daten1
    Inherits System.Windows.Forms.Form
#Region "Declarations"

#End Region

#Region "Form"
    Private Sub daten1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each routine writes a position tag to Utility_ErrPos before doing its work, so error
        ' reporting can tell where it stopped; FormPosition updates the tag between its sections.
        Utility_ErrPos = "01:DATEN1"
        ' ReDim without Preserve gives twelve empty elements, indices 0 to 11, every time the form
        ' loads.
        ReDim efelder1(11)
        ReDim erlaubt1(11)

        Cursor.Current = Cursors.WaitCursor
        '
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe + Utility_HilfeDatei
        '
        NichtAusfuehren = True            '   Endlos-Schutz
        Global_FormModify = 0          '   Änderungen am ersten Formular
        '
        KeyPreview = True '   "daten1_KeyDown" wird als erste ausgewertet
        '
        TabPageDatenpool = TabControl1.TabPages(3)
        ' TabPageDatenpool keeps the removed page object, so the page can be inserted again later;
        ' once it is removed, the pages after it shift down one index.
        TabControl1.TabPages.Remove(TabPageDatenpool)

        Call FormPosition()
        ' The empty If bodies discard both results, so loading continues even when filling the
        ' material combos or the values fails.
        If WAPRWerkstoffKomplettBelegen("P0102", 0, ComboWstnr1, ComboWstnrTyp1) = False Then
        End If
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        ' Captions are set after the values are filled and before InitListView runs.
        FormBeschriftung()
        Call InitListView()
        ' The guard is released only after every setup step has run.
        NichtAusfuehren = False           '   Endlos-Schutz
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub daten1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' This sees F5 before the focused control does because Load sets KeyPreview; F5 with any
        ' modifier held, such as Shift+F5, is ignored.
        If e.KeyCode = Keys.F5 AndAlso e.Modifiers = Keys.None Then
            Call Schaltknoepfe("BERECHNEN")
        End If
    End Sub
#End Region
#Region "LeseWerkstoffdateiname"
    ''' <summary>
    ''' Scans the items of ComboWstnr1 for the given material number and returns the file name
    ''' stored after the "~" in the matching item through WstnrDatei; it stays "" when the combo is
    ''' empty or nothing matches.
    ''' </summary>
    Private Sub LeseWerkstoffdateiname(ByVal wstnr As String, ByRef WstnrDatei As String)
        Dim cbo As ComboBox = ComboWstnr1
        Dim i As Integer
        Dim WList As String
        Dim WTeil1, WTeil2 As String
        Dim ipos As Integer

        Utility_ErrPos = "01:LeseWerkstoffdateiname"

        ' wstnr is ByVal, so trimming and upper-casing it does not change the caller's string.
        wstnr = UCase(Trim(wstnr))
        WstnrDatei = ""

        For i = 0 To cbo.Items.Count - 1
            ' Each assignment moves the visible selection and raises SelectedIndexChanged; the
            ' combo is left on the matched item, or on the last item when nothing matches.
            cbo.SelectedIndex = i
            WList = cbo.SelectedItem.ToString
            ipos = WList.IndexOf("~")
            If ipos >= 0 Then
                ' The key is the first 40 characters, trimmed and upper-cased, so the "~" must
                ' come after column 40; e.g. "1.4571" padded to 40 characters, then "~ name.dat",
                ' gives WTeil1 "1.4571" and WTeil2 "name.dat".
                WTeil1 = UCase(Trim(Mid(WList, 1, 40)))
                ' Everything after the first "~" becomes the file name, with only its outer spaces
                ' removed and its case kept.
                WTeil2 = Trim(WList.Substring(ipos + 1))
                If WTeil1 = wstnr Then
                    WstnrDatei = WTeil2
                    ' The first matching item wins; later items with the same key are never read.
                    Exit For
                End If
            End If
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Fills the form's captions and tooltips from the text tables and hides the result indicators.
    ''' Only the first three blocks are wrapped in Try, so a failing lookup further down passes its
    ''' exception to the caller.
    ''' </summary>
    Sub FormBeschriftung()
        ' Fill your Form-Elements with Text
        Try
            ' A missing bitmap throws and jumps straight to Catch, which skips the later bitmaps
            ' of this block only; the label texts and tooltips are still set.
            PBErgebnisOK.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "OK.BMP")
            PBErgebnisNO.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "NO.BMP")
            PBErgebnisINFO.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "INFO.BMP")
            PBergebnisWARN.Image = Image.FromFile(Utility_ProgPfadSystemBilder + "WARN.BMP")
        Catch
        End Try
        ' An exception here skips the remaining result labels and tooltips in this block; the
        ' visibility block below still runs.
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
        ' All four result icons and their labels start hidden.
        Try
            PBErgebnisOK.Visible = False
            PBErgebnisNO.Visible = False
            PBErgebnisINFO.Visible = False
            PBergebnisWARN.Visible = False
            LabelErgebnisOK.Visible = False
            LabelErgebnisNO.Visible = False
            LabelErgebnisINFO.Visible = False
            LabelErgebnisWARN.Visible = False
        Catch
        End Try
        ' ja and nein hold the yes and no texts for later use; from here on there is no Try, so a
        ' failing MDIALOG call stops the rest of this method.
        ja = MDIALOG(2, 69)
        nein = MDIALOG(2, 70)

        LabelPruefdruck.Text = MDIALOG(1, 48)       '   Pruefdruck
        Label1_21.Text = MDIALOG(1, 49)         '   bar 
        Me.Text = MDIALOG(2, 1)
        Label1.Text = MDIALOG(2, 7)
        TabPage1.Text = MDIALOG(2, 20)
        TabPage2.Text = MDIALOG(2, 22)
        TabPage3.Text = MDIALOG(2, 25)
        TabPage4.Text = MDIALOG(2, 19)
        RB1_0.Text = MDIALOG(2, 26)
        RB1_1.Text = MDIALOG(2, 27)
        CB1_0.Text = MDIALOG(2, 28)
        Label2.Text = MDIALOG(2, 29)
        RB2_0.Text = MDIALOG(2, 30)
        RB2_1.Text = MDIALOG(2, 31)

        Label1_0.Text = MDIALOG(2, 32)
        Label1_1.Text = MDIALOG(2, 33)
        LabelLB2_0.Text = MDIALOG(2, 34)
        LabelLB2_1.Text = MDIALOG(2, 35)

        RB3_0.Text = MDIALOG(2, 36)
        RB3_1.Text = MDIALOG(2, 37)
        RB3_2.Text = MDIALOG(2, 38)
        RB3_3.Text = MDIALOG(2, 39)
        RB3_4.Text = MDIALOG(2, 40)
        RB3_5.Text = MDIALOG(2, 41)

        ' The RB4 group reuses the six texts of RB3 (36 to 41) and adds entry 42 for its seventh
        ' button.
        RB4_0.Text = MDIALOG(2, 36)
        RB4_1.Text = MDIALOG(2, 37)
        RB4_2.Text = MDIALOG(2, 38)
        RB4_3.Text = MDIALOG(2, 39)
        RB4_4.Text = MDIALOG(2, 40)
        RB4_5.Text = MDIALOG(2, 41)
        RB4_6.Text = MDIALOG(2, 42)

        GBEintritt.Text = MDIALOG(2, 43)
        GBAustritt.Text = MDIALOG(2, 44)

        Label1_2.Text = MDIALOG(2, 45)          '   Typ: 
        Label1_3.Text = MDIALOG(2, 46)          '   DN:
        Label1_4.Text = MDIALOG(2, 47)          '   DS/PN:
        Label1_5.Text = MDIALOG(2, 45)          '   Typ: 
        Label1_6.Text = MDIALOG(2, 46)          '   DN:
        Label1_7.Text = MDIALOG(2, 47)          '   DS/PN:

        GB5.Text = MDIALOG(2, 48)

        GB6.Text = MDIALOG(2, 49)
        GB7.Text = MDIALOG(2, 50)

        Label1_8.Text = MDIALOG(2, 51)
        Label1_9.Text = MDIALOG(2, 52)
        Label1_10.Text = MDIALOG(2, 53)
        Label1_11.Text = MDIALOG(2, 54)
        GB8.Text = MDIALOG(2, 55)

        ButtonDampftafel.Text = MDIALOG(2, 24)
        Label5.Text = MDIALOG(2, 120)
        ButtonQuickAusdruck.Text = MDIALOG(2, 121)
        LabelQuickAusdruck.Text = MDIALOG(2, 122)
        LabelAchtung.Text = MDIALOG(2, 123)
        LabelLegende.Text = MDIALOG(2, 95)
        ' This entry number comes from ZetaSitzPos rather than a fixed number, so this legend text
        ' changes with that variable.
        LabelLegende1_0.Text = MDIALOG(2, ZetaSitzPos)
        LabelLegende1_1.Text = MDIALOG(2, 97)
        LabelLegende1_2.Text = MDIALOG(2, 98)
        LabelLegende1_3.Text = MDIALOG(2, 99)
        LabelLegende1_4.Text = MDIALOG(2, 100)
        LabelLegende2_0.Text = MDIALOG(2, 101)
        LabelLegende2_1.Text = MDIALOG(2, 102)
        LabelLegende2_2.Text = MDIALOG(2, 103)
        LabelLegende2_3.Text = MDIALOG(2, 104)
        LabelLegende2_4.Text = MDIALOG(2, 105)
        LabelLegende1.Text = MDIALOG(2, 106)
        LabelLegende3_0.Text = MDIALOG(2, 107)
        LabelLegende3_1.Text = MDIALOG(2, 108)
        LabelLegende3_2.Text = MDIALOG(2, 109)
        LabelLegende2.Text = MDIALOG(2, 110)
        LabelLegende5_0.Text = MDIALOG(2, 111)
        LabelLegende5_1.Text = MDIALOG(2, 112)
        LabelLegende5_2.Text = MDIALOG(2, 113)

        ' All legend labels lose their borders, including the LabelLegende4 ones, whose texts are
        ' not set here.
        LabelLegende.BorderStyle = BorderStyle.None
        LabelLegende1.BorderStyle = BorderStyle.None
        LabelLegende2.BorderStyle = BorderStyle.None
        LabelLegende1_0.BorderStyle = BorderStyle.None
        LabelLegende1_1.BorderStyle = BorderStyle.None
        LabelLegende1_2.BorderStyle = BorderStyle.None
        LabelLegende1_3.BorderStyle = BorderStyle.None
        LabelLegende1_4.BorderStyle = BorderStyle.None
        LabelLegende2_0.BorderStyle = BorderStyle.None
        LabelLegende2_1.BorderStyle = BorderStyle.None
        LabelLegende2_2.BorderStyle = BorderStyle.None
        LabelLegende2_3.BorderStyle = BorderStyle.None
        LabelLegende2_4.BorderStyle = BorderStyle.None
        LabelLegende3_0.BorderStyle = BorderStyle.None
        LabelLegende3_1.BorderStyle = BorderStyle.None
        LabelLegende3_2.BorderStyle = BorderStyle.None
        LabelLegende4_0.BorderStyle = BorderStyle.None
        LabelLegende4_1.BorderStyle = BorderStyle.None
        LabelLegende4_2.BorderStyle = BorderStyle.None
        LabelLegende5_0.BorderStyle = BorderStyle.None
        LabelLegende5_1.BorderStyle = BorderStyle.None
        LabelLegende5_2.BorderStyle = BorderStyle.None

        ' Label1_16 gets a text only when one of the two bau.form2_iwstnrnorm entries is -1, and
        ' entry 0 is checked first; otherwise the label keeps its current text.
        If bau.form2_iwstnrnorm(0) = -1 Then
            Label1_16.Text = MDIALOG(2, 135)        'Nicht gültiger Werkstoff
        ElseIf bau.form2_iwstnrnorm(1) = -1 Then
            Label1_16.Text = MDIALOG(2, 136)        'Nicht gültiger Werkstoff
        End If
        Label1_12.Text = MDIALOG(2, 137)
        Label1_13.Text = MDIALOG(2, 138)
        Label1_14.Text = MDIALOG(2, 139)
        ' Label1_14, 15 and 17 to 20 all show entry 139.
        Label1_15.Text = MDIALOG(2, 139)
        Label1_17.Text = MDIALOG(2, 139)
        Label1_18.Text = MDIALOG(2, 139)
        Label1_19.Text = MDIALOG(2, 139)
        Label1_20.Text = MDIALOG(2, 139)

        Label1_22.Text = MDIALOG(2, 163)        'm/s
        Label1_23.Text = MDIALOG(2, 163)        'm/s

        ' Fill your ToolStrip-Elements with Text
        ToolStripEXIT.ToolTipText = MDIALOG(0, 50)
        ToolStripBerechnen.ToolTipText = MDIALOG(0, 51)

        ToolTip1.SetToolTip(ButtonErgGross, MDIALOG(0, 53))
        ' The tooltips from here on are fixed German strings, not table lookups; the "|" marks
        ' divide the separate values shown in each result field.
        ToolTip1.SetToolTip(Temperg_1, "SITZ -> Max. Geschwindigkeit in m/s|Max. Geschwindigkeit überschritten (Ja/Nein)|Ausnutzung der max. Geschwindigkeit in % (Temperg_1)")
        ToolTip1.SetToolTip(Temperg_2, "EINTRITT -> Max. Geschwindigkeit in m/s|Max. Geschwindigkeit überschritten (Ja/Nein)|Ausnutzung der max. Geschwindigkeit in % (Temperg_2)")
        ToolTip1.SetToolTip(Temperg_3, "AUSTRITT -> Max. Geschwindigkeit in m/s|Max. Geschwindigkeit überschritten (Ja/Nein)|Ausnutzung der max. Geschwindigkeit in % (Temperg_3)")
        ToolTip1.SetToolTip(Temperg_4, "Druckverlust am Sitz in bar (Temperg_4)")
        ToolTip1.SetToolTip(Temperg_5, "Zatawert am Anschluss (Temperg_5)")
        ToolTip1.SetToolTip(Temperg_6, "Cv-Wert am Anschluss (Temperg_6)")
        ToolTip1.SetToolTip(Temperg_7, "Laufende Nummer (Temperg_7)")
        ToolTip1.SetToolTip(Temperg_8, "Armaturensitz in mm (Temperg_8)")
        ToolTip1.SetToolTip(Temperg_9, "Bezeichnung nach TO-Blatt (Temperg_9)")
        ToolTip1.SetToolTip(Temperg_10, "Armaturennennweite DN (Temperg_10)")
        ToolTip1.SetToolTip(Temperg_11, "Armaturendruckstufe DS (Temperg_11)")
        ToolTip1.SetToolTip(Temperg_12, "Eingültig einsetzbare Absperrventile (Temperg_12)")
        ToolTip1.SetToolTip(Temperg_13, "Max. Auslegungsdruck in bar|Max. Auslegungsdruck überschritten (Ja/Nein)|Ausnutzung des max. Auslegungsdrucks in % (Temperg_13)")
        ToolTip1.SetToolTip(Temperg_14, "OK=Optimal (Laut Programm) , Ja=Überdimensioniert , Nein=Unterdimensioniert (Temperg_14)")
        ToolTip1.SetToolTip(Temperg_15, "EINTRITT -> Erforderliche Wandstärke in mm|Wandstärke zu klein gewählt (Ja/Nein) (Temperg_15)")
        ToolTip1.SetToolTip(Temperg_16, "AUSTRITT -> Erforderliche Wandstärke in mm|Wandstärke zu klein gewählt (Ja/Nein) (Temperg_16)")
        ToolTip1.SetToolTip(Temperg_17, "Zatawert am Sitz (Temperg_17)")
        ToolTip1.SetToolTip(Temperg_18, "Welvenordruckstufe (Temperg_18)")
        ToolTip1.SetToolTip(Temperg_19, "Interne Armaturenbezeichnung (Temperg_19)")
        ToolTip1.SetToolTip(Temperg_20, "EINTRITT -> Kanaldurchmesser d3 (Temperg_20)")
        ToolTip1.SetToolTip(Temperg_21, "AUSTRITT -> Kanaldurchmesser d3 (Temperg_21)")
        ToolTip1.SetToolTip(Temperg_22, "Bei Schweissende : Berechnete Druckstufe oder Class, usw... (Temperg_22)")
        ToolTip1.SetToolTip(Temperg_23, "Handraddurchmesser (Temperg_23)")
        ToolTip1.SetToolTip(Temperg_26, "EINTRITT -> Class am Schweissende |Standarf|Secial|Limited| (Temperg_26)")
        ToolTip1.SetToolTip(Temperg_27, "AUSTRITT -> Class am Schweissende |Standarf|Secial|Limited| (Temperg_27)")
    End Sub
    ''' <summary>
    ''' Sizes the window to fit the work area, places it at Global_FormLinks/Global_FormOben,
    ''' centres the inner panels on their tab pages, and stacks the connection group boxes.
    ''' </summary>
    Private Sub FormPosition()
        '   Abmessungen des Fensters festlegen
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"
        TabControl1.SelectedIndex = 0

        Utility_ErrPos = "02:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Dim DPLSize As Size
        Dim DPLRect As Rectangle
        Dim DPLPoint As Point
        Dim DPLWidth As Integer = 900
        Dim DPLHeight As Integer = 700

        ' Width shrinks only when the work area is under 882; a 1000x650 area gives 900x650, while
        ' an 890-wide area still gives 900.
        If Utility_Arbeitsflaeche.Width < 882 Then
            DPLWidth = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height < 684 Then
            DPLHeight = Utility_Arbeitsflaeche.Height
        End If

        DPLSize.Width = DPLWidth
        DPLSize.Height = DPLHeight
        ' MaximumSize is set first, so the work-area-sized DesktopBounds below is clamped to
        ' DPLSize and mainly sets the position.
        Me.MaximumSize = DPLSize
        Me.Size = DPLSize

        '   Links oben
        DPLRect.X = Global_FormLinks
        DPLRect.Y = Global_FormOben
        DPLRect.Width = Utility_Arbeitsflaeche.Width
        DPLRect.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = DPLRect
        Me.AutoScroll = True
        Panel1.BorderStyle = BorderStyle.None
        TabControl1.Width = Panel1.Width - 5
        TabControl1.Left = 2
        ' The Double result of "/" is rounded when stored as Integer; a page 800 wide holding a
        ' 651-wide panel gives 74.5, which rounds to 74.
        Panel2.Left = (TabPage1.Width - Panel2.Width) / 2
        Panel2.Top = (TabPage1.Height - Panel2.Height) / 2
        Panel4.Left = (TabPage2.Width - Panel4.Width) / 2
        Panel4.Top = (TabPage2.Height - Panel4.Height) / 2
        Panel7.Left = (TabPage4.Width - Panel7.Width) / 2
        Panel7.Top = (TabPage4.Height - Panel7.Height) / 2

        Utility_ErrPos = "03:FormPosition"
        ' TabPage1
        DPLPoint.X = 15 : DPLPoint.Y = 8
        PanelEintritt.AutoScroll = False
        GBEintrittSchweissende.Location = DPLPoint
        GBEintrittDINFlansche.Location = DPLPoint
        GBEintrittANSIFlansche.Location = DPLPoint
        GBEintrittDINSchweissendeNorm.Location = DPLPoint
        GBEintrittANSISchweissendeNorm.Location = DPLPoint
        GBEintrittDINNennweiten.Location = DPLPoint
        GBEintrittANSINennweiten.Location = DPLPoint
        GBEintrittDINMuffen.Location = DPLPoint
        GBEintrittANSIMuffen.Location = DPLPoint
        PanelAustritt.AutoScroll = False
        GBAustrittSchweissende.Location = DPLPoint
        GBAustrittDINFlansche.Location = DPLPoint
        GBAustrittANSIFlansche.Location = DPLPoint
        GBAustrittDINSchweissendeNorm.Location = DPLPoint
        GBAustrittANSISchweissendeNorm.Location = DPLPoint
        GBAustrittDINNennweiten.Location = DPLPoint
        GBAustrittANSINennweiten.Location = DPLPoint
        GBAustrittDINMuffen.Location = DPLPoint
        GBAustrittANSIMuffen.Location = DPLPoint

        ' LabelPruefdruck is given ErgLabel_35's bounds and lies exactly over it.
        LabelPruefdruck.Left = ErgLabel_35.Left
        LabelPruefdruck.Top = ErgLabel_35.Top
        LabelPruefdruck.Width = ErgLabel_35.Width
        LabelPruefdruck.Height = ErgLabel_35.Height
    End Sub
End Class
