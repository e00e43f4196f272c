' Implements a Windows Forms dialog for entering pressures, temperatures and mass flow, with
' optional inlet/outlet data and, when form1_iSortiment is 6, a cross-section calculation inside
' the dialog. On load, FormMitWertenBelegen copies values and unit codes from the shared
' GlobalBufferV4.bau record into form5_werte1/form5_unit. It then formats them into the textboxes,
' using per-field descriptor strings (efelder1/efelder2) and allowed-key sets (erlaubt1/erlaubt2).
' KeyPress filters keystrokes, Validating checks each box when focus leaves it, and Auslesen
' writes the screen contents back into the buffer. The toolbar and ButtonQS both run Auslesen and
' then EndKontrolle, whose flag form1_iMedium3_OK decides whether the dialog closes, stays open or
' BerechnenQS runs. Every edit or unit change calls ErgebnisClear, which invalidates a previously
' computed cross-section.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Diagnostics

''' <summary>
''' Form whose data lives mostly in GlobalBufferV4.bau; the form-level fields below hold the field
''' descriptors, the allowed-key sets, an event guard and the info array handed to the cross-section
''' calculation.
''' </summary>
Public Class sdaten4
    Inherits System.Windows.Forms.Form
#Region "Deklarationen_Lokal"

    ''' <summary>
    ''' Descriptor string per Text1_n box, indexed by the box's suffix (Text1_3 uses entry 3).
    ''' Characters 25-26 hold the unit group and 28-29 the unit code read by WertAufbereiten1; the
    ''' whole string is what EingabeKontrolle checks entries against.
    ''' </summary>
    Dim efelder1() As String
    ''' <summary>
    ''' Keys accepted by KeyPress for each Text1_n box, with the same indexing as efelder1.
    ''' </summary>
    Dim erlaubt1() As String
    ''' <summary>
    ''' Upper bound, not count: ReDim efelder1(15) yields slots 0 to 15, so index 15 can address
    ''' Text1_15.
    ''' </summary>
    Const eanz1 As Short = 15

    ''' <summary>
    ''' Descriptors for the Text2_n boxes, in the same character layout as efelder1.
    ''' </summary>
    Dim efelder2() As String
    ''' <summary>
    ''' Allowed keys for the Text2_n boxes; an empty string switches key filtering off for that box.
    ''' </summary>
    Dim erlaubt2() As String
    ''' <summary>
    ''' Upper bound 3 gives slots 0 to 3, one for each of Text2_0 to Text2_3.
    ''' </summary>
    Const eanz2 As Short = 3

    ''' <summary>
    ''' Stays True while the form is being filled, so KeyPress and CheckedChanged ignore events
    ''' raised by programmatic changes; Load sets it to False only after all values are in place.
    ''' </summary>
    Dim NichtAusfuehren As Boolean = True
    ''' <summary>
    ''' Eleven-slot array (0 to 10) passed to QuerschnittBerechnen as its Querschnitt_Info argument.
    ''' </summary>
    Dim Querschnitt_Info(10) As String
#End Region

#Region "Wie Form_Load "

    ''' <summary>
    ''' Initialisation order matters: the descriptor arrays must exist before FormMitWertenBelegen
    ''' fills them, captions are set before values, and FormPosition runs last because it reads
    ''' form1_iSortiment to decide which group boxes to show.
    ''' </summary>
    Private Sub sdaten4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utility_ErrPos = "01:SDATEN4"

        ' The arrays are sized here rather than at declaration, so each load starts with fresh,
        ' empty descriptor strings.
        ReDim efelder1(eanz1)
        ReDim erlaubt1(eanz1)

        ReDim efelder2(eanz2)
        ReDim erlaubt2(eanz2)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        ' Set before any control event can fire; the reset at the end of the method re-enables
        ' event handling.
        NichtAusfuehren = True
        ' A freshly loaded form counts as unmodified; ErgebnisClear sets this to True on later
        ' edits.
        Global_FormModify = False

        ' KeyPreview lets the form see key events before the focused control does.
        Me.KeyPreview = True

        Call FormBeschriftung()
        ' Copies buffer values into the boxes. This sets CBAuslegungsdaten.Checked, which would
        ' trigger the height toggle in CheckedChanged if NichtAusfuehren were not still True.
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        Call FormPosition()

        ' From here on, user keystrokes and checkbox clicks are processed.
        NichtAusfuehren = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub


    ''' <summary>
    ''' Fills all captions from MDIALOG, mostly from row 5, and the toolbar tooltips from row 0; the
    ''' trailing comments give the German meaning of each text. Also prepares the two rich text
    ''' boxes: RTB1 receives the extended input help through NochMehrHilfe, and RTB3 receives red
    ''' info text from IDIALOG(2, 0).
    ''' </summary>
    Sub FormBeschriftung()

        Me.Text = MDIALOG(5, 1)                  'Kopfzeile

        Label1_0.Text = MDIALOG(5, 2)            'Ansprechdruck
        Label1_1.Text = MDIALOG(5, 3)            'Konstanter Gegendruck
        Label1_2.Text = MDIALOG(5, 4)            'Variabler Fremdgegendruck
        Label1_3.Text = MDIALOG(5, 5)            'Temperatur
        Label1_4.Text = MDIALOG(5, 6)            'Massenstrom

        Label1_10.Text = MDIALOG(5, 23)          'Eintrittsdruck 
        Label1_11.Text = MDIALOG(5, 24)          'Eintrittstemperatur 
        Label1_12.Text = MDIALOG(5, 25)          'Austrittsdruck 
        Label1_13.Text = MDIALOG(5, 26)          'Austrittstemperatur 

        Label1_14.Text = MDIALOG(5, 17)          'Berechnungsdruck
        Label1_15.Text = MDIALOG(5, 19)          'Eigengegendruck

        GroupBox1.Text = MDIALOG(5, 12)          'Medium
        CBAuslegungsdaten.Text = MDIALOG(5, 7)   'Auslegungsdaten ?
        GroupBox3.Text = MDIALOG(5, 8)           'Auslegungsdaten
        LabelQS1_0.Text = MDIALOG(5, 50)         'Ao eff
        LabelQS1_1.Text = MDIALOG(5, 51)         'Ao erf
        LabelQS1_2.Text = MDIALOG(5, 52)         'Do erf

        LabelQS4_0.Text = MDIALOG(5, 53)         'Info
        LabelQS4_1.Text = MDIALOG(5, 54)         'Info
        LabelQS4_2.Text = MDIALOG(5, 55)         'Info

        Label2_1.Text = MDIALOG(5, 56)            'Alphawert
        Label2_2.Text = MDIALOG(5, 59)            'Typenbezeichnung
        Label2_3.Text = MDIALOG(5, 60)            'Fabrikat

        GroupBox6.Text = MDIALOG(5, 57)          'Querschnittsberechnung (Eingaben)
        GroupBox7.Text = MDIALOG(5, 58)          'Querschnittsberechnung (Ergebnisse)

        ButtonQS.Text = MDIALOG(5, 61)           'Berechnen
        ToolTip1.SetToolTip(ButtonQS, MDIALOG(5, 62))

        ' Erweiterte Eingabehilfen
        '-------------------------

        RTB1.ReadOnly = False
        ' Each box is unlocked, cleared and filled, then locked again, so the user can read but
        ' not edit the help text.
        RTB1.Clear()
        ' Without word wrap the help lines stay intact, which matters because Text1_0_Enter
        ' searches this text for markers such as {3}.
        RTB1.WordWrap = False

        If NochMehrHilfe(RTB1, "", "_ErwHilfe_Eingaben") = 0 Then

        End If

        If GlobalBufferV4.bau.form1_iSortiment <> 6 Then

        End If

        RTB1.ReadOnly = True

        ' Infobox Eingabehilfe
        '---------------------
        RTB3.ReadOnly = False
        RTB3.Clear()
        ' RTB3 wraps because it holds running text for the info box.
        RTB3.WordWrap = True

        Call RTBInfoboxFuerEingabeHilfe_Beschreiben(RTB3, IDIALOG(2, 0), "", "Arial", 10, "RED", 0, 0)

        RTB3.ReadOnly = True

        ' Toolbarbuttons beschriften
        '---------------------------
        ToolBarButton1.ToolTipText = MDIALOG(0, 50)        'Zurück
        ToolBarButton2.ToolTipText = MDIALOG(0, 51)        'Auswahl
        ToolBarButton3.ToolTipText = MDIALOG(0, 52)        'Weiter


    End Sub

    ''' <summary>
    ''' Sets the size, the position and which group boxes are visible. The layout depends on
    ''' form1_iSortiment: value 6 shows the cross-section groups GroupBox6/7 in place of GroupBox2.
    ''' </summary>
    Private Sub FormPosition()

        ' Any failing layout statement is skipped, and the remaining ones still run.
        On Error Resume Next

        Utility_ErrPos = "01:FormPosition"

        'Das Formular in der Grösse und Position festlegen
        '-------------------------------------------------
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        Dim FORMSIZE As New Size

        ' Fixed design size of 964 x 440, also used as MaximumSize so the window cannot be
        ' enlarged beyond it.
        FORMSIZE.Width = 964
        FORMSIZE.Height = 440

        Me.MaximumSize = FORMSIZE
        Me.Size = FORMSIZE

        Dim DesktopRectangle As New Rectangle

        ' The position comes from the shared Global_FormLinks/Global_FormOben. The width and
        ' height taken from Utility_Arbeitsflaeche are limited by MaximumSize, so the form stays
        ' at most 964 x 440.
        DesktopRectangle.X = Global_FormLinks
        DesktopRectangle.Y = Global_FormOben
        DesktopRectangle.Width = Utility_Arbeitsflaeche.Width
        DesktopRectangle.Height = Utility_Arbeitsflaeche.Height

        Me.DesktopBounds = DesktopRectangle
        '----------------------------------------------------------------------------

        Me.AutoScroll = True

        ' Falls kein Medium Wasser vor Et Dampf ausgewählt wurde
        '-------------------------------------------------------

        GroupBox1.Left = 0
        GroupBox1.Top = 51

        ' GroupBox6/7 start hidden; they are shown only in the form1_iSortiment 6 branch below.
        GroupBox6.Visible = False
        GroupBox7.Visible = False

        ' Falls Medium Überhitzter Dampf
        '---------------------

        GroupBox6.Top = GroupBox2.Top
        ' The input group for the cross-section calculation takes GroupBox2's place, so the two
        ' are never made visible together.
        GroupBox6.Left = GroupBox2.Left

        GroupBox7.Top = GroupBox3.Top

        ' Default help-box geometry: RTB1 fills the right side from top 28 with height 316.
        RTB1.Width = 516
        RTB1.Height = 316
        RTB1.Left = 420
        RTB1.Top = 28

        GroupBox3.Visible = True

        ' For form1_iSortiment 6 the help box shrinks to height 184 and moves down to top 160. It
        ' keeps the same bottom edge (160 + 184 = 344 = 28 + 316), while the design-data checkbox
        ' and GroupBox2 are hidden.
        If GlobalBufferV4.bau.form1_iSortiment = 6 Then

            RTB1.Width = 516
            RTB1.Height = 184
            RTB1.Left = 420
            RTB1.Top = 160

            CBAuslegungsdaten.Visible = False
            GroupBox2.Visible = False

            GroupBox6.Visible = True
            GroupBox7.Visible = True

        End If

    End Sub

#End Region

#Region "Toolbar-Steuerung"

    ''' <summary>
    ''' Handles back, selection, forward and the fourth button. For indices 0 to 3, the current
    ''' entries are read into the buffer, every box is re-validated, and EndKontrolle decides
    ''' whether the inputs are complete. The dialog then closes with DialogResult.No, stays open
    ''' with a message, or, for form1_iSortiment 6, asks for a cross-section calculation first.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim Button As Integer = ToolBar1.Buttons.IndexOf(e.Button)

        Select Case Button

            Case 0, 1, 2, 3
                ' The navigation code is stored in the shared Global_Navigator: index 0 gives an
                ' empty string, 1 gives "Z", 2 gives "V", and index 3 keeps "?".
                Global_Navigator = "?"
                If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = ""
                If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z"
                If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V"

                ' Auslesen must run before the checks, so the buffer and EndKontrolle see what is
                ' currently typed.
                Call Auslesen()

                ' -1 means OK and each failing box sets 0. All boxes are checked without stopping
                ' at the first failure, so the user sees a message for every invalid entry.
                Dim WeiterOK As Integer = -1

                If NochmalRangeKontrolle(Text1_0) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text1_1) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text1_2) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text1_3) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text1_4) = False Then WeiterOK = 0

                If NochmalRangeKontrolle(Text1_10) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text1_11) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text1_12) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text1_13) = False Then WeiterOK = 0

                If NochmalRangeKontrolle(Text1_14) = False Then WeiterOK = 0

                If NochmalRangeKontrolle(Text1_15) = False Then WeiterOK = 0

                If NochmalRangeKontrolle(Text2_1) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text2_2) = False Then WeiterOK = 0
                If NochmalRangeKontrolle(Text2_3) = False Then WeiterOK = 0

                ' Any invalid box keeps the dialog open, and EndKontrolle does not run.
                If WeiterOK = 0 Then Exit Sub

                Call EndKontrolle()

                ' Branch for every form1_iSortiment other than 6. Forward ("V") with incomplete
                ' data shows MDIALOG(1, 34) and stays open. Every other case sets DialogResult.No,
                ' which closes a modally shown form; this includes back with missing data and any
                ' button with complete data.
                If GlobalBufferV4.bau.form1_iSortiment <> 6 Then
                    If GlobalBufferV4.bau.form1_iMedium3_OK = 0 Then

                        If Global_Navigator = "V" Then
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = MDIALOG(1, 34)     'Die Werte sind nicht OK - Die Eingaben sind nicht i.O. 
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                            Exit Sub
                        Else
                            Me.DialogResult = DialogResult.No
                            Exit Sub
                        End If

                    Else
                        Me.DialogResult = DialogResult.No
                        Exit Sub
                    End If
                End If

                ' Branch for form1_iSortiment 6. Incomplete data blocks only forward, and back or
                ' "Z" close the dialog. A computed cross-section (flag -1) lets the remaining
                ' buttons close it. Otherwise, for example forward with complete data but no
                ' calculation yet, a message appears and focus moves to ButtonQS.
                If GlobalBufferV4.bau.form1_iSortiment = 6 Then

                    If GlobalBufferV4.bau.form1_iMedium3_OK = 0 Then
                        If Global_Navigator = "V" Then
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = MDIALOG(1, 34)     'Die Werte sind nicht OK - Die Eingaben sind nicht i.O. 
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                            Exit Sub
                        End If
                    End If

                    If Global_Navigator = "" Or Global_Navigator = "Z" Then
                        Me.DialogResult = DialogResult.No
                        Exit Sub
                    End If

                    ' -1 is the "computed" state set by BerechnenQS and reset to 0 by
                    ' ErgebnisClear.
                    If GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK = -1 Then
                        Me.DialogResult = DialogResult.No
                        Exit Sub
                    End If

                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 31)     'Bitte Tastaturtaster drücken
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    ButtonQS.Focus()

                Else

                End If

            ' Buttons 4 and 5 do nothing; any other index also falls through without action.
            Case 4
                Exit Sub
            Case 5
                Exit Sub

        End Select

    End Sub

#End Region

#Region "Formspezifische-Subs"


#End Region

''' <summary>
''' Checks the buffered values, not the textboxes, and reports the result in form1_iMedium3_OK: -1
''' when all checks pass, 0 otherwise. Each failing check moves focus to its box, so focus ends on
''' the last failing field in check order. Only fields 0, 1, 2, 3, 4 and 14 are checked; fields 10
''' to 13 and 15 are not. Must run after Auslesen.
''' </summary>
Sub EndKontrolle(Optional ByVal woher As String = "")

        ' An error inside a check skips that statement; the flag keeps whatever value was last
        ' set.
        On Error Resume Next

        Utility_ErrPos = "01:EndKontrolle"

        woher = woher.ToUpper
        Dim FehlerIn As Integer
        Dim RangeOK As Integer

        ' Starts from OK and downgrades on failure; 0 is written only by the block at the end.
        GlobalBufferV4.bau.form1_iMedium3_OK = -1

        ' Auslegungsdaten
        '----------------

        RangeOK = -1    'ok

        If GlobalBufferV4.bau.form5_werte1(0) = MDEF Then
            RangeOK = 0
            Text1_0.Focus()
        End If

        ' Auslesen copies field 0 into an empty field 14, so this check can fire only if field 0
        ' is also empty.
        If GlobalBufferV4.bau.form5_werte1(14) = MDEF Then
            RangeOK = 0
            Text1_14.Focus()
        End If

        ' Field 14 must not be below field 0. For example, 8 against 10 shows MDIALOG(5, 18) and
        ' fails, while 10 against 10 passes.
        If GlobalBufferV4.bau.form5_werte1(14) < GlobalBufferV4.bau.form5_werte1(0) Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = MDIALOG(5, 18)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            RangeOK = 0
            Text1_14.Focus()
        End If

        If GlobalBufferV4.bau.form5_werte1(1) = MDEF Then
            RangeOK = 0
            Text1_1.Focus()
        End If
        ' For set-pressure unit codes 2, 4, 6, 14 and 16, the constant counter pressure must be
        ' strictly positive. A value of 0 fails here, even though Auslesen turns an empty box into
        ' 0. With any other unit code, 0 or negative values pass.
        If GlobalBufferV4.bau.form2_u_pansprech = 2 Or
                   GlobalBufferV4.bau.form2_u_pansprech = 4 Or
                   GlobalBufferV4.bau.form2_u_pansprech = 6 Or
                   GlobalBufferV4.bau.form2_u_pansprech = 14 Or
                   GlobalBufferV4.bau.form2_u_pansprech = 16 Then

            If GlobalBufferV4.bau.form5_werte1(1) <= 0 Then
                RangeOK = 0
                Text1_1.Focus()
            End If

        End If

        If GlobalBufferV4.bau.form5_werte1(2) = MDEF Then
            RangeOK = 0
            Text1_2.Focus()
        End If

        If GlobalBufferV4.bau.form5_werte1(3) = MDEF Then
            RangeOK = 0
            Text1_3.Focus()
        End If

        If GlobalBufferV4.bau.form5_werte1(4) = MDEF Then
            RangeOK = 0
            Text1_4.Focus()
        End If

        ' Only a failure writes 0; otherwise the initial -1 stands.
        If RangeOK = 0 Then
            GlobalBufferV4.bau.form1_iMedium3_OK = 0
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Re-runs the EingabeKontrolle check that the Validating handler uses, for one textbox, with
    ''' the descriptor found by its control name. For error codes 1 and 2 it shows the message and
    ''' returns False. Unlike Validating, it neither clears the box nor cancels focus. An unknown
    ''' control name leaves the descriptor empty.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean
        Dim NotFehler As Boolean
        Dim FehlerIn As Integer
        Dim Meldung As String = ""

        Dim TextboxName As String = ""
        Dim TextboxWert As String = ""
        Dim efeld As String = ""
        Dim ErgebnisEfeld As String = ""

        ' With Resume Next a failing call is skipped, and the function still returns NotFehler,
        ' which is True unless an error code was seen.
        On Error Resume Next

        NotFehler = True

        ' Late-bound access under Option Strict Off; the sender must expose Name and Text.
        TextboxName = sender.name
        TextboxWert = sender.text

        Dim ZusatzNachkommanStelle As Integer

        Call DatenZurTextboxErmitteln("EFELDER", TextboxName, efeld, ZusatzNachkommanStelle)
        Call EingabeKontrolle(FehlerIn, Meldung, efeld, TextboxWert, ErgebnisEfeld, ZusatzNachkommanStelle, -1)

        If FehlerIn = 1 Then 'Abbruch
            NotFehler = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

        If FehlerIn = 2 Then
            NotFehler = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

        Return NotFehler

    End Function

#Region "Datentransfer"

    'Kontrollfeld   Typ 
    'Typ N oder R: Die 3. und die 4. Spalte werden zur Eingabekontrolle herangezogen
    'Spalte 1 - -1=Pflichtfeld, 1=Vorbelegt  2=wenn Zahl kleiner 0 - sonst leer
    'Spalte 2 -  kleinster Wert
    'Spalte 3 -  größter Wert
    'Spalte 4 -  Nachkommastellen
    'Spalte 5+6 -
    'Spalte 7, 8, - Einheitengruppe+Einheite

    Sub Auslesen(Optional ByVal woher As String = "")

        ' Copies the textboxes into the shared buffer in this order: the Text2 strings, each Text1
        ' value into form5_werte1 by index, defaults for empty counter pressures and an empty
        ' field 14, and finally form5_werte1/form5_unit mirrored into the named form2_ fields. It
        ' runs before every check and calculation, so the buffer matches the screen.
        ' UnicodeEncoding produces UTF-16 little-endian bytes for the two strings.
        Dim USTRING As New System.Text.UnicodeEncoding

        ' A value that cannot be converted raises an error inside WertAuslesen. Execution resumes
        ' at the next call, leaving that buffer slot unchanged.
        On Error Resume Next

        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper

        GlobalBufferV4.bau.form2_QSTypBezeichnung = Trim(Text2_2.Text)
        ReDim GlobalBufferV4.bau.form2_QSTypBezeichnungUnicode(320) '0 to 320
        ' GetBytes returns a new array, so the stored array holds exactly two bytes per character,
        ' e.g. 6 characters give 12 bytes, whatever the ReDim before it allocated.
        GlobalBufferV4.bau.form2_QSTypBezeichnungUnicode = USTRING.GetBytes(GlobalBufferV4.bau.form2_QSTypBezeichnung)

        GlobalBufferV4.bau.form2_QSFabrikat = Trim(Text2_3.Text)
        ReDim GlobalBufferV4.bau.form2_QSFabrikatUnicode(320) '0 to 320
        GlobalBufferV4.bau.form2_QSFabrikatUnicode = USTRING.GetBytes(GlobalBufferV4.bau.form2_QSFabrikat)

        ' Index n of form5_werte1 belongs to Text1_n; slots 5 to 9 are not touched here.
        Call WertAuslesen(Text1_0, GlobalBufferV4.bau.form5_werte1(0))

        Call WertAuslesen(Text1_1, GlobalBufferV4.bau.form5_werte1(1))

        Call WertAuslesen(Text1_2, GlobalBufferV4.bau.form5_werte1(2))

        Call WertAuslesen(Text1_3, GlobalBufferV4.bau.form5_werte1(3))
        Call WertAuslesen(Text1_4, GlobalBufferV4.bau.form5_werte1(4))

        Call WertAuslesen(Text1_10, GlobalBufferV4.bau.form5_werte1(10))
        Call WertAuslesen(Text1_11, GlobalBufferV4.bau.form5_werte1(11))
        Call WertAuslesen(Text1_12, GlobalBufferV4.bau.form5_werte1(12))
        Call WertAuslesen(Text1_13, GlobalBufferV4.bau.form5_werte1(13))

        Call WertAuslesen(Text1_14, GlobalBufferV4.bau.form5_werte1(14))
        Call WertAuslesen(Text1_15, GlobalBufferV4.bau.form5_werte1(15))

        ' The alpha value from Text2_1 goes directly into form2_QSAlphawert, not into
        ' form5_werte1.
        Call WertAuslesen(Text2_1, GlobalBufferV4.bau.form2_QSAlphawert)

        ' Wenn leer, auf 0 setzen
        '----------------------------------
        If GlobalBufferV4.bau.form5_werte1(1) = MDEF Then
            ' An empty constant counter pressure becomes 0. UnitUmrechnen converts 0 with the
            ' field's unit code, an MDEF result is forced to 0, and UnitAufbereiten formats it.
            ' The formatted text is assigned back to the Single (an implicit conversion under
            ' Option Strict Off) and redisplayed in Text1_1.
            UNITRcode = UnitUmrechnen(0, GlobalBufferV4.bau.form5_unit(1), 1, 1, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra

            GlobalBufferV4.bau.form5_werte1(1) = UNITErgebnis
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(1), efelder1(1), Text1_1)
        End If

        If GlobalBufferV4.bau.form5_werte1(2) = MDEF Then
            ' The same defaulting applies to the variable counter pressure in Text1_2.
            UNITRcode = UnitUmrechnen(0, GlobalBufferV4.bau.form5_unit(2), 1, 1, UNITErgebnis)
            If UNITErgebnis = MDEF Then UNITErgebnis = 0

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra

            GlobalBufferV4.bau.form5_werte1(2) = UNITErgebnis
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(2), efelder1(2), Text1_2)
        End If

        ' An empty field 14 takes over field 0, both in the buffer and as text. For example,
        ' Text1_0 "10,0" with Text1_14 blank leaves both boxes showing 10,0.
        If GlobalBufferV4.bau.form5_werte1(14) = MDEF Then
            GlobalBufferV4.bau.form5_werte1(14) = GlobalBufferV4.bau.form5_werte1(0)
            Text1_14.Text = Text1_0.Text
        End If


        ' Mirrors the working array into the named form2_ fields, which FormMitWertenBelegen reads
        ' back on the next load; this index mapping must match the one in that method.
        GlobalBufferV4.bau.form2_pansprech = GlobalBufferV4.bau.form5_werte1(0)
        GlobalBufferV4.bau.form2_pgegen_kon = GlobalBufferV4.bau.form5_werte1(1)
        GlobalBufferV4.bau.form2_pgegen_var = GlobalBufferV4.bau.form5_werte1(2)
        GlobalBufferV4.bau.form2_temp = GlobalBufferV4.bau.form5_werte1(3)
        GlobalBufferV4.bau.form2_massenstrom = GlobalBufferV4.bau.form5_werte1(4)

        GlobalBufferV4.bau.form2_ADruckEintritt = GlobalBufferV4.bau.form5_werte1(10)
        GlobalBufferV4.bau.form2_ATempEintritt = GlobalBufferV4.bau.form5_werte1(11)
        GlobalBufferV4.bau.form2_ADruckAustritt = GlobalBufferV4.bau.form5_werte1(12)
        GlobalBufferV4.bau.form2_ATempAustritt = GlobalBufferV4.bau.form5_werte1(13)

        GlobalBufferV4.bau.form2_pberechnen = GlobalBufferV4.bau.form5_werte1(14)
        GlobalBufferV4.bau.form2_peigengegendruck = GlobalBufferV4.bau.form5_werte1(15)

        ' Unit codes are mirrored the same way, index for index.
        GlobalBufferV4.bau.form2_u_pansprech = GlobalBufferV4.bau.form5_unit(0)
        GlobalBufferV4.bau.form2_u_pgegen_kon = GlobalBufferV4.bau.form5_unit(1)
        GlobalBufferV4.bau.form2_u_pgegen_var = GlobalBufferV4.bau.form5_unit(2)
        GlobalBufferV4.bau.form2_u_temp = GlobalBufferV4.bau.form5_unit(3)
        GlobalBufferV4.bau.form2_u_massenstrom = GlobalBufferV4.bau.form5_unit(4)

        GlobalBufferV4.bau.form2_u_ADruckEintritt = GlobalBufferV4.bau.form5_unit(10)
        GlobalBufferV4.bau.form2_u_ATempEintritt = GlobalBufferV4.bau.form5_unit(11)
        GlobalBufferV4.bau.form2_u_ADruckAustritt = GlobalBufferV4.bau.form5_unit(12)
        GlobalBufferV4.bau.form2_u_ATempAustritt = GlobalBufferV4.bau.form5_unit(13)

        GlobalBufferV4.bau.form2_u_pberechnen = GlobalBufferV4.bau.form5_unit(14)
        GlobalBufferV4.bau.form2_u_peigengegendruck = GlobalBufferV4.bau.form5_unit(15)

        ' Bemerkung: Geht aber immer über Druck !!!

        GlobalBufferV4.bau.form27_m_oder_v = 0
        ' form27_m_oder_v is 1 when a mass flow was entered and 0 when the box was empty.
        If GlobalBufferV4.bau.form2_massenstrom <> MDEF Then
            GlobalBufferV4.bau.form27_m_oder_v = 1
        End If


    End Sub

    ''' <summary>
    ''' Fills the form from the buffer. It builds the descriptor strings and allowed-key sets,
    ''' copies form2_ values and units into form5_werte1/form5_unit, and sets the design-data
    ''' checkbox. It then labels the unit buttons, formats every value into its box and restores a
    ''' previous cross-section result. Returns True on every path; an exception is shown in a
    ''' message box with its position and text.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Utility_ErrPos = "01:FormMitWertenBelegen"

        Dim NotFehler As Boolean = True

        woher = Trim(woher.ToUpper)

        ' Descriptor layout by character position, e.g. "N-      0.10-      1000-01-03". 'N' at
        ' position 1 marks a numeric field, which KeyPress tests. Positions 3-12 and 14-23 hold
        ' two right-aligned numbers. Positions 25-26 hold the unit group: 01 for pressures, 02 for
        ' temperatures, 07 for mass flow, matching the groups passed to UnitLabelBelegen.
        ' Positions 28-29 hold the unit code. WertAufbereiten1 and the Mid$ patches rely on these
        ' fixed offsets.
        Try


            '       Einheit  Nachkitte      Komma      Ziffern-leerFeld
            '---------------------------------------------------------------------------
            efelder1(0) = "N-      0.10-      1000-01-" & Format$(GlobalBufferV4.bau.form5_unit(0), "00")
            efelder1(1) = "N-     -1.00-      1000-01-" & Format$(GlobalBufferV4.bau.form5_unit(1), "00")
            efelder1(2) = "N-     -1.00-      1000-01-" & Format$(GlobalBufferV4.bau.form5_unit(2), "00")
            efelder1(3) = "N-   -268.00-      1000-02-" & Format$(GlobalBufferV4.bau.form5_unit(3), "00")
            efelder1(4) = "N-      0.00-   9999999-07-" & Format$(GlobalBufferV4.bau.form5_unit(4), "00")

            efelder1(10) = "N-      0.10-      1000-01-" & Format$(GlobalBufferV4.bau.form5_unit(10), "00")
            efelder1(11) = "N-   -268.00-      1000-02-" & Format$(GlobalBufferV4.bau.form5_unit(11), "00")
            efelder1(12) = "N-      0.10-      1000-01-" & Format$(GlobalBufferV4.bau.form5_unit(12), "00")
            efelder1(13) = "N-   -268.00-      1000-02-" & Format$(GlobalBufferV4.bau.form5_unit(13), "00")

            efelder1(14) = "N-     0.005-      1000-01-" & Format$(GlobalBufferV4.bau.form5_unit(14), "00")
            efelder1(15) = "N-      0.10-      1000-01-" & Format$(GlobalBufferV4.bau.form5_unit(15), "00")

            erlaubt1(0) = "0123456789 " & Utility_sdecimal & Chr(8)
            ' Boxes whose set contains '-' (1, 2, 3, 11, 13) accept a minus sign; the others do
            ' not. Every set contains space, the current decimal separator and Chr(8), so
            ' backspace is never rejected.
            erlaubt1(1) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(2) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(3) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(4) = "0123456789 " & Utility_sdecimal & Chr(8)

            erlaubt1(10) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt1(11) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(12) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt1(13) = "0123456789- " & Utility_sdecimal & Chr(8)

            erlaubt1(14) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt1(15) = "0123456789 " & Utility_sdecimal & Chr(8)

            ' Werte zu den Textboxen übergeben
            '--------------------------------
            GlobalBufferV4.bau.form5_werte1(0) = GlobalBufferV4.bau.form2_pansprech
            ' Values flow from the named form2_ fields into the index-addressed working array;
            ' Auslesen performs the reverse mapping.
            GlobalBufferV4.bau.form5_werte1(1) = GlobalBufferV4.bau.form2_pgegen_kon
            GlobalBufferV4.bau.form5_werte1(2) = GlobalBufferV4.bau.form2_pgegen_var
            GlobalBufferV4.bau.form5_werte1(3) = GlobalBufferV4.bau.form2_temp
            GlobalBufferV4.bau.form5_werte1(4) = GlobalBufferV4.bau.form2_massenstrom

            GlobalBufferV4.bau.form5_werte1(10) = GlobalBufferV4.bau.form2_ADruckEintritt
            GlobalBufferV4.bau.form5_werte1(11) = GlobalBufferV4.bau.form2_ATempEintritt
            GlobalBufferV4.bau.form5_werte1(12) = GlobalBufferV4.bau.form2_ADruckAustritt
            GlobalBufferV4.bau.form5_werte1(13) = GlobalBufferV4.bau.form2_ATempAustritt

            GlobalBufferV4.bau.form5_werte1(14) = GlobalBufferV4.bau.form2_pberechnen
            GlobalBufferV4.bau.form5_werte1(15) = GlobalBufferV4.bau.form2_peigengegendruck

            ' Groupbox2 erweitern wenn Auslegungsdaten eingegeben werden müssen
            '------------------------------------------------------------------
            Dim AllesLeer As Integer = 0
            ' AllesLeer stays 0 only if all four values 10 to 13 are empty, and then GroupBox2
            ' collapses to 16. Any one filled value expands GroupBox2 to 116 and ticks the
            ' checkbox. CBAuslegungsdaten_CheckedChanged later toggles between the same two
            ' heights.
            If GlobalBufferV4.bau.form5_werte1(10) <> MDEF Then AllesLeer = -1
            If GlobalBufferV4.bau.form5_werte1(11) <> MDEF Then AllesLeer = -1
            If GlobalBufferV4.bau.form5_werte1(12) <> MDEF Then AllesLeer = -1
            If GlobalBufferV4.bau.form5_werte1(13) <> MDEF Then AllesLeer = -1

            If AllesLeer = 0 Then
                GroupBox2.Height = 16
                CBAuslegungsdaten.Checked = False
            Else
                GroupBox2.Height = 116
                CBAuslegungsdaten.Checked = True
            End If

            ' Einheiten belegen
            '--------------------------------
            GlobalBufferV4.bau.form5_unit(0) = GlobalBufferV4.bau.form2_u_pansprech
            ' Units are refreshed from form2_ only now, after the descriptors were built from the
            ' older form5_unit values. The Mid$ patches below therefore overwrite characters 28-29
            ' with the current codes; e.g. unit 4 becomes "04".
            GlobalBufferV4.bau.form5_unit(1) = GlobalBufferV4.bau.form2_u_pgegen_kon
            GlobalBufferV4.bau.form5_unit(2) = GlobalBufferV4.bau.form2_u_pgegen_var
            GlobalBufferV4.bau.form5_unit(3) = GlobalBufferV4.bau.form2_u_temp
            GlobalBufferV4.bau.form5_unit(4) = GlobalBufferV4.bau.form2_u_massenstrom

            GlobalBufferV4.bau.form5_unit(10) = GlobalBufferV4.bau.form2_u_ADruckEintritt
            GlobalBufferV4.bau.form5_unit(11) = GlobalBufferV4.bau.form2_u_ATempEintritt
            GlobalBufferV4.bau.form5_unit(12) = GlobalBufferV4.bau.form2_u_ADruckAustritt
            GlobalBufferV4.bau.form5_unit(13) = GlobalBufferV4.bau.form2_u_ATempAustritt

            GlobalBufferV4.bau.form5_unit(14) = GlobalBufferV4.bau.form2_u_pberechnen
            GlobalBufferV4.bau.form5_unit(15) = GlobalBufferV4.bau.form2_u_peigengegendruck

            Mid$(efelder1(0), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_pansprech, "00")
            Mid$(efelder1(1), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_pgegen_kon, "00")
            Mid$(efelder1(2), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_pgegen_var, "00")
            Mid$(efelder1(3), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_temp, "00")
            Mid$(efelder1(4), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_massenstrom, "00")

            Mid$(efelder1(10), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_ADruckEintritt, "00")
            Mid$(efelder1(11), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_ATempEintritt, "00")
            Mid$(efelder1(12), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_ADruckAustritt, "00")
            Mid$(efelder1(13), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_ATempAustritt, "00")

            Mid$(efelder1(14), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_pberechnen, "00")
            Mid$(efelder1(15), 28, 2) = Format$(GlobalBufferV4.bau.form2_u_peigengegendruck, "00")

            ' The third argument is the unit group: 1 for the pressure boxes, 2 for temperatures
            ' and 7 for mass flow, the same digits as characters 25-26 of the descriptors.
            Call UnitLabelBelegen(LabelUnit1_0, Utility_Sprache, 1, GlobalBufferV4.bau.form5_unit(0))
            Call UnitLabelBelegen(LabelUnit1_1, Utility_Sprache, 1, GlobalBufferV4.bau.form5_unit(1))
            Call UnitLabelBelegen(LabelUnit1_2, Utility_Sprache, 1, GlobalBufferV4.bau.form5_unit(2))
            Call UnitLabelBelegen(LabelUnit1_3, Utility_Sprache, 2, GlobalBufferV4.bau.form5_unit(3))
            Call UnitLabelBelegen(LabelUnit1_4, Utility_Sprache, 7, GlobalBufferV4.bau.form5_unit(4))

            Call UnitLabelBelegen(LabelUnit1_10, Utility_Sprache, 1, GlobalBufferV4.bau.form5_unit(10))
            Call UnitLabelBelegen(LabelUnit1_11, Utility_Sprache, 2, GlobalBufferV4.bau.form5_unit(11))
            Call UnitLabelBelegen(LabelUnit1_12, Utility_Sprache, 1, GlobalBufferV4.bau.form5_unit(12))
            Call UnitLabelBelegen(LabelUnit1_13, Utility_Sprache, 2, GlobalBufferV4.bau.form5_unit(13))

            Call UnitLabelBelegen(LabelUnit1_14, Utility_Sprache, 1, GlobalBufferV4.bau.form5_unit(14))
            Call UnitLabelBelegen(LabelUnit1_15, Utility_Sprache, 1, GlobalBufferV4.bau.form5_unit(15))

            ' Formatting needs the patched descriptors, so it must come after the unit codes are
            ' updated.
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(0), efelder1(0), Text1_0)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(1), efelder1(1), Text1_1)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(2), efelder1(2), Text1_2)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(3), efelder1(3), Text1_3)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(4), efelder1(4), Text1_4)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(10), efelder1(10), Text1_10)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(11), efelder1(11), Text1_11)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(12), efelder1(12), Text1_12)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(13), efelder1(13), Text1_13)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(14), efelder1(14), Text1_14)
            Call WertAufbereiten1(GlobalBufferV4.bau.form5_werte1(15), efelder1(15), Text1_15)

            '       Einheit  Nachkitte      Komma      Ziffern-leerFeld
            '---------------------------------------------------------------------------
            efelder2(0) = "A-          -          -  -  "
            ' Only Text2_1 is numeric, with group 21 and unit 03 in characters 25-29; the text
            ' fields use 'A' descriptors without unit data.
            efelder2(1) = "N-      0.01-         1-21-03"                      'Alphawert
            efelder2(2) = "A-          -          -  -  "                      'Typbezeichnung
            efelder2(3) = "A-          -          -  -  "                      'Fabrikat

            ' Erlaubte Zeichen in Textfeldern
            '--------------------------------
            erlaubt2(0) = ""
            ' The empty sets for Text2_0, Text2_2 and Text2_3 mean KeyPress accepts any key there.
            erlaubt2(1) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt2(2) = ""
            erlaubt2(3) = ""

            Call WertAufbereiten1(GlobalBufferV4.bau.form2_QSAlphawert, efelder2(1), Text2_1)
            ' The alpha value has no unit, so its unit label is a fixed dash.
            LabelUnit2_1.Text = "-"
            ' Type designation and make are rebuilt from their stored UTF-16 bytes, the
            ' counterpart of GetBytes in Auslesen.
            UTILITYUnicode_AufString(GlobalBufferV4.bau.form2_QSTypBezeichnungUnicode, GlobalBufferV4.bau.form2_QSTypBezeichnung)
            Text2_2.Text = Trim(GlobalBufferV4.bau.form2_QSTypBezeichnung)
            UTILITYUnicode_AufString(GlobalBufferV4.bau.form2_QSFabrikatUnicode, GlobalBufferV4.bau.form2_QSFabrikat)
            Text2_3.Text = Trim(GlobalBufferV4.bau.form2_QSFabrikat)

            ' A cross-section that is already computed (flag -1) is shown again; with 0 the result
            ' labels stay as designed.
            If GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK = -1 Then
                Call ErgebnisBelegenQS("FormMitWertenBelegen", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)
            End If


        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL     '     "Fehler aufgetreten : "
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Utility_ErrPos = "99:FormMitWertenBelegen"
        Return NotFehler

    End Function

    ''' <summary>
    ''' Shows a buffered value in a control using a descriptor. MDEF yields an empty box. Otherwise,
    ''' the unit group from characters 25-26 and the unit code from 28-29 go into the shared UNIT
    ''' variables, and UnitAufbereiten formats the value into UNITra, which is right-trimmed. For
    ''' example, efelder1(3) ending in "02-01" uses group 2 and unit 1. zusatznachkommastelle is
    ''' passed through and is 0 in every call here.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)
        ' Änderung 29.01.2014 zusatznachkommastelle wenn alte Werte AUfbereitet werden - z.B. Navigator zurück

        Dim s As String = ""
        If wert <> MDEF Then
            UNITGruppe = Val(Mid$(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid$(Efeld, 28, 2))
            UNITErgebnis = wert

            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            s = RTrim(UNITra)
        End If

        C.Text = s

    End Sub

    ''' <summary>
    ''' Reverse of WertAufbereiten1. Empty or space-only text returns MDEF; anything else goes
    ''' through CSng, which raises an error for non-numeric text and uses the current culture's
    ''' number format.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)

        ' Len of an empty text is 0, so Space(0) matches an empty box as well as one filled with
        ' spaces.
        If C.Text = Space(Len(C.Text)) Then
            wert = MDEF
            Exit Sub
        End If

        wert = CSng(C.Text)

    End Sub

#End Region


#Region "ErgebnisClear "

    ''' <summary>
    ''' Invalidates a computed cross-section: resets the computed flag to 0, blanks the LabelQS2
    ''' result labels and the three buffered results, and marks the form modified. It is called on
    ''' every edit, unit change and checkbox toggle, and the toolbar logic for form1_iSortiment 6
    ''' depends on the flag it resets.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        Utility_ErrPos = "01:ErgebnisClear"

        Woher = Woher.ToUpper
        aktion = aktion.ToUpper

        GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK = 0

        LabelQS2_0.Text = ""
        LabelQS2_1.Text = ""
        LabelQS2_2.Text = ""

        GlobalBufferV4.bau.form2_QS_a0eff_mm2 = MDEF
        GlobalBufferV4.bau.form2_QS_a0erf_mm2 = MDEF
        GlobalBufferV4.bau.form2_QS_d0erf_mm = MDEF

        Utility_ErrPos = "02:ErgebnisClear"

        Global_FormModify = True

    End Sub

#End Region

#Region "Einheiten-Subs"

    ''' <summary>
    ''' One handler for all unit buttons, dispatched by control name. Every pressure button works
    ''' through index 0 and LabelUnit1_0, so a unit picked from any of them applies to all seven
    ''' pressure boxes (0, 1, 2, 10, 12, 14, 15) and to AusgabeUnit(1). The temperature buttons (3,
    ''' 11, 13) share group 2 through index 3, and mass flow (4) has group 7 alone. A choice for
    ''' which EinheitAusFormWaehlen returns False changes nothing.
    ''' </summary>
    Private Sub ButtonUnit1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnit1_0.Click, ButtonUnit1_1.Click,
                                                                                                    ButtonUnit1_2.Click, ButtonUnit1_10.Click,
                                                                                                    ButtonUnit1_12.Click, ButtonUnit1_14.Click,
                                                                                                    ButtonUnit1_15.Click, ButtonUnit1_3.Click, ButtonUnit1_11.Click,
                                                                                                    ButtonUnit1_4.Click, ButtonUnit1_13.Click

        Utility_ErrPos = "01:ButtonUnit1_0_Click"

        ' Name is read late-bound and upper-cased, so the comparisons below ignore case.
        Dim tt As String = sender.name

        tt = tt.ToUpper
        Dim LabelControl As Label
        Dim neueeinheit As Integer

        Dim index, Gruppe, aktEinheit As Integer

        If tt = "BUTTONUNIT1_0" Or tt = "BUTTONUNIT1_1" Or tt = "BUTTONUNIT1_2" Or
           tt = "BUTTONUNIT1_10" Or
           tt = "BUTTONUNIT1_12" Or
           tt = "BUTTONUNIT1_14" Or
           tt = "BUTTONUNIT1_15" Then

            ' Gruppe und aktuelle Einheit ermitteln
            ' '---------------------------------------------
            LabelControl = LabelUnit1_0
            index = 0
            Gruppe = 1
            aktEinheit = GlobalBufferV4.bau.form5_unit(0)

            If EinheitAusFormWaehlen(LabelControl, index, Gruppe, aktEinheit, efelder1(index), neueeinheit) = True Then

                ' The chosen unit is also stored per group in AusgabeUnit.
                GlobalBufferV4.bau.AusgabeUnit(Gruppe) = neueeinheit  'zentrale Belegung

                GlobalBufferV4.bau.form5_unit(0) = neueeinheit
                GlobalBufferV4.bau.form5_unit(1) = neueeinheit
                GlobalBufferV4.bau.form5_unit(2) = neueeinheit
                GlobalBufferV4.bau.form5_unit(10) = neueeinheit
                GlobalBufferV4.bau.form5_unit(12) = neueeinheit
                GlobalBufferV4.bau.form5_unit(14) = neueeinheit
                GlobalBufferV4.bau.form5_unit(15) = neueeinheit

                ' The other labels copy the text that EinheitAusFormWaehlen set on LabelUnit1_0
                ' instead of looking it up again.
                LabelUnit1_1.Text = LabelUnit1_0.Text
                LabelUnit1_2.Text = LabelUnit1_0.Text

                LabelUnit1_10.Text = LabelUnit1_0.Text
                LabelUnit1_12.Text = LabelUnit1_0.Text

                LabelUnit1_14.Text = LabelUnit1_0.Text
                LabelUnit1_15.Text = LabelUnit1_0.Text

                ' The descriptor digits at 28-29 must follow the new unit, so later formatting and
                ' checks use it.
                Mid(efelder1(1), 28, 2) = Format(neueeinheit, "00")
                Mid(efelder1(2), 28, 2) = Format(neueeinheit, "00")

                Mid(efelder1(10), 28, 2) = Format(neueeinheit, "00")
                Mid(efelder1(12), 28, 2) = Format(neueeinheit, "00")

                Mid(efelder1(14), 28, 2) = Format(neueeinheit, "00")
                Mid(efelder1(15), 28, 2) = Format(neueeinheit, "00")

                ' Results are invalidated first, then Auslesen re-reads the boxes into the buffer
                ' and refreshes the form2_ unit fields.
                Call ErgebnisClear()
                Call Auslesen("BUTTONUNIT")
            End If

        End If

        If tt = "BUTTONUNIT1_3" Or tt = "BUTTONUNIT1_11" Or tt = "BUTTONUNIT1_13" Then

            ' Gruppe und aktuelle Einheit ermitteln
            ' '---------------------------------------------
            LabelControl = LabelUnit1_3
            index = 3
            Gruppe = 2
            aktEinheit = GlobalBufferV4.bau.form5_unit(3)

            If EinheitAusFormWaehlen(LabelControl, index, Gruppe, aktEinheit, efelder1(index), neueeinheit) = True Then

                GlobalBufferV4.bau.AusgabeUnit(Gruppe) = neueeinheit  'zentrale Belegung

                GlobalBufferV4.bau.form5_unit(3) = neueeinheit
                GlobalBufferV4.bau.form5_unit(11) = neueeinheit
                GlobalBufferV4.bau.form5_unit(13) = neueeinheit

                LabelUnit1_11.Text = LabelUnit1_3.Text
                LabelUnit1_13.Text = LabelUnit1_3.Text

                Mid(efelder1(11), 28, 2) = Format(neueeinheit, "00")
                Mid(efelder1(13), 28, 2) = Format(neueeinheit, "00")

                Call ErgebnisClear()
            End If

        End If


        If tt = "BUTTONUNIT1_4" Then

            ' Gruppe und aktuelle Einheit ermitteln
            ' '---------------------------------------------
            LabelControl = LabelUnit1_4
            index = 4
            Gruppe = 7
            aktEinheit = GlobalBufferV4.bau.form5_unit(4)

            If EinheitAusFormWaehlen(LabelControl, index, Gruppe, aktEinheit, efelder1(index), neueeinheit) = True Then

                GlobalBufferV4.bau.AusgabeUnit(Gruppe) = neueeinheit  'zentrale Belegung

                GlobalBufferV4.bau.form5_unit(4) = neueeinheit

                Call ErgebnisClear()
            End If

        End If

    End Sub


#End Region

#Region "Textbox-EventSub's"

    ''' <summary>
    ''' Looks up a textbox's allowed-key set (aktion "ERLAUBT") or its descriptor ("EFELDER") by the
    ''' upper-cased control name; e.g. TEXT1_11 maps to index 11. Names that are not listed leave v1
    ''' unchanged, so callers should pass it empty. ZusatzNachkommanStelle is always returned as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"


        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ZusatzNachkommanStelle = 0

        Utility_ErrPos = "02:DatenZurTextboxErmitteln"

        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then

            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
            If TextboxName = "TEXT1_4" Then v1 = erlaubt1(4)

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

        Utility_ErrPos = "04:DatenZurTextboxErmitteln"

        If aktion = "EFELDER" Then

            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
            If TextboxName = "TEXT1_4" Then v1 = efelder1(4)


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

    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
           Handles Text2_3.KeyDown, Text2_2.KeyDown, Text2_1.KeyDown,
            Text1_14.KeyDown, Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_10.KeyDown,
            Text1_11.KeyDown, Text1_12.KeyDown, Text1_13.KeyDown, Text1_15.KeyDown

        Dim TextboxName As String = ""

        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper

        ' Delete does not raise KeyPress, so results, and Text1_14 for Text1_0, are cleared here for
        ' it; other edits clear them in KeyPress.
        If e.KeyCode = Keys.Delete Then
            Call ErgebnisClear()
            If TextboxName = "TEXT1_0" Then Text1_14.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Filters keystrokes for all input boxes once loading is finished. Enter becomes Tab, so focus
    ''' moves on and Validating runs. In numeric ('N') boxes a typed '.' or ',' is replaced by the
    ''' current decimal separator, e.g. '.' becomes ',' when Utility_sdecimal is ','. A key outside
    ''' the box's allowed set beeps and is dropped; any accepted key clears the computed result.
    ''' </summary>
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
           Handles Text2_3.KeyPress, Text2_2.KeyPress, Text2_1.KeyPress,
            Text1_14.KeyPress, Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_10.KeyPress,
            Text1_11.KeyPress, Text1_12.KeyPress, Text1_13.KeyPress, Text1_15.KeyPress


        Dim i1 As Integer
        Dim i As Integer

        Dim TextboxName As String = ""
        Dim v1 As String = ""
        Dim v2 As String = ""

        If NichtAusfuehren = True Then Exit Sub

        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        ' The literal 0 for the ByRef argument is allowed; the value returned into it is
        ' discarded.
        Call DatenZurTextboxErmitteln("EFELDER", sender.name, v1, 0)
        Dim tt As String = Mid$(v1, 1, 1)

        If tt = "N" Then

            v2 = e.KeyChar
            If v2 = "." And Utility_sdecimal = "," Then
                e.KeyChar = Utility_sdecimal
            ElseIf v2 = "," And Utility_sdecimal = "." Then
                e.KeyChar = Utility_sdecimal
            End If

        End If

        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper

        ' erlaubte Eingaben prüfen
        '-------------------------
        Call DatenZurTextboxErmitteln("ERLAUBT", TextboxName, v1, 0)

        ' v1 now holds the allowed set; the descriptor fetched above was needed only for the 'N'
        ' test.
        If v1 <> "" Then
            v2 = e.KeyChar
            i1 = v1.IndexOf(v2)
            If i1 = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If

        Call ErgebnisClear()

        ' Editing field 0 blanks field 14, so Auslesen refills it from field 0 on the next read.
        If TextboxName = "TEXT1_0" Then Text1_14.Text = ""

    End Sub

    ''' <summary>
    ''' Hides the info box that Text1_0_Enter shows for Text1_15.
    ''' </summary>
    Private Sub Text1_15_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_15.Leave
        GBInfo2.Visible = False
    End Sub

    ''' <summary>
    ''' On entering a box, selects its whole text so typing replaces it, and scrolls the help text
    ''' RTB1 to that box's marker. The marker is the part of the name after the first underscore, in
    ''' braces: TEXT1_11 searches "{11}", while every Text2 box searches "{}". Without a match the
    ''' help scrolls to the start. Text1_15 also shows GBInfo2 over GroupBox3, and errors are
    ''' ignored.
    ''' </summary>
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Text2_3.Enter, Text2_2.Enter, Text2_1.Enter,
            Text1_14.Enter, Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_10.Enter,
            Text1_11.Enter, Text1_12.Enter, Text1_13.Enter, Text1_15.Enter

        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)

        Dim i As Integer
        Dim TextboxName As String = ""
        Dim v1 As String = ""

        Dim SearchText As String = ""

        Try

            TextboxName = sender.name
            TextboxName = TextboxName.ToUpper
            i = InStr(TextboxName, "_")
            SearchText = Mid$(TextboxName, i + 1)
            SearchText = "{" & SearchText & "}"

            If Mid$(TextboxName, 1, 5) = "TEXT2" Then SearchText = "{}"

            ' Find returns the match position or -1 and selects the match, so ScrollToCaret brings
            ' it into view. A match at position 0 takes the else branch, which scrolls to the same
            ' place.
            i = RTB1.Find(SearchText)
            If i > 0 Then
                RTB1.ScrollToCaret()
            Else
                RTB1.SelectionStart = 0
                RTB1.ScrollToCaret()
            End If


            If TextboxName = "TEXT1_15" Then
                GBInfo2.Top = 180
                GBInfo2.Left = GroupBox3.Left
                GBInfo2.Width = GroupBox3.Width
                GBInfo2.Visible = True
            End If


        Catch

        End Try


    End Sub

    ''' <summary>
    ''' Checks a box when focus leaves it, using its descriptor and EingabeKontrolle. Error code 1
    ''' empties the box and error code 2 keeps the text; both cancel the focus change and show the
    ''' message. Otherwise the box shows the right-trimmed text EingabeKontrolle returned, so
    ''' entries are normalised on leaving.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
           Handles Text2_3.Validating, Text2_2.Validating, Text2_1.Validating,
            Text1_14.Validating, Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_10.Validating,
            Text1_11.Validating, Text1_12.Validating, Text1_13.Validating, Text1_15.Validating
        Dim Meldung As String = ""
        Dim TextboxName As String = ""
        Dim v1 As String = ""

        Dim FehlerIn As Integer
        Dim TextboxWert As String = ""
        Dim ErgebnisEfeld As String = ""

        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper

        Dim ZusatzNachkommanStelle As Integer

        Call DatenZurTextboxErmitteln("EFELDER", TextboxName, v1, ZusatzNachkommanStelle)

        TextboxWert = sender.Text

        Call EingabeKontrolle(FehlerIn, Meldung, v1, TextboxWert, ErgebnisEfeld, ZusatzNachkommanStelle, -1)

        If FehlerIn = 1 Then 'Abbruch
            ' Clearing before the message means the box is empty when focus returns to it.
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If

        If FehlerIn = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If

        sender.Text = RTrim(ErgebnisEfeld)

    End Sub

#End Region

#Region "Berechnung"

    'Spalte   Bedeutung
    '1        A-,N-,R-
    '2,3,4    StellenAnzahlText in Dezimal kleiner Format
    '5,6,7,8  kleinsteZahl
    '9,10,11,12 größteZahl
    '13,14     Einheitengruppe
    '15,16     Einheit

    Private Sub BerechnenQS()

        ' Computes the cross-section. It opens a log through a TextWriterTraceListener on Debug
        ' and resets the three OK flags. The locals pass through AlleWerteAufbereiten and into
        ' QuerschnittBerechnen, together with rule set, medium and alpha value. On success it sets
        ' all three flags to -1 and shows the results. The log is deleted afterwards unless
        ' Utility_DebugLog is nonzero.
        Utility_ErrPos = "00:BerechnenQS"

        Dim CurrentCursor As System.Windows.Forms.Cursor

        Dim pansprech As Single
        Dim pgegen_kon As Single
        Dim pgegen_var As Single
        Dim pberechnen As Single
        Dim pverlust As Single
        Dim Temperatur As Single
        Dim Note1tem As Single
        Dim peigengegendruck As Single

        Dim Note551_Kez As Single
        Dim Note552_Kez As Single
        Dim Note961_pzweizu As Single
        Dim Note962_pzweizu As Single

        Dim Note8tem As Single
        Dim Note7czwei As Single
        Dim Note7ckappa As Single
        Dim Note12krit As Single

        Dim Note7md_kg_sec As Single

        Dim notek_412 As Single
        Dim notek_414 As Single
        Dim notek_415 As Single
        Dim notek_416 As Single

        Dim notek_418 As Single
        Dim notek_419 As Single
        Dim notek_421 As Single
        Dim notek_422 As Single
        Dim notek_423 As Single
        Dim notek_424 As Single
        Dim notek_426 As Single

        Dim wrsaaki_m3_sec As Single
        Dim qsz_m3_sec As Single
        Dim msz_kg_sec As Single
        Dim sqhmax As Single
        Dim sqhvgl As Single
        Dim sqhvar As Single
        Dim decideu2k As Single
        Dim decideP2K As Single
        Dim dut_m3_h As Single
        Dim dath_m2 As Single

        Dim Err1 As Integer

        Dim dadampf As Single
        Dim drohr_m As Single
        Dim dtotsatt As Single
        Dim dmoli As Single

        ' Protokoll der Querschnittsberechnung
        '-------------------------------------
        Dim tw1 As TextWriterTraceListener = Nothing
        Dim LogDatei As String = ""

        ' Failures while setting up the log are swallowed; tw1 then stays Nothing and is still
        ' passed to the calculation.
        Try
            LogDatei = Global_QuerschnittBerechnen
            tw1 = New TextWriterTraceListener(File.CreateText(LogDatei))
            Debug.Listeners.Add(tw1)
        Catch ex As Exception
        End Try

        ' The previous cursor is saved here and restored at the end, on both the success and the
        ' failure path.
        Utility_ErrPos = "01:BerechnenQS"

        '   Cursor um die Sanduhr erweitern
        '--------------------------------
        CurrentCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Querschnittsdaten löschen
        '--------------------------------
        GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = 0
        ' The flags drop to 0 before the calculation, so a failed run leaves no stale "computed"
        ' state, and ToolBarButton3 is disabled.
        GlobalBufferV4.bau.form1_iEndauslegung_OK = 0
        GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK = 0

        ToolBarButton3.Enabled = (GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK <> 0)

        Utility_ErrPos = "02:BerechnenQS"

        Call AlleWerteAufbereiten("BerechnenQS",
             pansprech, pgegen_kon, pgegen_var, pberechnen, pverlust, Temperatur, Note1tem, peigengegendruck,
             Note551_Kez, Note552_Kez, Note961_pzweizu, Note962_pzweizu,
             Note8tem, Note7czwei, Note7ckappa, Note12krit, Note7md_kg_sec,
             notek_412, notek_414, notek_415, notek_416,
             notek_418, notek_419, notek_421, notek_422, notek_423, notek_424, notek_426,
             wrsaaki_m3_sec, qsz_m3_sec, msz_kg_sec,
             sqhmax, sqhvgl, sqhvar, decideu2k, decideP2K,
             dut_m3_h, dath_m2, dadampf, drohr_m, dtotsatt, dmoli
              )


        ' An empty alpha value defaults to 1 and is shown in Text2_1 before it is used.
        If GlobalBufferV4.bau.form2_QSAlphawert = MDEF Then GlobalBufferV4.bau.form2_QSAlphawert = 1 : Call WertAufbereiten1(GlobalBufferV4.bau.form2_QSAlphawert, efelder2(1), Text2_1)

        Dim QSBer_Notwendig As Integer = 0
        Dim QSBer_Vorhanden As Integer = 0

        Utility_ErrPos = "03:BerechnenQS"

        Err1 = P0100_QSBerechnen.QuerschnittBerechnen(tw1, Querschnitt_Info, QSBer_Notwendig, QSBer_Vorhanden, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium,
                       GlobalBufferV4.bau.form2_QSAlphawert, pansprech, pgegen_kon, pgegen_var, pberechnen, pverlust, Note1tem, peigengegendruck,
                       Note551_Kez, Note552_Kez, Note961_pzweizu, Note962_pzweizu, Note8tem, Note7czwei, Note7ckappa, Note12krit,
                       notek_412, notek_414, notek_415, notek_416,
                       GlobalBufferV4.bau.form2_QS_a0eff_mm2, GlobalBufferV4.bau.form2_QS_a0erf_mm2, GlobalBufferV4.bau.form2_QS_d0erf_mm)


        ' Only return code 1 counts as failure; any other value is treated as success.
        If Err1 = 1 Then
            GoTo Ende
        End If

        ' From here the calculation has succeeded: the three flags go to -1, which enables
        ' ToolBarButton3, and the LabelQS result labels are filled.
        Utility_ErrPos = "04:BerechnenQS"

        ' Wenn Ok Label füllen und Texte füllen
        '--------------------------------------
        GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = -1
        GlobalBufferV4.bau.form1_iEndauslegung_OK = -1
        GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK = -1
        ToolBarButton3.Enabled = (GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK <> 0)

        Utility_ErrPos = "05:BerechnenQS"

        Call ErgebnisBelegenQS("BerechnenQS", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)


Ende:
        Utility_ErrPos = "99:BerechnenQS"

        ' Listener cleanup runs for both outcomes; errors here, e.g. when tw1 is Nothing, are
        ' ignored.
        Try
            tw1.Flush()
            Debug.Listeners.Remove(tw1)
            tw1.Close()
        Catch ex As Exception
        End Try

        ' The log file is kept only when Utility_DebugLog is nonzero.
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(LogDatei, "") Then Kill(LogDatei)
        End If

        System.Windows.Forms.Cursor.Current = CurrentCursor

    End Sub

    ''' <summary>
    ''' Reads and checks the inputs the same way the toolbar does, then calculates; incomplete data
    ''' shows MDIALOG(1, 34) and stops before BerechnenQS.
    ''' </summary>
    Private Sub ButtonQS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQS.Click

        Utility_ErrPos = "01:ButtonQS_Click"

        Call Auslesen("BerechnenQS")
        Call EndKontrolle()

        If GlobalBufferV4.bau.form1_iMedium3_OK = 0 Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(1, 34)     'Die Werte sind nicht OK - Die Eingaben sind nicht i.O. 
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If

        Call BerechnenQS()

    End Sub

#End Region


    ''' <summary>
    ''' Expands or collapses the design-data group. The current state is read from GroupBox2's
    ''' height (116 or 16, as set by FormMitWertenBelegen), not from Checked. Collapsing also blanks
    ''' Text1_10 to Text1_13, so Auslesen stores them as empty. Either way the computed result is
    ''' cleared.
    ''' </summary>
    Private Sub CBAuslegungsdaten_CheckedChanged(sender As Object, e As EventArgs) Handles CBAuslegungsdaten.CheckedChanged
        Utility_ErrPos = "01:CheckBox1_CBAuslegungsdaten"

        ' Skips the event raised when FormMitWertenBelegen sets Checked during load.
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
    ''' Clicking the help box toggles its zoom between 1 and 1.5.
    ''' </summary>
    Private Sub RTB1_Click(sender As Object, e As EventArgs) Handles RTB1.Click
        If RTB1.ZoomFactor = 1 Then
            RTB1.ZoomFactor = 1.5
        Else
            RTB1.ZoomFactor = 1
        End If
    End Sub
End Class
