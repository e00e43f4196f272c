' Dialog form for entering saturated-steam sizing data: set pressure, constant and variable back
' pressure, mass flow, optional inlet and outlet design data, a calculation pressure, an own back
' pressure and cross-section details. On load, FormMitWertenBelegen copies the bau.form2_* values
' into the working arrays bau.form4_werte1/form4_unit and into the textboxes. Auslesen copies them
' back the other way. Each textbox is described by a fixed-column descriptor string in
' efelder1/efelder2 and an allowed-character string in erlaubt1/erlaubt2, which the key,
' validation and range-check handlers look up by control name. Any edit or unit change calls
' ErgebnisClear, which drops the computed cross-section, so the toolbar and ButtonQS must run
' Auslesen, then the checks, then BerechnenQS again.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.IO

Public Class sdaten3

    '###############################################
    '########               Sattdampf = SATTDAMPF(14)
    '###############################################
    Private Const eanz1 As Short = 15
    ''' <summary>
    ''' Descriptor per Text1_n field: column 1 is the type letter, columns 25-26 the unit group and
    ''' columns 28-29 the current unit code; the whole string is also handed to EingabeKontrolle.
    ''' </summary>
    Private efelder1() As String
    ''' <summary>
    ''' Characters a Text1_n field accepts in KeyPress; Chr(8) is included so Backspace is never
    ''' filtered out.
    ''' </summary>
    Private erlaubt1() As String
    ''' <summary>
    ''' Upper bound for the Text2_n descriptor arrays, giving slots 0 to 3.
    ''' </summary>
    Private Const eanz2 As Short = 3
    Private efelder2() As String
    Private erlaubt2() As String
    ''' <summary>
    ''' While True, KeyPress and CheckedChanged return at once, so filling controls during Load
    ''' cannot clear results or toggle the design-data group.
    ''' </summary>
    Private NichtAusfuehren As Boolean = True
    ''' <summary>
    ''' Receives informational lines from P0100_QSBerechnen.QuerschnittBerechnen; 11 slots, 0 to 10.
    ''' </summary>
    Private Querschnitt_Info(10) As String

    Public Sub New()
        MyBase.New()

        'The Me.InitializeComponent call is required for the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub sdaten3_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Marks the current step in the shared error-position string that the error message boxes
        ' show.
        Utility_ErrPos = "01:SDATEN3"

        ' The arrays must be sized here, before FormMitWertenBelegen writes descriptors into them;
        ' otherwise those writes would hit Nothing.
        ReDim efelder1(eanz1)
        ReDim erlaubt1(eanz1)
        ReDim efelder2(eanz2)
        ReDim erlaubt2(eanz2)

        Cursor.Current = Cursors.WaitCursor
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        ' Guards the handlers while controls are filled programmatically; it is cleared only after
        ' positioning finishes.
        NichtAusfuehren = True
        ' The form starts unmodified; the first ErgebnisClear sets the flag to -1.
        Global_FormModify = 0
        ' KeyPreview lets the form see key events before the focused textbox does.
        Me.KeyPreview = True

        FormBeschriftung()

        ' The result is not acted on; FormMitWertenBelegen catches its own errors and always
        ' returns True.
        If FormMitWertenBelegen("LOAD") = False Then
        End If

        FormPosition()

        NichtAusfuehren = False
        Cursor.Current = Cursors.Default

    End Sub
    Public Sub FormBeschriftung()

        ' All captions come from the MDIALOG text table, row 4 for this dialog, so the labels
        ' follow the selected language.
        Me.Text = MDIALOG(4, 1)                                         '"Sattdampf = SATTDAMPF(14)"

        Label1_0.Text = MDIALOG(4, 2)
        Label1_1.Text = MDIALOG(4, 3)
        Label1_2.Text = MDIALOG(4, 4)
        Label1_3.Text = MDIALOG(4, 6)

        Label1_10.Text = MDIALOG(4, 23)
        Label1_11.Text = MDIALOG(4, 24)
        Label1_12.Text = MDIALOG(4, 25)
        Label1_13.Text = MDIALOG(4, 26)

        Label1_14.Text = MDIALOG(4, 17)
        Label1_15.Text = MDIALOG(4, 19)

        GroupBox1.Text = MDIALOG(4, 12)

        CBAuslegungsdaten.Text = MDIALOG(4, 7)

        GroupBox3.Text = MDIALOG(4, 8)

        LabelQS1_0.Text = MDIALOG(4, 50)
        LabelQS1_1.Text = MDIALOG(4, 51)
        LabelQS1_2.Text = MDIALOG(4, 52)

        LabelQS4_0.Text = MDIALOG(4, 53)
        LabelQS4_1.Text = MDIALOG(4, 54)
        LabelQS4_2.Text = MDIALOG(4, 55)

        Label2_1.Text = MDIALOG(4, 56)
        Label2_2.Text = MDIALOG(4, 59)
        Label2_3.Text = MDIALOG(4, 60)

        GroupBox6.Text = MDIALOG(4, 57)
        GroupBox7.Text = MDIALOG(4, 58)

        ButtonQS.Text = MDIALOG(4, 61)
        ToolTip1.SetToolTip(ButtonQS, MDIALOG(4, 62))

        ' RTB1 must be writable while NochMehrHilfe fills it and is locked again afterwards; the
        ' braced tokens in this text are what the Enter handler searches for.
        RTB1.ReadOnly = False
        RTB1.Clear()
        RTB1.WordWrap = False
        ' The return value is ignored; an empty help text only means the Enter handler finds no
        ' anchors.
        If NochMehrHilfe(RTB1, "", "_ErwHilfe_Eingaben") = 0 Then
        End If

        If bau.form1_iSortiment <> 6 Then
        Else
        End If
        RTB1.ReadOnly = True

        ' RTB3 holds a red Arial 10 info text, written while temporarily unlocked.
        RTB3.ReadOnly = False
        RTB3.Clear()
        RTB3.WordWrap = True
        Call RTBInfoboxFuerEingabeHilfe_Beschreiben(RTB3, IDIALOG(2, 0), "", "Arial", 10, "RED", 0, 0)
        RTB3.ReadOnly = True

        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        ToolBarButton3.ToolTipText = MDIALOG(0, 52)

    End Sub
    Private Sub FormPosition()

        ' Layout errors are skipped so a failed property set cannot stop the form from opening.
        On Error Resume Next

        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        Dim neuehoehe As New Size
        ' Size and MaximumSize are both 964 x 426; because MaximumSize clamps the later
        ' DesktopBounds, the form ends up at the global left/top position with at most this size,
        ' even though the work-area width and height are requested.
        neuehoehe.Width = 964
        neuehoehe.Height = 426
        Me.MaximumSize = neuehoehe
        Me.Size = neuehoehe

        Dim neueposition As New Rectangle
        neueposition.X = Global_FormLinks
        neueposition.Y = Global_FormOben
        neueposition.Width = Utility_Arbeitsflaeche.Width
        neueposition.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = neueposition

        Me.AutoScroll = True

        ' ***********************************************
        GroupBox1.Left = 0
        GroupBox1.Top = 51

        GroupBox6.Visible = False
        GroupBox7.Visible = False

        ' GroupBox6 takes GroupBox2's slot and GroupBox7 aligns with GroupBox3, so in product
        ' range 6 they appear where the hidden boxes were.
        GroupBox6.Top = GroupBox2.Top
        GroupBox6.Left = GroupBox2.Left

        GroupBox7.Top = GroupBox3.Top

        ' Default help-box layout for all ranges except 6, which overrides it below.
        RTB1.Width = 516
        RTB1.Height = 294
        RTB1.Left = 420
        RTB1.Top = 28
        GroupBox3.Visible = True

        ' Product range 6 has no design-data block: the help box shrinks to 162 pixels and moves
        ' down, and GroupBox6/7 replace the checkbox and GroupBox2.
        If bau.form1_iSortiment = 6 Then

            RTB1.Width = 516
            RTB1.Height = 162
            RTB1.Left = 420
            RTB1.Top = 160
            CBAuslegungsdaten.Visible = False
            GroupBox2.Visible = False

            GroupBox6.Visible = True
            GroupBox7.Visible = True

        End If

    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick


        Dim i As Integer
        Dim BEnde As Integer

        ' The clicked button's index selects the navigation mode: 0 gives "", 1 gives "Z", 2 gives
        ' "V", and 3 keeps "?". Any other index leaves at once.
        i = ToolBar1.Buttons.IndexOf(e.Button)

        If i < 0 Or i > 3 Then
            Exit Sub
        End If

        Global_Navigator = "?"
        If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = ""
        If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z"
        If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V"

        ' Auslesen must run first so the range checks and EndKontrolle work on the current textbox
        ' contents.
        Call Auslesen()

        ' BEnde stays -1 only if every field passes; each failing field shows its own message, so
        ' several boxes can appear in a row.
        BEnde = -1

        If NochmalRangeKontrolle(Text1_0) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text1_1) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text1_2) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text1_3) = False Then BEnde = 0

        If NochmalRangeKontrolle(Text1_10) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text1_11) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text1_12) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text1_13) = False Then BEnde = 0

        If NochmalRangeKontrolle(Text1_14) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text1_15) = False Then BEnde = 0

        If NochmalRangeKontrolle(Text2_1) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text2_2) = False Then BEnde = 0
        If NochmalRangeKontrolle(Text2_3) = False Then BEnde = 0

        ' After a range error the dialog stays open and EndKontrolle is skipped.
        If BEnde = 0 Then Exit Sub
        Call EndKontrolle()
        '

        If bau.form1_iSortiment <> 6 Then
            If bau.form1_iMedium2_OK = 0 Then
                If Global_Navigator = "V" Then
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 34)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
                    Exit Sub
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Exit Sub
                End If
            End If

            Me.DialogResult = Windows.Forms.DialogResult.No
            Exit Sub

        End If

        ' In range 6, forward navigation also needs a computed cross-section: "" and "Z" close at
        ' once, "V" or "?" close only when the calculation flag is -1, otherwise a message appears
        ' and focus goes to ButtonQS.
        If bau.form1_iSortiment = 6 Then
            If bau.form1_iMedium2_OK = 0 Then
                If Global_Navigator = "V" Then
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 34)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
                    Exit Sub
                End If
            End If

            If Global_Navigator = "" Or Global_Navigator = "Z" Then
                Me.DialogResult = Windows.Forms.DialogResult.No
                Exit Sub
            End If

            If bau.form1_iQuerschnittBerechnet_OK = -1 Then
                Me.DialogResult = Windows.Forms.DialogResult.No
                Exit Sub
            End If

            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(1, 31)               ' "Funktion nicht möglich !" & Utility_NL & "Berechnung der Querschnitte nicht erfolgt."
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
            ButtonQS.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Sets bau.form1_iMedium2_OK to -1 and lowers it to 0 if any required value is missing or
    ''' inconsistent. Focus calls run in the order field 0, 14, 1, 2, 3, so the last failing field
    ''' in that order keeps the focus.
    ''' </summary>
    Public Sub EndKontrolle(Optional ByVal woher As String = "")

        On Error Resume Next
        Utility_ErrPos = "01:EndKontrolle"

        ' The optional woher argument is upper-cased but not used for any decision here.
        woher = woher.ToUpper()

        bau.form1_iMedium2_OK = -1

        Dim BEnde As Integer

        BEnde = -1


        ' MDEF marks an empty field: WertAuslesen stores it for blank text.
        If bau.form4_werte1(0) = MDEF Then
            BEnde = 0
            Text1_0.Focus()

        End If

        If bau.form4_werte1(14) = MDEF Then
            BEnde = 0
            Text1_14.Focus()
        End If

        ' Field 14 below field 0 is reported as information and makes the data invalid. For
        ' example, 8 against a set pressure of 10 fails, while equal values pass.
        If bau.form4_werte1(14) < bau.form4_werte1(0) Then

            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(4, 18)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, Utility_Titel)
            BEnde = 0
            Text1_14.Focus()

        End If


        If bau.form4_werte1(1) = MDEF Then
            BEnde = 0
            Text1_1.Focus()
        End If

        ' For the pressure-unit codes 2, 4, 6, 14 and 16, the constant back pressure must be
        ' strictly positive; zero or a negative entry fails even though its range allows -1.
        If bau.form2_u_pansprech = 2 Or bau.form2_u_pansprech = 4 Or
                bau.form2_u_pansprech = 6 Or bau.form2_u_pansprech = 14 Or
                bau.form2_u_pansprech = 16 Then
            If bau.form4_werte1(1) <= 0.0 Then
                BEnde = 0
                Text1_1.Focus()
            End If
        End If

        If bau.form4_werte1(2) = MDEF Then
            BEnde = 0
            Text1_2.Focus()
        End If

        If bau.form4_werte1(3) = MDEF Then
            BEnde = 0
            Text1_3.Focus()
        End If

        ' --------------------------
        If BEnde = 0 Then
            bau.form1_iMedium2_OK = 0
        End If

    End Sub
    ''' <summary>
    ''' Re-runs the same input check as Validating on one textbox and returns False after showing
    ''' the message when EingabeKontrolle reports code 1 or 2. The textbox itself is not changed
    ''' here, unlike in Validating.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean

        Dim BEnde1 As Boolean
        Dim BEnde As Integer
        Dim Meldung As String = ""
        Dim Ergebnis As String = ""
        Dim ziel As String = ""
        Dim Efeld As String = ""
        Dim ZusatzNachkommaStelle As Integer
        Dim aktion As String = ""

        On Error Resume Next
        '
        BEnde1 = True
        ' Late-bound Name/Text access relies on Option Strict Off; the descriptor is looked up by
        ' control name.
        ziel = sender.name
        Ergebnis = sender.text
        DatenZurTextboxErmitteln("EFELDER", ziel, Efeld, ZusatzNachkommaStelle)

        Call EingabeKontrolle(BEnde, Meldung, Efeld, Ergebnis, aktion, ZusatzNachkommaStelle, -1)

        If BEnde = 1 Then
            BEnde1 = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
        End If

        If BEnde = 2 Then
            BEnde1 = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
        End If

        NochmalRangeKontrolle = BEnde1

    End Function
    ''' <summary>
    ''' Copies all textbox values into bau.form4_werte1, fills blank back-pressure and
    ''' calculation-pressure fields with defaults, and mirrors values and units into the bau.form2_*
    ''' fields the calculation reads.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")

        ' Despite its name this is a UTF-16 UnicodeEncoding, so every character becomes two bytes;
        ' "AB" gives 4 bytes.
        Dim Encoding_ASCII As New System.Text.UnicodeEncoding

        ' With On Error Resume Next, a value that fails to convert skips that single WertAuslesen
        ' call and processing continues with the next field.
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper()
        bau.form2_QSTypBezeichnung = Trim(Text2_2.Text)
        ReDim bau.form2_QSTypBezeichnungUnicode(320)
        ' GetBytes returns a new array whose length follows the text, and it replaces the array
        ' created by the ReDim above.
        bau.form2_QSTypBezeichnungUnicode = Encoding_ASCII.GetBytes(bau.form2_QSTypBezeichnung)
        '
        bau.form2_QSFabrikat = Trim(Text2_3.Text)
        ReDim bau.form2_QSFabrikatUnicode(320)
        bau.form2_QSFabrikatUnicode = Encoding_ASCII.GetBytes(bau.form2_QSFabrikat)
        '
        ' ************************
        WertAuslesen(Text1_0, bau.form4_werte1(0))
        WertAuslesen(Text1_1, bau.form4_werte1(1))
        WertAuslesen(Text1_2, bau.form4_werte1(2))
        WertAuslesen(Text1_3, bau.form4_werte1(3))

        WertAuslesen(Text1_10, bau.form4_werte1(10))
        WertAuslesen(Text1_11, bau.form4_werte1(11))
        WertAuslesen(Text1_12, bau.form4_werte1(12))
        WertAuslesen(Text1_13, bau.form4_werte1(13))

        WertAuslesen(Text1_14, bau.form4_werte1(14))
        WertAuslesen(Text1_15, bau.form4_werte1(15))

        WertAuslesen(Text2_1, bau.form2_QSAlphawert)

        '
        If bau.form4_werte1(1) = MDEF Then
            UNITRcode = UnitUmrechnen(0.0F, bau.form4_unit(1), 1, 1, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0.0F
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra
            bau.form4_werte1(1) = UNITErgebnis
            WertAufbereiten1(bau.form4_werte1(1), efelder1(1), Text1_1)
        End If
        '
        If bau.form4_werte1(2) = MDEF Then
            UNITRcode = UnitUmrechnen(0.0F, bau.form4_unit(2), 1, 1, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0.0F
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra
            bau.form4_werte1(2) = UNITErgebnis
            WertAufbereiten1(bau.form4_werte1(2), efelder1(2), Text1_2)
        End If

        ' A blank calculation pressure defaults to the set pressure, both as a value and as text,
        ' so EndKontrolle's field 14 check then passes with equal values.
        If bau.form4_werte1(14) = MDEF Then
            bau.form4_werte1(14) = bau.form4_werte1(0)
            Text1_14.Text = Text1_0.Text
        End If

        ' Indexes 0-3 and 10-15 of form4_werte1/form4_unit map one-to-one onto the named
        ' bau.form2_* fields; FormMitWertenBelegen uses the same mapping in reverse.
        bau.form2_pansprech = bau.form4_werte1(0)
        bau.form2_pgegen_kon = bau.form4_werte1(1)
        bau.form2_pgegen_var = bau.form4_werte1(2)
        bau.form2_massenstrom = bau.form4_werte1(3)

        bau.form2_ADruckEintritt = bau.form4_werte1(10)
        bau.form2_ATempEintritt = bau.form4_werte1(11)
        bau.form2_ADruckAustritt = bau.form4_werte1(12)
        bau.form2_ATempAustritt = bau.form4_werte1(13)

        bau.form2_pberechnen = bau.form4_werte1(14)
        bau.form2_peigengegendruck = bau.form4_werte1(15)

        bau.form2_u_pansprech = bau.form4_unit(0)
        bau.form2_u_pgegen_kon = bau.form4_unit(1)
        bau.form2_u_pgegen_var = bau.form4_unit(2)
        bau.form2_u_massenstrom = bau.form4_unit(3)

        bau.form2_u_ADruckEintritt = bau.form4_unit(10)
        bau.form2_u_ATempEintritt = bau.form4_unit(11)
        bau.form2_u_ADruckAustritt = bau.form4_unit(12)
        bau.form2_u_ATempAustritt = bau.form4_unit(13)

        bau.form2_u_pberechnen = bau.form4_unit(14)
        bau.form2_u_peigengegendruck = bau.form4_unit(15)

        '
        bau.form27_m_oder_v = 0
        If bau.form2_massenstrom <> MDEF Then
            bau.form27_m_oder_v = 1
        End If

    End Sub
    ''' <summary>
    ''' Fills descriptors, allowed characters, working arrays, unit labels and textboxes from
    ''' bau.form2_*. Any exception is shown with the error position and the function still returns
    ''' True.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean

        Utility_ErrPos = "01:FormMitWertenBelegen"

        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper())

        Try

            ' Each descriptor is "type-min-max-group-unit" in fixed columns. Example: "N-
            ' 0.10-      1000-01-" plus unit 3 gives group "01" at columns 25-26 and "03" at
            ' 28-29. The unit suffix is overwritten again further down once form4_unit has been
            ' reloaded.
            efelder1(0) = "N-      0.10-      1000-01-" & Format(bau.form4_unit(0), "00")
            efelder1(1) = "N-     -1.00-      1000-01-" & Format(bau.form4_unit(1), "00")
            efelder1(2) = "N-     -1.00-      1000-01-" & Format(bau.form4_unit(2), "00")
            efelder1(3) = "N-      0.00-   9999999-07-" & Format(bau.form4_unit(3), "00")

            efelder1(10) = "N-      0.10-      1000-01-" & Format(bau.form4_unit(10), "00")
            efelder1(11) = "N-   -268.00-      1000-02-" & Format(bau.form4_unit(11), "00")
            efelder1(12) = "N-      0.10-      1000-01-" & Format(bau.form4_unit(12), "00")
            efelder1(13) = "N-   -268.00-      1000-02-" & Format(bau.form4_unit(13), "00")

            efelder1(14) = "N-     0.005-      1000-01-" & Format(bau.form4_unit(14), "00")
            efelder1(15) = "N-      0.10-      1000-01-" & Format(bau.form4_unit(15), "00")


            ' Digits, space, the locale decimal separator and Backspace are accepted; "-" is added
            ' only for the back-pressure, mass-flow and temperature fields, so pressures 0, 10,
            ' 12, 14 and 15 cannot be typed negative.
            erlaubt1(0) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt1(1) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(2) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(3) = "0123456789- " & Utility_sdecimal & Chr(8)

            erlaubt1(10) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt1(11) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(12) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt1(13) = "0123456789- " & Utility_sdecimal & Chr(8)

            erlaubt1(14) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt1(15) = "0123456789 " & Utility_sdecimal & Chr(8)

            ' ***********************************************
            bau.form4_werte1(0) = bau.form2_pansprech
            bau.form4_werte1(1) = bau.form2_pgegen_kon
            bau.form4_werte1(2) = bau.form2_pgegen_var
            bau.form4_werte1(3) = bau.form2_massenstrom

            ' ***********************************************
            bau.form4_werte1(10) = bau.form2_ADruckEintritt
            bau.form4_werte1(11) = bau.form2_ATempEintritt
            bau.form4_werte1(12) = bau.form2_ADruckAustritt
            bau.form4_werte1(13) = bau.form2_ATempAustritt

            bau.form4_werte1(14) = bau.form2_pberechnen
            bau.form4_werte1(15) = bau.form2_peigengegendruck

            ' If any of the four inlet/outlet design values is set, the design-data group opens at
            ' height 116 and the checkbox is ticked; otherwise it collapses to 16. NichtAusfuehren
            ' is still True, so setting Checked here does not toggle the height again.
            Dim iTemp As Integer = 0

            If bau.form4_werte1(10) <> MDEF Then iTemp = -1
            If bau.form4_werte1(11) <> MDEF Then iTemp = -1
            If bau.form4_werte1(12) <> MDEF Then iTemp = -1
            If bau.form4_werte1(13) <> MDEF Then iTemp = -1
            If iTemp = 0 Then
                GroupBox2.Height = 16
                CBAuslegungsdaten.Checked = False
            Else
                GroupBox2.Height = 116
                CBAuslegungsdaten.Checked = True
            End If

            ' ***********************************************

            bau.form4_unit(0) = bau.form2_u_pansprech
            bau.form4_unit(1) = bau.form2_u_pgegen_kon
            bau.form4_unit(2) = bau.form2_u_pgegen_var
            bau.form4_unit(3) = bau.form2_u_massenstrom

            bau.form4_unit(10) = bau.form2_u_ADruckEintritt
            bau.form4_unit(11) = bau.form2_u_ATempEintritt
            bau.form4_unit(12) = bau.form2_u_ADruckAustritt
            bau.form4_unit(13) = bau.form2_u_ATempAustritt

            bau.form4_unit(14) = bau.form2_u_pberechnen
            bau.form4_unit(15) = bau.form2_u_peigengegendruck

            ' The descriptors were built with the old form4_unit codes; rewriting columns 28-29
            ' aligns them with the units just copied from bau.form2_u_*.
            Mid(efelder1(0), 28, 2) = Format(bau.form2_u_pansprech, "00")
            Mid(efelder1(1), 28, 2) = Format(bau.form2_u_pgegen_kon, "00")
            Mid(efelder1(2), 28, 2) = Format(bau.form2_u_pgegen_var, "00")
            Mid(efelder1(3), 28, 2) = Format(bau.form2_u_massenstrom, "00")

            Mid(efelder1(10), 28, 2) = Format(bau.form2_u_ADruckEintritt, "00")
            Mid(efelder1(11), 28, 2) = Format(bau.form2_u_ATempEintritt, "00")
            Mid(efelder1(12), 28, 2) = Format(bau.form2_u_ADruckAustritt, "00")
            Mid(efelder1(13), 28, 2) = Format(bau.form2_u_ATempAustritt, "00")

            Mid(efelder1(14), 28, 2) = Format(bau.form2_u_pberechnen, "00")
            Mid(efelder1(15), 28, 2) = Format(bau.form2_u_peigengegendruck, "00")


            '
            Call UnitLabelBelegen(LabelUnit1_0, Utility_Sprache, 1, bau.form4_unit(0))
            Call UnitLabelBelegen(LabelUnit1_1, Utility_Sprache, 1, bau.form4_unit(1))
            Call UnitLabelBelegen(LabelUnit1_2, Utility_Sprache, 1, bau.form4_unit(2))
            Call UnitLabelBelegen(LabelUnit1_3, Utility_Sprache, 7, bau.form4_unit(3))

            Call UnitLabelBelegen(LabelUnit1_10, Utility_Sprache, 1, bau.form4_unit(10))
            Call UnitLabelBelegen(LabelUnit1_11, Utility_Sprache, 2, bau.form4_unit(11))
            Call UnitLabelBelegen(LabelUnit1_12, Utility_Sprache, 1, bau.form4_unit(12))
            Call UnitLabelBelegen(LabelUnit1_13, Utility_Sprache, 2, bau.form4_unit(13))

            Call UnitLabelBelegen(LabelUnit1_14, Utility_Sprache, 1, bau.form4_unit(14))
            Call UnitLabelBelegen(LabelUnit1_15, Utility_Sprache, 1, bau.form4_unit(15))

            ' Values equal to MDEF appear as empty textboxes.
            Call WertAufbereiten1(bau.form4_werte1(0), efelder1(0), Text1_0)
            Call WertAufbereiten1(bau.form4_werte1(1), efelder1(1), Text1_1)
            Call WertAufbereiten1(bau.form4_werte1(2), efelder1(2), Text1_2)
            Call WertAufbereiten1(bau.form4_werte1(3), efelder1(3), Text1_3)

            Call WertAufbereiten1(bau.form4_werte1(10), efelder1(10), Text1_10)
            Call WertAufbereiten1(bau.form4_werte1(11), efelder1(11), Text1_11)
            Call WertAufbereiten1(bau.form4_werte1(12), efelder1(12), Text1_12)
            Call WertAufbereiten1(bau.form4_werte1(13), efelder1(13), Text1_13)

            Call WertAufbereiten1(bau.form4_werte1(14), efelder1(14), Text1_14)
            Call WertAufbereiten1(bau.form4_werte1(15), efelder1(15), Text1_15)


            ' "A" descriptors and empty allowed strings mark free-text fields; KeyPress applies no
            ' character filter to them.
            efelder2(0) = "A-          -          -  -  "
            ' The alpha value has range 0.01 to 1, group 21 and unit 03, and always shows "-" as
            ' its unit.
            efelder2(1) = "N-      0.01-         1-21-03"
            efelder2(2) = "A-          -          -  -  "
            efelder2(3) = "A-          -          -  -  "

            erlaubt2(0) = ""
            erlaubt2(1) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt2(2) = ""
            erlaubt2(3) = ""

            Call WertAufbereiten1(bau.form2_QSAlphawert, efelder2(1), Text2_1)
            LabelUnit2_1.Text = "-"

            ' Type designation and make are stored as UTF-16 byte arrays and converted back into
            ' their string fields before being shown.
            UTILITYUnicode_AufString(bau.form2_QSTypBezeichnungUnicode, bau.form2_QSTypBezeichnung)
            Text2_2.Text = Trim(bau.form2_QSTypBezeichnung)

            UTILITYUnicode_AufString(bau.form2_QSFabrikatUnicode, bau.form2_QSFabrikat)
            Text2_3.Text = Trim(bau.form2_QSFabrikat)

            ' A cross-section already computed earlier (flag -1) is shown again instead of being
            ' cleared.
            If bau.form1_iQuerschnittBerechnet_OK = -1 Then
                ErgebnisBelegenQS("FormMitWertenBelegen", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)
            End If

        Catch myException As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL        ' "Unerwarteter Fehler !" & NL
            Utility_Meldung = Utility_Meldung & myException.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
        End Try
        '
        Utility_ErrPos = "99:FormMitWertenBelegen"

    End Function
    ''' <summary>
    ''' Formats a stored value for display: group and unit are read from columns 25-26 and 28-29 of
    ''' the descriptor and passed to UnitAufbereiten; MDEF yields an empty textbox. The result is
    ''' passed through the shared UNIT* variables.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)

        Dim result As String = ""

        If wert <> MDEF Then
            UNITGruppe = Val(Mid(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            result = RTrim(UNITra)
        End If

        C.Text = result

    End Sub
    ''' <summary>
    ''' Reverses WertAufbereiten1: empty or all-space text becomes MDEF. Anything else is converted
    ''' implicitly to Single under Option Strict Off, so a non-numeric entry raises an error in the
    ''' caller.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)

        If C.Text = Space(Len(C.Text)) Then
            wert = MDEF
        Else
            wert = C.Text
        End If

    End Sub
    ''' <summary>
    ''' Discards the computed cross-section: flag to 0, result labels emptied, the three
    ''' area/diameter results set to MDEF, and the form marked as modified.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility_ErrPos = "01:ErgebnisClear"

        Woher = Woher.ToUpper()

        aktion = aktion.ToUpper()

        bau.form1_iQuerschnittBerechnet_OK = 0

        LabelQS2_0.Text = ""
        LabelQS2_1.Text = ""
        LabelQS2_2.Text = ""

        bau.form2_QS_a0eff_mm2 = MDEF
        bau.form2_QS_a0erf_mm2 = MDEF
        bau.form2_QS_d0erf_mm = MDEF

        Utility_ErrPos = "02:ErgebnisClear"
        '
        Global_FormModify = -1
        '
    End Sub
    ''' <summary>
    ''' One handler for all unit buttons. Pressure buttons share one unit chosen through
    ''' LabelUnit1_0 for fields 0, 1, 2, 10, 12, 14 and 15; the temperature buttons share one unit
    ''' for 11 and 13; mass flow has its own.
    ''' </summary>
    Private Sub ButtonUnit1_0_Click(sender As Object, e As EventArgs) Handles ButtonUnit1_14.Click, ButtonUnit1_15.Click, ButtonUnit1_2.Click, ButtonUnit1_10.Click, ButtonUnit1_12.Click, ButtonUnit1_0.Click, ButtonUnit1_1.Click,
        ButtonUnit1_3.Click, ButtonUnit1_11.Click, ButtonUnit1_13.Click
        '
        Utility_ErrPos = "01:ButtonUnit1_0_Click"
        '
        Dim R As Integer
        Dim C As Label
        Dim iin, iout, iaus, EinheitAlt As Integer
        Dim i As String

        i = sender.name
        i = i.ToUpper()

        If i = "BUTTONUNIT1_0" Or
            i = "BUTTONUNIT1_1" Or
            i = "BUTTONUNIT1_2" Or
            i = "BUTTONUNIT1_10" Or
            i = "BUTTONUNIT1_12" Or
            i = "BUTTONUNIT1_14" Or
            i = "BUTTONUNIT1_15" Then

            C = LabelUnit1_0
            iin = 0
            iaus = 1
            EinheitAlt = bau.form4_unit(iin)

            ' EinheitAusFormWaehlen returns -1 when a new unit was chosen and passes it back in
            ' iout; any other result leaves everything unchanged.
            R = EinheitAusFormWaehlen(C, iin, iaus, EinheitAlt, efelder1(iin), iout)

            If R = -1 Then
                bau.AusgabeUnit(iaus) = iout
                bau.form4_unit(0) = iout
                bau.form4_unit(1) = iout
                bau.form4_unit(2) = iout
                bau.form4_unit(10) = iout
                bau.form4_unit(12) = iout
                bau.form4_unit(14) = iout
                bau.form4_unit(15) = iout

                LabelUnit1_1.Text = LabelUnit1_0.Text
                LabelUnit1_2.Text = LabelUnit1_0.Text
                LabelUnit1_10.Text = LabelUnit1_0.Text
                LabelUnit1_12.Text = LabelUnit1_0.Text
                LabelUnit1_14.Text = LabelUnit1_0.Text
                LabelUnit1_15.Text = LabelUnit1_0.Text

                ' Columns 28-29 of each descriptor must carry the new code, because
                ' WertAufbereiten1 and the input checks read the unit from there.
                Mid(efelder1(1), 28, 2) = Format(iout, "00")
                Mid(efelder1(2), 28, 2) = Format(iout, "00")
                Mid(efelder1(10), 28, 2) = Format(iout, "00")
                Mid(efelder1(12), 28, 2) = Format(iout, "00")
                Mid(efelder1(14), 28, 2) = Format(iout, "00")
                Mid(efelder1(15), 28, 2) = Format(iout, "00")

                Call ErgebnisClear()
                ' Auslesen copies the new pressure units into bau.form2_u_*.
                Call Auslesen("BUTTONUNIT")

            End If

        End If

        ' ******************************************
        If i = "BUTTONUNIT1_11" Or
            i = "BUTTONUNIT1_13" Then

            C = LabelUnit1_11
            iin = 11
            iaus = 2
            EinheitAlt = bau.form4_unit(iin)

            R = EinheitAusFormWaehlen(C, iin, iaus, EinheitAlt, efelder1(iin), iout)

            If R = -1 Then
                bau.AusgabeUnit(iaus) = iout
                bau.form4_unit(11) = iout
                bau.form4_unit(13) = iout

                LabelUnit1_11.Text = LabelUnit1_11.Text
                LabelUnit1_13.Text = LabelUnit1_11.Text

                ' This branch calls ClearResult but not Auslesen, so the temperature units reach
                ' bau.form2_u_* only on the next Auslesen.
                Mid(efelder1(11), 28, 2) = Format(iout, "00")
                Mid(efelder1(13), 28, 2) = Format(iout, "00")

                Call ErgebnisClear()

            End If

        End If

        ' ******************************************
        If i = "BUTTONUNIT1_3" Then

            C = LabelUnit1_3
            iin = 3
            iaus = 7
            EinheitAlt = bau.form4_unit(iin)

            R = EinheitAusFormWaehlen(C, iin, iaus, EinheitAlt, efelder1(iin), iout)         'es wird iout zurück übergeben


            If R = -1 Then
                bau.AusgabeUnit(iaus) = iout
                bau.form4_unit(iin) = iout
                Call ErgebnisClear()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Looks up a textbox by name, case-insensitively, returning its descriptor ("EFELDER") or
    ''' allowed characters ("ERLAUBT") in v1. An unknown name leaves v1 unchanged, and the extra
    ''' decimal count is always returned as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        '
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper()
        TextboxName = TextboxName.ToUpper()
        '
        ZusatzNachkommanStelle = 0
        ' *************************************
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        '
        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)

            If TextboxName = "TEXT1_10" Then v1 = erlaubt1(10)
            If TextboxName = "TEXT1_11" Then v1 = erlaubt1(11)
            If TextboxName = "TEXT1_12" Then v1 = erlaubt1(12)
            If TextboxName = "TEXT1_13" Then v1 = erlaubt1(13)

            If TextboxName = "TEXT1_14" Then v1 = erlaubt1(14)
            If TextboxName = "TEXT1_15" Then v1 = erlaubt1(15)

            If TextboxName = "TEXT2_0" Then v1 = erlaubt2(0)
            If TextboxName = "TEXT2_1" Then v1 = erlaubt2(1)
            If TextboxName = "TEXT2_2" Then v1 = erlaubt2(2)
            If TextboxName = "TEXT2_3" Then v1 = erlaubt2(3)
        End If
        '
        Utility_ErrPos = "04:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)

            If TextboxName = "TEXT1_10" Then v1 = efelder1(10)
            If TextboxName = "TEXT1_11" Then v1 = efelder1(11)
            If TextboxName = "TEXT1_12" Then v1 = efelder1(12)
            If TextboxName = "TEXT1_13" Then v1 = efelder1(13)

            If TextboxName = "TEXT1_14" Then v1 = efelder1(14)
            If TextboxName = "TEXT1_15" Then v1 = efelder1(15)

            If TextboxName = "TEXT2_0" Then v1 = efelder2(0)
            If TextboxName = "TEXT2_1" Then v1 = efelder2(1)
            If TextboxName = "TEXT2_2" Then v1 = efelder2(2)
            If TextboxName = "TEXT2_3" Then v1 = efelder2(3)
        End If

    End Sub
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown,
        Text1_3.KeyDown, Text1_10.KeyDown, Text1_11.KeyDown, Text1_12.KeyDown, Text1_13.KeyDown,
        Text1_14.KeyDown, Text2_1.KeyDown, Text1_15.KeyDown,
        Text2_2.KeyDown, Text2_3.KeyDown
        ' *************************
        Dim i As String = ""
        '
        i = sender.name
        i = i.ToUpper()

        ' Delete does not raise KeyPress, so the result and Text1_14 are cleared here instead.
        If e.KeyCode = Keys.Delete Then
            Call ErgebnisClear()
            If i = "TEXT1_0" Then Text1_14.Text = ""
        End If

    End Sub
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress,
        Text1_3.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, Text1_12.KeyPress, Text1_13.KeyPress,
        Text1_14.KeyPress, Text2_1.KeyPress, Text1_15.KeyPress,
        Text2_2.KeyPress, Text2_3.KeyPress
        '
        Dim i As String = ""
        Dim ZusatzNachkommaStelle As Integer
        Dim Inhalt, Temp, c As String

        Dim TextBoxName As String = ""
        Dim B As Integer

        If NichtAusfuehren = True Then Exit Sub

        ' Enter is turned into Tab so it moves to the next field; Handled stops the textbox from
        ' processing it.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")        ' ohne Scroll down
            Exit Sub
        End If

        Call DatenZurTextboxErmitteln("EFELDER", sender.name, i, ZusatzNachkommaStelle)

        c = Mid(i, 1, 1)
        ' For numeric fields, both "." and "," become the locale separator before filtering. For
        ' example, with "," as the separator a typed "." turns into "," and then passes erlaubt.
        If c = "N" Then
            '---------------------------------------------------------------
            Temp = e.KeyChar
            If Temp = "." And Utility_sdecimal = "," Then
                e.KeyChar = Utility_sdecimal
            ElseIf Temp = "," And Utility_sdecimal = "." Then
                e.KeyChar = Utility_sdecimal
            End If
        End If
        '---------------------------------------------------------------
        TextBoxName = sender.name
        TextBoxName = TextBoxName.ToUpper()
        Call DatenZurTextboxErmitteln("ERLAUBT", TextBoxName, i, ZusatzNachkommaStelle)
        ' Characters not in the allowed string beep and are discarded; an empty allowed string
        ' (text fields) accepts everything.
        If i <> "" Then
            Inhalt = e.KeyChar
            B = i.IndexOf(Inhalt)
            If B = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If
        '
        Call ErgebnisClear()
        '
        If TextBoxName = "TEXT1_0" Then Text1_14.Text = ""


    End Sub
    ''' <summary>
    ''' Hides the info box that Enter opens for Text1_15.
    ''' </summary>
    Private Sub Text1_15_Leave(sender As Object, e As EventArgs) Handles Text1_15.Leave
        GBInfo2.Visible = False
    End Sub
    Private Sub Text1_0_Enter(sender As Object, e As EventArgs) Handles Text1_0.Enter, Text1_1.Enter,
        Text1_2.Enter, Text1_3.Enter,
        Text1_10.Enter, Text1_11.Enter,
        Text1_12.Enter, Text1_13.Enter,
        Text1_14.Enter, Text1_15.Enter,
        Text2_1.Enter, Text2_2.Enter, Text2_3.Enter

        ' Selecting the whole content lets a new entry replace the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
        '
        Try
            Dim a, BB As Integer
            Dim f1, Such1 As String

            f1 = ""
            Such1 = ""
            '
            f1 = sender.name
            f1 = f1.ToUpper()
            ' The part after "_" becomes a search token. For example, Text1_14 searches "{14}" in
            ' the help text, while all Text2 fields search "{}".
            a = InStr(f1, "_")
            Such1 = Mid(f1, a + 1)
            Such1 = "{" & Such1 & "}"

            If Mid(f1, 1, 5) = "TEXT2" Then Such1 = "{}"

            BB = RTB1.Find(Such1)
            ' Find returns -1 when the token is missing; that case, and a match at position 0,
            ' both scroll the help to the top.
            If BB > 0 Then
                RTB1.ScrollToCaret()
            Else
                RTB1.SelectionStart = 0
                RTB1.ScrollToCaret()
            End If

            ' *******
            If f1 = "TEXT1_15" Then
                GBInfo2.Top = 180
                GBInfo2.Left = GroupBox3.Left
                GBInfo2.Width = GroupBox3.Width
                GBInfo2.Visible = True
            End If

        Catch
        End Try
        '
    End Sub
    ''' <summary>
    ''' Field-level check on leaving a textbox. Code 1 empties the field, code 2 keeps the text, and
    ''' both cancel so focus stays and show the message. Otherwise the text is replaced by
    ''' EingabeKontrolle's reformatted result, right-trimmed.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating,
    Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_10.Validating, Text1_11.Validating,
    Text1_12.Validating, Text1_13.Validating, Text1_14.Validating, Text1_15.Validating,
    Text2_1.Validating, Text2_2.Validating, Text2_3.Validating

        ' *************************
        Dim Meldung As String = ""
        Dim ziel As String = ""
        Dim Efeld As String = ""
        Dim wert As Integer
        Dim Ergebnis As String = ""
        Dim Ergebnis1 As String = ""

        '
        ziel = sender.name
        ziel = ziel.ToUpper()
        Dim ZusatzNachkommaStelle As Integer
        DatenZurTextboxErmitteln("EFELDER", ziel, Efeld, ZusatzNachkommaStelle)
        '
        Ergebnis = sender.Text
        Call EingabeKontrolle(wert, Meldung, Efeld, Ergebnis, Ergebnis1, ZusatzNachkommaStelle, -1)

        If wert = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        Else
            '
            If wert = 2 Then
                e.Cancel = True
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = Meldung
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
            Else
                ' *************************************************
                sender.Text = RTrim(Ergebnis1)
            End If
            Exit Sub
        End If
        '
    End Sub
    ' ####### QQQQQQQQQQQQQQQQQ
    Private Sub BerechnenQS()

        ' Runs the cross-section calculation: output goes through a Debug trace listener to a
        ' file, flags are reset, inputs are prepared, and on success the results are stored in
        ' bau.form2_QS_* and shown.
        Utility_ErrPos = "00:BerechnenQS"

        Dim Hcursor As Cursor
        ' Variablen nötig für Fun QuerschnittBerechnen
        Dim pansprech As Single                 ' Ansprechdruck in bar (Ü)
        Dim pgegen_kon As Single                ' konstanter Gegendruck in bar (Ü)
        Dim pgegen_var As Single                ' variabler Gegendruck (Druckverlust in der Austrittsleitung) in bar (Ü)
        Dim Massenstrom As Single               ' Massenstrom in Kg/h
        Dim pverblock As Single                 ' Verstelldruck in bar (Ü)
        Dim Wert06, Wert07, Wert08, Wert09, Wert10 As Single
        Dim Wert11, Wert12, Wert13, Wert14, Wert15 As Single
        Dim Wert16, Wert17, Wert18, Wert19, Wert20 As Single
        Dim Wert21, Wert22, Wert23, Wert24, Wert25 As Single
        Dim Wert26, Wert27, Wert28, Wert29, Wert30 As Single
        Dim Wert31, Wert32, Wert33, Wert34, Wert35 As Single
        Dim Wert36, Wert37, Wert38 As Single

        Dim errcode As Integer
        Dim iStaRue As Integer                  ' Flag: Stauscheibenrückführung 1=JA, 2=NEIN, 3=Ohne Stauscheibe
        Dim iLeitungsverlust As Integer         ' gibt an, ob der zu hohe Leitungsverlust berücksichtigt werden soll

        Dim Wert39, Wert40, Wert41, Wert42 As Single

        ' für Fileausgabe

        Dim sw As TextWriterTraceListener = Nothing
        Dim dateiname As String = ""

        ' If the trace file cannot be created, sw stays Nothing and the calculation runs without
        ' it.
        Try
            dateiname = Global_QuerschnittBerechnen
            sw = New _
            TextWriterTraceListener(System.IO.File.CreateText(dateiname))
            Debug.Listeners.Add(sw)
        Catch e As Exception
            '           
        End Try
        '------------------------------------------------------------

        Utility_ErrPos = "01:BerechnenQS"

        Hcursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' Initialisieren

        bau.form1_iVentilGewaehlt_OK = 0
        bau.form1_iEndauslegung_OK = 0 ' Auslegung nicht beendet
        bau.form1_iQuerschnittBerechnet_OK = 0
        ToolBarButton3.Enabled = (bau.form1_iQuerschnittBerechnet_OK)
        '  **********************************************
        ' Alle Werte aufbereiten
        '  **********************************************

        Utility_ErrPos = "02:BerechnenQS"


        ' AlleWerteAufbereiten fills all inputs by reference; only some of them are passed on to
        ' QuerschnittBerechnen.
        Call AlleWerteAufbereiten("BerechnenQS", pansprech, pgegen_kon, pgegen_var, Massenstrom, pverblock,
                             Wert06, Wert07, Wert08, Wert09, Wert10, Wert11, Wert12, Wert13, Wert14, Wert15,
                             Wert16, Wert17, Wert18, Wert19, Wert20, Wert21, Wert22, Wert23, Wert24, Wert25,
                             Wert26, Wert27, Wert28, Wert29, Wert30, Wert31, Wert32, Wert33, Wert34, Wert35,
                             Wert36, Wert37, Wert38, Wert39, Wert40, Wert41, Wert42)


        ' A blank alpha value defaults to 1.0 and is shown in Text2_1.
        If bau.form2_QSAlphawert = MDEF Then
            bau.form2_QSAlphawert = 1.0F
            Call WertAufbereiten1(bau.form2_QSAlphawert, efelder2(1), Text2_1)
        End If

        iStaRue = 0
        iLeitungsverlust = 0

        ' **********************************************
        ' Berechnen des Querschnitts
        ' **********************************************
        Utility_ErrPos = "03:BerechnenQS"
        errcode = P0100_QSBerechnen.QuerschnittBerechnen(sw, Querschnitt_Info, iStaRue, iLeitungsverlust, bau.form2_iregelwerk, bau.form2_imedium, bau.form2_QSAlphawert, pansprech,
                                      pgegen_kon, pgegen_var, Massenstrom, pverblock, Wert07, Wert08, Wert09,
                                      Wert10, Wert11, Wert12, Wert13, Wert14, Wert15, Wert16,
                                      Wert18, Wert19, Wert20, Wert21,
                                      bau.form2_QS_a0eff_mm2, bau.form2_QS_a0erf_mm2, bau.form2_QS_d0erf_mm)

        ' errcode 1 leaves the flags at 0 and the results unset; any other value is treated as
        ' success and sets all three flags to -1, which also enables ToolBarButton3.
        If errcode = 1 Then
        Else
            Utility_ErrPos = "04:BerechnenQS"
            bau.form1_iVentilGewaehlt_OK = -1
            bau.form1_iEndauslegung_OK = -1
            bau.form1_iQuerschnittBerechnet_OK = -1
            ToolBarButton3.Enabled = (bau.form1_iQuerschnittBerechnet_OK)
            Utility_ErrPos = "05:BerechnenQS"
            Call ErgebnisBelegenQS("BerechnenQS", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)
        End If

        ' ***************************
        '  Fehler-kontrolle
        Utility_ErrPos = "99:BerechnenQS"
        '
        Try
            sw.Flush()
            Debug.Listeners.Remove(sw)
            sw.Close()
        Catch e As Exception
            '           
        End Try
        ' With debug logging off (Utility_DebugLog = 0), the trace file is deleted after the run.
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
        End If
        Cursor.Current = Hcursor

    End Sub
    ''' <summary>
    ''' Auslesen must come before EndKontrolle, which checks the freshly stored values; the
    ''' calculation starts only when EndKontrolle has left the flag at -1.
    ''' </summary>
    Private Sub ButtonQS_Click(sender As Object, e As EventArgs) Handles ButtonQS.Click

        Utility_ErrPos = "01:ButtonQS_Click"
        Call Auslesen("BerechnenQS")
        Call EndKontrolle()

        If bau.form1_iMedium2_OK = 0 Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(1, 34)               ' "Funktion nicht möglich !" & Utility_NL & "Berechnung der Querschnitte nicht erfolgt."
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If

        Call BerechnenQS()

    End Sub
    ''' <summary>
    ''' GroupBox2's height, not the checkbox state, decides the direction. Collapsing clears the
    ''' four design fields so the next Auslesen stores MDEF for them; either way the result is
    ''' discarded.
    ''' </summary>
    Private Sub CBAuslegungsdaten_CheckedChanged(sender As Object, e As EventArgs) Handles CBAuslegungsdaten.CheckedChanged

        Utility_ErrPos = "01:CheckBox1_CBAuslegungsdaten"

        If NichtAusfuehren = True Then Exit Sub

        If GroupBox2.Height = 116 Then
            GroupBox2.Height = 16
            Text1_0.Focus()
            Text1_10.Text = ""
            Text1_11.Text = ""
            Text1_12.Text = ""
            Text1_13.Text = ""

        Else
            GroupBox2.Height = 116
            Text1_10.Focus()

        End If

        Call ErgebnisClear()

    End Sub
    ''' <summary>
    ''' Each click switches the help text between normal and 1.5x zoom.
    ''' </summary>
    Private Sub RTB1_Click(sender As Object, e As EventArgs) Handles RTB1.Click
        If RTB1.ZoomFactor = 1.0 Then
            RTB1.ZoomFactor = 1.5
        Else
            RTB1.ZoomFactor = 1.0
        End If
    End Sub
End Class
