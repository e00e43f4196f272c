' Collects the operating data of the medium (pressures, temperatures, mass or volume flow,
' density, viscosity and related values) in a dialog and transfers them into the shared
' GlobalBufferV4.bau record. Loading labels the controls from the MDIALOG text table, fills the
' help boxes and sizes the window, with a different group layout when form1_iSortiment is 6. A
' toolbar click drives the exit path in a fixed order: Auslesen copies every text box into
' form6_werte1 and the form2_* fields, NochmalRangeKontrolle rechecks each box against its allowed
' range, and EndKontrolle sets form1_iMedium4_OK from the required fields. Only after these steps
' is DialogResult set, or a message is shown and the dialog stays open.
Option Strict Off
Option Explicit On
Partial Public Class sdaten5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Arrays are sized first; NichtAusfuehren stays True while FormBeschriftung,
    ''' FormMitWertenBelegen and FormPosition write to the controls and is cleared only afterwards,
    ''' with the wait cursor shown meanwhile.
    ''' </summary>
    Private Sub sdaten5_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Utility_ErrPos = "01" & ":SDATEN5"
        '------- Dimensionierungen
        ReDim efelder1(15)
        ReDim erlaubt1(15)
        ReDim efelder2(3)
        ReDim erlaubt2(3)
        Cursor.Current = Cursors.WaitCursor
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
        NichtAusfuehren = True
        Global_FormModify = 0
        Me.KeyPreview = True
        FormBeschriftung()
        ' The result of FormMitWertenBelegen is not acted on; loading continues either way.
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        FormPosition()
        NichtAusfuehren = False
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Every caption and tooltip is taken from the MDIALOG table, row 6 for the form and row 0 for
    ''' the toolbar. Control numbers and table columns do not run in parallel, e.g. Label1_14 takes
    ''' column 17 and Label1_15 column 30, so the column for a new label has to be looked up rather
    ''' than inferred.
    ''' </summary>
    Public Sub FormBeschriftung()
        '-----------------------------------------------------------------------------------Form_Main
        Me.Text = MDIALOG(6, 1)
        Label1_0.Text = MDIALOG(6, 2)
        Label1_1.Text = MDIALOG(6, 3)
        Label1_2.Text = MDIALOG(6, 4)
        Label1_3.Text = MDIALOG(6, 5)
        Label1_4.Text = MDIALOG(6, 6)
        Label1_5.Text = MDIALOG(6, 7)
        Label1_21.Text = MDIALOG(6, 8)
        Label1_22.Text = MDIALOG(6, 9)
        Label1_23.Text = MDIALOG(6, 10)
        Label1_20.Text = MDIALOG(6, 11)

        Label1_10.Text = MDIALOG(6, 23)  ' eintr. Druck
        Label1_11.Text = MDIALOG(6, 24)  ' Temperatur
        Label1_12.Text = MDIALOG(6, 25)  ' austr. Druck
        Label1_13.Text = MDIALOG(6, 26)  ' Temperatur
        Label1_14.Text = MDIALOG(6, 17)  'Druck bei QS-Berechnungen
        Label1_15.Text = MDIALOG(6, 30)  ' Massenstrom
        GroupBox1.Text = MDIALOG(6, 12)    ' Daten des Mediums im Betriebszustand
        GroupBox2.Text = MDIALOG(6, 29)    'Eingabeinfo
        CBAuslegungsdaten.Text = MDIALOG(6, 27)
        GroupBox4.Text = MDIALOG(6, 28)    'Bitte füllen Sie die gelben Felder aus!
        Label2.Text = MDIALOG(6, 13)
        Button1.Text = MDIALOG(6, 14)
        LabelQS1_0.Text = MDIALOG(6, 50)
        LabelQS1_1.Text = MDIALOG(6, 51)
        LabelQS1_2.Text = MDIALOG(6, 52)
        LabelQS4_0.Text = MDIALOG(6, 53)
        LabelQS4_1.Text = MDIALOG(6, 54)
        LabelQS4_2.Text = MDIALOG(6, 55)
        Label2_1.Text = MDIALOG(6, 56)
        Label2_2.Text = MDIALOG(6, 59)
        Label2_3.Text = MDIALOG(6, 60)
        GroupBox6.Text = MDIALOG(6, 57)
        GroupBox7.Text = MDIALOG(6, 58)
        ButtonQS.Text = MDIALOG(6, 61)
        ToolTip1.SetToolTip(ButtonQS, MDIALOG(6, 62))
        ' Hilfsfenster
        RTB1.ReadOnly = False
        RTB1.Clear()
        RTB1.WordWrap = False
        If NochMehrHilfe(RTB1, "", "_ErwHilfe_Eingaben") = 0 Then
        End If
        If GlobalBufferV4.bau.form1_iSortiment = 6 Then
        End If
        RTB1.ReadOnly = True
        ' Hinweise zur Eingabe
        RTB3.ReadOnly = False
        RTB3.Clear()
        RTB3.WordWrap = True
        ' RTB3 receives the input hint text IDIALOG(2, 0) in red Arial 10, with word wrap on,
        ' unlike RTB1.
        RTBInfoboxFuerEingabeHilfe_Beschreiben(RTB3, IDIALOG(2, 0), "", "Arial", 10, "RED", 0, 0)
        RTB3.ReadOnly = True

        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        ToolBarButton3.ToolTipText = MDIALOG(0, 52)

        ToolTip1.SetToolTip(Text2_0, MDIALOG(6, 15))
        ToolTip1.SetToolTip(Button1, MDIALOG(6, 16))
        ToolTip1.SetToolTip(Text1_4, MDIALOG(6, 21))
        ToolTip1.SetToolTip(Text1_5, MDIALOG(6, 22))
        ToolTip1.SetToolTip(Text1_21, MDIALOG(6, 19))
        ToolTip1.SetToolTip(Text1_22, MDIALOG(6, 20))

    End Sub

    ''' <summary>
    ''' Window size is the smaller of 964 x 670 and the work area on each axis; e.g. a work area of
    ''' 1280 x 600 gives 964 x 600. MaximumSize is set to that same size, so DesktopBounds, which
    ''' asks for the full work area at Global_FormLinks/Global_FormOben, is held to it; AutoScroll
    ''' lets the content scroll when the window is smaller than the layout.
    ''' </summary>
    Private Sub FormPosition()
        ' Errors in the layout code are skipped, so one failing assignment does not stop the
        ' remaining positioning.
        On Error Resume Next
        Utility_ErrPos = "01" & ":FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Dim groesse As Size
        groesse.Width = 964
        groesse.Height = 670

        If Utility_Arbeitsflaeche.Width < groesse.Width Then groesse.Width = Utility_Arbeitsflaeche.Width
        If Utility_Arbeitsflaeche.Height < groesse.Height Then groesse.Height = Utility_Arbeitsflaeche.Height
        Me.MaximumSize = groesse
        Me.Size = groesse

        Dim Position As Rectangle
        Position.X = Global_FormLinks
        Position.Y = Global_FormOben
        Position.Width = Utility_Arbeitsflaeche.Width
        Position.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = Position
        Me.AutoScroll = True
        '------------------------------------------Fixpositionierungen
        GroupBox1.Left = 0
        GroupBox1.Top = 51
        GroupBox6.Visible = False
        GroupBox7.Visible = False
        ' GroupBox6 takes GroupBox3's place and GroupBox7 GroupBox4's vertical position; both stay
        ' hidden unless form1_iSortiment is 6, in which case GroupBox3 is hidden instead.
        GroupBox6.Top = GroupBox3.Top
        GroupBox6.Left = GroupBox3.Left
        GroupBox7.Top = GroupBox4.Top
        RTB1.Width = 516
        RTB1.Height = 542
        RTB1.Left = 420
        RTB1.Top = 28
        GroupBox3.Visible = True
        ' In that layout RTB1 keeps its width and left edge but is shortened from 542 to 410 and
        ' moved down from 28 to 160.
        If GlobalBufferV4.bau.form1_iSortiment = 6 Then
            RTB1.Width = 516
            RTB1.Height = 410
            RTB1.Left = 420
            RTB1.Top = 160
            CBAuslegungsdaten.Visible = False
            GroupBox3.Visible = False
            GroupBox6.Visible = True
            GroupBox7.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Button index maps to the navigator: 0 to "", 1 to "Z", 2 to "V", 3 stays "?"; any other
    ''' index returns before anything is read.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim index As Integer
        Dim index1 As Integer
        'UPGRADE_WARNING: Der Standardwert der Eigenschaft ToolBar1.Buttons() wurde geändert in IndexOf().
        index = ToolBar1.Buttons.IndexOf(eventArgs.Button)
        Select Case index
            Case 0, 1, 2, 3
            Case Else : Exit Sub
        End Select
        Global_Navigator = "?"
        If ToolBar1.Buttons.IndexOf(eventArgs.Button) = 0 Then Global_Navigator = ""
        If ToolBar1.Buttons.IndexOf(eventArgs.Button) = 1 Then Global_Navigator = "Z"
        If ToolBar1.Buttons.IndexOf(eventArgs.Button) = 2 Then Global_Navigator = "V"
        ' Auslesen must run before the range checks because it can write default values back into
        ' Text1_1, Text1_2 and Text1_14, and those texts are then what gets checked.
        Auslesen()
        index1 = -1
        ' Every box is checked without stopping at the first failure, so each invalid entry shows
        ' its own message; a single failure leaves index1 at 0 and the handler returns without
        ' calling EndKontrolle.
        If NochmalRangeKontrolle(Text1_0) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_1) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_2) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_3) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_4) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_5) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_21) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_22) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_23) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_20) = False Then index1 = 0

        If NochmalRangeKontrolle(Text1_10) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_11) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_12) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_13) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_14) = False Then index1 = 0
        If NochmalRangeKontrolle(Text1_15) = False Then index1 = 0
        If NochmalRangeKontrolle(Text2_0) = False Then index1 = 0
        If NochmalRangeKontrolle(Text2_1) = False Then index1 = 0
        If NochmalRangeKontrolle(Text2_2) = False Then index1 = 0
        If NochmalRangeKontrolle(Text2_3) = False Then index1 = 0
        If index1 = 0 Then Exit Sub
        ' EndKontrolle sets form1_iMedium4_OK, which the branches below read: -1 when all required
        ' data is present, 0 when something is missing.
        EndKontrolle()
        ' Outside form1_iSortiment 6, DialogResult.No is set in every case except missing data
        ' with navigator "V", which only shows a critical message and keeps the form open.
        If Not (GlobalBufferV4.bau.form1_iSortiment = 6) Then
            If GlobalBufferV4.bau.form1_iMedium4_OK = 0 Then
                If Global_Navigator = "V" Then
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 34)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.No
                End If
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.No
            End If
        ElseIf GlobalBufferV4.bau.form1_iSortiment = 6 Then
            'Pumpendaten erst sinnvoll, wenn QS-Daten Q und H ermittelt sind
            If GlobalBufferV4.bau.form1_iMedium4_OK = 0 Then
                ' With form1_iSortiment 6 and missing data, only "V" stops here with a message;
                ' "", "Z" and "?" continue to the tests below.
                If Global_Navigator = "V" Then
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 34) 'Nicht alle Daten verfügbar!Bei manchen Daten gibt es Fehler."
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    Exit Sub
                End If
            End If
            ' "" and "Z" always leave with No; "V" and "?" leave only when
            ' form1_iQuerschnittBerechnet_OK is -1. Trace: navigator "V", data complete, cross
            ' section not yet computed, so the message appears, focus moves to ButtonQS and the
            ' form stays open.
            If Global_Navigator = "" Or Global_Navigator = "Z" Then
                Me.DialogResult = System.Windows.Forms.DialogResult.No
                Exit Sub
            ElseIf GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK = -1 Then
                Me.DialogResult = System.Windows.Forms.DialogResult.No
                Exit Sub
            Else
                Utility_Titel = UDIALOG(0, 0) 'Berechnen
                Utility_Meldung = MDIALOG(1, 31) 'Pumpendaten erst sinnvoll, wenn QS-Daten Q und H ermittelt sind.
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                ButtonQS.Focus()
                Exit Sub
            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Starts by assuming success (-1) and drops to 0 when any required slot of form6_werte1 still
    ''' holds MDEF or fails a cross check. Each failure moves the focus, so the box of the last
    ''' failing check ends up focused. Reads form6_werte1 and form2_u_pansprech, both filled by
    ''' Auslesen, which therefore has to run first.
    ''' </summary>
    Public Sub EndKontrolle(Optional ByVal woher As String = "")
        ' Nach Pruefung auf Pflichtfelder an dieser Stelle abschliessend:
        On Error Resume Next
        Utility_ErrPos = "01" & ":EndKontrolle"
        woher = woher.ToUpper()
        GlobalBufferV4.bau.form1_iMedium4_OK = -1
        Dim index As Integer
        index = -1
        If GlobalBufferV4.bau.form6_werte1(0) = MDEF Then
            index = 0 : Text1_0.Focus()
        End If
        If GlobalBufferV4.bau.form6_werte1(14) = MDEF Then
            index = 0 : Text1_14.Focus()
        End If
        ' The index-14 pressure must not be below the index-0 pressure; this raises an information
        ' box. Because Auslesen replaces a missing index 14 with index 0, the two are then equal
        ' and no message appears, e.g. Text1_0 = 10 and Text1_14 empty gives 10 and 10.
        If GlobalBufferV4.bau.form6_werte1(14) < GlobalBufferV4.bau.form6_werte1(0) Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(6, 18)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            index = 0 : Text1_14.Focus()
        End If
        If GlobalBufferV4.bau.form6_werte1(1) = MDEF Then
            index = 0 : Text1_1.Focus()
        End If
        ' For unit codes 2, 4, 6, 14 or 16 of the index-0 pressure, the index-1 value must also be
        ' above zero, not merely defined; with other codes zero passes.
        If GlobalBufferV4.bau.form2_u_pansprech = 2 Or GlobalBufferV4.bau.form2_u_pansprech = 4 Or GlobalBufferV4.bau.form2_u_pansprech = 6 Or GlobalBufferV4.bau.form2_u_pansprech = 14 Or GlobalBufferV4.bau.form2_u_pansprech = 16 Then
            If GlobalBufferV4.bau.form6_werte1(1) <= 0 Then
                index = 0 : Text1_1.Focus()
            End If
        End If
        If GlobalBufferV4.bau.form6_werte1(2) = MDEF Then
            index = 0 : Text1_2.Focus()
        End If
        If GlobalBufferV4.bau.form6_werte1(3) = MDEF Then
            index = 0 : Text1_3.Focus()
        End If
        ' Of each pair only one value is needed: index 4 or 5 (mass or volume flow), and index 6
        ' or 7; the check fails only when both are undefined.
        If GlobalBufferV4.bau.form6_werte1(4) = MDEF And GlobalBufferV4.bau.form6_werte1(5) = MDEF Then
            index = 0 : Text1_4.Focus()
        End If
        If GlobalBufferV4.bau.form6_werte1(6) = MDEF And GlobalBufferV4.bau.form6_werte1(7) = MDEF Then
            index = 0 : Text1_21.Focus()
        End If
        If GlobalBufferV4.bau.form6_werte1(8) = MDEF Then
            index = 0 : Text1_23.Focus()
        End If
        ' Index 9 is required only when form2_SchallAktiviert is -1.
        If GlobalBufferV4.bau.form2_SchallAktiviert = -1 Then
            If GlobalBufferV4.bau.form6_werte1(9) = MDEF Then
                index = 0 : Text1_20.Focus()
            End If
        End If
        If index = 0 Then
            GlobalBufferV4.bau.form1_iMedium4_OK = 0
        End If
    End Sub
    ''' <summary>
    ''' Finds the allowed range for the box by its control name through
    ''' DatenZurTextboxErmitteln("EFELDER", ...), passes the current text to EingabeKontrolle, and
    ''' returns False with a critical message for return codes 1 and 2; any other code returns True.
    ''' Name and Text are read late-bound, which Option Strict Off permits.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean
        Dim Rcode As Integer
        Dim Mitteilung As String = ""
        Dim Erlaubt As String = ""
        Dim variable As String = ""
        Dim wert As String = ""
        Dim warnung As String = ""

        ' With errors resumed, a failure in the lookup or the check leaves the result True and
        ' Rcode at 0, so the box counts as valid.
        On Error Resume Next
        NochmalRangeKontrolle = True
        variable = sender.name
        wert = sender.text
        Dim Index As Integer
        DatenZurTextboxErmitteln("EFELDER", variable, Erlaubt, Index)
        Call EingabeKontrolle(Rcode, Mitteilung, Erlaubt, wert, warnung, Index, -1)
        If Rcode = 1 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Mitteilung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
        '
        If Rcode = 2 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Mitteilung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
    End Function

    ''' <summary>
    ''' Moves the dialog contents into GlobalBufferV4.bau in two stages: first the text boxes into
    ''' form6_werte1 and the string fields, filling defaults for some undefined slots, then those
    ''' values and their units from form6_werte1 and form6_unit into the form2_* fields.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")
        Dim UnicodeEncoding1 As System.Text.UnicodeEncoding = New System.Text.UnicodeEncoding()
        On Error Resume Next
        Utility_ErrPos = "01" & ":Auslesen"
        woher = woher.ToUpper()
        GlobalBufferV4.bau.form6_Medium = Trim(Text2_0.Text)
        ReDim GlobalBufferV4.bau.form6_MediumUnicode(160)
        ' GetBytes returns a new UTF-16 array with two bytes per character, which takes the place
        ' of the array from the ReDim, e.g. a five-character medium name gives 10 bytes.
        GlobalBufferV4.bau.form6_MediumUnicode = UnicodeEncoding1.GetBytes(GlobalBufferV4.bau.form6_Medium)
        GlobalBufferV4.bau.form2_QSTypBezeichnung = Trim(Text2_2.Text)
        ReDim GlobalBufferV4.bau.form2_QSTypBezeichnungUnicode(320)
        GlobalBufferV4.bau.form2_QSTypBezeichnungUnicode = UnicodeEncoding1.GetBytes(GlobalBufferV4.bau.form2_QSTypBezeichnung)
        GlobalBufferV4.bau.form2_QSFabrikat = Trim(Text2_3.Text)
        ReDim GlobalBufferV4.bau.form2_QSFabrikatUnicode(320)
        GlobalBufferV4.bau.form2_QSFabrikatUnicode = UnicodeEncoding1.GetBytes(GlobalBufferV4.bau.form2_QSFabrikat)
        WertAuslesen(Text1_0, GlobalBufferV4.bau.form6_werte1(0))
        WertAuslesen(Text1_1, GlobalBufferV4.bau.form6_werte1(1))
        WertAuslesen(Text1_2, GlobalBufferV4.bau.form6_werte1(2))
        WertAuslesen(Text1_3, GlobalBufferV4.bau.form6_werte1(3))
        WertAuslesen(Text1_4, GlobalBufferV4.bau.form6_werte1(4))
        WertAuslesen(Text1_5, GlobalBufferV4.bau.form6_werte1(5))
        ' Box numbers and slots differ here: Text1_21, Text1_22, Text1_23 and Text1_20 feed slots
        ' 6, 7, 8 and 9.
        WertAuslesen(Text1_21, GlobalBufferV4.bau.form6_werte1(6))
        WertAuslesen(Text1_22, GlobalBufferV4.bau.form6_werte1(7))
        WertAuslesen(Text1_23, GlobalBufferV4.bau.form6_werte1(8))
        WertAuslesen(Text1_20, GlobalBufferV4.bau.form6_werte1(9))

        WertAuslesen(Text1_10, GlobalBufferV4.bau.form6_werte1(10))
        WertAuslesen(Text1_11, GlobalBufferV4.bau.form6_werte1(11))
        WertAuslesen(Text1_12, GlobalBufferV4.bau.form6_werte1(12))
        WertAuslesen(Text1_13, GlobalBufferV4.bau.form6_werte1(13))

        WertAuslesen(Text1_14, GlobalBufferV4.bau.form6_werte1(14))
        WertAuslesen(Text1_15, GlobalBufferV4.bau.form6_werte1(15))
        WertAuslesen(Text2_1, GlobalBufferV4.bau.form2_QSAlphawert)
        ' An undefined index-1 value becomes zero in its own unit: 0 is converted from
        ' form6_unit(1), an undefined result is forced to 0, the value is formatted by
        ' UnitAufbereiten and written back to both the buffer and Text1_1, so EndKontrolle then
        ' finds it defined.
        If GlobalBufferV4.bau.form6_werte1(1) = MDEF Then
            ' Verzögerungsschicht mit Ausgangseinheit
            UNITRcode = UnitUmrechnen(0, GlobalBufferV4.bau.form6_unit(1), 1, 1, UNITErgebnis) : If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra
            GlobalBufferV4.bau.form6_werte1(1) = UNITErgebnis
            WertAufbereiten1(GlobalBufferV4.bau.form6_werte1(1), efelder1(1), Text1_1, 0)
        End If
        ' Same default as for index 1, applied to index 2 and Text1_2.
        If GlobalBufferV4.bau.form6_werte1(2) = MDEF Then
            ' Verzögerungsschicht mit Ausgangseinheit
            UNITRcode = UnitUmrechnen(0, GlobalBufferV4.bau.form6_unit(2), 1, 1, UNITErgebnis) : If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra
            GlobalBufferV4.bau.form6_werte1(2) = UNITErgebnis
            WertAufbereiten1(GlobalBufferV4.bau.form6_werte1(2), efelder1(2), Text1_2, 0)
        End If
        ' A missing index 14 takes both the value and the text of index 0.
        If GlobalBufferV4.bau.form6_werte1(14) = MDEF Then
            GlobalBufferV4.bau.form6_werte1(14) = GlobalBufferV4.bau.form6_werte1(0)
            Text1_14.Text = Text1_0.Text
        End If


        ' The form2_* copies are what EndKontrolle reads for the unit test on form2_u_pansprech.
        GlobalBufferV4.bau.form2_pansprech = GlobalBufferV4.bau.form6_werte1(0)
        GlobalBufferV4.bau.form2_pgegen_kon = GlobalBufferV4.bau.form6_werte1(1)
        GlobalBufferV4.bau.form2_pgegen_var = GlobalBufferV4.bau.form6_werte1(2)
        GlobalBufferV4.bau.form2_temp = GlobalBufferV4.bau.form6_werte1(3)
        GlobalBufferV4.bau.form2_massenstrom = GlobalBufferV4.bau.form6_werte1(4)
        GlobalBufferV4.bau.form2_volumenstrom = GlobalBufferV4.bau.form6_werte1(5)
        GlobalBufferV4.bau.form2_rho_fluess = GlobalBufferV4.bau.form6_werte1(6)
        GlobalBufferV4.bau.form2_bez_rho_fluess = GlobalBufferV4.bau.form6_werte1(7)
        GlobalBufferV4.bau.form2_visco = GlobalBufferV4.bau.form6_werte1(8)
        GlobalBufferV4.bau.form2_dampfueberdruck = GlobalBufferV4.bau.form6_werte1(9)
        GlobalBufferV4.bau.form2_ADruckEintritt = GlobalBufferV4.bau.form6_werte1(10)
        GlobalBufferV4.bau.form2_ATempEintritt = GlobalBufferV4.bau.form6_werte1(11)
        GlobalBufferV4.bau.form2_ADruckAustritt = GlobalBufferV4.bau.form6_werte1(12)
        GlobalBufferV4.bau.form2_ATempAustritt = GlobalBufferV4.bau.form6_werte1(13)
        GlobalBufferV4.bau.form2_pberechnen = GlobalBufferV4.bau.form6_werte1(14)
        GlobalBufferV4.bau.form2_peigengegendruck = GlobalBufferV4.bau.form6_werte1(15)
        GlobalBufferV4.bau.form2_u_pansprech = GlobalBufferV4.bau.form6_unit(0)
        GlobalBufferV4.bau.form2_u_pgegen_kon = GlobalBufferV4.bau.form6_unit(1)
        GlobalBufferV4.bau.form2_u_pgegen_var = GlobalBufferV4.bau.form6_unit(2)
        GlobalBufferV4.bau.form2_u_temp = GlobalBufferV4.bau.form6_unit(3)
        GlobalBufferV4.bau.form2_u_massenstrom = GlobalBufferV4.bau.form6_unit(4)
        GlobalBufferV4.bau.form2_u_volumenstrom = GlobalBufferV4.bau.form6_unit(5)
        GlobalBufferV4.bau.form2_u_rho_fluess = GlobalBufferV4.bau.form6_unit(6)
        GlobalBufferV4.bau.form2_u_visco = GlobalBufferV4.bau.form6_unit(8)
        GlobalBufferV4.bau.form2_u_dampfueberdruck = GlobalBufferV4.bau.form6_unit(9)
        GlobalBufferV4.bau.form2_u_ADruckEintritt = GlobalBufferV4.bau.form6_unit(10)
        GlobalBufferV4.bau.form2_u_ATempEintritt = GlobalBufferV4.bau.form6_unit(11)
        GlobalBufferV4.bau.form2_u_ADruckAustritt = GlobalBufferV4.bau.form6_unit(12)
        GlobalBufferV4.bau.form2_u_ATempAustritt = GlobalBufferV4.bau.form6_unit(13)
        GlobalBufferV4.bau.form2_u_pberechnen = GlobalBufferV4.bau.form6_unit(14)
        GlobalBufferV4.bau.form2_u_peigengegendruck = GlobalBufferV4.bau.form6_unit(15)


        ' 1 when mass flow is given, even if volume flow is too, 2 when only volume flow is given,
        ' 0 when neither is.
        GlobalBufferV4.bau.form27_m_oder_v = 0
        If Not (GlobalBufferV4.bau.form2_massenstrom = MDEF) Then GlobalBufferV4.bau.form27_m_oder_v = 1 Else If Not (GlobalBufferV4.bau.form2_volumenstrom = MDEF) Then GlobalBufferV4.bau.form27_m_oder_v = 2

    End Sub

End Class
