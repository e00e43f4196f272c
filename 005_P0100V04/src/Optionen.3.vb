' Localised options dialog. On load it fills the captions of its tabs, groups, buttons, labels and
' list columns from UDIALOG row 1. It then loads values and options, sets its size and position,
' and removes tabs depending on a permission check or a "WORD" action label. NichtAusfuehren stays
' true for the whole fill and is cleared once the form is ready. A Ctrl+Alt+Shift+A key handler
' appends four diagnostic rows to LV1, once per form instance.
Option Strict Off
Option Explicit On

Imports System.Security
Imports System.Security.Principal

Partial Public Class Optionen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set true at the start of Optionen_Load and false only after values, options, position and
    ''' the guarantee text have been applied, so any code reading it during that fill sees true.
    ''' </summary>
    Private NichtAusfuehren As Boolean      ' beim Eintritt nur den einen Durchlauf abhandeln

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach directly to these controls' events.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text0_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LV1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text1_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CB1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents LV2 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAktion As System.Windows.Forms.Label
    Friend WithEvents CB2 As System.Windows.Forms.CheckBox
    Friend WithEvents CB4 As System.Windows.Forms.CheckBox
    Friend WithEvents CB5 As System.Windows.Forms.CheckBox
    Friend WithEvents CB6 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' On Error Resume Next means a failing step is skipped and the following steps still run, so
    ''' the final UTILITYLeseSetze_FormPosition call is reached even if centring fails.
    ''' </summary>
    Private Sub FormPosition()
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"
        StartPosition = FormStartPosition.WindowsDefaultLocation
        AutoScroll = False
        Dim sz As New System.Drawing.Size
        ' The size is fixed at 840 x 575 and also used as MaximumSize, so the user cannot enlarge
        ' the dialog beyond it.
        sz.Width = 840
        sz.Height = 575
        MaximumSize = sz
        Size = sz
        Dim rc As New Rectangle
        ' "/" yields a Double that Option Strict Off converts implicitly, rounding half to even:
        ' on a 1920 x 1040 working area X = (1920-840)/2 = 540 and Y = (1040-575)/2 = 232.5, which
        ' becomes 232.
        rc.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        rc.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        rc.Width = Utility_Arbeitsflaeche.Width
        rc.Height = Utility_Arbeitsflaeche.Height
        DesktopBounds = rc
        Panel1.AutoScroll = False
        UTILITYLeseSetze_FormPosition(Me)
    End Sub

    Private Sub Optionen_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Sleep als locale static Variable
        Static Sleep As Integer = 0
        Dim zae1st As String = ""
        ' Fires only for A with Ctrl, Alt and Shift all held; a plain And is used, so all three
        ' flags are evaluated.
        If e.KeyCode = Keys.A AndAlso (e.Alt = True And e.Control = True And e.Shift = True) Then
            If Sleep = 0 Then
                Sleep = -1
                ' The drive-type row shows the drive type followed by the second value in square
                ' brackets.
                zae1st = Utility_ProgPfad_DriveType & " [" & Utility_BABSY32VonUSBGestartet_SNr & "]"
                Dim lvi As ListViewItem = New ListViewItem("Laufwerkstyp")
                With lvi
                    ' UseItemStyleForSubItems must be False, otherwise the sub-item's own colour
                    ' and font passed to SubItems.Add would be ignored in favour of the item's
                    ' style.
                    .UseItemStyleForSubItems = False
                    .ForeColor = Color.Blue
                    .Font = New Font("Arial", 10)
                    .SubItems.Add(zae1st, Color.Blue, Color.White, New Font("Arial", 10))
                End With
                LV1.Items.AddRange(New ListViewItem() {lvi})
                ' The variable is cleared and reused for each of the four rows: drive type,
                ' permitted, expiry date and registry tree.
                lvi = Nothing
                zae1st = Utility_BABSY32VonUSBGestartet_Erlaubt
                lvi = New ListViewItem("Laufwerk Erlaubt")
                With lvi
                    .UseItemStyleForSubItems = False
                    .ForeColor = Color.Blue
                    .Font = New Font("Arial", 10)
                    .SubItems.Add(zae1st, Color.Blue, Color.White, New Font("Arial", 10))
                End With
                LV1.Items.AddRange(New ListViewItem() {lvi})
                lvi = Nothing
                zae1st = Utility_BABSY32VonUSBGestartet_AblaufDatum
                lvi = New ListViewItem("Ablaufdatum")
                With lvi
                    .UseItemStyleForSubItems = False
                    .ForeColor = Color.Blue
                    .Font = New Font("Arial", 10)
                    .SubItems.Add(zae1st, Color.Blue, Color.White, New Font("Arial", 10))
                End With
                LV1.Items.AddRange(New ListViewItem() {lvi})
                lvi = Nothing
                zae1st = Utility_VBREGProgInit
                lvi = New ListViewItem("RegistryBaum")
                With lvi
                    .UseItemStyleForSubItems = False
                    .ForeColor = Color.Blue
                    .Font = New Font("Arial", 10)
                    .SubItems.Add(zae1st, Color.Blue, Color.White, New Font("Arial", 10))
                End With
                LV1.Items.AddRange(New ListViewItem() {lvi})
                lvi = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters: captions first, then values and options, then FormPosition, then tab removal,
    ''' and only then is NichtAusfuehren cleared and the WORD layout applied.
    ''' </summary>
    Private Sub Optionen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Utility_ErrPos = "01:START"
        Cursor.Current = Cursors.WaitCursor

        ' Raised before any control is filled, so the fill runs while the flag is true.
        NichtAusfuehren = True
        Utility_ErrPos = "02:START"
        ' Each control takes the text at UDIALOG(1, n); some indices are shared, e.g. 3 and 4 for
        ' both radio-button pairs and 37 for CB2 and CB3.
        Me.Text = UDIALOG(1, 0)
        TabPage1.Text = UDIALOG(1, 1)
        TabPage2.Text = UDIALOG(1, 14)
        TabPage3.Text = UDIALOG(1, 15)
        TabPage4.Text = UDIALOG(1, 2)
        '01052015
        TabPage5.Text = UDIALOG(1, 54)
        '01052015
        TabPage6.Text = UDIALOG(1, 127)
        RadioButton1.Text = UDIALOG(1, 3)
        RadioButton2.Text = UDIALOG(1, 4)
        RadioButton7.Text = UDIALOG(1, 3)
        RadioButton8.Text = UDIALOG(1, 4)
        RadioButton9.Text = UDIALOG(1, 49)
        RadioButton10.Text = UDIALOG(1, 50)
        RadioButton11.Text = UDIALOG(1, 51)
        RadioButton12.Text = UDIALOG(1, 52)
        RadioButton13.Text = UDIALOG(1, 53)
        RadioButton14.Text = UDIALOG(1, 111)
        RadioButton15.Text = UDIALOG(1, 162)
        RadioButton16.Text = UDIALOG(1, 250)
        ' RadioButton17 to RadioButton26 get the fixed text "-/-" rather than a dialog lookup.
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
        '08032012
        GroupBox1.Text = UDIALOG(1, 5)
        GroupBox2.Text = UDIALOG(1, 6)
        GroupBox5.Text = UDIALOG(1, 13)
        GroupBox6.Text = "" '27052014
        GroupBox7.Text = UDIALOG(1, 24)
        GroupBox8.Text = UDIALOG(1, 35)
        ' The caption appends the current date and time and the database user, separated by "]["
        ' and closed with "]".
        GroupBox9.Text = UDIALOG(1, 55) & Now & "][" & Utility_DatenbankUserImZugriff & "]"
        Label1.Text = UDIALOG(1, 7)
        Label2.Text = UDIALOG(1, 25)
        Label3.Text = UDIALOG(1, 26)
        Label4.Text = UDIALOG(1, 27)
        Label5.Text = UDIALOG(1, 28)
        Label6.Text = UDIALOG(1, 36)
        '30122010
        Label7.Text = UDIALOG(1, 30)
        Label8.Text = UDIALOG(1, 77)
        Label9.Text = UDIALOG(1, 78)
        Label10.Text = UDIALOG(1, 79)
        Label11.Text = UDIALOG(1, 9)
        Label13.Text = UDIALOG(1, 110)
        '02102012
        LV1.Columns(0).Text = UDIALOG(1, 21)
        LV1.Columns(1).Text = UDIALOG(1, 22)
        LabelInfo.Text = UDIALOG(1, 23)
        CB1.Text = UDIALOG(1, 38)
        CB2.Text = UDIALOG(1, 37)
        CB3.Text = UDIALOG(1, 37)
        CB4.Text = UDIALOG(1, 10)
        CB5.Text = UDIALOG(1, 11)
        CB6.Text = UDIALOG(1, 12)
        CB7.Text = UDIALOG(1, 103)
        CB8.Text = UDIALOG(1, 104)
        CB9.Text = UDIALOG(1, 105)
        CB10.Text = UDIALOG(1, 121)
        CB11.Text = UDIALOG(1, 122)
        CB12.Text = UDIALOG(1, 123)
        CB13.Text = UDIALOG(1, 163)
        RB1.Text = UDIALOG(1, 32)
        RB2.Text = UDIALOG(1, 33)
        RB3.Text = UDIALOG(1, 108)
        RB4.Text = UDIALOG(1, 109)
        LV2.Columns(0).Text = UDIALOG(1, 80)
        LV2.Columns(1).Text = UDIALOG(1, 81)
        LV2.Columns(2).Text = UDIALOG(1, 82)
        LV2.Columns(3).Text = UDIALOG(1, 83)
        Utility_ErrPos = "03:START"
        ToolStripButton1.ToolTipText = UDIALOG(1, 8)
        ToolTip1.SetToolTip(CB1, UDIALOG(1, 39))
        ToolTip1.SetToolTip(CB5, UDIALOG(1, 200))
        Utility_ErrPos = "04:START"
        ' When the network flag is set, both text boxes are disabled. Label1 and Label2 are
        ' relabelled with entry 29 and tooltip 48, overwriting the texts set just above, so this
        ' block must stay after them.
        If Utility_WelvenorNetz = True Then
            Text0_0.Enabled = False
            Label1.Text = UDIALOG(1, 29)
            ToolTip1.SetToolTip(Label1, UDIALOG(1, 48))
            Text1_0.Enabled = False
            Label2.Text = UDIALOG(1, 29)
            ToolTip1.SetToolTip(Label2, UDIALOG(1, 48))
        End If

        Utility_ErrPos = "05:START"
        ' The Boolean results are not acted on; the empty If blocks only call both loaders in
        ' order.
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        If FormMitOptionenBelegen("LOAD") = False Then
        End If
        Utility_ErrPos = "06:START"
        ' Positioning runs after the loaders have filled the form.
        FormPosition()

        Utility_ErrPos = "07:START"
        ' TabPage5 stays only when the OPTIONEN/DATENPOOL function is allowed.
        If UTILITYErlaubteFunktionen("OPTIONEN", "DATENPOOL") = True Then
        Else
            TabControl1.TabPages.Remove(TabPage5)
        End If

        Utility_ErrPos = "08:START"
        TabControl1.SelectedTab = TabPage1

        Utility_ErrPos = "09:START"
        ' The garantee text in RTB1 is shown with "ImmerAnzeigen", and the returned number is not
        ' used.
        If UTILITYZeigeGarantietext(RTB1, "ImmerAnzeigen") = 0 Then
        End If

        ' The error-position marker "09" is reused here, so a logged "09:START" can come from
        ' either step.
        Utility_ErrPos = "09:START"
        NichtAusfuehren = False
        TopMost = False
        Panel1.Visible = True
        Cursor.Current = Cursors.Default

        Utility_ErrPos = "10:START"
        ' The check trims and upper-cases the label, so " word " also matches. It shrinks the
        ' dialog to the first tab with GroupBox7 moved to the top left.
        If UCase(Trim(LabelAktion.Text)) = "WORD" Then
            GroupBox1.Visible = False
            GroupBox8.Visible = False
            GroupBox7.Left = 4
            GroupBox7.Top = 4

            TabControl1.TabPages.Remove(TabPage4)
            TabControl1.TabPages.Remove(TabPage2)
            TabControl1.TabPages.Remove(TabPage5)
            TabControl1.TabPages.Remove(TabPage3)
            TabControl1.TabPages.Remove(TabPage6)

            ' Fixed compact size 702 x 240, re-centred: on a 1920-wide working area Left =
            ' (1920-702)/2 = 609.
            Me.Width = 702
            Me.Height = 240
            TabControl1.Width = 692
            TabControl1.Height = 182
            TabPage1.BackColor = Color.Orange
            Me.Left = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
            Me.Top = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
            UTILITYLeseSetze_FormPosition(Me)
        End If

    End Sub

    ''' <summary>
    ''' One handler serves four text boxes. sender is an Object, so SelectionStart and
    ''' SelectionLength are late-bound under Option Strict Off, and entering a box selects all of
    ''' its text.
    ''' </summary>
    Private Sub Text0_0_Enter(sender As Object, e As EventArgs) Handles Text0_0.Enter, Text0_1.Enter, Text0_2.Enter, Text0_3.Enter
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub OptionenSpeichern1()
        Utility_ErrPos = "01:OptionenSpeichern1"
        ' The INI path is built by plain concatenation, so Utility_ProgPfadDaten has to end with a
        ' path separator for the file name to land in that folder.
        Dim zae2st As String = Utility_ProgPfadDaten & "BABSY32.INI"
        Dim zaeloP04 As String = Utility_NWUserName
    End Sub

End Class
