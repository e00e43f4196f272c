''' <summary>
''' Dialog form for editing fourteen numeric values in bau.form21_werte1, an on/off flag and a
''' four-way list choice. On load it builds two per-box tables: efelder1 holds format descriptors
''' and erlaubt1 holds the characters each box accepts. It then fills the boxes through the unit
''' formatting routines and the labels from MDIALOG texts. While the user types, KeyPress filters
''' keys against erlaubt1, and Validating checks each box against its descriptor with
''' EingabeKontrolle. A toolbar click sets a navigation code, copies every box back into bau and
''' rechecks all of them; only if all pass does it call EndKontrolle and close with DialogResult.No.
''' NichtAusfuehren stays True during loading so the change and key handlers ignore the values the
''' form sets itself.
''' </summary>
Public Class zetaeinbauten

    Const eanz1 As Int16 = 13 'ACHTUNG Hier steht die Anzahl der Felder auf dem Formular 
                              '+ 1 (auf dem Formular also 14 Felder)
    Private efelder1() As String
    ''' <summary>
    ''' Characters KeyPress accepts per box; Chr(8) is backspace so deleting always works, and boxes
    ''' 2-5 and 9-12 lack the decimal separator, so only whole numbers can be typed there.
    ''' </summary>
    Private erlaubt1() As String

    Private NichtAusfuehren As Boolean = True

    ''' <summary>
    ''' Order matters: the arrays must be sized before FormMitWertenBelegen fills them, and
    ''' NichtAusfuehren is cleared only at the end so that setting Check1.Checked during loading
    ''' neither triggers ErgebnisClear nor marks the form modified.
    ''' </summary>
    Private Sub zetaeinbauten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utility_ErrPos = "01:ZETAEINBAUTEN"

        ' An upper bound of 13 gives indices 0 through 13, one per box Text1_0 to Text1_13.
        ReDim efelder1(eanz1)
        ReDim erlaubt1(eanz1)


        Cursor.Current = Cursors.WaitCursor

        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
        NichtAusfuehren = True
        ' Starts unmodified; ErgebnisClear sets this once the user changes something.
        Global_FormModify = 0
        Me.KeyPreview = True

        Call FormBeschriftung()
        ' The result is not acted on; FormMitWertenBelegen returns vok, which nothing sets to
        ' False.
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        Call FormPosition()

        Check1.Select()

        NichtAusfuehren = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Row 21 of MDIALOG holds this form's texts, and row 0 the shared toolbar tooltips;
    ''' Label2/Label4 and Label3/Label5 deliberately get the same entries.
    ''' </summary>
    Public Sub FormBeschriftung()

        Me.Text = MDIALOG(21, 1)

        Check1.Text = MDIALOG(21, 2)

        Label1.Text = MDIALOG(21, 20)

        Label2.Text = MDIALOG(21, 3)
        Label3.Text = MDIALOG(21, 4)

        Label4.Text = MDIALOG(21, 3)
        Label5.Text = MDIALOG(21, 4)

        Label1_0.Text = MDIALOG(21, 5)
        Label1_1.Text = MDIALOG(21, 6)
        Label12.Text = MDIALOG(21, 7)
        Label1_2.Text = MDIALOG(21, 8)
        Label1_3.Text = MDIALOG(21, 9)
        Label1_4.Text = MDIALOG(21, 10)
        Label1_5.Text = MDIALOG(21, 11)
        Label1_6.Text = MDIALOG(21, 12)

        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        ToolBarButton3.ToolTipText = MDIALOG(0, 52)
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a failing assignment is skipped and the form keeps its designer
    ''' layout. DesktopBounds takes its position from the global form origin and its size from the
    ''' work area, but the MaximumSize set first caps the size at 616 by 577.
    ''' </summary>
    Private Sub FormPosition()
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Dim neueGroesse As New System.Drawing.Size
        neueGroesse.Width = 616
        neueGroesse.Height = 577
        Me.MaximumSize = neueGroesse
        Me.Size = neueGroesse
        Dim r As New Drawing.Rectangle
        r.X = Global_FormLinks
        r.Y = Global_FormOben
        r.Width = Utility_Arbeitsflaeche.Width
        r.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = r
        Me.AutoScroll = False
    End Sub

    ''' <summary>
    ''' Only buttons 0, 1 and 2 act; they set Global_Navigator to "", "Z" or "V" for the caller to
    ''' read after the dialog closes.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Dim buttonIndex As Integer

        buttonIndex = ToolBar1.Buttons.IndexOf(e.Button)

        If buttonIndex < 0 Or buttonIndex > 2 Then
            Exit Sub
        End If

        Dim zaehler As Integer

        If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then
            Global_Navigator = ""
        End If

        If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then
            Global_Navigator = "Z"
        End If

        If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then
            Global_Navigator = "V"
        End If

        ' Values are copied into bau before checking, so bau holds the typed values even when a
        ' check below fails and the dialog stays open.
        Call Auslesen()
        ' -1 means every box passed; any failing box sets 0. Every box is checked even after a
        ' failure, so three bad boxes show three message boxes in turn.
        zaehler = -1

        If NochmalRangeKontrolle(Text1_0) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_1) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_2) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_3) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_4) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_5) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_6) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_7) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_8) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_9) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_10) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_11) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_12) = False Then
            zaehler = 0
        End If

        If NochmalRangeKontrolle(Text1_13) = False Then
            zaehler = 0
        End If

        ' The dialog closes only when all fourteen checks passed; it returns No whichever of the
        ' three buttons was pressed.
        If zaehler = -1 Then
            Call EndKontrolle()
            DialogResult = Windows.Forms.DialogResult.No
        End If

    End Sub

    ''' <summary>
    ''' Sets bau.form1_iZeta_OK to -1, or to 0 when value 0 or value 7 still equals MDEF, so the
    ''' result depends on only those two boxes.
    ''' </summary>
    Public Sub EndKontrolle(Optional ByVal woher As String = "")

        On Error Resume Next
        Utility_ErrPos = "01:EndKontrolle"
        woher = woher.ToUpper

        bau.form1_iZeta_OK = -1


        Dim negativ As Int32 = -1
        If bau.form21_werte1(0) = MDEF Then
            negativ = 0
        End If
        If bau.form21_werte1(7) = MDEF Then
            negativ = 0
        End If
        If negativ = 0 Then
            bau.form1_iZeta_OK = 0
        End If

    End Sub

    ''' <summary>
    ''' Repeats the Validating check for one box without clearing or reformatting it: it returns
    ''' False and shows the error text for results 1 and 2. Because of On Error Resume Next, a
    ''' runtime error in the check leaves the result True.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean


        Dim ergebnis As Int32
        Dim errmtxt As String = ""
        Dim efeld As String = ""
        Dim p As String = ""
        Dim fname As String = ""
        Dim eingabe As String = ""

        On Error Resume Next

        NochmalRangeKontrolle = True
        fname = sender.name
        eingabe = sender.text

        Dim ZusatzNachkommaStelle As Int32
        ' The descriptor is looked up by control name, e.g. "Text1_4" gives efelder1(4); the extra
        ' decimal count always comes back 0.
        Call DatenZurTextboxErmitteln("EFELDER", fname, efeld, ZusatzNachkommaStelle)

        Call EingabeKontrolle(ergebnis, errmtxt, efeld, eingabe, p, ZusatzNachkommaStelle, -1)

        If ergebnis = 1 Then
            NochmalRangeKontrolle = False

            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = errmtxt
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End If

        If ergebnis = 2 Then
            NochmalRangeKontrolle = False

            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = errmtxt
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End If

    End Function

    ''' <summary>
    ''' Copies box n into bau.form21_werte1(n). With On Error Resume Next, text that cannot convert
    ''' to Single makes that call fail and be skipped, while the remaining boxes are still read.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper

        Call WertAuslesen(Text1_0, bau.form21_werte1(0))
        Call WertAuslesen(Text1_1, bau.form21_werte1(1))
        Call WertAuslesen(Text1_2, bau.form21_werte1(2))
        Call WertAuslesen(Text1_3, bau.form21_werte1(3))
        Call WertAuslesen(Text1_4, bau.form21_werte1(4))
        Call WertAuslesen(Text1_5, bau.form21_werte1(5))
        Call WertAuslesen(Text1_6, bau.form21_werte1(6))
        Call WertAuslesen(Text1_7, bau.form21_werte1(7))
        Call WertAuslesen(Text1_8, bau.form21_werte1(8))
        Call WertAuslesen(Text1_9, bau.form21_werte1(9))
        Call WertAuslesen(Text1_10, bau.form21_werte1(10))
        Call WertAuslesen(Text1_11, bau.form21_werte1(11))
        Call WertAuslesen(Text1_12, bau.form21_werte1(12))
        Call WertAuslesen(Text1_13, bau.form21_werte1(13))

        bau.form2_ZetaAktiviert = Check1.Checked

        ' The four items map to values 0 to 3. If several are selected, the last one checked wins;
        ' if none is, the stored value stays as it was.
        If List1.GetSelected(0) Then
            bau.form21_stutzeneintritt = 0
        End If
        If List1.GetSelected(1) Then
            bau.form21_stutzeneintritt = 1
        End If
        If List1.GetSelected(2) Then
            bau.form21_stutzeneintritt = 2
        End If
        If List1.GetSelected(3) Then
            bau.form21_stutzeneintritt = 3
        End If

    End Sub

    ''' <summary>
    ''' Fields 0, 1, 7 and 8 take their unit from bau.form21_unit(0..3); the others use fixed group
    ''' 21 with unit 09 or 02. The descriptors must exist before the boxes are filled, because
    ''' WertAufbereiten1 reads the unit from them.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean


        Utility_ErrPos = "01:FormMitWertenBelegen"
        Dim vok As Boolean = True

        woher = Trim(woher.ToUpper)

        ' Format(..., "00") keeps the unit two digits wide so it lands exactly in positions 28-29;
        ' for example, unit 5 gives "...-03-05".
        efelder1(0) = "N-      0.00-         1-03-" & Format(bau.form21_unit(0), "00")
        efelder1(1) = "N-      0.00-      1000-03-" & Format(bau.form21_unit(1), "00")
        efelder1(2) = "N-      0.00-       100-21-09"
        efelder1(3) = "N-      0.00-       100-21-09"
        efelder1(4) = "N-      0.00-       100-21-09"
        efelder1(5) = "N-      0.00-       100-21-09"
        efelder1(6) = "N-      0.00-       100-21-02"
        efelder1(7) = "N-      0.00-         1-03-" & Format(bau.form21_unit(2), "00")
        efelder1(8) = "N-      0.00-      1000-03-" & Format(bau.form21_unit(3), "00")
        efelder1(9) = "N-      0.00-       100-21-09"
        efelder1(10) = "N-      0.00-       100-21-09"
        efelder1(11) = "N-      0.00-       100-21-09"
        efelder1(12) = "N-      0.00-       100-21-09"
        efelder1(13) = "N-      0.00-       100-21-02"

        ' The locale decimal separator from Utility_sdecimal is added only to the boxes meant to
        ' take fractions.
        erlaubt1(0) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(1) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(2) = "0123456789 " & Chr(8)
        erlaubt1(3) = "0123456789 " & Chr(8)
        erlaubt1(4) = "0123456789 " & Chr(8)
        erlaubt1(5) = "0123456789 " & Chr(8)
        erlaubt1(6) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(7) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(8) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(9) = "0123456789 " & Chr(8)
        erlaubt1(10) = "0123456789 " & Chr(8)
        erlaubt1(11) = "0123456789 " & Chr(8)
        erlaubt1(12) = "0123456789 " & Chr(8)
        erlaubt1(13) = "0123456789 " & Utility_sdecimal & Chr(8)


        Call UnitLabelBelegen(LabelUnit1_0, Utility_Sprache, 3, bau.form21_unit(0))
        Call UnitLabelBelegen(LabelUnit1_1, Utility_Sprache, 3, bau.form21_unit(1))
        Call UnitLabelBelegen(LabelUnit1_7, Utility_Sprache, 3, bau.form21_unit(2))
        Call UnitLabelBelegen(LabelUnit1_8, Utility_Sprache, 3, bau.form21_unit(3))

        Call WertAufbereiten1(bau.form21_werte1(0), efelder1(0), Text1_0)
        Call WertAufbereiten1(bau.form21_werte1(1), efelder1(1), Text1_1)
        Call WertAufbereiten1(bau.form21_werte1(2), efelder1(2), Text1_2)
        Call WertAufbereiten1(bau.form21_werte1(3), efelder1(3), Text1_3)
        Call WertAufbereiten1(bau.form21_werte1(4), efelder1(4), Text1_4)
        Call WertAufbereiten1(bau.form21_werte1(5), efelder1(5), Text1_5)
        Call WertAufbereiten1(bau.form21_werte1(6), efelder1(6), Text1_6)
        Call WertAufbereiten1(bau.form21_werte1(7), efelder1(7), Text1_7)
        Call WertAufbereiten1(bau.form21_werte1(8), efelder1(8), Text1_8)
        Call WertAufbereiten1(bau.form21_werte1(9), efelder1(9), Text1_9)
        Call WertAufbereiten1(bau.form21_werte1(10), efelder1(10), Text1_10)
        Call WertAufbereiten1(bau.form21_werte1(11), efelder1(11), Text1_11)
        Call WertAufbereiten1(bau.form21_werte1(12), efelder1(12), Text1_12)
        Call WertAufbereiten1(bau.form21_werte1(13), efelder1(13), Text1_13)

        Check1.Checked = bau.form2_ZetaAktiviert

        ' Repeats Check1_CheckedChanged by hand, because that handler returns early while
        ' NichtAusfuehren is True during loading.
        If Check1.Checked Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If

        List1.Items.Clear()
        List1.Items.Add(MDIALOG(21, 50))
        List1.Items.Add(MDIALOG(21, 51))
        List1.Items.Add(MDIALOG(21, 52))
        List1.Items.Add(MDIALOG(21, 53))
        ' The stored value selects the matching item, so it must lie in 0 to 3 to match the four
        ' items just added.
        List1.SelectedIndex = bau.form21_stutzeneintritt

        Utility_ErrPos = "99:FormMitWertenBelegen"

        Return vok
    End Function

    ''' <summary>
    ''' A value equal to MDEF shows an empty box. Otherwise the group and unit are read from the
    ''' descriptor (e.g. "...-21-09" gives group 21, unit 9) and UnitAufbereiten converts the value,
    ''' leaving the text in the shared UNITra, whose trailing spaces are trimmed.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Int32 = 0)
        Dim ergebnis As String = ""
        If wert <> MDEF Then
            UNITGruppe = Val(Mid(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            ergebnis = RTrim(UNITra)
        End If
        C.Text = ergebnis

    End Sub

    ''' <summary>
    ''' Empty or all-space text compares equal to Space(Len), since Space(0) is "", and is stored as
    ''' 3.0E+33. Any other text is converted with CType, which throws on non-numeric text.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)
        If C.Text = Space(Len(C.Text)) Then
            wert = 3.0E+33
        Else
            wert = CType(C.Text, Single)
        End If
    End Sub

    ''' <summary>
    ''' Only marks the form as modified; the two parameters are uppercased but not used further.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper

        aktion = aktion.ToUpper

        Utility_ErrPos = "02:ErgebnisClear"
        Global_FormModify = True


    End Sub

    ''' <summary>
    ''' The group of inputs is usable only while the box is checked; any user toggle also marks the
    ''' form modified.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        Utility_ErrPos = "01:Check1_CheckedChanged"
        If NichtAusfuehren Then Exit Sub
        If Check1.Checked Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
        Call ErgebnisClear()
    End Sub

    ''' <summary>
    ''' Maps a control name, case-insensitively, to the entry with the same index in erlaubt1
    ''' ("ERLAUBT") or efelder1 ("EFELDER"). An unknown name or action leaves v1 as the caller
    ''' passed it, and the extra decimal count is always reset to 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, _
                                ByRef v1 As String, ByRef ZusatzNachkommanStelle As Int32)
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ZusatzNachkommanStelle = 0

        Utility_ErrPos = "02:DatenZurTextboxErmitteln"

        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then
                v1 = erlaubt1(0)
            End If
            If TextboxName = "TEXT1_1" Then
                v1 = erlaubt1(1)
            End If
            If TextboxName = "TEXT1_2" Then
                v1 = erlaubt1(2)
            End If
            If TextboxName = "TEXT1_3" Then
                v1 = erlaubt1(3)
            End If
            If TextboxName = "TEXT1_4" Then
                v1 = erlaubt1(4)
            End If
            If TextboxName = "TEXT1_5" Then
                v1 = erlaubt1(5)
            End If
            If TextboxName = "TEXT1_6" Then
                v1 = erlaubt1(6)
            End If
            If TextboxName = "TEXT1_7" Then
                v1 = erlaubt1(7)
            End If
            If TextboxName = "TEXT1_8" Then
                v1 = erlaubt1(8)
            End If
            If TextboxName = "TEXT1_9" Then
                v1 = erlaubt1(9)
            End If
            If TextboxName = "TEXT1_10" Then
                v1 = erlaubt1(10)
            End If
            If TextboxName = "TEXT1_11" Then
                v1 = erlaubt1(11)
            End If
            If TextboxName = "TEXT1_12" Then
                v1 = erlaubt1(12)
            End If
            If TextboxName = "TEXT1_13" Then
                v1 = erlaubt1(13)
            End If
        End If


        Utility_ErrPos = "04:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then
                v1 = efelder1(0)
            End If
            If TextboxName = "TEXT1_1" Then
                v1 = efelder1(1)
            End If
            If TextboxName = "TEXT1_2" Then
                v1 = efelder1(2)
            End If
            If TextboxName = "TEXT1_3" Then
                v1 = efelder1(3)
            End If
            If TextboxName = "TEXT1_4" Then
                v1 = efelder1(4)
            End If
            If TextboxName = "TEXT1_5" Then
                v1 = efelder1(5)
            End If
            If TextboxName = "TEXT1_6" Then
                v1 = efelder1(6)
            End If
            If TextboxName = "TEXT1_7" Then
                v1 = efelder1(7)
            End If
            If TextboxName = "TEXT1_8" Then
                v1 = efelder1(8)
            End If
            If TextboxName = "TEXT1_9" Then
                v1 = efelder1(9)
            End If
            If TextboxName = "TEXT1_10" Then
                v1 = efelder1(10)
            End If
            If TextboxName = "TEXT1_11" Then
                v1 = efelder1(11)
            End If
            If TextboxName = "TEXT1_12" Then
                v1 = efelder1(12)
            End If
            If TextboxName = "TEXT1_13" Then
                v1 = efelder1(13)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Delete produces no KeyPress event, so it is caught here to mark the form modified.
    ''' </summary>
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
            Text1_0.KeyDown, _
            Text1_1.KeyDown, _
            Text1_2.KeyDown, _
            Text1_3.KeyDown, _
            Text1_4.KeyDown, _
            Text1_5.KeyDown, _
            Text1_6.KeyDown, _
            Text1_7.KeyDown, _
            Text1_8.KeyDown, _
            Text1_9.KeyDown, _
            Text1_10.KeyDown, _
            Text1_11.KeyDown, _
            Text1_12.KeyDown, _
            Text1_13.KeyDown

        Dim fname As String = ""

        fname = sender.name
        fname = fname.ToUpper

        Select Case e.KeyCode

            Case Windows.Forms.Keys.Delete
                Call ErgebnisClear()

        End Select

    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
            Text1_0.KeyPress, _
            Text1_1.KeyPress, _
            Text1_2.KeyPress, _
            Text1_3.KeyPress, _
            Text1_4.KeyPress, _
            Text1_5.KeyPress, _
            Text1_6.KeyPress, _
            Text1_7.KeyPress, _
            Text1_8.KeyPress, _
            Text1_9.KeyPress, _
            Text1_10.KeyPress, _
            Text1_11.KeyPress, _
            Text1_12.KeyPress, _
            Text1_13.KeyPress

        Dim newchar As String = ""
        Dim fname As String = ""
        Dim v1 As String = ""
        Dim i1 As Int32

        Dim ZusatzNachkommaStelle As Int32

        If NichtAusfuehren Then
            Exit Sub
        End If

        ' Enter is swallowed and turned into a Tab, moving focus to the next control and thereby
        ' triggering Validating on this box.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        Else

            ' Fetches the descriptor first, only to learn from its first character whether the box
            ' is numeric.
            Call DatenZurTextboxErmitteln("EFELDER", sender.name, v1, ZusatzNachkommaStelle)

            'Dezimalpunkt muss übersetzt werden
            Dim EFeldTyp As String = Mid(v1, 1, 1)
            If EFeldTyp = "N" Then
                newchar = e.KeyChar
                ' Either separator key is turned into the locale separator. For example, with
                ' Utility_sdecimal "," a typed "." becomes ","; in whole-number boxes that "," is
                ' then rejected below.
                If newchar = "." And Utility_sdecimal = "," Then
                    e.KeyChar = Utility_sdecimal
                ElseIf newchar = "," And Utility_sdecimal = "." Then
                    e.KeyChar = Utility_sdecimal
                End If
            End If

            fname = sender.name
            fname = fname.ToUpper

            ' v1 is reused for the allowed set; an empty set means no filtering.
            Call DatenZurTextboxErmitteln("ERLAUBT", fname, v1, ZusatzNachkommaStelle)

            If v1 <> "" Then
                newchar = e.KeyChar
                i1 = v1.IndexOf(newchar)
                ' A character that is not in the set is dropped with a beep, and the form is not
                ' marked modified.
                If i1 = -1 Then
                    Beep()
                    e.Handled = True
                    Exit Sub
                End If
            End If

            Call ErgebnisClear()
        End If
    End Sub


    ''' <summary>
    ''' Selecting the whole text on entry lets the first key typed replace the old value.
    ''' </summary>
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            Text1_0.Enter, _
            Text1_1.Enter, _
            Text1_2.Enter, _
            Text1_3.Enter, _
            Text1_4.Enter, _
            Text1_5.Enter, _
            Text1_6.Enter, _
            Text1_7.Enter, _
            Text1_8.Enter, _
            Text1_9.Enter, _
            Text1_10.Enter, _
            Text1_11.Enter, _
            Text1_12.Enter, _
            Text1_13.Enter

        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)

    End Sub

    ''' <summary>
    ''' Result 1 clears the box, result 2 keeps the bad text, and both keep focus in the box through
    ''' e.Cancel and show the error. Any other result replaces the text with the normalised form
    ''' returned in p.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
            Text1_0.Validating, _
            Text1_1.Validating, _
            Text1_2.Validating, _
            Text1_3.Validating, _
            Text1_4.Validating, _
            Text1_5.Validating, _
            Text1_6.Validating, _
            Text1_7.Validating, _
            Text1_8.Validating, _
            Text1_9.Validating, _
            Text1_10.Validating, _
            Text1_11.Validating, _
            Text1_12.Validating, _
            Text1_13.Validating

        Dim ergebnis As Int32
        Dim errmtxt As String = ""
        Dim fname As String = ""
        Dim efeld As String = ""
        Dim eingabe As String = ""
        Dim p As String = ""

        fname = sender.name
        fname = fname.ToUpper

        Dim ZusatzNachkommastelle As Int32
        Call DatenZurTextboxErmitteln("EFELDER", fname, efeld, ZusatzNachkommastelle)

        eingabe = sender.Text
        Call EingabeKontrolle(ergebnis, errmtxt, efeld, eingabe, p, ZusatzNachkommastelle, -1)

        If ergebnis = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = errmtxt
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        Else
            If ergebnis = 2 Then
                e.Cancel = True
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = errmtxt
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Else
                sender.Text = RTrim(p)
            End If
        End If

    End Sub

    ''' <summary>
    ''' All four unit buttons share one unit choice. The selection dialog is opened for box 0; on
    ''' confirmation, all four unit slots, the output unit 3, the labels, and positions 28-29 of
    ''' descriptors 1, 7 and 8 are changed together, so the four boxes stay in the same unit.
    ''' </summary>
    Private Sub ButtonUnit1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            ButtonUnit1_0.Click, ButtonUnit1_1.Click, ButtonUnit1_7.Click, ButtonUnit1_8.Click

        Utility_ErrPos = "01:ButtonUnit1_0_Click"
        Dim fname As String = ""

        fname = sender.name
        fname = fname.ToUpper


        Dim newunit As Int32
        ' Holds for every button this handler is attached to.
        If fname = "BUTTONUNIT1_0" Or fname = "BUTTONUNIT1_1" Or _
            fname = "BUTTONUNIT1_7" Or fname = "BUTTONUNIT1_8" Then
            If EinheitAusFormWaehlen(LabelUnit1_0, 0, 3, bau.form21_unit(0), efelder1(0), newunit) = True Then
                bau.AusgabeUnit(3) = newunit
                bau.form21_unit(0) = newunit
                bau.form21_unit(1) = newunit
                bau.form21_unit(2) = newunit
                bau.form21_unit(3) = newunit
                LabelUnit1_1.Text = LabelUnit1_0.Text
                LabelUnit1_7.Text = LabelUnit1_0.Text
                LabelUnit1_8.Text = LabelUnit1_0.Text
                Mid(efelder1(1), 28, 2) = Format(newunit, "00")
                Mid(efelder1(7), 28, 2) = Format(newunit, "00")
                Mid(efelder1(8), 28, 2) = Format(newunit, "00")
                Call ErgebnisClear()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter in the list moves on to the next control, as it does in the text boxes.
    ''' </summary>
    Private Sub List1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles List1.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If
    End Sub

End Class
