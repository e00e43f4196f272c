' Shows and stores the print options: which of four Word sheets to create, SI output units, the
' print language, whether Word footers are used, and four footer texts. On Load the form sets its
' captions from the UDIALOG and MDIALOG text tables, then calls FormMitWertenBelegen to fill the
' controls from VBREG values and the BABSY32.INI file, and then FormPosition to size and centre
' itself. The Yes exit button runs OptionenSpeichern, which writes the control states back and
' updates the shared Utility_DruckSprache, Utility_WORDFusszeilen and Utility_WORDFussFeld, before
' DialogResult is set. The No button only sets DialogResult. Each stage sets Utility_ErrPos to a
' step marker.
Option Explicit On

Imports System.Math
Imports System.Drawing.Printing

Public Class DruckOptionen
    ''' <summary>
    ''' Set True at the start of Load and False only after all controls are filled and the form is
    ''' positioned, so it marks the time during which Load is still setting control values.
    ''' </summary>
    Private NichtAusfuehren As Boolean = True

    ''' <summary>
    ''' Both exit buttons share this handler, and the upper-cased Name of the sender picks the
    ''' branch; a sender with any other name does nothing. On Yes the options are saved before
    ''' DialogResult is set, so the settings are already stored when the caller sees the result.
    ''' </summary>
    Private Sub ToolStripEXIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripEXIT_Nein.Click, ToolStripEXIT_Ja.Click
        Dim hstr As String = ""

        Utility_ErrPos = "01:ToolStrip"
        ' sender is typed Object, so .name is resolved late at run time.
        hstr = sender.name
        hstr = hstr.ToUpper

        If hstr = "TOOLSTRIPEXIT_JA" Then
            OptionenSpeichern()
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Exit Sub
        End If

        If hstr = "TOOLSTRIPEXIT_NEIN" Then
            Me.DialogResult = Windows.Forms.DialogResult.No
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills every option control from stored settings and shared values. Every shown path returns
    ''' True, and woher is normalised here without later changing what the method does.
    ''' </summary>
    Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim hstr1 As String = ""
        Dim hstr2 As String = ""
        Dim Hz1 As Integer
        Dim Hz2 As Integer
        Dim WordBlatt1 As String = ""
        Dim WordBlatt2 As String = ""
        Dim WordBlatt3 As String = ""
        Dim WordBlatt4 As String = ""
        Dim SERIE_VBREG As String = ""
        Dim SERIE_VBKEY As String = ""
        Dim SERIE_VBINIFILE As String = ""

        Utility_ErrPos = "01:FormMitWertenBelegen"
        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper)

        ' word-Anhänge auf sichtbar = .True.
        CBWordBlatt01Anlegen.Visible = True
        CBWordBlatt02Anlegen.Visible = True
        CBWordBlatt03Anlegen.Visible = True

        ' Sheets 3 and 4 are offered only if the series is neither 2 nor 3, MitDiagramm is not 1
        ' and NachPetkovic is not 0. For example, series 1 with MitDiagramm 0 and NachPetkovic 1
        ' keeps them enabled, while series 2 disables them whatever the other two values are.
        Dim WordChart3 As Boolean = True
        If bau.form1_GewaehlteSerie = 2 Then WordChart3 = False
        If bau.form1_GewaehlteSerie = 3 Then WordChart3 = False
        If bau.form1_MitDiagramm = 1 Then WordChart3 = False
        If bau.form1_NachPetkovic = 0 Then WordChart3 = False

        ' When the two sheets are not offered, their stored flags are forced to "0" before the
        ' flags are read below, so those checkboxes read back unchecked.
        If WordChart3 = False Then
            'kein WORD Blatt 3 und 4
            CBWordBlatt03Anlegen.Enabled = False
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt3", "0")
            CBWordBlatt04Anlegen.Enabled = False
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt4", "0")
        Else
            CBWordBlatt03Anlegen.Enabled = True
            CBWordBlatt04Anlegen.Enabled = True
        End If

        ' Each flag is read as a string, and only "1" checks its box further down; any other
        ' stored text leaves the box unchecked.
        UTILITYLeseVBREG("", "P0101", "WORDBlatt1", "0", WordBlatt1)
        UTILITYLeseVBREG("", "P0101", "WORDBlatt2", "0", WordBlatt2)
        UTILITYLeseVBREG("", "P0101", "WORDBlatt3", "0", WordBlatt3)
        UTILITYLeseVBREG("", "P0101", "WORDBlatt4", "0", WordBlatt4)

        CBWordBlatt01Anlegen.Checked = False
        CBWordBlatt02Anlegen.Checked = False
        CBWordBlatt03Anlegen.Checked = False
        CBWordBlatt04Anlegen.Checked = False

        ' If no sheet is selected, such as on first use or after the two flags above were forced
        ' to "0" while sheets 1 and 2 were also off, all four flags are set to "1" and written
        ' back. This includes sheets 3 and 4, so their disabled boxes then show as checked.
        If WordBlatt1 = "0" And WordBlatt2 = "0" And WordBlatt3 = "0" And WordBlatt4 = "0" Then
            WordBlatt1 = "1"
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt1", WordBlatt1)
            WordBlatt2 = "1"
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt2", WordBlatt2)
            WordBlatt3 = "1"
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt3", WordBlatt3)
            WordBlatt4 = "1"
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt4", WordBlatt4)
        End If

        If WordBlatt1 = "1" Then CBWordBlatt01Anlegen.Checked = True
        If WordBlatt2 = "1" Then CBWordBlatt02Anlegen.Checked = True
        If WordBlatt3 = "1" Then CBWordBlatt03Anlegen.Checked = True
        If WordBlatt4 = "1" Then CBWordBlatt04Anlegen.Checked = True

        ' The SI units box is checked only when the stored value is exactly "1".
        UTILITYLeseVBREG("", "P0101", "SIAusgabeEinheiten", "0", hstr2)
        CBSIAusgabeEinheiten.Checked = False
        If hstr2 = "1" Then CBSIAusgabeEinheiten.Checked = True

        ' WORD-Fusszeilen-Inhalte belegen
        UTILITYLeseWORDFussFeld("OptionenBelegen")
        Text1_0.Text = Trim(Utility_WORDFussFeld(0))
        Text1_1.Text = Trim(Utility_WORDFussFeld(1))
        Text1_2.Text = Trim(Utility_WORDFussFeld(2))
        Text1_3.Text = Trim(Utility_WORDFussFeld(3))

        ' All twenty language buttons start disabled; the loop over the INI language list further
        ' down enables only the languages it names.
        RadioButton7.Enabled = False
        RadioButton8.Enabled = False
        RadioButton9.Enabled = False
        RadioButton10.Enabled = False
        RadioButton11.Enabled = False
        RadioButton12.Enabled = False
        RadioButton13.Enabled = False
        RadioButton14.Enabled = False
        RadioButton15.Enabled = False
        RadioButton16.Enabled = False
        RadioButton17.Enabled = False
        RadioButton18.Enabled = False
        RadioButton19.Enabled = False
        RadioButton20.Enabled = False
        RadioButton21.Enabled = False
        RadioButton22.Enabled = False
        RadioButton23.Enabled = False
        RadioButton24.Enabled = False
        RadioButton25.Enabled = False
        RadioButton26.Enabled = False

        ' Language number n from 1 to 20 maps to RadioButton(n+6) and PictureBox(n+6), and the
        ' panel scrolls so that picture sits 5 pixels below the top edge. For example, language 9
        ' checks RadioButton15 and scrolls to PictureBox15.Top - 5. A value outside 1 to 20 checks
        ' nothing and leaves the scroll position alone.
        If Utility_DruckSprache = 1 Then
            RadioButton7.Checked = True
            Panel2.VerticalScroll.Value = PictureBox7.Top - 5
        End If
        If Utility_DruckSprache = 2 Then
            RadioButton8.Checked = True
            Panel2.VerticalScroll.Value = PictureBox8.Top - 5
        End If

        If Utility_DruckSprache = 3 Then
            RadioButton9.Checked = True
            Panel2.VerticalScroll.Value = PictureBox9.Top - 5
        End If
        If Utility_DruckSprache = 4 Then
            RadioButton10.Checked = True
            Panel2.VerticalScroll.Value = PictureBox10.Top - 5
        End If
        If Utility_DruckSprache = 5 Then
            RadioButton11.Checked = True
            Panel2.VerticalScroll.Value = PictureBox11.Top - 5
        End If
        If Utility_DruckSprache = 6 Then
            RadioButton12.Checked = True
            Panel2.VerticalScroll.Value = PictureBox12.Top - 5
        End If
        If Utility_DruckSprache = 7 Then
            RadioButton13.Checked = True
            Panel2.VerticalScroll.Value = PictureBox13.Top - 5
        End If
        If Utility_DruckSprache = 8 Then
            RadioButton14.Checked = True
            Panel2.VerticalScroll.Value = PictureBox14.Top - 5
        End If
        If Utility_DruckSprache = 9 Then
            RadioButton15.Checked = True
            Panel2.VerticalScroll.Value = PictureBox15.Top - 5
        End If

        If Utility_DruckSprache = 10 Then
            RadioButton16.Checked = True
            Panel2.VerticalScroll.Value = PictureBox16.Top - 5
        End If
        If Utility_DruckSprache = 11 Then
            RadioButton17.Checked = True
            Panel2.VerticalScroll.Value = PictureBox17.Top - 5
        End If
        If Utility_DruckSprache = 12 Then
            RadioButton18.Checked = True
            Panel2.VerticalScroll.Value = PictureBox18.Top - 5
        End If
        If Utility_DruckSprache = 13 Then
            RadioButton19.Checked = True
            Panel2.VerticalScroll.Value = PictureBox19.Top - 5
        End If
        If Utility_DruckSprache = 14 Then
            RadioButton20.Checked = True
            Panel2.VerticalScroll.Value = PictureBox20.Top - 5
        End If
        If Utility_DruckSprache = 15 Then
            RadioButton21.Checked = True
            Panel2.VerticalScroll.Value = PictureBox21.Top - 5
        End If

        If Utility_DruckSprache = 16 Then
            RadioButton22.Checked = True
            Panel2.VerticalScroll.Value = PictureBox22.Top - 5
        End If
        If Utility_DruckSprache = 17 Then
            RadioButton23.Checked = True
            Panel2.VerticalScroll.Value = PictureBox23.Top - 5
        End If
        If Utility_DruckSprache = 18 Then
            RadioButton24.Checked = True
            Panel2.VerticalScroll.Value = PictureBox24.Top - 5
        End If
        If Utility_DruckSprache = 19 Then
            RadioButton25.Checked = True
            Panel2.VerticalScroll.Value = PictureBox25.Top - 5
        End If
        If Utility_DruckSprache = 20 Then
            RadioButton26.Checked = True
            Panel2.VerticalScroll.Value = PictureBox26.Top - 5
        End If

        ' The list of offered languages is the key DruckSprachen in the section
        ' UTILITY_VBREG_BABSY32_Init of BABSY32.INI in the program's data folder.
        SERIE_VBREG = UTILITY_VBREG_BABSY32_Init
        SERIE_VBKEY = "DruckSprachen"
        SERIE_VBINIFILE = Utility_ProgPfadDaten & "BABSY32.INI"

        UTILITYLeseINIT(SERIE_VBINIFILE, SERIE_VBREG, SERIE_VBKEY, "", hstr2)
        hstr2 = Trim(hstr2)

        ' An empty entry is replaced by "1|2|" and written back to the file, so languages 1 and 2
        ' are offered from then on.
        If hstr2 = "" Then  ' BABSY32.INI Krücke
            hstr2 = "1|2|"
            UTILITYSchreibeINIT(SERIE_VBINIFILE, SERIE_VBREG, SERIE_VBKEY, hstr2)
        End If

        Dim HilfeArray() As String
        Dim HilfeArrayUBound As Integer
        ' Splitting "1|2|" gives "1", "2" and an empty last item. Val turns the empty item, and
        ' any text that does not start with a number, into 0, which enables no button, while an
        ' item such as "3x" counts as 3.
        HilfeArray = Split(hstr2, "|")
        HilfeArrayUBound = UBound(HilfeArray)
        For Hz2 = 0 To HilfeArrayUBound

            If Val(HilfeArray(Hz2)) = 1 Then RadioButton7.Enabled = True
            If Val(HilfeArray(Hz2)) = 2 Then RadioButton8.Enabled = True
            If Val(HilfeArray(Hz2)) = 3 Then RadioButton9.Enabled = True
            If Val(HilfeArray(Hz2)) = 4 Then RadioButton10.Enabled = True
            If Val(HilfeArray(Hz2)) = 5 Then RadioButton11.Enabled = True
            If Val(HilfeArray(Hz2)) = 6 Then RadioButton12.Enabled = True
            If Val(HilfeArray(Hz2)) = 7 Then RadioButton13.Enabled = True
            If Val(HilfeArray(Hz2)) = 8 Then RadioButton14.Enabled = True
            If Val(HilfeArray(Hz2)) = 9 Then RadioButton15.Enabled = True
            If Val(HilfeArray(Hz2)) = 10 Then RadioButton16.Enabled = True
            If Val(HilfeArray(Hz2)) = 11 Then RadioButton17.Enabled = True
            If Val(HilfeArray(Hz2)) = 12 Then RadioButton18.Enabled = True
            If Val(HilfeArray(Hz2)) = 13 Then RadioButton19.Enabled = True
            If Val(HilfeArray(Hz2)) = 14 Then RadioButton20.Enabled = True
            If Val(HilfeArray(Hz2)) = 15 Then RadioButton21.Enabled = True
            If Val(HilfeArray(Hz2)) = 16 Then RadioButton22.Enabled = True
            If Val(HilfeArray(Hz2)) = 17 Then RadioButton23.Enabled = True
            If Val(HilfeArray(Hz2)) = 18 Then RadioButton24.Enabled = True
            If Val(HilfeArray(Hz2)) = 19 Then RadioButton25.Enabled = True
            If Val(HilfeArray(Hz2)) = 20 Then RadioButton26.Enabled = True
        Next Hz2

        ' Footers value 0 checks CB1 and 1 unchecks it; any other value leaves CB1 as the designer
        ' set it.
        If Utility_WORDFusszeilen = 0 Then
            CB1.Checked = True
        End If
        If Utility_WORDFusszeilen = 1 Then
            CB1.Checked = False
        End If

    End Function
    ''' <summary>
    ''' Sets the form's size and centres it in the work area. On Error Resume Next skips any
    ''' statement that fails, so the method never raises an error.
    ''' </summary>
    Private Sub FormPosition()
        On Error Resume Next
        Dim hsize As Size

        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Me.AutoScroll = False

        ' The form gets a fixed 694 x 474 only when the work area is larger than 1024 x 768;
        ' otherwise it takes the full work-area width or height, each checked on its own.
        If Utility_Arbeitsflaeche.Width > 1024 Then
            hsize.Width = 694
        Else
            hsize.Width = Utility_Arbeitsflaeche.Width
        End If

        If Utility_Arbeitsflaeche.Height > 768 Then
            hsize.Height = 474
        Else
            hsize.Height = Utility_Arbeitsflaeche.Height
        End If

        ' MaximumSize stops the user from enlarging the form past this size, and it also limits
        ' the size given by DesktopBounds below.
        Me.MaximumSize = hsize
        Me.Size = hsize

        Dim hrectangle As Rectangle
        ' The division gives a Double that is rounded when stored into the Integer field. For
        ' example, in a 1920 x 1040 work area the form is 694 x 474, X = (1920 - 694) / 2 = 613
        ' and Y = (1040 - 474) / 2 = 283; with a width of 1025, (1025 - 694) / 2 = 165.5 rounds to
        ' 166.
        hrectangle.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        hrectangle.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        ' Width and height are given as the whole work area, but MaximumSize caps them, so in
        ' effect only the centred position comes from this rectangle.
        hrectangle.Width = Utility_Arbeitsflaeche.Width
        hrectangle.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = hrectangle
    End Sub
    ''' <summary>
    ''' Load order matters: the captions are set first, then the network-specific changes, then
    ''' FormMitWertenBelegen fills the values, and FormPosition runs last.
    ''' </summary>
    Private Sub Optionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utility_ErrPos = "01:START"
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        NichtAusfuehren = True

        Utility_ErrPos = "02:START"
        ' Captions come from the text tables UDIALOG(1, n) and MDIALOG(0, n); buttons 16 to 26
        ' show the literal "-/-" instead of a looked-up text.
        Me.Text = UDIALOG(1, 0)
        RadioButton7.Text = UDIALOG(1, 3)
        RadioButton8.Text = UDIALOG(1, 4)
        RadioButton9.Text = UDIALOG(1, 49)
        RadioButton10.Text = UDIALOG(1, 50)
        RadioButton11.Text = UDIALOG(1, 51)
        RadioButton12.Text = UDIALOG(1, 52)
        RadioButton13.Text = UDIALOG(1, 53)
        RadioButton14.Text = UDIALOG(1, 111)
        RadioButton15.Text = UDIALOG(1, 162)
        RadioButton16.Text = "-/-"
        RadioButton17.Text = "-/-"
        RadioButton18.Text = "-/-"
        RadioButton19.Text = "-/-"
        RadioButton20.Text = "-/-"
        RadioButton21.Text = "-/-"
        RadioButton22.Text = "-/-"
        RadioButton23.Text = "-/-"
        RadioButton24.Text = "-/-"
        RadioButton25.Text = "-/-"
        RadioButton26.Text = "-/-"

        GBAusgabeSprache.Text = UDIALOG(1, 13)
        GBWordFusszeilen.Text = UDIALOG(1, 24)

        Label2.Text = UDIALOG(1, 25)
        Label3.Text = UDIALOG(1, 26)
        Label4.Text = UDIALOG(1, 27)
        Label5.Text = UDIALOG(1, 28)
        Label7.Text = UDIALOG(1, 30)
        CB1.Text = UDIALOG(1, 38)
        LabelInfo.Text = UDIALOG(1, 23)

        GBWordBlattzahlAnlegen.Text = MDIALOG(0, 250)
        CBWordBlatt01Anlegen.Text = MDIALOG(0, 251)
        CBWordBlatt02Anlegen.Text = MDIALOG(0, 252)
        CBWordBlatt03Anlegen.Text = MDIALOG(0, 253)
        CBWordBlatt04Anlegen.Text = MDIALOG(0, 254)
        ToolTip1.SetToolTip(CBWordBlatt01Anlegen, MDIALOG(0, 261))
        ToolTip1.SetToolTip(CBWordBlatt02Anlegen, MDIALOG(0, 261))
        ToolTip1.SetToolTip(CBWordBlatt03Anlegen, MDIALOG(0, 261))
        ToolTip1.SetToolTip(CBWordBlatt04Anlegen, MDIALOG(0, 261))
        GBAusgabeEinheiten.Text = MDIALOG(0, 262)
        CBSIAusgabeEinheiten.Text = MDIALOG(0, 263)

        Utility_ErrPos = "03:START"
        ' Tool-Strip belegen (ToolTippText, Text usw
        ToolStripEXIT_Ja.ToolTipText = MDIALOG(0, 29)

        ToolTip1.SetToolTip(CB1, UDIALOG(1, 39))

        Utility_ErrPos = "04:START"
        ' bei WelvenorNetz definierte Zustände setzen
        If Utility_WelvenorNetz = True Then
            Text1_0.Enabled = False
            Label2.Text = UDIALOG(1, 29)
            ToolTip1.SetToolTip(Label2, UDIALOG(1, 48))
        End If

        Utility_ErrPos = "05:START"
        ' -------------------------------------------------------------------------
        ' Form mit Werten belegen
        If FormMitWertenBelegen("LOAD") = False Then

        End If

        Utility_ErrPos = "06:START"
        '---------------------------------------------------------------
        ' Postion des Formulars Transformieren, in den sichtbaren Teil
        FormPosition()

        ' ---------------------------------------------------------------------
        Utility_ErrPos = "09:START"
        ' TopMost is cleared and the wait cursor reset only once everything above has run.
        NichtAusfuehren = False
        Me.TopMost = False
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes the options in a fixed order: sheet flags, SI units, print language, footer switch
    ''' and footer texts. It then reloads the footer array so the shared values match what was
    ''' stored.
    ''' </summary>
    Private Sub OptionenSpeichern()
        Utility_ErrPos = "01:OptionenSpeichern"
        Dim altesDruckSprache As Integer
        Dim WordBlatt1 As String = ""
        Dim WordBlatt2 As String = ""
        Dim WordBlatt3 As String = ""
        Dim WordBlatt4 As String = ""

        Dim SIEinheiten As String = ""

        WordBlatt1 = "0"
        WordBlatt2 = "0"
        WordBlatt3 = "0"
        WordBlatt4 = "0"

        If CBWordBlatt01Anlegen.Checked = True Then
            WordBlatt1 = "1"
        End If
        If CBWordBlatt02Anlegen.Checked = True Then
            WordBlatt2 = "1"
        End If
        If CBWordBlatt03Anlegen.Checked = True Then
            WordBlatt3 = "1"
        End If
        If CBWordBlatt04Anlegen.Checked = True Then
            WordBlatt4 = "1"
        End If

        ' Unchecking all four sheets is not stored: all four flags are written as "1" and the
        ' boxes are checked again, the same rule FormMitWertenBelegen applies when loading.
        If WordBlatt1 = "0" And WordBlatt2 = "0" And WordBlatt3 = "0" And WordBlatt4 = "0" Then
            WordBlatt1 = "1"
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt1", WordBlatt1)
            CBWordBlatt01Anlegen.Checked = True
            WordBlatt2 = "1"
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt2", WordBlatt2)
            CBWordBlatt02Anlegen.Checked = True
            WordBlatt3 = "1"
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt3", WordBlatt3)
            CBWordBlatt03Anlegen.Checked = True
            WordBlatt4 = "1"
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt4", WordBlatt4)
            CBWordBlatt04Anlegen.Checked = True
        Else
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt1", WordBlatt1)
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt2", WordBlatt2)
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt3", WordBlatt3)
            UTILITYSchreibeVBREG("", "P0101", "WORDBlatt4", WordBlatt4)
        End If

        SIEinheiten = "0"
        If CBSIAusgabeEinheiten.Checked = True Then SIEinheiten = "1"

        UTILITYSchreibeVBREG("", "P0101", "SIAusgabeEinheiten", SIEinheiten)

        ' The old language is kept so the change message below appears only when the language
        ' really changed. Every checked button writes its number as DruckSprache and calls
        ' Druckbelegen; if none is checked, Utility_DruckSprache keeps its old value and nothing
        ' is written.
        altesDruckSprache = Utility_DruckSprache

        If RadioButton7.Checked = True Then
            Utility_DruckSprache = 1
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "1")
            Call Druckbelegen()
        End If
        If RadioButton8.Checked = True Then
            Utility_DruckSprache = 2
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "2")
            Call Druckbelegen()
        End If
        If RadioButton9.Checked = True Then
            Utility_DruckSprache = 3
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "3")
            Call Druckbelegen()
        End If
        If RadioButton10.Checked = True Then
            Utility_DruckSprache = 4
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "4")
            Call Druckbelegen()
        End If
        If RadioButton11.Checked = True Then
            Utility_DruckSprache = 5
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "5")
            Call Druckbelegen()
        End If
        If RadioButton12.Checked = True Then
            Utility_DruckSprache = 6
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "6")
            Call Druckbelegen()
        End If
        If RadioButton13.Checked = True Then
            Utility_DruckSprache = 7
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "7")
            Call Druckbelegen()
        End If
        If RadioButton14.Checked = True Then
            Utility_DruckSprache = 8
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "8")
            Call Druckbelegen()
        End If
        If RadioButton15.Checked = True Then
            Utility_DruckSprache = 9
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "9")
            Call Druckbelegen()
        End If
        If RadioButton16.Checked = True Then
            Utility_DruckSprache = 10
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "10")
            Call Druckbelegen()
        End If
        If RadioButton17.Checked = True Then
            Utility_DruckSprache = 11
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "11")
            Call Druckbelegen()
        End If
        If RadioButton18.Checked = True Then
            Utility_DruckSprache = 12
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "12")
            Call Druckbelegen()
        End If
        If RadioButton19.Checked = True Then
            Utility_DruckSprache = 13
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "13")
            Call Druckbelegen()
        End If
        If RadioButton20.Checked = True Then
            Utility_DruckSprache = 14
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "14")
            Call Druckbelegen()
        End If
        If RadioButton21.Checked = True Then
            Utility_DruckSprache = 15
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "15")
            Call Druckbelegen()
        End If
        If RadioButton22.Checked = True Then
            Utility_DruckSprache = 16
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "16")
            Call Druckbelegen()
        End If
        If RadioButton23.Checked = True Then
            Utility_DruckSprache = 17
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "17")
            Call Druckbelegen()
        End If
        If RadioButton24.Checked = True Then
            Utility_DruckSprache = 18
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "18")
            Call Druckbelegen()
        End If
        If RadioButton25.Checked = True Then
            Utility_DruckSprache = 19
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "19")
            Call Druckbelegen()
        End If
        If RadioButton26.Checked = True Then
            Utility_DruckSprache = 20
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "20")
            Call Druckbelegen()
        End If

        ' Title and message are looked up after Druckbelegen has run for the new number.
        If Utility_DruckSprache <> altesDruckSprache Then
            ' Diese Meldung gilt f. d. neue Sprache
            Utility_Titel = UDIALOG(1, 16)
            Utility_Meldung = UDIALOG(1, 31)
            ' Meldung "Neue Sprache gewählt ..."
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If

        ' The stored value is the reverse of the box: checked stores 0 and unchecked stores 1,
        ' matching the mapping FormMitWertenBelegen uses when loading.
        If CB1.Checked = True Then
            Utility_WORDFusszeilen = 0
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "WORDFusszeilen", "0")
        Else
            Utility_WORDFusszeilen = 1
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "WORDFusszeilen", "1")

        End If

        ' The trimmed footer texts go into the shared array and are then written under section
        ' "WORD" with the keys "00" to "03".
        Utility_WORDFussFeld(0) = Trim(Text1_0.Text)
        Utility_WORDFussFeld(1) = Trim(Text1_1.Text)
        Utility_WORDFussFeld(2) = Trim(Text1_2.Text)
        Utility_WORDFussFeld(3) = Trim(Text1_3.Text)

        UTILITYSchreibeVBREG("", "WORD", "00", Utility_WORDFussFeld(0))
        UTILITYSchreibeVBREG("", "WORD", "01", Utility_WORDFussFeld(1))
        UTILITYSchreibeVBREG("", "WORD", "02", Utility_WORDFussFeld(2))
        UTILITYSchreibeVBREG("", "WORD", "03", Utility_WORDFussFeld(3))

        ' Reads the footer fields back after writing, so the shared Utility_WORDFussFeld array
        ' holds what the store now returns.
        UTILITYLeseWORDFussFeld("OptionenSichern")

    End Sub
End Class
