' Lets the user view and change output settings: which Word sheets to create, SI output units, the
' print language, footer on/off and four footer texts. Optionen_Load labels the controls from the
' UDIALOG and MDIALOG text tables, calls FormMitWertenBelegen to fill them from the settings store
' (UTILITYLeseVBREG), an INI file and shared Utility_ globals, and then calls FormPosition. The
' yes and no buttons share one handler; only yes calls OptionenSpeichern, which writes every value
' back and updates the same globals before the dialog result is set. Language numbers 1 to 20 map
' to RadioButton7 through RadioButton26, an offset of six, in both directions.
Option Explicit On
Option Strict Off

Imports System


Public Class DruckOptionen

    ''' <summary>
    ''' Set True at the start of Optionen_Load and back to False only after the controls are filled
    ''' and the form positioned; in the code shown it is only written, never read.
    ''' </summary>
    Private NichtAusfuehren As Boolean = True

    ''' <summary>
    ''' One handler serves both exit buttons and tells them apart by control name. Settings are
    ''' saved before DialogResult is assigned, so a caller that reads the stored values once the
    ''' dialog closes sees the new ones.
    ''' </summary>
    Private Sub ToolStripEXIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripEXIT_Ja.Click, ToolStripEXIT_Nein.Click

        Dim Ok As String = ""

        ' Stores a position tag in a shared global; every method here sets its own tag on entry
        ' and Optionen_Load updates it step by step.
        Utility_ErrPos = "01:ToolStrip"

        ' The late-bound call to name() compiles only because Option Strict is Off; upper-casing
        ' makes the comparisons below case-insensitive.
        Ok = CStr(sender.name())
        Ok = Ok.ToUpper

        ' A sender with any other name leaves DialogResult unchanged and saves nothing.
        If Ok = "TOOLSTRIPEXIT_JA" Then
            Call OptionenSpeichern()
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        ElseIf Ok = "TOOLSTRIPEXIT_NEIN" Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If

    End Sub
    ''' <summary>
    ''' Copies stored settings into the controls and returns True on every path shown, so callers
    ''' cannot detect a failure through the result. The woher argument is normalised but has no
    ''' other effect.
    ''' </summary>
    Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean

        Dim erg1 As Boolean
        Dim retVal As String = ""

        Dim i1 As Int32
        Dim i2 As Int32

        Dim WordBlatt1 As String = ""
        Dim WordBlatt2 As String = ""

        Dim INI_bereich As String = ""
        Dim INI_tag As String = ""
        Dim INI_datei As String = ""

        Utility_ErrPos = "01:FormMitWertenBelegen"

        erg1 = True

        woher = Trim(woher.ToUpper)

        ' The cross-section label goes in the top-left corner; for sortiment 6 it replaces both
        ' sheet checkboxes, otherwise it is hidden and they are shown.
        Labelquerschnittsberechnung.Top = 14
        Labelquerschnittsberechnung.Left = 8
        If bau.form1_iSortiment = 6 Then
            Labelquerschnittsberechnung.Visible = True
            CBWordBlatt01Anlegen.Visible = False
            CBWordBlatt02Anlegen.Visible = False
        Else
            Labelquerschnittsberechnung.Visible = False
            CBWordBlatt01Anlegen.Visible = True
            CBWordBlatt02Anlegen.Visible = True
        End If

        ' A missing value reads as the default "0", so on first use both flags are "0".
        Call UTILITYLeseVBREG("", "P0100", "WORDBlatt1", "0", WordBlatt1)
        Call UTILITYLeseVBREG("", "P0100", "WORDBlatt2", "0", WordBlatt2)

        CBWordBlatt01Anlegen.Checked = False
        CBWordBlatt02Anlegen.Checked = False
        ' When neither sheet is enabled, both are switched on and written back at once, so at
        ' least one sheet is always selected; OptionenSpeichern keeps the same rule.
        If WordBlatt1 = "0" And WordBlatt2 = "0" Then
            WordBlatt1 = "1"
            Call UTILITYSchreibeVBREG("", "P0100", "WORDBlatt1", WordBlatt1)

            WordBlatt2 = "1"
            Call UTILITYSchreibeVBREG("", "P0100", "WORDBlatt2", WordBlatt2)
        End If

        ' Only the exact string "1" ticks a box; any other stored value leaves it cleared.
        If WordBlatt1 = "1" Then CBWordBlatt01Anlegen.Checked = True
        If WordBlatt2 = "1" Then CBWordBlatt02Anlegen.Checked = True

        ' WordBlatt1 is reused here to hold the SI-units flag, which also defaults to "0".
        Call UTILITYLeseVBREG("", "P0100", "SIAusgabeEinheiten", "0", WordBlatt1)

        CBSIAusgabeEinheiten.Checked = False

        If WordBlatt1 = "1" Then CBSIAusgabeEinheiten.Checked = True

        ' The four Utility_WORDFussFeld entries read next are taken after this call; each is
        ' trimmed before it is shown.
        Call UTILITYLeseWORDFussFeld("OptionenBelegen")

        Me.Text1_0.Text = Trim(Utility_WORDFussFeld(0))
        Me.Text1_1.Text = Trim(Utility_WORDFussFeld(1))
        Me.Text1_2.Text = Trim(Utility_WORDFussFeld(2))
        Me.Text1_3.Text = Trim(Utility_WORDFussFeld(3))

        ' All twenty language buttons start disabled; the loop below enables only those whose
        ' number appears in the INI list.
        Me.RadioButton7.Enabled = False
        Me.RadioButton8.Enabled = False
        Me.RadioButton9.Enabled = False
        Me.RadioButton10.Enabled = False
        Me.RadioButton11.Enabled = False
        Me.RadioButton12.Enabled = False
        Me.RadioButton13.Enabled = False
        Me.RadioButton14.Enabled = False
        Me.RadioButton15.Enabled = False
        Me.RadioButton16.Enabled = False
        Me.RadioButton17.Enabled = False
        Me.RadioButton18.Enabled = False
        Me.RadioButton19.Enabled = False
        Me.RadioButton20.Enabled = False
        Me.RadioButton21.Enabled = False
        Me.RadioButton22.Enabled = False
        Me.RadioButton23.Enabled = False
        Me.RadioButton24.Enabled = False
        Me.RadioButton25.Enabled = False
        Me.RadioButton26.Enabled = False

        ' Language n checks RadioButton(n+6) and scrolls Panel2 so PictureBox(n+6) sits 5 pixels
        ' below the top. For example, 3 checks RadioButton9 and scrolls to PictureBox9.Top - 5. A
        ' value outside 1 to 20 checks nothing and leaves the scroll position unchanged.
        If Utility_DruckSprache = 1 Then
            Me.RadioButton7.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox7.Top - 5
        End If
        If Utility_DruckSprache = 2 Then
            Me.RadioButton8.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox8.Top - 5
        End If
        If Utility_DruckSprache = 3 Then
            Me.RadioButton9.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox9.Top - 5
        End If
        If Utility_DruckSprache = 4 Then
            Me.RadioButton10.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox10.Top - 5
        End If
        If Utility_DruckSprache = 5 Then
            Me.RadioButton11.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox11.Top - 5
        End If
        If Utility_DruckSprache = 6 Then
            Me.RadioButton12.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox12.Top - 5
        End If
        If Utility_DruckSprache = 7 Then
            Me.RadioButton13.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox13.Top - 5
        End If
        If Utility_DruckSprache = 8 Then
            Me.RadioButton14.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox14.Top - 5
        End If
        If Utility_DruckSprache = 9 Then
            Me.RadioButton15.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox15.Top - 5
        End If
        If Utility_DruckSprache = 10 Then
            Me.RadioButton16.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox16.Top - 5
        End If
        If Utility_DruckSprache = 11 Then
            Me.RadioButton17.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox17.Top - 5
        End If
        If Utility_DruckSprache = 12 Then
            Me.RadioButton18.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox18.Top - 5
        End If
        If Utility_DruckSprache = 13 Then
            Me.RadioButton19.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox19.Top - 5
        End If
        If Utility_DruckSprache = 14 Then
            Me.RadioButton20.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox20.Top - 5
        End If
        If Utility_DruckSprache = 15 Then
            Me.RadioButton21.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox21.Top - 5
        End If
        If Utility_DruckSprache = 16 Then
            Me.RadioButton22.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox22.Top - 5
        End If
        If Utility_DruckSprache = 17 Then
            Me.RadioButton23.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox23.Top - 5
        End If
        If Utility_DruckSprache = 18 Then
            Me.RadioButton24.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox24.Top - 5
        End If
        If Utility_DruckSprache = 19 Then
            Me.RadioButton25.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox25.Top - 5
        End If
        If Utility_DruckSprache = 20 Then
            Me.RadioButton26.Checked = True
            Me.Panel2.VerticalScroll.Value = Me.PictureBox26.Top - 5
        End If

        ' The INI file is BABSY32.INI in the program data path; its section name is the same
        ' constant used as the settings-store section for DruckSprache and WORDFusszeilen.
        INI_bereich = UTILITY_VBREG_BABSY32_Init
        INI_tag = "DruckSprachen"
        INI_datei = Utility_ProgPfadDaten & "BABSY32.INI"

        Call UTILITYLeseINIT(INI_datei, INI_bereich, INI_tag, "", WordBlatt1)

        WordBlatt1 = Trim(WordBlatt1)

        ' A missing or blank list is replaced by "1|2|" and written to the INI file, so languages
        ' 1 and 2 are offered on first use.
        If WordBlatt1 = "" Then
            WordBlatt1 = "1" & "|" & "2" & "|"
            Call UTILITYSchreibeINIT(INI_datei, INI_bereich, INI_tag, WordBlatt1)
        End If

        ' "10|" is appended in memory on every load and never stored, so language 10
        ' (RadioButton16) is always selectable. If 10 is already listed, the duplicate does no
        ' harm.
        WordBlatt1 = WordBlatt1 & "10" & "|"

        Dim feldquer() As String

        ' Example: "1|2|" plus "10|" gives "1|2|10|", which splits into "1", "2", "10" and a
        ' trailing empty item. Val returns 0 for the empty item or for any non-numeric text, and 0
        ' matches no button.
        feldquer = Split(WordBlatt1, "|")

        i1 = UBound(feldquer)
        For i2 = 0 To i1
            If Val(feldquer(i2)) = 1 Then Me.RadioButton7.Enabled = True
            If Val(feldquer(i2)) = 2 Then Me.RadioButton8.Enabled = True
            If Val(feldquer(i2)) = 3 Then Me.RadioButton9.Enabled = True
            If Val(feldquer(i2)) = 4 Then Me.RadioButton10.Enabled = True
            If Val(feldquer(i2)) = 5 Then Me.RadioButton11.Enabled = True
            If Val(feldquer(i2)) = 6 Then Me.RadioButton12.Enabled = True
            If Val(feldquer(i2)) = 7 Then Me.RadioButton13.Enabled = True
            If Val(feldquer(i2)) = 8 Then Me.RadioButton14.Enabled = True
            If Val(feldquer(i2)) = 9 Then Me.RadioButton15.Enabled = True
            If Val(feldquer(i2)) = 10 Then Me.RadioButton16.Enabled = True
            If Val(feldquer(i2)) = 11 Then Me.RadioButton17.Enabled = True
            If Val(feldquer(i2)) = 12 Then Me.RadioButton18.Enabled = True
            If Val(feldquer(i2)) = 13 Then Me.RadioButton19.Enabled = True
            If Val(feldquer(i2)) = 14 Then Me.RadioButton20.Enabled = True
            If Val(feldquer(i2)) = 15 Then Me.RadioButton21.Enabled = True
            If Val(feldquer(i2)) = 16 Then Me.RadioButton22.Enabled = True
            If Val(feldquer(i2)) = 17 Then Me.RadioButton23.Enabled = True
            If Val(feldquer(i2)) = 18 Then Me.RadioButton24.Enabled = True
            If Val(feldquer(i2)) = 19 Then Me.RadioButton25.Enabled = True
            If Val(feldquer(i2)) = 20 Then Me.RadioButton26.Enabled = True
        Next i2

        ' The stored value is inverted for display: 0 ticks CB1 and 1 clears it. Any other value
        ' leaves CB1 in its designer state.
        If Utility_WORDFusszeilen = 0 Then Me.CB1.Checked = True
        If Utility_WORDFusszeilen = 1 Then Me.CB1.Checked = False

        Return erg1

    End Function
    ''' <summary>
    ''' Fixes the form at 694 x 474 and centres it in the work area. On Error Resume Next skips any
    ''' step that throws and carries on with the next one.
    ''' </summary>
    Private Sub FormPosition()

        On Error Resume Next

        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Me.AutoScroll = False

        Dim Size1 As System.Drawing.Size
        Dim FormBound1 As System.Drawing.Rectangle

        ' Setting MaximumSize to the same size stops the user from enlarging the form beyond it.
        Size1.Width = 694
        Size1.Height = 474
        Me.MaximumSize = Size1
        Me.Size = Size1

        ' Example: in a 1920 x 1040 work area, X = (1920 - 694) / 2 = 613 and Y = (1040 - 474) / 2
        ' = 283. CInt rounds a .5 result to the nearest even number.
        FormBound1.X = CInt((Utility_Arbeitsflaeche.Width - Me.Width) / 2)
        FormBound1.Y = CInt((Utility_Arbeitsflaeche.Height - Me.Height) / 2)
        ' The bounds ask for the full work-area size, but the MaximumSize set above limits the
        ' form to 694 x 474, so only X and Y take effect.
        FormBound1.Width = Utility_Arbeitsflaeche.Width
        FormBound1.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = FormBound1

        ' Runs after the centring, so whatever position it applies takes precedence over the
        ' computed one.
        Call UTILITYLeseSetze_FormPosition(Me)

    End Sub
    ''' <summary>
    ''' Captions are set before FormMitWertenBelegen runs so that the network branch below can
    ''' replace Label2's text first, and positioning comes last. The wait cursor covers the whole
    ''' sequence.
    ''' </summary>
    Private Sub Optionen_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Utility_ErrPos = "01:START"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Me.NichtAusfuehren = True

        Utility_ErrPos = "02:START"

        Me.Text = UDIALOG(1, 0)

        Me.RadioButton7.Text = UDIALOG(1, 3)
        Me.RadioButton8.Text = UDIALOG(1, 4)
        Me.RadioButton9.Text = UDIALOG(1, 49)
        Me.RadioButton10.Text = UDIALOG(1, 50)
        Me.RadioButton11.Text = UDIALOG(1, 51)
        Me.RadioButton12.Text = UDIALOG(1, 52)
        Me.RadioButton13.Text = UDIALOG(1, 53)
        Me.RadioButton14.Text = UDIALOG(1, 111)
        Me.RadioButton15.Text = UDIALOG(1, 162)
        Me.RadioButton16.Text = UDIALOG(1, 250)

        ' Buttons for languages 11 to 20 get the placeholder "-/-" instead of a text from the
        ' dialog table.
        Me.RadioButton17.Text = "-/-"
        Me.RadioButton18.Text = "-/-"
        Me.RadioButton19.Text = "-/-"
        Me.RadioButton20.Text = "-/-"
        Me.RadioButton21.Text = "-/-"
        Me.RadioButton22.Text = "-/-"
        Me.RadioButton23.Text = "-/-"
        Me.RadioButton24.Text = "-/-"
        Me.RadioButton25.Text = "-/-"
        Me.RadioButton26.Text = "-/-"

        Me.GBAusgabeSprache.Text = UDIALOG(1, 13)
        Me.GBWordFusszeilen.Text = UDIALOG(1, 24)
        Me.Label2.Text = UDIALOG(1, 25)
        Me.Label3.Text = UDIALOG(1, 26)
        Me.Label4.Text = UDIALOG(1, 27)
        Me.Label5.Text = UDIALOG(1, 28)
        Me.Label7.Text = UDIALOG(1, 30)
        Me.CB1.Text = UDIALOG(1, 38)
        Me.LabelInfo.Text = UDIALOG(1, 23)

        Me.GBWordBlattzahlAnlegen.Text = MDIALOG(0, 250)
        Me.CBWordBlatt01Anlegen.Text = MDIALOG(0, 251)
        Me.CBWordBlatt02Anlegen.Text = MDIALOG(0, 252)
        Me.ToolTip1.SetToolTip(Me.CBWordBlatt01Anlegen, MDIALOG(0, 261))
        Me.ToolTip1.SetToolTip(Me.CBWordBlatt02Anlegen, MDIALOG(0, 261))

        Me.GBAusgabeEinheiten.Text = MDIALOG(0, 262)
        Me.CBSIAusgabeEinheiten.Text = MDIALOG(0, 263)
        Me.Labelquerschnittsberechnung.Text = MDIALOG(0, 264)

        Utility_ErrPos = "03:START"
        Me.ToolStripEXIT_Ja.ToolTipText = MDIALOG(0, 29)

        Me.ToolTip1.SetToolTip(Me.CB1, UDIALOG(1, 39))

        Utility_ErrPos = "04:START"

        ' In this mode the first footer field is shown but locked, and Label2 gets a different
        ' text and tooltip. FormMitWertenBelegen still fills the field, and OptionenSpeichern
        ' still writes it back unchanged.
        If Utility_WelvenorNetz = True Then
            Me.Text1_0.Enabled = False
            Me.Label2.Text = UDIALOG(1, 29)
            Me.ToolTip1.SetToolTip(Me.Label2, UDIALOG(1, 48))
        End If

        Utility_ErrPos = "05:START"

        ' The result is ignored; the empty If body does nothing either way.
        If FormMitWertenBelegen("LOAD") = False Then
        End If

        Utility_ErrPos = "06:START"

        Call FormPosition()

        Utility_ErrPos = "09:START"

        ' Cleared only after the fill and positioning steps have both finished.
        Me.NichtAusfuehren = False

        Me.TopMost = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes every control back to the settings store and updates the shared Utility_ globals. A
    ''' changed print language reloads the print texts through DiaText.Druckbelegen and shows a
    ''' notice.
    ''' </summary>
    Private Sub OptionenSpeichern()

        Dim i1 As Int32
        Dim WordBlatt1 As String = ""
        Dim WordBlatt2 As String = ""

        Utility_ErrPos = "01:OptionenSpeichern"

        WordBlatt1 = "0"
        WordBlatt2 = "0"

        If Me.CBWordBlatt01Anlegen.Checked = True Then WordBlatt1 = "1"
        If Me.CBWordBlatt02Anlegen.Checked = True Then WordBlatt2 = "1"
        ' If the user clears both sheet boxes, both are stored as "1" and re-ticked on the form,
        ' so at least one sheet stays selected, as on load.
        If WordBlatt1 = "0" And WordBlatt2 = "0" Then
            WordBlatt1 = "1"
            Call UTILITYSchreibeVBREG("", "P0100", "WORDBlatt1", WordBlatt1)
            CBWordBlatt01Anlegen.Checked = True

            WordBlatt2 = "1"
            Call UTILITYSchreibeVBREG("", "P0100", "WORDBlatt2", WordBlatt2)
            CBWordBlatt02Anlegen.Checked = True
        Else
            Call UTILITYSchreibeVBREG("", "P0100", "WORDBlatt1", WordBlatt1)
            Call UTILITYSchreibeVBREG("", "P0100", "WORDBlatt2", WordBlatt2)
        End If

        ' The SI-units flag is stored as "1" when ticked and "0" otherwise.
        WordBlatt1 = "0"
        If Me.CBSIAusgabeEinheiten.Checked = True Then WordBlatt1 = "1"
        Call UTILITYSchreibeVBREG("", "P0100", "SIAusgabeEinheiten", WordBlatt1)

        ' Druck-Sprache ermitteln
        i1 = Utility_DruckSprache

        ' i1 holds the language in effect before saving. Each checked button sets
        ' Utility_DruckSprache to its button number minus six, stores that number as text under
        ' DruckSprache and reloads the print texts. If no button is checked, the language and
        ' stored value stay as they were.
        If Me.RadioButton7.Checked Then
            Utility_DruckSprache = 1
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "1")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton8.Checked Then
            Utility_DruckSprache = 2
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "2")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton9.Checked Then
            Utility_DruckSprache = 3
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "3")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton10.Checked Then
            Utility_DruckSprache = 4
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "4")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton11.Checked Then
            Utility_DruckSprache = 5
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "5")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton12.Checked Then
            Utility_DruckSprache = 6
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "6")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton13.Checked Then
            Utility_DruckSprache = 7
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "7")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton14.Checked Then
            Utility_DruckSprache = 8
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "8")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton15.Checked Then
            Utility_DruckSprache = 9
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "9")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton16.Checked Then
            Utility_DruckSprache = 10
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "10")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton17.Checked Then
            Utility_DruckSprache = 11
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "11")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton18.Checked Then
            Utility_DruckSprache = 12
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "12")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton19.Checked Then
            Utility_DruckSprache = 13
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "13")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton20.Checked Then
            Utility_DruckSprache = 14
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "14")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton21.Checked Then
            Utility_DruckSprache = 15
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "15")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton22.Checked Then
            Utility_DruckSprache = 16
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "16")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton23.Checked Then
            Utility_DruckSprache = 17
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "17")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton24.Checked Then
            Utility_DruckSprache = 18
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "18")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton25.Checked Then
            Utility_DruckSprache = 19
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "19")
            Call DiaText.Druckbelegen()
        End If
        If Me.RadioButton26.Checked Then
            Utility_DruckSprache = 20
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "20")
            Call DiaText.Druckbelegen()
        End If

        ' The notice appears only when the saved language differs from the one held in i1, so
        ' saving an unchanged language shows no message.
        If Utility_DruckSprache <> i1 Then
            Utility_Titel = UDIALOG(1, 16)
            Utility_Meldung = UDIALOG(1, 31)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
        End If

        ' Inverse of the mapping used on load: a ticked CB1 stores 0 and a cleared one stores 1,
        ' in both the global and the settings store.
        If CB1.Checked = True Then
            Utility_WORDFusszeilen = 0
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "WORDFusszeilen", "0")
        Else
            Utility_WORDFusszeilen = 1
            Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "WORDFusszeilen", "1")
        End If

        ' The trimmed footer texts replace the global array and are stored under section WORD with
        ' keys "00" to "03", which match array indexes 0 to 3.
        Utility_WORDFussFeld(0) = Trim(Me.Text1_0.Text)
        Utility_WORDFussFeld(1) = Trim(Me.Text1_1.Text)
        Utility_WORDFussFeld(2) = Trim(Me.Text1_2.Text)
        Utility_WORDFussFeld(3) = Trim(Me.Text1_3.Text)

        Call UTILITYSchreibeVBREG("", "WORD", "00", Utility_WORDFussFeld(0))
        Call UTILITYSchreibeVBREG("", "WORD", "01", Utility_WORDFussFeld(1))
        Call UTILITYSchreibeVBREG("", "WORD", "02", Utility_WORDFussFeld(2))
        Call UTILITYSchreibeVBREG("", "WORD", "03", Utility_WORDFussFeld(3))

        ' Reads the footer fields again right after writing them, using the same routine
        ' FormMitWertenBelegen calls, here tagged "OptionenSichern".
        Call UTILITYLeseWORDFussFeld("OptionenSichern")

    End Sub

End Class
