' Dialog form that collects seventeen numbered value fields, one more numeric field and three text
' fields, checks them, and copies them into the shared GlobalBufferV4.bau record. Loading sets the
' captions, fills the fields and then lays out the controls, and the layout depends on whether
' form1_iSortiment is 6. A toolbar click stores a direction in Global_Navigator and then runs four
' steps in order. Auslesen copies the fields into the buffer, NochmalRangeKontrolle checks each
' field, EndKontrolle sets form1_iMedium1_OK, and a final decision either closes the form with
' DialogResult.No or keeps it open. Auslesen must run before EndKontrolle, because EndKontrolle
' reads the werte1 values and the form2_u_pansprech unit that Auslesen writes.
Option Strict Off
Option Explicit On

Partial Public Class sdaten2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NichtAusfuehren stays True for the whole setup and is reset only at the end, so any code
    ''' reading it during loading sees the form as still being built. The Boolean result of
    ''' FormMitWertenBelegen("LOAD") is not acted on.
    ''' </summary>
    Private Sub sdaten2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Utility_ErrPos = "01:SDATEN2"

        ' efelder1/erlaubt1 get indices 0..16, one slot per Text1_0..Text1_16 (Auslesen pairs
        ' efelder1(1) with Text1_1). efelder2/erlaubt2 get indices 0..3 for the four Text2 fields.
        ReDim efelder1(16)
        ReDim erlaubt1(16)

        ReDim efelder2(3)
        ReDim erlaubt2(3)

        Cursor.Current = Cursors.WaitCursor

        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        NichtAusfuehren = True
        Global_FormModify = 0
        Me.KeyPreview = True

        FormBeschriftung()
        If FormMitWertenBelegen("LOAD") = False Then
        End If

        FormPosition()

        NichtAusfuehren = False

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Captions come from row 3 of MDIALOG, and the toolbar tooltips come from row 0. The column
    ''' numbers do not run in field order: Label1_10..13 use columns 23 to 26, and Label1_14..16 use
    ''' columns 17, 19 and 20.
    ''' </summary>
    Sub FormBeschriftung()
        Me.Text = MDIALOG(3, 1)

        '-- datenart
        Label1_0.Text = MDIALOG(3, 2)
        Label1_1.Text = MDIALOG(3, 3)
        Label1_2.Text = MDIALOG(3, 4)
        Label1_3.Text = MDIALOG(3, 5)
        Label1_4.Text = MDIALOG(3, 6)
        Label1_5.Text = MDIALOG(3, 7)
        Label1_6.Text = MDIALOG(3, 8)
        Label1_7.Text = MDIALOG(3, 9)
        Label1_8.Text = MDIALOG(3, 10)
        Label1_9.Text = MDIALOG(3, 11)
        Label1_10.Text = MDIALOG(3, 23)
        Label1_11.Text = MDIALOG(3, 24)
        Label1_12.Text = MDIALOG(3, 25)
        Label1_13.Text = MDIALOG(3, 26)

        Label1_14.Text = MDIALOG(3, 17)
        Label1_15.Text = MDIALOG(3, 19)
        Label1_16.Text = MDIALOG(3, 20)

        GroupBox1.Text = MDIALOG(3, 12)
        GroupBox2.Text = MDIALOG(3, 29)

        '-- gaszustand
        CBAuslegungsdaten.Text = MDIALOG(3, 27)
        GroupBox4.Text = MDIALOG(3, 28)
        Label2.Text = MDIALOG(3, 13)
        Button1.Text = MDIALOG(3, 14)
        LabelQS1_0.Text = MDIALOG(3, 50)
        LabelQS1_1.Text = MDIALOG(3, 51)
        LabelQS1_2.Text = MDIALOG(3, 52)

        LabelQS4_0.Text = MDIALOG(3, 53)
        LabelQS4_1.Text = MDIALOG(3, 54)
        LabelQS4_2.Text = MDIALOG(3, 55)


        Label2_1.Text = MDIALOG(3, 56)
        Label2_2.Text = MDIALOG(3, 59)
        Label2_3.Text = MDIALOG(3, 60)
        GroupBox6.Text = MDIALOG(3, 57)
        GroupBox7.Text = MDIALOG(3, 58)


        ButtonQS.Text = MDIALOG(3, 61)
        ToolTip1.SetToolTip(ButtonQS, MDIALOG(3, 62))

        '-- info box 
        RTB1.ReadOnly = False
        ' Each rich text box is made writable only while it is being filled and is set back to
        ' read only afterwards, so the user cannot edit the help text.
        RTB1.Clear()
        RTB1.WordWrap = False

        If NochMehrHilfe(RTB1, "", "_ErwHilfe_Eingaben") = 0 Then
        End If

        If GlobalBufferV4.bau.form1_iSortiment = 6 Then
        End If

        RTB1.ReadOnly = True

        RTB2.ReadOnly = False
        RTB2.Clear()
        RTB2.WordWrap = True
        ' Unlike RTB1, which has no word wrap, RTB2 and RTB3 wrap their text and show the IDIALOG
        ' entries (1,0) and (2,0) in Arial 10 red.
        RTBInfoboxFuerEingabeHilfe_Beschreiben(RTB2, IDIALOG(1, 0), "", "Arial", 10, "RED", 0, 0)
        RTB2.ReadOnly = True

        RTB3.ReadOnly = False
        RTB3.Clear()
        RTB3.WordWrap = True
        RTBInfoboxFuerEingabeHilfe_Beschreiben(RTB3, IDIALOG(2, 0), "", "Arial", 10, "RED", 0, 0)
        RTB3.ReadOnly = True

        '-- toolbar beschriften
        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        ToolBarButton3.ToolTipText = MDIALOG(0, 52)

        ToolTip1.SetToolTip(Text2_0, MDIALOG(3, 15))
        ToolTip1.SetToolTip(Button1, MDIALOG(3, 16))

    End Sub

    Private Sub FormPosition()
        On Error Resume Next

        Dim TempRect As Rectangle
        Dim TempSize As Size

        Utility_ErrPos = "01:FormPosition"

        StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation

        ' Setting the same 964x680 as both MaximumSize and Size caps the form. The DesktopBounds
        ' request below asks for the working-area size, but the form can grow no larger than this.
        TempSize.Width = 964
        TempSize.Height = 680

        Me.MaximumSize = TempSize
        Me.Size = TempSize

        ' Only the position from Global_FormLinks/Global_FormOben takes full effect. On a working
        ' area smaller than 964x680 the form shrinks, and AutoScroll adds scroll bars.
        TempRect.X = Global_FormLinks
        TempRect.Y = Global_FormOben
        TempRect.Width = Utility_Arbeitsflaeche.Width
        TempRect.Height = Utility_Arbeitsflaeche.Height

        Me.DesktopBounds = TempRect
        Me.AutoScroll = True

        GroupBox1.Left = 0
        GroupBox1.Top = 51

        GroupBox6.Visible = False
        GroupBox7.Visible = False
        ' GroupBox6 is stacked exactly over GroupBox3, and GroupBox7 is aligned with GroupBox4's
        ' top. This lets them take those places when the Sortiment 6 layout swaps their
        ' visibility.
        GroupBox6.Top = GroupBox3.Top
        GroupBox6.Left = GroupBox3.Left
        GroupBox7.Top = GroupBox4.Top

        RTB1.Top = 28
        RTB1.Left = 420
        RTB1.Width = 516
        RTB1.Height = 550

        GroupBox3.Visible = True

        ' In Sortiment 6, RTB1 moves down to 160 with height 418, so its bottom edge stays at 578,
        ' the same as the default 28+550. Only its top moves, making room above it.
        If GlobalBufferV4.bau.form1_iSortiment = 6 Then
            RTB1.Top = 160
            RTB1.Left = 420
            RTB1.Width = 516
            RTB1.Height = 418
            CBAuslegungsdaten.Visible = False

            GroupBox3.Visible = False
            GroupBox6.Visible = True
            GroupBox7.Visible = True
        End If

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Dim Index As Integer
        Dim Fehler As Integer

        Index = ToolBar1.Buttons.IndexOf(e.Button)

        ' Only the first four toolbar buttons act. Any other index leaves both the buffer and the
        ' form untouched.
        If Index < 0 Or Index > 3 Then Exit Sub

        ' Button 0 maps to "", button 1 to "Z" and button 2 to "V". Button 3 keeps "?".
        Global_Navigator = "?"
        If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = ""
        If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z"
        If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V"

        ' Reading the fields first puts the current entries into the buffer before the range
        ' checks and EndKontrolle run.
        Auslesen()

        ' Fehler stays -1 only if every field passes. All 21 fields are checked without stopping
        ' at the first failure, so each bad field shows its own message. Any failure keeps the
        ' form open before EndKontrolle runs.
        Fehler = -1
        'Range kontrolle
        If NochmalRangeKontrolle(Text1_0) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_1) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_2) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_3) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_4) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_5) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_6) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_7) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_8) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_9) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_10) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_11) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_12) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_13) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_14) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_15) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text1_16) = False Then Fehler = 0

        If NochmalRangeKontrolle(Text2_0) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text2_1) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text2_2) = False Then Fehler = 0
        If NochmalRangeKontrolle(Text2_3) = False Then Fehler = 0

        If Fehler = 0 Then Exit Sub

        'abschlusskontrolle
        EndKontrolle()

        ' Outside Sortiment 6 the form closes with DialogResult.No in every case except "V" with
        ' incomplete data, which shows MDIALOG(1,34) and stays open. Assigning DialogResult closes
        ' a form shown with ShowDialog, and the same No value is used for every direction.
        If GlobalBufferV4.bau.form1_iSortiment <> 6 Then
            If GlobalBufferV4.bau.form1_iMedium1_OK = 0 Then
                If Global_Navigator = "V" Then

                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 34)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Else
                    DialogResult = System.Windows.Forms.DialogResult.No
                End If

                Exit Sub
            End If

            DialogResult = System.Windows.Forms.DialogResult.No
            Exit Sub
        End If

        ' In Sortiment 6, "" and "Z" close even with incomplete data, while "V" with incomplete
        ' data stays open. Complete "V" and every "?" close only when
        ' form1_iQuerschnittBerechnet_OK is -1.
        If GlobalBufferV4.bau.form1_iSortiment = 6 Then
            If GlobalBufferV4.bau.form1_iMedium1_OK = 0 Then
                If Global_Navigator = "V" Then
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 34)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    Exit Sub
                End If
            End If


            If Global_Navigator = "" Or Global_Navigator = "Z" Then
                DialogResult = System.Windows.Forms.DialogResult.No
                Exit Sub
            End If

            If GlobalBufferV4.bau.form1_iQuerschnittBerechnet_OK = -1 Then  'die funktion muss an 2 stellen abgefragt werden, weil vorher alles richtig sein soll
                'Freigabe
                DialogResult = System.Windows.Forms.DialogResult.No
                Exit Sub
            End If
            ' The cross-section flag is not yet -1, so the form stays open with a message and
            ' focus moves to ButtonQS.
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(1, 31)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ButtonQS.Focus() ' zum erfassen swert 1

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Sets form1_iMedium1_OK to -1 first and lowers it to 0 if any rule fails. An empty field,
    ''' marked by MDEF, fails silently, and only two rules show a message. Each failure focuses its
    ''' own text box, so the last failing one keeps focus. For example, if werte1(0) and werte1(9)
    ''' are both MDEF, Text1_9 ends focused. Indices 10 to 13, 15 and 16 are not checked.
    ''' </summary>
    Sub EndKontrolle(Optional woher As String = "")

        On Error Resume Next

        Dim fehler As Integer

        Utility_ErrPos = "01:EndKontrolle"

        woher = woher.ToUpper()

        'kontrolle ob alle werte gefüllt sind
        GlobalBufferV4.bau.form1_iMedium1_OK = -1
        fehler = -1

        If GlobalBufferV4.bau.form3_werte1(0) = MDEF Then
            fehler = 0
            Text1_0.Focus()
        End If

        If GlobalBufferV4.bau.form3_werte1(14) = MDEF Then
            fehler = 0
            Text1_14.Focus()
        End If

        ' werte1(14) may not be below werte1(0). Auslesen copies werte1(0) into an empty
        ' werte1(14), so an empty field passes here by equality.
        If GlobalBufferV4.bau.form3_werte1(14) < GlobalBufferV4.bau.form3_werte1(0) Then
            Utility_Titel = UDIALOG(0, 1) 'hinweis
            Utility_Meldung = MDIALOG(3, 18)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            fehler = 0
            Text1_14.Focus()
        End If

        If GlobalBufferV4.bau.form3_werte1(1) = MDEF Then
            fehler = 0
            Text1_1.Focus()
        End If

        ' For form2_u_pansprech 2, 4, 6, 14 or 16, werte1(1) must be strictly positive. Auslesen
        ' fills an empty werte1(1) with a unit-converted default, and if that default comes out as
        ' 0 it fails here.
        If GlobalBufferV4.bau.form2_u_pansprech = 2 Or GlobalBufferV4.bau.form2_u_pansprech = 4 Or GlobalBufferV4.bau.form2_u_pansprech = 6 Or GlobalBufferV4.bau.form2_u_pansprech = 14 Or GlobalBufferV4.bau.form2_u_pansprech = 16 Then
            If GlobalBufferV4.bau.form3_werte1(1) <= 0 Then
                Utility_Titel = UDIALOG(0, 1) 'hinweis
                Utility_Meldung = MDIALOG(3, 22)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                fehler = 0
                Text1_1.Focus()
            End If
        End If

        If GlobalBufferV4.bau.form3_werte1(2) = MDEF Then
            fehler = 0
            Text1_2.Focus()
        End If
        If GlobalBufferV4.bau.form3_werte1(3) = MDEF Then
            fehler = 0
            Text1_3.Focus()
        End If

        ' For these pairs, either value is enough: 4 or 5, and 6 or 7. Focus goes to the first
        ' field of the pair.
        If GlobalBufferV4.bau.form3_werte1(4) = MDEF And GlobalBufferV4.bau.form3_werte1(5) = MDEF Then
            fehler = 0
            Text1_4.Focus()
        End If

        If GlobalBufferV4.bau.form3_werte1(6) = MDEF And GlobalBufferV4.bau.form3_werte1(7) = MDEF Then
            fehler = 0
            Text1_6.Focus()
        End If

        If GlobalBufferV4.bau.form3_werte1(8) = MDEF Then
            fehler = 0
            Text1_8.Focus()
        End If

        If GlobalBufferV4.bau.form3_werte1(9) = MDEF Then
            fehler = 0
            Text1_9.Focus()
        End If

        If fehler = 0 Then
            GlobalBufferV4.bau.form1_iMedium1_OK = 0
        End If

    End Sub

    ''' <summary>
    ''' Name and text are read late-bound from the control, which Option Strict Off allows. The
    ''' field definition is looked up by control name in the "EFELDER" data, and EingabeKontrolle
    ''' checks the text against it. Rcode 1 and 2 both show the message and return False. Any other
    ''' code, including the initial 0 left after an error, returns True. EingabeNeu is not written
    ''' back to the control.
    ''' </summary>
    Private Function NochmalRangeKontrolle(sender As Object) As Boolean

        Dim Rcode As Integer
        Dim Fehlermeldung As String = ""
        Dim Fehlerfeld As String = ""
        Dim Feldinhalt As String = ""
        Dim EingabeNeu As String = ""

        On Error Resume Next

        NochmalRangeKontrolle = True

        Fehlerfeld = sender.name
        Feldinhalt = sender.text

        'datenstring, eingabefeld, typ (von, bis), options
        'fomat dateistring: deukisch;deusbis;engkisch;engsbis;solvs;solvs
        Dim felderx As String = ""
        Dim nrdezx As Integer

        DatenZurTextboxErmitteln("EFELDER", Fehlerfeld, felderx, nrdezx)
        EingabeKontrolle(Rcode, Fehlermeldung, felderx, Feldinhalt, EingabeNeu, nrdezx, -1)

        If Rcode = 1 Then 'nur fehlermeldung ausgeben
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Fehlermeldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

        If Rcode = 2 Then 'nur fehlermeldung ausgeben
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Fehlermeldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

    End Function
    ''' <summary>
    ''' Copies every field into GlobalBufferV4.bau, fills in defaults for some empty entries, and
    ''' derives the form2 fields and form27_m_oder_v from them.
    ''' </summary>
    Sub Auslesen(Optional woher As String = "")
        Dim x1 As System.Text.UnicodeEncoding = New System.Text.UnicodeEncoding()

        On Error Resume Next

        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper()

        ' The three text fields are trimmed and also stored as UnicodeEncoding bytes, which are
        ' UTF-16 little-endian without a byte-order mark and use 2 bytes per code unit, so "N2"
        ' gives 4 bytes. GetBytes replaces the array made by ReDim, so the length follows the
        ' text.
        GlobalBufferV4.bau.form3_Medium = Trim(Text2_0.Text)

        ReDim GlobalBufferV4.bau.form3_MediumUnicode(160)
        GlobalBufferV4.bau.form3_MediumUnicode = x1.GetBytes(GlobalBufferV4.bau.form3_Medium)

        GlobalBufferV4.bau.form2_QSTypBezeichnung = Trim(Text2_2.Text)
        ReDim GlobalBufferV4.bau.form2_QSTypBezeichnungUnicode(320)
        GlobalBufferV4.bau.form2_QSTypBezeichnungUnicode = x1.GetBytes(GlobalBufferV4.bau.form2_QSTypBezeichnung)

        GlobalBufferV4.bau.form2_QSFabrikat = Trim(Text2_3.Text)
        ReDim GlobalBufferV4.bau.form2_QSFabrikatUnicode(320)
        GlobalBufferV4.bau.form2_QSFabrikatUnicode = x1.GetBytes(GlobalBufferV4.bau.form2_QSFabrikat)

        'überwachungsdruck
        WertAuslesen(Text1_0, GlobalBufferV4.bau.form3_werte1(0))

        ' Each Text1_n is read into werte1(n), with the index matching the field number.
        WertAuslesen(Text1_1, GlobalBufferV4.bau.form3_werte1(1))

        WertAuslesen(Text1_2, GlobalBufferV4.bau.form3_werte1(2))
        WertAuslesen(Text1_3, GlobalBufferV4.bau.form3_werte1(3))

        WertAuslesen(Text1_4, GlobalBufferV4.bau.form3_werte1(4))
        WertAuslesen(Text1_5, GlobalBufferV4.bau.form3_werte1(5))
        WertAuslesen(Text1_6, GlobalBufferV4.bau.form3_werte1(6))
        WertAuslesen(Text1_7, GlobalBufferV4.bau.form3_werte1(7))
        WertAuslesen(Text1_8, GlobalBufferV4.bau.form3_werte1(8))
        WertAuslesen(Text1_9, GlobalBufferV4.bau.form3_werte1(9))

        WertAuslesen(Text1_10, GlobalBufferV4.bau.form3_werte1(10))
        WertAuslesen(Text1_11, GlobalBufferV4.bau.form3_werte1(11))
        WertAuslesen(Text1_12, GlobalBufferV4.bau.form3_werte1(12))
        WertAuslesen(Text1_13, GlobalBufferV4.bau.form3_werte1(13))
        WertAuslesen(Text1_14, GlobalBufferV4.bau.form3_werte1(14))
        WertAuslesen(Text1_15, GlobalBufferV4.bau.form3_werte1(15))
        WertAuslesen(Text1_16, GlobalBufferV4.bau.form3_werte1(16))

        ' Text2_1 is the only Text2 field read as a number.
        WertAuslesen(Text2_1, GlobalBufferV4.bau.form2_QSAlphawert)


        'kontrolle ob alle wert möglich sind, wenn nicht dann werte in einheiten übernehmen
        If GlobalBufferV4.bau.form3_werte1(1) = MDEF Then
            ' An empty werte1(1) gets a default from UnitUmrechnen, called with 0 and unit(1); an
            ' MDEF result becomes 0. UnitAufbereiten formats it with Utility_sdecimal into UNITra,
            ' and WertAufbereiten1 writes it back into Text1_1 using efelder1(1).
            UNITRcode = UnitUmrechnen(0, GlobalBufferV4.bau.form3_unit(1), 1, 1, UNITErgebnis)

            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra

            GlobalBufferV4.bau.form3_werte1(1) = UNITErgebnis
            WertAufbereiten1(GlobalBufferV4.bau.form3_werte1(1), efelder1(1), Text1_1, 0)
        End If

        ' The same default is applied to werte1(2) and Text1_2, using unit(2).
        If GlobalBufferV4.bau.form3_werte1(2) = MDEF Then
            UNITRcode = UnitUmrechnen(0, GlobalBufferV4.bau.form3_unit(2), 1, 1, UNITErgebnis)

            If UNITErgebnis = MDEF Then UNITErgebnis = 0
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra

            GlobalBufferV4.bau.form3_werte1(2) = UNITErgebnis
            WertAufbereiten1(GlobalBufferV4.bau.form3_werte1(2), efelder1(2), Text1_2, 0)
        End If


        'werte in die globalen form2 variablen speichern
        If GlobalBufferV4.bau.form3_werte1(14) = MDEF Then
            ' An empty werte1(14) takes both the value and the text of field 0.
            GlobalBufferV4.bau.form3_werte1(14) = GlobalBufferV4.bau.form3_werte1(0)
            Text1_14.Text = Text1_0.Text
        End If

        ' Each werte1 index maps to one form2 field. Units are copied only for indices 0 to 5 and
        ' 10 to 15, so indices 6 to 9 and 16 keep whatever form2 unit was there before.
        GlobalBufferV4.bau.form2_pansprech = GlobalBufferV4.bau.form3_werte1(0)
        GlobalBufferV4.bau.form2_pgegen_kon = GlobalBufferV4.bau.form3_werte1(1)
        GlobalBufferV4.bau.form2_pgegen_var = GlobalBufferV4.bau.form3_werte1(2)

        GlobalBufferV4.bau.form2_temp = GlobalBufferV4.bau.form3_werte1(3)
        GlobalBufferV4.bau.form2_massenstrom = GlobalBufferV4.bau.form3_werte1(4)
        GlobalBufferV4.bau.form2_volumenstrom = GlobalBufferV4.bau.form3_werte1(5)
        GlobalBufferV4.bau.form2_molmasse = GlobalBufferV4.bau.form3_werte1(6)
        GlobalBufferV4.bau.form2_bez_rho_gas = GlobalBufferV4.bau.form3_werte1(7)
        GlobalBufferV4.bau.form2_isex = GlobalBufferV4.bau.form3_werte1(8)
        GlobalBufferV4.bau.form2_RealGasFaktor = GlobalBufferV4.bau.form3_werte1(9)

        GlobalBufferV4.bau.form2_ADruckEintritt = GlobalBufferV4.bau.form3_werte1(10)
        GlobalBufferV4.bau.form2_ATempEintritt = GlobalBufferV4.bau.form3_werte1(11)
        GlobalBufferV4.bau.form2_ADruckAustritt = GlobalBufferV4.bau.form3_werte1(12)
        GlobalBufferV4.bau.form2_ATempAustritt = GlobalBufferV4.bau.form3_werte1(13)
        GlobalBufferV4.bau.form2_pberechnen = GlobalBufferV4.bau.form3_werte1(14)
        GlobalBufferV4.bau.form2_peigengegendruck = GlobalBufferV4.bau.form3_werte1(15)
        GlobalBufferV4.bau.form2_MolaresNormvolumen = GlobalBufferV4.bau.form3_werte1(16)

        GlobalBufferV4.bau.form2_u_pansprech = GlobalBufferV4.bau.form3_unit(0)
        GlobalBufferV4.bau.form2_u_pgegen_kon = GlobalBufferV4.bau.form3_unit(1)
        GlobalBufferV4.bau.form2_u_pgegen_var = GlobalBufferV4.bau.form3_unit(2)

        GlobalBufferV4.bau.form2_u_temp = GlobalBufferV4.bau.form3_unit(3)
        GlobalBufferV4.bau.form2_u_massenstrom = GlobalBufferV4.bau.form3_unit(4)
        GlobalBufferV4.bau.form2_u_volumenstrom = GlobalBufferV4.bau.form3_unit(5)

        GlobalBufferV4.bau.form2_u_ADruckEintritt = GlobalBufferV4.bau.form3_unit(10)
        GlobalBufferV4.bau.form2_u_ATempEintritt = GlobalBufferV4.bau.form3_unit(11)
        GlobalBufferV4.bau.form2_u_ADruckAustritt = GlobalBufferV4.bau.form3_unit(12)
        GlobalBufferV4.bau.form2_u_ATempAustritt = GlobalBufferV4.bau.form3_unit(13)
        GlobalBufferV4.bau.form2_u_pberechnen = GlobalBufferV4.bau.form3_unit(14)
        GlobalBufferV4.bau.form2_u_peigengegendruck = GlobalBufferV4.bau.form3_unit(15)

        ' form27_m_oder_v is 1 when a mass flow is given, 2 when only a volume flow is given, and
        ' 0 when neither is. Mass flow wins, so filling both gives 1.
        GlobalBufferV4.bau.form27_m_oder_v = 0
        If GlobalBufferV4.bau.form2_massenstrom <> MDEF Then
            GlobalBufferV4.bau.form27_m_oder_v = 1
        ElseIf GlobalBufferV4.bau.form2_volumenstrom <> MDEF Then
            GlobalBufferV4.bau.form27_m_oder_v = 2
        End If

    End Sub

End Class
