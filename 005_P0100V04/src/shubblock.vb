' Drives a dialog for a Hubblock lift value in millimetres. The user enters either a flow (mass or
' volume, chosen by bau.form27_m_oder_v) or a lift, and the other one is computed. On load,
' FormMitWertenBelegen seeds the four text boxes from the shared bau state and takes the allowed
' flow range from two flow labels. It takes the allowed lift range from Berechnen3MinMaxHub, and
' writes both ranges into the efelder1 limit strings that the input checks read. Button1 reads the
' boxes, empties the box to be computed, then runs Berechnen3MinMaxHub and then Berechnen3 (lift
' from flow) or Berechnen3QausHub (flow from lift), each copying SBerechnen outputs into bau. Any
' edit clears bau.form1_iHubblock_OK, and Zubehoer150 only changes the valve designation while
' that flag is set.
Option Strict Off
Option Explicit On
Imports P0100V04.[Global]
Imports System.IO
Public Class shubblock
    ''' <summary>
    ''' Highest index of the four-entry tables. The load handler ReDims efelder1 and erlaubt1 to
    ''' eanz1, which gives indices 0 to 3, one per text box Text1_0 to Text1_3.
    ''' </summary>
    Const eanz1 As Short = 3
    ''' <summary>
    ''' Per-box limit strings returned by DatenZurTextboxErmitteln. Columns are fixed: 1 is the
    ''' field type (N makes KeyPress swap decimal signs), 3–12 the lower bound, 14–23 the upper
    ''' bound, 25–26 the unit group and 28–29 the unit. WertAufbereiten1 and the Mid assignments in
    ''' FormMitWertenBelegen read and write these columns.
    ''' </summary>
    Dim efelder1() As String
    ''' <summary>
    ''' Per-box sets of accepted key characters. KeyPress rejects any typed character that is not in
    ''' the set for its box.
    ''' </summary>
    Dim erlaubt1() As String
    ''' <summary>
    ''' Starts True so Check1_CheckedChanged and the KeyPress handler return at once while
    ''' FormMitWertenBelegen sets control values during load. The load handler clears it only after
    ''' filling and positioning are done.
    ''' </summary>
    Dim NichtAusfuehren As Boolean = True
    ''' <summary>
    ''' Eleven-element array (indices 0 to 10) handed to every SBerechnen call in this form.
    ''' </summary>
    Dim S_Info(10) As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters here. The tables must be sized before FormMitWertenBelegen writes efelder1(0)
    ''' to efelder1(3), and NichtAusfuehren stays True until filling and positioning are finished so
    ''' that control events raised meanwhile do nothing. The load goes on whatever
    ''' FormMitWertenBelegen returns.
    ''' </summary>
    Private Sub shubblock_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Develop: ok
        ' Quality: 01
        ' Documen: ok
        Utility_ErrPos = "01:SHUBBLOCK"
        ReDim efelder1(eanz1)
        ReDim erlaubt1(eanz1)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
        NichtAusfuehren = True
        Global_FormModify = False
        ' KeyPreview lets the form receive key events before the focused control does.
        Me.KeyPreview = True
        FormBeschriftung()
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        FormPosition()
        NichtAusfuehren = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Sets captions and tooltips from the MDIALOG text table, using section 27 for this dialog and
    ''' section 0 for the three toolbar buttons. GroupBox4 and GroupBox5 get the same captions as
    ''' GroupBox2 and GroupBox3 because FormPosition stacks each pair on the same spot and only one
    ''' box of each pair is shown.
    ''' </summary>
    Sub FormBeschriftung()
        ' Develop: ok
        ' Quality: nicht erforderlich
        ' Documen: ok
        Me.Text = MDIALOG(27, 1)
        Check1.Text = MDIALOG(27, 2)
        Label1_4.Text = MDIALOG(27, 3)
        Label1_5.Text = MDIALOG(27, 4)
        Label1_10.Text = MDIALOG(27, 5)
        Label1_11.Text = MDIALOG(27, 6)
        GroupBox2.Text = MDIALOG(27, 7)
        GroupBox3.Text = MDIALOG(27, 8)
        GroupBox4.Text = MDIALOG(27, 7)
        GroupBox5.Text = MDIALOG(27, 8)
        Label1_0.Text = MDIALOG(27, 9)
        Label1_1.Text = MDIALOG(27, 10)
        Label1_2.Text = MDIALOG(27, 14)
        Label1_3.Text = MDIALOG(27, 14)
        Button1.Text = MDIALOG(27, 12)
        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        ToolBarButton3.ToolTipText = MDIALOG(0, 52)
        ToolTip1.SetToolTip(Text1_0, MDIALOG(27, 15))
        ToolTip1.SetToolTip(Text1_2, MDIALOG(27, 15))
        ToolTip1.SetToolTip(Text1_1, MDIALOG(27, 16))
        ToolTip1.SetToolTip(Text1_3, MDIALOG(27, 16))
        ToolTip1.SetToolTip(Label1_6, MDIALOG(27, 17))
        ToolTip1.SetToolTip(Label1_12, MDIALOG(27, 18))
    End Sub
    ''' <summary>
    ''' Gives the form a fixed 500 by 510 size and places it. On Error Resume Next lets any failing
    ''' assignment be skipped so the form still opens.
    ''' </summary>
    Private Sub FormPosition()
        ' Develop: ok
        ' Quality: nicht erforderlich
        ' Documen: ok
        On Error Resume Next
        Dim sz As System.Drawing.Size
        Dim pos As System.Drawing.Rectangle

        Me.Width = 500
        Me.Height = 510

        GroupBox1.Width = 476
        GroupBox1.Height = 396

        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        sz.Width = 500
        sz.Height = 510
        ' With MaximumSize equal to the size, the larger work-area width and height passed through
        ' DesktopBounds below are held to 500 by 510. That step therefore mainly sets the position
        ' from Global_FormLinks and Global_FormOben.
        Me.MaximumSize = sz
        Me.Size = sz
        pos.X = Global_FormLinks
        pos.Y = Global_FormOben
        pos.Width = Utility_Arbeitsflaeche.Width
        pos.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = pos
        Me.AutoScroll = False
        ' GroupBox4 is laid over GroupBox2 and GroupBox5 over GroupBox3. FormMitWertenBelegen then
        ' shows the mass-side or volume-side box of each pair depending on bau.form27_m_oder_v.
        GroupBox4.Top = GroupBox2.Top
        GroupBox4.Left = GroupBox2.Left
        GroupBox5.Top = GroupBox3.Top
        GroupBox5.Left = GroupBox3.Left

        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Panel1.Left = 0
        Panel1.Top = 51

    End Sub
    ''' <summary>
    ''' Toolbar buttons 0, 1 and 2 set Global_Navigator to an empty string, "Z" or "V"; any other
    ''' index leaves without a change. The current inputs are stored first, then all four boxes are
    ''' range-checked, and the form result is set only when every box passes.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Develop: ok
        ' Quality: 01
        ' Documen: ok
        Dim Index As Integer
        Dim click As Integer
        Index = ToolBar1.Buttons.IndexOf(e.Button)
        If Index < 0 OrElse Index > 2 Then
            Exit Sub
        End If
        If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = ""
        If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z"
        If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V"
        Auslesen()
        ' With the Hubblock option off, the stored entries and required flows are reset to MDEF
        ' and the mode to 1. A later load then finds both flow and lift unset and seeds the flow
        ' box from the form2 flow again.
        If bau.form2_HubblockAktiviert = 0 Then
            bau.form27_werte1(0) = MDEF
            bau.form27_werte1(1) = MDEF
            bau.form27_werte1(2) = MDEF
            bau.form27_werte1(3) = MDEF
            bau.form27_qmerfblock = MDEF
            bau.form27_qverfblock = MDEF
            bau.form27_qm_oder_hub = 1
        End If
        ' Every box is checked even after one fails, so the user gets a message for each bad value
        ' and the dialog stays open.
        click = True
        If NochmalRangeKontrolle(Text1_0) = False Then click = False
        If NochmalRangeKontrolle(Text1_1) = False Then click = False
        If NochmalRangeKontrolle(Text1_2) = False Then click = False
        If NochmalRangeKontrolle(Text1_3) = False Then click = False
        If click = True Then
            EndKontrolle()
            ' EndKontrolle runs first so any designation change by Zubehoer150 is done before the
            ' caller sees the result. For a form shown modally, setting DialogResult closes it.
            Me.DialogResult = System.Windows.Forms.DialogResult.No
        End If
    End Sub
    ''' <summary>
    ''' Closing hook called from the toolbar handler. woher is upper-cased, the work is done by
    ''' Zubehoer150, and errors are skipped by On Error Resume Next.
    ''' </summary>
    Sub EndKontrolle(Optional ByVal woher As String = "")
        ' Develop: ok
        ' Quality: 01
        ' Documen: ok
        On Error Resume Next
        Utility_ErrPos = "01:EndKontrolle"
        woher = UCase(woher)
        Zubehoer150()
    End Sub
    ''' <summary>
    ''' Appends the first five characters of s_sonderheit_150 to bau.form1_VentilBezEndauslegung,
    ''' and to bau.SP_VentilBezEndauslegung when the special-valve flag is set. It acts only while
    ''' the Hubblock option is on and bau.form1_iHubblock_OK is True. That means it has an effect
    ''' only after a successful calculation that no later edit has invalidated through
    ''' ErgebnisClear.
    ''' </summary>
    Private Sub Zubehoer150()
        Dim was As String
        Dim s1 As String
        If bau.form2_HubblockAktiviert = True And bau.form1_iHubblock_OK = True Then
            was = bau.form1_VentilBezEndauslegung
            ' Runs of spaces are replaced longest first, from ten spaces down to two, each by a
            ' single space, which squeezes the designation before the marker is searched for.
            UTILITYStringReplace("          ", " ", was)
            UTILITYStringReplace("         ", " ", was)
            UTILITYStringReplace("        ", " ", was)
            UTILITYStringReplace("       ", " ", was)
            UTILITYStringReplace("      ", " ", was)
            UTILITYStringReplace("     ", " ", was)
            UTILITYStringReplace("    ", " ", was)
            UTILITYStringReplace("   ", " ", was)
            UTILITYStringReplace("  ", " ", was)
            ' The InStr test keeps the step from repeating. If the five-character marker is
            ' already present nothing is added, so repeated calculations or closes do not append
            ' it twice. For example, "ABC XYZ" with marker "ABCDE" becomes "ABC XYZ ABCDE", and a
            ' second call leaves it as it is.
            s1 = Mid(s_sonderheit_150, 1, 5)
            If InStr(was, s1) = 0 Then was = was & " " & s1
            bau.form1_VentilBezEndauslegung = was

            ' The special-valve designation gets the same treatment with a Trim first, and its
            ' byte copy is rebuilt afterwards so that the bytes match the new text.
            If bau.EndAus_SpezialVentilAktiviert = True Then
                was = bau.SP_VentilBezEndauslegung
                was = Trim(was)
                UTILITYStringReplace("          ", " ", was)
                UTILITYStringReplace("         ", " ", was)
                UTILITYStringReplace("        ", " ", was)
                UTILITYStringReplace("       ", " ", was)
                UTILITYStringReplace("      ", " ", was)
                UTILITYStringReplace("     ", " ", was)
                UTILITYStringReplace("    ", " ", was)
                UTILITYStringReplace("   ", " ", was)
                UTILITYStringReplace("  ", " ", was)
                s1 = Mid(s_sonderheit_150, 1, 5)
                If InStr(was, s1) = 0 Then was = was & " " & s1
                bau.SP_VentilBezEndauslegung = was
                Dim sgnUTF8 As New System.Text.UnicodeEncoding()
                ReDim bau.SP_VentilBezEndauslegung_Unicode(300)
                ' UnicodeEncoding produces UTF-16 little-endian bytes without a byte-order mark,
                ' two per character for ordinary text, so the array length follows the text. For
                ' example, a 12-character designation gives 24 bytes.
                bau.SP_VentilBezEndauslegung_Unicode = sgnUTF8.GetBytes(bau.SP_VentilBezEndauslegung)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Repeats the input check for one text box when the dialog is closed. The box's efelder1 entry
    ''' supplies the limits, EingabeKontrolle sets rcode, and rcode 1 or 2 shows the returned
    ''' message and yields False. Unlike the Validating handler, it neither empties the box nor
    ''' blocks focus; it only reports.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean
        ' Develop: ok
        ' Quality: 01
        ' Documen: ok
        Dim click As Boolean
        Dim rcode As Integer
        Dim NachGrenzKontrolle As String = ""
        Dim NachEingabeKontrolle As String = ""
        Dim kurz As String = ""
        Dim text As String = ""
        Dim newtext As String = ""
        On Error Resume Next
        click = True
        ' sender is typed as Object, so name and text are resolved at run time, which Option
        ' Strict Off allows. A failure there is passed over by On Error Resume Next.
        kurz = sender.name
        text = sender.text
        Dim ZusatzNachkommastelle As Integer
        DatenZurTextboxErmitteln("EFELDER", kurz, NachGrenzKontrolle, ZusatzNachkommastelle)
        EingabeKontrolle(rcode, NachEingabeKontrolle, NachGrenzKontrolle, text, newtext, ZusatzNachkommastelle, 0)
        If rcode = 1 Then
            click = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = NachEingabeKontrolle
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Utility_Titel)
        End If
        If rcode = 2 Then
            click = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = NachEingabeKontrolle
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Utility_Titel)
        End If
        Return click
    End Function
    ''' <summary>
    ''' Copies the four boxes into bau.form27_werte1 and the checkbox into
    ''' bau.form2_HubblockAktiviert, then sets bau.form27_qm_oder_hub from which entry of the active
    ''' pair is filled. In mass mode (m_oder_v = 1) the pair is index 0 (flow) and index 2 (lift);
    ''' in volume mode it is 1 and 3. If both or neither entry of the pair is filled, no branch runs
    ''' and the previous mode and required flows stay.
    ''' </summary>
    Sub Auslesen(Optional ByVal woher As String = "")
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"
        woher = UCase(woher)
        WertAuslesen(Text1_0, bau.form27_werte1(0))
        WertAuslesen(Text1_1, bau.form27_werte1(1))
        WertAuslesen(Text1_2, bau.form27_werte1(2))
        WertAuslesen(Text1_3, bau.form27_werte1(3))
        bau.form2_HubblockAktiviert = Check1.Checked
        If bau.form27_m_oder_v = 1 Then
            ' Flow given and lift empty gives mode 1, and the entered values become the required
            ' flows. Lift given and flow empty gives mode 2, and the required flows come from
            ' LabelQM and LabelQV, which the calculations fill with a formatted flow or reset to
            ' "3E33".
            If bau.form27_werte1(0) <> MDEF And bau.form27_werte1(2) = MDEF Then
                bau.form27_qm_oder_hub = 1
                bau.form27_qmerfblock = bau.form27_werte1(0)
                bau.form27_qverfblock = bau.form27_werte1(1)
            End If
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) <> MDEF Then
                bau.form27_qm_oder_hub = 2
                bau.form27_qmerfblock = LabelQM.Text
                bau.form27_qverfblock = LabelQV.Text
            End If
        End If
        If bau.form27_m_oder_v = 2 Then
            If bau.form27_werte1(1) <> MDEF And bau.form27_werte1(3) = MDEF Then
                bau.form27_qm_oder_hub = 1
                bau.form27_qmerfblock = bau.form27_werte1(0)
                bau.form27_qverfblock = bau.form27_werte1(1)
            End If
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) <> MDEF Then
                bau.form27_qm_oder_hub = 2
                bau.form27_qmerfblock = LabelQM.Text
                bau.form27_qverfblock = LabelQV.Text
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills the dialog from bau on load. It builds the limit and allowed-character tables, settles
    ''' whether flow or lift is used, and shows the two flow bounds in labels. It copies those
    ''' bounds into the flow box limits, gets the lift bounds from Berechnen3MinMaxHub into the lift
    ''' box limits, and recalculates if the last result is still valid. woher is normalised but does
    ''' not steer anything, and click is never set False, so the result is True.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        ' Develop: ok
        ' Quality: 07
        ' Documen: ok
        Dim click As Boolean
        Dim c As String = ""
        Dim c1 As String = ""
        Dim x1 As Single
        Dim x2 As Single
        Dim x3 As Single
        Dim x4, x5 As Single
        Dim text As String = ""

        Utility_ErrPos = "01:FormMitWertenBelegen"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        click = True
        woher = Trim(UCase(woher))

        ' The flow box limits start at 0.00 to 9999999 and are narrowed further down once the flow
        ' bounds are known. The unit group in columns 25–26 is 16 for medium 1 and 07 otherwise,
        ' and the unit in columns 28–29 is the stored flow unit in two digits; for example, unit 3
        ' ends the string in "-07-03".
        If bau.form2_imedium = 1 Then        ' Dampf
            efelder1(0) = "N-      0.00-   9999999-16-" & Format(bau.form2_u_massenstrom, "00")
        Else
            efelder1(0) = "N-      0.00-   9999999-07-" & Format(bau.form2_u_massenstrom, "00")
        End If
        efelder1(1) = "N-      0.00-   9999999-08-" & Format(bau.form2_u_volumenstrom, "00")
        ' The lift boxes use group 03 and unit 03 with placeholder bounds. The real bounds are
        ' written in after Berechnen3MinMaxHub has run.
        efelder1(2) = "N-     0.001-     10.00-03-03"
        efelder1(3) = "N-     0.001-     10.00-03-03"

        ' Digits, space, the locale decimal sign and backspace are the only accepted keys in every
        ' box. Backspace has to be listed, or KeyPress would beep on it.
        erlaubt1(0) = "0123456789 " & Utility_sdecimal & vbBack
        erlaubt1(1) = "0123456789 " & Utility_sdecimal & vbBack
        erlaubt1(2) = "0123456789 " & Utility_sdecimal & vbBack
        erlaubt1(3) = "0123456789 " & Utility_sdecimal & vbBack

        ' Mass mode: if neither flow nor lift was stored, the flow entry is seeded from
        ' form2_massenstrom. The volume pair (indices 1 and 3) is cleared so it cannot drive the
        ' mode, and the mode follows whichever of flow or lift is set; with both set it stays as
        ' stored.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) = MDEF Then
                bau.form27_werte1(0) = bau.form2_massenstrom
            End If
            bau.form27_werte1(1) = MDEF
            bau.form27_werte1(3) = MDEF
            If bau.form27_werte1(0) <> MDEF And bau.form27_werte1(2) = MDEF Then bau.form27_qm_oder_hub = 1
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) <> MDEF Then bau.form27_qm_oder_hub = 2
        End If
        ' Volume mode mirrors the mass case. The mass pair is cleared, and form2_volumenstrom
        ' seeds the volume entry when both volume entries are empty.
        If bau.form27_m_oder_v = 2 Then
            bau.form27_werte1(0) = MDEF
            bau.form27_werte1(2) = MDEF
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) = MDEF Then
                bau.form27_werte1(1) = bau.form2_volumenstrom
            End If
            If bau.form27_werte1(1) <> MDEF And bau.form27_werte1(3) = MDEF Then bau.form27_qm_oder_hub = 1
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) <> MDEF Then bau.form27_qm_oder_hub = 2
        End If

        ' Each box is filled in the unit named by its limit string, and MDEF shows as an empty
        ' box.
        WertAufbereiten1(bau.form27_werte1(0), efelder1(0), Text1_0)
        WertAufbereiten1(bau.form27_werte1(1), efelder1(1), Text1_1)
        WertAufbereiten1(bau.form27_werte1(2), efelder1(2), Text1_2)
        WertAufbereiten1(bau.form27_werte1(3), efelder1(3), Text1_3)

        ' Setting Checked raises CheckedChanged, but that handler returns at once because
        ' NichtAusfuehren is still True during load. Results are therefore not cleared here, and
        ' the group is enabled directly instead.
        Check1.Checked = bau.form2_HubblockAktiviert
        If Check1.Checked = True Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If

        ' x1 to x3 are used by UnitUmrechnen1 for medium 1 only; x4 and x5 are passed as declared.
        x1 = bau.form2_molmasse
        x2 = bau.form2_MolaresNormvolumen
        x3 = bau.form2_bez_rho_gas

        '------------------------massenstrom-------------------------------------
        If bau.form27_m_oder_v = 1 Then
            ' First mass bound: form2_massenstrom is converted from its own unit to that same unit
            ' (UNITEinheit equals UNITEinheitNeu) only so it can be formatted with its unit text
            ' for Label1_6 and Label1_7. An unset value leaves both labels empty.
            If bau.form2_imedium = 1 Then        ' Dampf   
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            UNITEinheit = bau.form2_u_massenstrom
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = bau.form2_massenstrom
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then        ' Dampf   
                    UNITRcode = UnitUmrechnen1("Form7.01:FormMitWertenBelegen", _
                    UNITWert, UNITEinheitNeu, UNITGruppe, _
                    UNITEinheit, UNITErgebnis, x1, x2, x3, x4, x5)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, _
                    UNITEinheitNeu, UNITGruppe, _
                    UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                        UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_6.Text = UNITra
            Label1_7.Text = UNITText

            If bau.form2_imedium = 1 Then        ' Dampf   
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            ' Second mass bound: form9_rechn_massenstrom is held in unit 1 and multiplied by
            ' bau.form1_VentilMenge before it is converted to the user's unit. The multiply is
            ' skipped for MDEF so the marker is never scaled. For example, 1500 in unit 1 with
            ' VentilMenge 2 becomes 3000 in unit 1 before conversion.
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = bau.form9_rechn_massenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then        ' Dampf   
                    UNITRcode = UnitUmrechnen1("Form7.02:FormMitWertenBelegen", _
                    UNITWert, UNITEinheitNeu, UNITGruppe, _
                    UNITEinheit, UNITErgebnis, x1, x2, x3, x4, x5)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, _
                    UNITEinheitNeu, UNITGruppe, _
                    UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                        UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_8.Text = UNITra
            Label1_9.Text = UNITText

            ' The volume labels are blanked in mass mode, so Berechnen3MinMaxHub reads MDEF from
            ' Label1_12 and Label1_13 rather than stale bounds.
            Label1_12.Text = ""
            Label1_14.Text = ""
            Label1_13.Text = ""
            Label1_15.Text = ""

            ' Only the mass-side boxes take input: GroupBox3 stays shown, its overlay GroupBox5 is
            ' hidden, and the volume boxes are disabled.
            GroupBox4.Visible = False
            LabelUnit1_0.Text = Label1_7.Text
            LabelUnit1_1.Text = Label1_14.Text
            Text1_1.Enabled = False
            Text1_3.Enabled = False
            GroupBox3.Visible = True
            GroupBox5.Visible = False

            ' The two bound labels become the lower and upper limits of Text1_0. Commas become
            ' points so the limit string always uses a point, and each value is padded or cut to
            ' exactly ten characters to fit its column. For example, "12,5" becomes "12.5" plus
            ' six spaces in columns 3–12, and an empty label leaves ten spaces.
            c = Label1_6.Text
            UTILITYStringReplace(",", ".", c)
            c1 = Label1_8.Text
            UTILITYStringReplace(",", ".", c1)
            Mid(efelder1(0), 3, 10) = Mid(c & Space(10), 1, 10)
            Mid(efelder1(0), 14, 10) = Mid(c1 & Space(10), 1, 10)
        End If

        '--------------------------------volumenstrom fixiert---------------------------
        If bau.form27_m_oder_v = 2 Then
            ' Volume mode uses unit group 8 for both bounds with no medium-dependent conversion.
            ' The first bound is form2_volumenstrom in Label1_12/Label1_14, and the second is
            ' form9_rechn_volumenstrom times VentilMenge in Label1_13/Label1_15.
            UNITGruppe = 8
            UNITEinheit = bau.form2_u_volumenstrom
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = bau.form2_volumenstrom
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, _
                UNITEinheitNeu, UNITGruppe, _
                UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                        UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_12.Text = UNITra
            Label1_14.Text = UNITText

            UNITGruppe = 8
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = bau.form9_rechn_volumenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, _
                UNITEinheitNeu, UNITGruppe, _
                UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                        UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_13.Text = UNITra
            Label1_15.Text = UNITText

            ' The mass labels are blanked so Berechnen3MinMaxHub reads MDEF from Label1_6 and
            ' Label1_8 in volume mode.
            Label1_6.Text = ""
            Label1_7.Text = ""
            Label1_8.Text = ""
            Label1_9.Text = ""

            GroupBox2.Visible = False
            LabelUnit1_0.Text = Label1_7.Text
            LabelUnit1_1.Text = Label1_14.Text
            ' Only Text1_1 and Text1_3 stay enabled, and GroupBox5 takes the place of GroupBox3.
            Text1_0.Enabled = False
            Text1_2.Enabled = False
            GroupBox3.Visible = False
            GroupBox5.Visible = True

            ' Same ten-character bound columns as in mass mode, written into the limits of
            ' Text1_1.
            c = Label1_12.Text
            UTILITYStringReplace(",", ".", c)
            c1 = Label1_13.Text
            UTILITYStringReplace(",", ".", c1)
            Mid(efelder1(1), 3, 10) = Mid(c & Space(10), 1, 10)
            Mid(efelder1(1), 14, 10) = Mid(c1 & Space(10), 1, 10)
        End If

        ' This must run after the labels above are filled, because it takes its two flow sets from
        ' Label1_6/Label1_12 and Label1_8/Label1_13. Its minimum and maximum lift, formatted in
        ' group 21 unit 2 with commas turned into points, become the lower and upper bounds of
        ' both lift boxes.
        Berechnen3MinMaxHub()
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, c, 0)
        UTILITYStringReplace(",", ".", c)
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, c1, 0)
        UTILITYStringReplace(",", ".", c1)
        Mid(efelder1(2), 3, 10) = Mid(c & Space(10), 1, 10)
        Mid(efelder1(2), 14, 10) = Mid(c1 & Space(10), 1, 10)
        Mid(efelder1(3), 3, 10) = Mid(c & Space(10), 1, 10)
        Mid(efelder1(3), 14, 10) = Mid(c1 & Space(10), 1, 10)
        ' With the option on, the text area starts with the minimum and maximum lift lines; the
        ' "#" in each MDIALOG text is replaced by the formatted value.
        If bau.form2_HubblockAktiviert = True Then
            RTB1.Clear()
            RTB1.ReadOnly = False
            text = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, text)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
            RTB1.SelectedText = text & Chr(13)

            text = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, text)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
            RTB1.SelectedText = text & Chr(13) & Chr(13)
            RTB1.ReadOnly = True
        End If
        ' A recalculation runs only if the last one succeeded and bau.form1_iHubblock_OK is still
        ' True. The stored mode picks the direction: 1 runs Berechnen3 and 2 runs
        ' Berechnen3QausHub, and both rebuild the text area.
        If bau.form2_HubblockAktiviert = True Then
            If bau.form1_iHubblock_OK = True Then
                If bau.form27_qm_oder_hub = 1 Then Berechnen3()
                If bau.form27_qm_oder_hub = 2 Then Berechnen3QausHub()
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Utility_ErrPos = "99:FormMitWertenBelegen"
        Return click
    End Function
    ''' <summary>
    ''' Formats a stored value for a box using the unit group and unit read from columns 25–26 and
    ''' 28–29 of its limit string; for example, "...-07-03" gives group 7 and unit 3. The box gets
    ''' the formatted text with trailing spaces removed, or an empty string for MDEF.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As System.Windows.Forms.Control, Optional ByVal zusatznachkommastelle As Integer = 0)
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok

        Dim vorgabe As String = ""

        'wenn der wert 3E33 ist dann nix
        If wert = MDEF Then
        Else
            UNITGruppe = Val(Mid(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            vorgabe = RTrim(UNITra)
        End If
        C.Text = vorgabe

    End Sub
    ''' <summary>
    ''' Reads a control's text into a Single and maps blank text to MDEF. An empty string counts as
    ''' blank because Space(0) is also empty; any other text is converted implicitly, which Option
    ''' Strict Off permits.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As System.Windows.Forms.Control, ByRef wert As Single)
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok

        If C.Text = Space(Len(C.Text)) Then
            wert = MDEF
        Else
            wert = C.Text
        End If
    End Sub
    ''' <summary>
    ''' Computes the flow from an entered lift. SBerechnen is called once in mode ha = 6 with the
    ''' lift in was, and its rechn_massenstrom or rechn_volumenstrom is shown in LabelQM or LabelQV
    ''' in the user's unit. The outputs are then copied into bau, bau.form1_iHubblock_OK is set, and
    ''' Zubehoer150 updates the designation. The text area lists the designation, the lift bounds
    ''' and the result, plus notes when the lift is below the 30 % line.
    ''' </summary>
    Private Sub Berechnen3QausHub()
        ' Develop: ok
        ' Quality: 07
        ' Documen: ok
        Dim strx1 As System.Windows.Forms.Cursor
        Dim text As String = ""
        Dim text1 As String = ""
        Dim ha, hb As Integer
        Dim fehlercode As Integer
        Dim rcode As Integer
        Dim was As Single
        Dim x1 As Single
        Dim x2 As Single
        Dim x3 As Single
        Dim qm_berechnet As Single
        Dim awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10 As Single
        Dim awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20 As Single
        Dim awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30 As Single
        Dim awert31, awert32, awert33, awert34, awert35, awert36, awert37, awert38, awert39, awert40 As Single
        Dim awert41, awert42 As Single
        Dim warnstatus As Integer
        Dim p_eigengegendruck_status As Integer
        Dim A0DN_API_Zoll As Single
        Dim A0ist_DN_Zoll As Single
        Dim rechn_massenstrom, rechn_volumenstrom, vorh_querschnitt, benoetigte_leitungsnennweite As Single
        Dim drohr_eintritt, drohr_austritt, iclass_e, iclass_a As Single
        Dim baumass_a_m, baumass_b_m, baumass_c_m, baumass_s_m, masse_lbs, masse_kg As Single
        Dim rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert As Single
        Dim ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt As Single
        Dim ueberdruck_austritt, reak_eintritt, reak_austritt As Single
        Dim lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000 As Single
        Dim lwa500, lwa1000, lwa2000, lwa4000, lwa8000 As Single
        Dim lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000 As Single
        Dim lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf As Single
        Dim zeta_eintritt, zeta_austritt, ta, formel, zusatz1, zusatz2, pa_max_bei_60b As Single
        Dim f01, f02, f03, f04, f05, f06, f07, f08, f09, f10 As Single
        Dim f11, f12, f13, f14, f15, f16, f17, f18, f19, f20 As Single
        Dim f650_bereich As String = ""
        Dim f650_formel89 As String = ""
        Dim dN_eintritt_msi As String = ""
        Dim dN_austritt_msi As String = ""
        Dim BaumasseA As String = ""
        Dim BaumasseB As String = ""
        Dim BaumasseC As String = ""
        Dim BaumasseS As String = ""
        Dim NachkommaStelle As Integer = 0
        Dim lp30_A As Single
        Dim lp1_A As Single

        Utility_ErrPos = "00:Berechnen3QausHub"
        ' Debugausgaben (Scheduled) ********************************************************
        Dim MyWriter As TextWriterTraceListener = Nothing
        Dim s_procwriter As String = ""
        Try
            s_procwriter = Global_S_Berechnen3QausHub
            ' The trace listener writes to the file named by Global_S_Berechnen3QausHub. If
            ' creating it fails, MyWriter stays Nothing and the calculation still runs.
            MyWriter = New TextWriterTraceListener(File.CreateText(s_procwriter))
            Debug.Listeners.Add(MyWriter)
        Catch ex As Exception
        End Try
        ' Debugausgaben ********************************************************************

        Try
        Utility_ErrPos = "01:Berechnen3QausHub"
        strx1 = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        RTB1.Clear()
        ' The text area is writable only while results are appended; the common end point makes it
        ' read-only again.
        RTB1.ReadOnly = False

        ' Both result labels are reset first, so after an early stop Auslesen reads the unset text
        ' from them instead of an old result.
        LabelQM.Text = "3E33"
        LabelQV.Text = "3E33"

        ' qm_berechnet takes the entered lift: index 2 in mass mode, index 3 in volume mode.
        If bau.form27_m_oder_v = 1 Then
            qm_berechnet = bau.form27_werte1(2)
        End If
        If bau.form27_m_oder_v = 2 Then
            qm_berechnet = bau.form27_werte1(3)
        End If

        ' The flag is cleared up front and set again only after SBerechnen succeeds, so any early
        ' exit leaves the result invalid and Zubehoer150 inactive. With the option off nothing is
        ' computed, and the text area stays empty.
        bau.form1_iHubblock_OK = False
        If bau.form2_HubblockAktiviert = False Then
        Else
            Utility_ErrPos = "02:Berechnen3QausHub"
            ' AlleWerteAufbereiten fills the awert values, which are then handed to SBerechnen
            ' together with the bau settings.
            AlleWerteAufbereiten("Berechnen3QausHub", _
                       awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                       awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                       awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                       awert31, awert32, awert33, awert34, awert35, awert36, awert37, awert38, awert39, awert40, _
                       awert41, awert42)
            ' ha = 6 selects the lift-in, flows-out calculation named in the debug text below,
            ' with fehlercode passed as True.
            ha = 6
            hb = 0
            was = qm_berechnet
            fehlercode = True
            UTILITYDebugAusgabe(MyWriter, "**********************************************************", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "Form7.Berechnen3QausHub", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "was = 6 = eingabe ist hub , rückgabe ist qmrech und qvrech", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "**********************************************************", 0, 0, 0)
            Utility_ErrPos = "03:Berechnen3QausHub"
            rcode = SBerechnen(MyWriter, S_Info, ha, hb, _
                    bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
                    bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                    bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
                    fehlercode, awert37, awert38, _
                    was, bau.form2_u_visco, _
                    awert39, awert40, awert41, awert42, _
                    awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                    awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                    awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                    awert31, awert32, awert33, awert34, awert35, awert36, _
                    bau.form28_bmethode, bau.form28_bmethodewas, _
                    bau.form1_VentilMenge, bau.form1_VentilHaube, _
                    bau.form1_VentilDS, _
                    bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                    warnstatus, p_eigengegendruck_status, A0DN_API_Zoll, A0ist_DN_Zoll, _
                    rechn_massenstrom, rechn_volumenstrom, vorh_querschnitt, benoetigte_leitungsnennweite, _
                    drohr_eintritt, drohr_austritt, iclass_e, iclass_a, _
                    baumass_a_m, baumass_b_m, baumass_c_m, baumass_s_m, masse_lbs, masse_kg, _
                    rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert, _
                    ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, _
                    ueberdruck_austritt, reak_eintritt, reak_austritt, _
                    lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
                    lwa500, lwa1000, lwa2000, lwa4000, lwa8000, _
                    lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, _
                    lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf, _
                    zeta_eintritt, zeta_austritt, ta, formel, zusatz1, zusatz2, pa_max_bei_60b, _
                    f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, _
                    f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
                    f650_bereich, f650_formel89, _
                    dN_eintritt_msi, dN_austritt_msi, BaumasseA, BaumasseB, BaumasseC, BaumasseS, _
                    NachkommaStelle, lp30_A, lp1_A)


            ' rcode 1 jumps to the end label. No results are copied, the flag stays False, and the
            ' text area holds nothing new.
            If rcode = 1 Then
                GoTo SR_TEXTFELDER_ENDE
            End If

            Utility_ErrPos = "04:Berechnen3QausHub"
            x1 = bau.form2_molmasse
            x2 = bau.form2_MolaresNormvolumen
            x3 = bau.form2_bez_rho_gas
            '---------------------------------------------Massenstrom-------------------------------------------------------------
            If bau.form27_m_oder_v = 1 Then
                ' Mass mode: the computed flow, in unit 1, is converted to the user's flow unit
                ' (through UnitUmrechnen1 with the medium values and awert13/awert14 for medium 1)
                ' and formatted into UNITra1. LabelQM shows UNITra1, the result line below uses
                ' it, and text1 takes the mass result message.
                If bau.form2_imedium = 1 Then        ' Dampf   
                    UNITGruppe = 16
                Else
                    UNITGruppe = 7
                End If
                UNITEinheit = 1
                UNITEinheitNeu = bau.form2_u_massenstrom
                UNITWert = rechn_massenstrom
                If UNITWert <> MDEF Then
                    If bau.form2_imedium = 1 Then        ' Dampf   
                        UNITRcode = UnitUmrechnen1("Form7.04:Berechnen3QausHub", _
                        UNITWert, UNITEinheitNeu, UNITGruppe, _
                        UNITEinheit, UNITErgebnis, x1, x2, x3, awert13, awert14)
                    Else
                        UNITRcode = UnitUmrechnen(UNITWert, _
                        UNITEinheitNeu, UNITGruppe, _
                        UNITEinheit, UNITErgebnis)
                    End If
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                            UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                    UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
                Else
                    UNITra1 = ""
                    UNITText1 = ""
                End If
                text1 = MDIALOG(27, 24)
                LabelQM.Text = UNITra1
                LabelQV.Text = "3E33"
            End If
            '---------------------------------------------Volumenstrom-------------------------------------------------------------
            Utility_ErrPos = "05:Berechnen3QausHub"
            ' Volume mode does the same in unit group 8, writes LabelQV, and takes the volume
            ' result message.
            If bau.form27_m_oder_v = 2 Then
                UNITGruppe = 8
                UNITEinheit = 1
                UNITEinheitNeu = bau.form2_u_volumenstrom
                UNITWert = rechn_volumenstrom
                If UNITWert <> MDEF Then
                    UNITRcode = UnitUmrechnen(UNITWert, _
                    UNITEinheitNeu, UNITGruppe, _
                    UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                            UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                    UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
                Else
                    UNITra1 = ""
                    UNITText1 = ""
                End If
                text1 = MDIALOG(27, 25)
                LabelQV.Text = UNITra1
                LabelQM.Text = "3E33"
            End If

            Utility_ErrPos = "06:Berechnen3QausHub"
            ' The SBerechnen outputs are copied into bau, and bau.form27_HubblockInMM takes was,
            ' the lift that was used. The Geometrie_baumass_as fields get MDEF and an empty string
            ' because this call returns no value for them.
            bau.form27_vorh_querschnitt_a0api_zoll = A0DN_API_Zoll
            bau.form27_vorh_querschnitt_a0ist_zoll = A0ist_DN_Zoll
            bau.form27_peigengegendruck_status = p_eigengegendruck_status
            bau.form27_vorh_querschnitt = vorh_querschnitt
            bau.form27_erf_querschnitt = benoetigte_leitungsnennweite
            bau.form27_rechn_massenstrom = rechn_massenstrom
            bau.form27_rechn_volumenstrom = rechn_volumenstrom
            bau.form27_rechn_alphawert = rechn_alphawert
            bau.form27_wirkl_massenstrom = wirkl_massenstrom
            bau.form27_wirkl_volumenstrom = wirkl_volumenstrom
            bau.form27_wirkl_alphawert = wirkl_alphawert
            bau.form27_ueberdruck_eintritt = ueberdruck_eintritt
            bau.form27_max_zeta_eintritt = max_zeta_eintritt
            bau.form27_max_le_de_eintritt = max_le_de_eintritt
            bau.form27_max_le_eintritt = max_le_eintritt
            bau.form27_drohr_eintritt = drohr_eintritt
            bau.form27_drohr_austritt = drohr_austritt
            bau.form27_ueberdruck_austritt = ueberdruck_austritt
            bau.form27_pamax_b_20 = pa_max_bei_60b
            bau.form27_reaktionsk_eintritt = reak_eintritt
            bau.form27_reaktionsk_austritt = reak_austritt
            bau.form27_lwaa = lwaa
            bau.form27_lpaa = lpaa
            bau.form27_lwi = lwi
            bau.form27_lwi500 = lwi500
            bau.form27_lwi1000 = lwi1000
            bau.form27_lwi2000 = lwi2000
            bau.form27_lwi4000 = lwi4000
            bau.form27_lwi8000 = lwi8000
            bau.form27_lwa500 = lwa500
            bau.form27_lwa1000 = lwa1000
            bau.form27_lwa2000 = lwa2000
            bau.form27_lwa4000 = lwa4000
            bau.form27_lwa8000 = lwa8000
            bau.form27_lwaa500 = lwaa500
            bau.form27_lwaa1000 = lwaa1000
            bau.form27_lwaa2000 = lwaa2000
            bau.form27_lwaa4000 = lwaa4000
            bau.form27_lwaa8000 = lwaa8000
            bau.form27_lp30 = lp30
            bau.form27_lp1 = lp1
            bau.form27_lp30At = lp30_A
            bau.form27_lp1At = lp1_A

            bau.form27_pwl = pwl
            bau.form27_pslr = pslr
            bau.form27_druckverl_eintritt_b = druckverl_eintritt_b
            bau.form27_druckverl_eintritt_p = druckverl_eintritt_p
            bau.form27_teintritt_sattdampf = teintritt_sattdampf
            bau.form27_zeta_eintritt = zeta_eintritt
            bau.form27_zeta_austritt = zeta_austritt
            bau.form27_ta = ta
            bau.form27_formel = formel
            bau.form27_HubblockInMM = was
            bau.form27_f01 = f01
            bau.form27_f02 = f02
            bau.form27_f03 = f03
            bau.form27_f04 = f04
            bau.form27_f05 = f05
            bau.form27_f06 = f06
            bau.form27_f07 = f07
            bau.form27_f08 = f08
            bau.form27_f09 = f09
            bau.form27_f10 = f10
            bau.form27_f11 = f11
            bau.form27_f12 = f12
            bau.form27_f13 = f13
            bau.form27_f14 = f14
            bau.form27_f15 = f15
            bau.form27_f16 = f16
            bau.form27_f17 = f17
            bau.form27_f18 = f18
            bau.form27_f19 = f19
            bau.form27_f20 = f20
            bau.form27_f650_bereich = f650_bereich
            bau.form27_f650_formel89 = f650_formel89

            bau.Geometrie_dn_eintritt_m = drohr_eintritt
            bau.Geometrie_dn_austritt_m = drohr_austritt
            bau.Geometrie_iclass_e = iclass_e
            bau.Geometrie_iclass_a = iclass_a
            bau.Geometrie_baumass_a_m = baumass_a_m
            bau.Geometrie_baumass_as_m = MDEF
            bau.Geometrie_baumass_b_m = baumass_b_m
            bau.Geometrie_baumass_c_m = baumass_c_m
            bau.Geometrie_baumass_s_m = baumass_s_m
            bau.Geometrie_masse_lbs = masse_lbs
            bau.Geometrie_masse_kg = masse_kg
            bau.Geometrie_dn_eintritt_z = dN_eintritt_msi
            bau.Geometrie_dn_austritt_z = dN_austritt_msi
            bau.Geometrie_baumass_a_z = BaumasseA
            bau.Geometrie_baumass_as_z = ""
            bau.Geometrie_baumass_b_z = BaumasseB
            bau.Geometrie_baumass_c_z = BaumasseC
            bau.Geometrie_baumass_s_z = BaumasseS

            ' The flag has to be set before Zubehoer150 runs, since that method does nothing while
            ' the flag is False.
            bau.form1_iHubblock_OK = True
            Zubehoer150()

            If bau.form2_HubblockAktiviert = True Then
                ' The designation line shows the text as Zubehoer150 has just updated it, prefixed
                ' by the valve count.
                text = bau.form1_VentilMenge & " " & MDIALOG(27, 13) & " " & bau.form1_VentilBezEndauslegung
                RTB1.SelectionColor = System.Drawing.Color.Black
                RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
                RTB1.SelectedText = text & Chr(13) & Chr(13)

                text = MDIALOG(27, 22)
                UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
                UTILITYStringReplace("#", UNITra, text)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Black
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                RTB1.SelectedText = text & Chr(13)

                text = MDIALOG(27, 23)
                UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
                UTILITYStringReplace("#", UNITra, text)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Black
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                RTB1.SelectedText = text & Chr(13) & Chr(13)

                ' text1 holds the result message chosen above, and its "#" becomes the formatted
                ' flow and unit.
                text = text1
                UTILITYStringReplace("#", UNITra1 & " " & UNITText1, text)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Black
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 10)
                RTB1.SelectedText = text & Chr(13) & Chr(13)

            End If

            ' The 30 % line is recomputed here from the maximum lift for rule sets 4, 5 and 7 and
            ' stays MDEF for any other. For example, a maximum of 12 mm gives 12 / 100 * 30 = 3.6
            ' mm, and an entered 3 mm falls below it and adds the blue notes.
            bau.form27_Hubblock30ProzentinMM = MDEF
            If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then
                bau.form27_Hubblock30ProzentinMM = bau.form27_HubblockInMM_Max / 100 * 30
            End If
            If bau.form2_HubblockAktiviert = True Then
                If bau.form27_Hubblock30ProzentinMM <> MDEF Then
                    If bau.form27_HubblockInMM < bau.form27_Hubblock30ProzentinMM Then
                        UTILITYDebugAusgabe(MyWriter, "/////////////////////////////////////////////", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Min. einstellbare Hubblockkierung           [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Eingegeben Hubblockkierung                  [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "30% der maximal einstellbaren Hubblockierung[mm       ] : " & UTILITYMyFormat(bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "/////////////////////////////////////////////", 0, 0, 0)
                        text = MDIALOG(27, 30)
                        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                        RTB1.SelectionColor = System.Drawing.Color.Blue
                        RTB1.SelectionFont = New System.Drawing.Font("Arial", 8)
                        RTB1.SelectedText = text & Chr(13)
                        text = MDIALOG(27, 31)
                        UNITRcode = UnitAufbereiten(21, 2, bau.form27_Hubblock30ProzentinMM, Utility_sdecimal, UNITra, 0)
                        UTILITYStringReplace("#", UNITra, text)
                        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                        RTB1.SelectionColor = System.Drawing.Color.Blue
                        RTB1.SelectionFont = New System.Drawing.Font("Arial", 8)
                        RTB1.SelectedText = text & Chr(13)
                        ' The message box appears only when bau.form1_Bemerkung8, decoded from its
                        ' byte copy, is not blank. The two blue lines are added either way.
                        UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
                        text = bau.form1_Bemerkung8
                        If Trim(text) <> "" Then
                            Utility_Titel = UDIALOG(0, 1)
                            Utility_Meldung = MDIALOG(27, 29) 'hubblockierung hinweis
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Utility_Titel)
                        End If
                    End If
                End If
            End If
        End If

' Reached both on success and through the rcode 1 jump, so the text area is made read-only in both
' cases.
SR_TEXTFELDER_ENDE:
        RTB1.ReadOnly = True


        Finally
        ' Runs even if the body throws. The listener is flushed, removed from Debug.Listeners and
        ' closed, all inside a Try so that a Nothing writer is ignored. The trace file is deleted
        ' unless Utility_DebugLog is non-zero, and the cursor saved at the start is put back.
        Utility_ErrPos = "99:Berechnen3QausHub"
        ' Debugausgaben (Scheduled) ********************************************************
        Try
            MyWriter.Flush()
            Debug.Listeners.Remove(MyWriter)
            MyWriter.Close()
        Catch ex As Exception
        End Try
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(s_procwriter, "") = True Then
                Kill(s_procwriter)
            End If
        End If
        ' Debugausgaben ********************************************************************
        System.Windows.Forms.Cursor.Current = strx1
        End Try
        Exit Sub

    End Sub
    ''' <summary>
    ''' Finds the lowest and highest lift by calling SBerechnen twice in mode ha = 4 with different
    ''' required flows: first the flows shown in Label1_6/Label1_12, then those in
    ''' Label1_8/Label1_13. The results go to bau.form27_HubblockInMM_Min and _Max, and the 30 %
    ''' line is derived from the maximum. Only was is taken from each call, so the output slots get
    ''' constants.
    ''' </summary>
    Private Sub Berechnen3MinMaxHub()
        ' Develop: ok
        ' Quality: 05
        ' Documen: ok
        Dim strx1 As System.Windows.Forms.Cursor
        Dim ha, hb As Integer
        Dim fehlercode As Integer
        Dim rcode As Integer
        Dim was As Single
        Dim awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10 As Single
        Dim awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20 As Single
        Dim awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30 As Single
        Dim awert31, awert32, awert33, awert34, awert35, awert36, awert37, awert38, awert39, awert40 As Single
        Dim awert41, awert42 As Single
        Dim warnstatus As Integer
        Dim p_eigengegendruck_status As Integer
        Dim A0DN_API_Zoll As Single
        Dim A0ist_DN_Zoll As Single
        Dim qm_temp As Single
        Dim qv_temp As Single

        Utility_ErrPos = "00:Berechnen3MinMaxHub"
        ' Debugausgaben (Scheduled) ********************************************************
        Dim MyWriter As TextWriterTraceListener = Nothing
        Dim s_procwriter As String = ""
        Try
            s_procwriter = Global_S_Berechnen3MinMaxHub
            MyWriter = New TextWriterTraceListener(File.CreateText(s_procwriter))
            Debug.Listeners.Add(MyWriter)
        Catch ex As Exception
        End Try
        ' Debugausgaben ********************************************************************

        Try
        strx1 = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The three results start at MDEF. A failed second call leaves the maximum and the 30 %
        ' line unset, and a failure in the first call leaves all three unset.
        bau.form27_HubblockInMM_Min = MDEF
        bau.form27_HubblockInMM_Max = MDEF
        bau.form27_Hubblock30ProzentinMM = MDEF

        Utility_ErrPos = "01:Berechnen3MinMaxHub"
        ' The user's required flows are saved, replaced by the label values while
        ' AlleWerteAufbereiten runs, and then restored; without the restore the stored flows would
        ' be left holding the range values. A label blanked for the inactive flow kind reads as
        ' MDEF.
        qm_temp = bau.form27_qmerfblock
        qv_temp = bau.form27_qverfblock
        WertAuslesen(Label1_6, bau.form27_qmerfblock)
        WertAuslesen(Label1_12, bau.form27_qverfblock)

        AlleWerteAufbereiten("Berechnen3MinMaxHub", _
                   awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                   awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                   awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                   awert31, awert32, awert33, awert34, awert35, awert36, awert37, awert38, awert39, awert40, _
                   awert41, awert42)
        bau.form27_qmerfblock = qm_temp
        bau.form27_qverfblock = qv_temp

        ha = 4
        hb = 0
        ' was starts at 0 and holds the lift once the call returns.
        was = 0
        fehlercode = True
        UTILITYDebugAusgabe(MyWriter, "*********************************************", 0, 0, 0)
        UTILITYDebugAusgabe(MyWriter, "Form7.Berechnen3MinMaxHub", 0, 0, 0)
        UTILITYDebugAusgabe(MyWriter, "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        UTILITYDebugAusgabe(MyWriter, "was = 4 = hubblockierung minimal mm ermitteln", 0, 0, 0)
        UTILITYDebugAusgabe(MyWriter, "*********************************************", 0, 0, 0)
        Utility_ErrPos = "02:Berechnen3MinMaxHub"
        rcode = SBerechnen(MyWriter, S_Info, ha, hb, _
                bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
                bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
                fehlercode, awert37, awert38, _
                was, bau.form2_u_visco, _
                awert39, awert40, awert41, awert42, _
                awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                awert31, awert32, awert33, awert34, awert35, awert36, _
                bau.form28_bmethode, bau.form28_bmethodewas, _
                bau.form1_VentilMenge, bau.form1_VentilHaube, _
                bau.form1_VentilDS, bau.form1_VentilSKB, _
                bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                warnstatus, p_eigengegendruck_status, A0DN_API_Zoll, A0ist_DN_Zoll, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                "", "", "", "", "", "", "", "", _
                0, MDEF, MDEF)


        ' rcode 1 means the call failed. The jump skips the 30 % line below, so that value stays
        ' 3E33 from the reset at the start of this run.
        If rcode = 1 Then
            GoTo BERECHNEN3MINMAXHUB_ENDE
        End If

        Utility_ErrPos = "03:Berechnen3MinMaxHub"
        ' The first call's lift becomes the minimum.
        bau.form27_HubblockInMM_Min = was

        Utility_ErrPos = "04:Berechnen3MinMaxHub"
        ' The same save, swap and restore is done with the second label pair, which shows the
        ' form9 flows times VentilMenge, and the second call's lift becomes the maximum.
        qm_temp = bau.form27_qmerfblock
        qv_temp = bau.form27_qverfblock
        WertAuslesen(Label1_8, bau.form27_qmerfblock)
        WertAuslesen(Label1_13, bau.form27_qverfblock)

        AlleWerteAufbereiten("Berechnen3MinMaxHub", _
                   awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                   awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                   awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                   awert31, awert32, awert33, awert34, awert35, awert36, awert37, awert38, awert39, awert40, _
                   awert41, awert42)
        bau.form27_qmerfblock = qm_temp      'muss sein weil zurückgelesen wird
        bau.form27_qverfblock = qv_temp      'muss sein weil zurückgelesen wird

        ha = 4
        hb = 0
        was = 0
        fehlercode = True
        UTILITYDebugAusgabe(MyWriter, "*********************************************", 0, 0, 0)
        UTILITYDebugAusgabe(MyWriter, "Form7.Berechnen3MinMaxHub", 0, 0, 0)
        UTILITYDebugAusgabe(MyWriter, "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        UTILITYDebugAusgabe(MyWriter, "was = 4 = hubblockierung maximal mm ermitteln", 0, 0, 0)
        UTILITYDebugAusgabe(MyWriter, "*********************************************", 0, 0, 0)
        Utility_ErrPos = "05:Berechnen3MinMaxHub"
        rcode = SBerechnen(MyWriter, S_Info, ha, hb, _
                bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
                bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
                fehlercode, awert37, awert38, _
                was, bau.form2_u_visco, _
                awert39, awert40, awert41, awert42, _
                awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                awert31, awert32, awert33, awert34, awert35, awert36, _
                bau.form28_bmethode, bau.form28_bmethodewas, _
                bau.form1_VentilMenge, bau.form1_VentilHaube, _
                bau.form1_VentilDS, bau.form1_VentilSKB, _
                bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                warnstatus, p_eigengegendruck_status, A0DN_API_Zoll, A0ist_DN_Zoll, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                "", "", "", "", "", "", "", "", _
                0, MDEF, MDEF)

        If rcode = 1 Then
            GoTo BERECHNEN3MINMAXHUB_ENDE
        End If

        Utility_ErrPos = "06:Berechnen3MinMaxHub"
        ' For example, a maximum of 8 mm under rule set 5 gives 8 / 100 * 30 = 2.4 mm as the 30 %
        ' line. Under any other rule set it stays MDEF, and the later 30 % notes are skipped.
        bau.form27_HubblockInMM_Max = was
        bau.form27_Hubblock30ProzentinMM = MDEF
        If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then
            bau.form27_Hubblock30ProzentinMM = bau.form27_HubblockInMM_Max / 100 * 30
        End If
' Jump target for both failure exits; Finally still runs after it.
BERECHNEN3MINMAXHUB_ENDE:

        Finally
        ' Same trace cleanup and cursor restore as in Berechnen3QausHub.
        Utility_ErrPos = "99:Berechnen3MinMaxHub"
        ' Debugausgaben (Scheduled) ********************************************************
        Try
            MyWriter.Flush()
            Debug.Listeners.Remove(MyWriter)
            MyWriter.Close()
        Catch ex As Exception
        End Try
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(s_procwriter, "") = True Then
                Kill(s_procwriter)
            End If
        End If
        ' Debugausgaben ********************************************************************
        System.Windows.Forms.Cursor.Current = strx1
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Computes the lift from the required flows and fills the results with three SBerechnen calls.
    ''' Mode 4 gives the lift, mode 5 with that lift gives the flows used for the norm values, and a
    ''' final mode 4 call returns the full output set copied into bau. The flag is cleared first and
    ''' set only after all three calls succeed. Zubehoer150 runs after that, and the text area is
    ''' rebuilt.
    ''' </summary>
    Private Sub Berechnen3()
        ' Develop: ok
        ' Quality: 09
        ' Documen: ok
        Dim strx1 As System.Windows.Forms.Cursor
        Dim text As String = ""
        Dim text1 As String = ""
        Dim ha, hb As Integer
        Dim fehlercode As Integer
        Dim rcode As Integer
        Dim was As Single
        Dim x1 As Single
        Dim x2 As Single
        Dim x3 As Single
        Dim awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10 As Single
        Dim awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20 As Single
        Dim awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30 As Single
        Dim awert31, awert32, awert33, awert34, awert35, awert36, awert37, awert38, awert39, awert40 As Single
        Dim awert41, awert42 As Single
        Dim warnstatus As Integer
        Dim p_eigengegendruck_status As Integer
        Dim A0DN_API_Zoll As Single
        Dim A0ist_DN_Zoll As Single
        Dim rechn_massenstrom, rechn_volumenstrom, vorh_querschnitt, benoetigte_leitungsnennweite As Single
        Dim drohr_eintritt, drohr_austritt, iclass_e, iclass_a As Single
        Dim baumass_a_m, baumass_b_m, baumass_c_m, baumass_s_m, masse_lbs, masse_kg As Single
        Dim rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert As Single
        Dim ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt As Single
        Dim ueberdruck_austritt, reak_eintritt, reak_austritt As Single
        Dim lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000 As Single
        Dim lwa500, lwa1000, lwa2000, lwa4000, lwa8000 As Single
        Dim lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000 As Single
        Dim lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf As Single
        Dim zeta_eintritt, zeta_austritt, ta, formel, zusatz1, zusatz2, pa_max_bei_60b As Single
        Dim f01, f02, f03, f04, f05, f06, f07, f08, f09, f10 As Single
        Dim f11, f12, f13, f14, f15, f16, f17, f18, f19, f20 As Single
        Dim f650_bereich As String = ""
        Dim f650_formel89 As String = ""
        Dim dN_eintritt_msi As String = ""
        Dim dN_austritt_msi As String = ""
        Dim BaumasseA As String = ""
        Dim BaumasseB As String = ""
        Dim BaumasseC As String = ""
        Dim BaumasseS As String = ""
        Dim NachkommaStelle As Integer = 0
        Dim lp30_A As Single
        Dim lp1_A As Single

        Utility_ErrPos = "00:Berechnen3"
        ' Debugausgaben (Scheduled) ********************************************************
        Dim MyWriter As TextWriterTraceListener = Nothing
        Dim s_procwriter As String = ""
        Try
            s_procwriter = Global_S_Berechnen3
            MyWriter = New TextWriterTraceListener(File.CreateText(s_procwriter))
            Debug.Listeners.Add(MyWriter)
        Catch ex As Exception
        End Try
        ' Debugausgaben ********************************************************************

        Try
        Utility_ErrPos = "01:Berechnen3"
        strx1 = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The text area is emptied and made writable, so a run stopped early by a failure leaves
        ' it empty.
        RTB1.Clear()
        RTB1.ReadOnly = False

        ' Both result labels are reset to the unset text because this direction does not show a
        ' computed flow in them.
        LabelQM.Text = "3E33"
        LabelQV.Text = "3E33"

        ' With the option off, the body is skipped and the flag stays False.
        bau.form1_iHubblock_OK = False
        If bau.form2_HubblockAktiviert = False Then
        Else
            Utility_ErrPos = "02:Berechnen3"
            AlleWerteAufbereiten("Berechnen3", _
                       awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                       awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                       awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                       awert31, awert32, awert33, awert34, awert35, awert36, awert37, awert38, awert39, awert40, _
                       awert41, awert42)

            ' First pass: mode 4 with was = 0 returns the lift for the current required flows.
            ' Only was is used, so the output slots get constants.
            ha = 4
            hb = 0
            was = 0
            fehlercode = True
            UTILITYDebugAusgabe(MyWriter, "*****************************************", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "Form7.Berechnen3", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "was = 4 = hubblockierung in mm ermitteln  ", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "*****************************************", 0, 0, 0)
            Utility_ErrPos = "03:Berechnen3"
            rcode = SBerechnen(MyWriter, S_Info, ha, hb, _
                    bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
                    bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                    bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
                    fehlercode, awert37, awert38, _
                    was, bau.form2_u_visco, _
                    awert39, awert40, awert41, awert42, _
                    awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                    awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                    awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                    awert31, awert32, awert33, awert34, awert35, awert36, _
                    bau.form28_bmethode, bau.form28_bmethodewas, _
                    bau.form1_VentilMenge, bau.form1_VentilHaube, _
                    bau.form1_VentilDS, _
                    bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                    warnstatus, p_eigengegendruck_status, A0DN_API_Zoll, A0ist_DN_Zoll, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    "", "", "", "", "", "", "", "", _
                    0, MDEF, MDEF)


            If rcode = 1 Then
                GoTo BERECHNEN3_ENDE
            End If

            Utility_ErrPos = "04:Berechnen3"
            ' Second pass: the lift is fed back in mode 5, and only rechn_massenstrom and
            ' rechn_volumenstrom are received.
            bau.form27_HubblockInMM = was
            ha = 5
            hb = 0
            was = bau.form27_HubblockInMM
            fehlercode = True
            UTILITYDebugAusgabe(MyWriter, "**********************************************************************", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "Form7.Berechnen3", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "was = 5 = hubblockierung Typenschild , Rueckgabe von qmrech und qvrech", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "**********************************************************************", 0, 0, 0)
            Utility_ErrPos = "05:Berechnen3"
            rcode = SBerechnen(MyWriter, S_Info, ha, hb, _
                    bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
                    bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                    bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
                    fehlercode, awert37, awert38, _
                    was, bau.form2_u_visco, _
                    awert39, awert40, awert41, awert42, _
                    awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                    awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                    awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                    awert31, awert32, awert33, awert34, awert35, awert36, _
                    bau.form28_bmethode, bau.form28_bmethodewas, _
                    bau.form1_VentilMenge, bau.form1_VentilHaube, _
                    bau.form1_VentilDS, _
                    bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                    warnstatus, p_eigengegendruck_status, A0DN_API_Zoll, A0ist_DN_Zoll, _
                    rechn_massenstrom, rechn_volumenstrom, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                    MDEF, MDEF, MDEF, MDEF, MDEF, _
                    "", "", "", "", "", "", "", "", _
                    0, MDEF, MDEF)


            If rcode = 1 Then
                GoTo BERECHNEN3_ENDE
            End If


            Utility_ErrPos = "06:Berechnen3"
            ' Norm values depend on the medium. For medium 1 the mass flow goes from unit 1 to
            ' unit 13 in group 16 with x1 = 28.96 and x3 unset; an unset result becomes 0, and the
            ' formatted text is stored back as a number. Media 2 and 3 convert the mass flow from
            ' unit 1 to unit 4 in group 7, and media 4, 5 and 6 convert the volume flow from unit
            ' 1 to unit 8 in group 8. Other media leave the norm fields untouched.
            x1 = 28.96 'Luftmolmasse
            x3 = MDEF
            If bau.form2_imedium = 1 Then        ' Dampf   
                UNITGruppe = 16
                UNITEinheit = 1
                UNITEinheitNeu = 13
                UNITWert = rechn_massenstrom
                UNITRcode = UnitUmrechnen1("Form7.06:Berechnen3", _
                UNITWert, UNITEinheitNeu, UNITGruppe, _
                UNITEinheit, UNITErgebnis, x1, x2, x3, awert13, awert14)
                If UNITErgebnis = MDEF Then
                    UNITErgebnis = 0
                End If

                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                        UNITErgebnis, Utility_sdecimal, UNITra, 0)
                UNITErgebnis = UNITra
                bau.form27_rechn_massenstrom_norm = UNITErgebnis

            ElseIf bau.form2_imedium = 2 Then
                'Mstrom = luft
                UNITGruppe = 7
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = rechn_massenstrom
                UNITRcode = UnitUmrechnen(UNITWert, _
                UNITEinheitNeu, UNITGruppe, _
                UNITEinheit, UNITErgebnis)

                bau.form27_rechn_massenstrom_norm = UNITErgebnis
            ElseIf bau.form2_imedium = 3 Then
                'Mstrom = stickstoff
                UNITGruppe = 7
                UNITEinheit = 1
                UNITEinheitNeu = 4
                UNITWert = rechn_massenstrom
                UNITRcode = UnitUmrechnen(UNITWert, _
                UNITEinheitNeu, UNITGruppe, _
                UNITEinheit, UNITErgebnis)

                bau.form27_rechn_massenstrom_norm = UNITErgebnis
            ElseIf bau.form2_imedium = 4 Or bau.form2_imedium = 5 Or bau.form2_imedium = 6 Then 'fluessig,normerd, wasser
                'volumenstrom nm3/h
                UNITGruppe = 8
                UNITEinheit = 1
                UNITEinheitNeu = 8
                UNITWert = rechn_volumenstrom
                UNITRcode = UnitUmrechnen(UNITWert, _
                UNITEinheitNeu, UNITGruppe, _
                UNITEinheit, UNITErgebnis)

                bau.form27_rechn_volumenstrom_norm = UNITErgebnis

            End If

            '------------------------------------------------------------ist hubblockierung ---------------------------------------------------------------
            ha = 4
            ' Third pass: mode 4 again with was = 0, this time receiving every output, including
            ' the warning status, and its was replaces the stored lift.
            hb = 0
            was = 0
            fehlercode = True
            UTILITYDebugAusgabe(MyWriter, "*************************************", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "Form7.Berechnen3", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "was = 4 = Hubblockierung Endauslegung", 0, 0, 0)
            UTILITYDebugAusgabe(MyWriter, "*************************************", 0, 0, 0)
            Utility_ErrPos = "07:Berechnen3"
            rcode = SBerechnen(MyWriter, S_Info, ha, hb, _
                    bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
                    bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, _
                    bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
                    fehlercode, awert37, awert38, _
                    was, bau.form2_u_visco, _
                    awert39, awert40, awert41, awert42, _
                    awert1, awert2, awert3, awert4, awert5, awert6, awert7, awert8, awert9, awert10, _
                    awert11, awert12, awert13, awert14, awert15, awert16, awert17, awert18, awert19, awert20, _
                    awert21, awert22, awert23, awert24, awert25, awert26, awert27, awert28, awert29, awert30, _
                    awert31, awert32, awert33, awert34, awert35, awert36, _
                    bau.form28_bmethode, bau.form28_bmethodewas, _
                    bau.form1_VentilMenge, bau.form1_VentilHaube, _
                    bau.form1_VentilDS, _
                    bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
                    warnstatus, p_eigengegendruck_status, A0DN_API_Zoll, A0ist_DN_Zoll, _
                    rechn_massenstrom, rechn_volumenstrom, vorh_querschnitt, benoetigte_leitungsnennweite, _
                    drohr_eintritt, drohr_austritt, iclass_e, iclass_a, _
                    baumass_a_m, baumass_b_m, baumass_c_m, baumass_s_m, masse_lbs, masse_kg, _
                    rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert, _
                    ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, _
                    ueberdruck_austritt, reak_eintritt, reak_austritt, _
                    lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
                    lwa500, lwa1000, lwa2000, lwa4000, lwa8000, _
                    lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, _
                    lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf, _
                    zeta_eintritt, zeta_austritt, ta, formel, zusatz1, zusatz2, pa_max_bei_60b, _
                    f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, _
                    f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
                    f650_bereich, f650_formel89, _
                    dN_eintritt_msi, dN_austritt_msi, BaumasseA, BaumasseB, BaumasseC, BaumasseS, _
                    NachkommaStelle, lp30_A, lp1_A)


            ' A failure in any pass skips the copy below, so most bau result fields keep their
            ' earlier values while the flag stays False. Only the lift and the norm values written
            ' by earlier passes may already have changed.
            If rcode = 1 Then
                GoTo BERECHNEN3_ENDE
            End If

            Utility_ErrPos = "08:Berechnen3"
            ' The computed flow is formatted into UNITra1/UNITText1 with a message in text1 only
            ' when warnstatus is above zero. The red lines further down use them under the same
            ' condition.
            If warnstatus > 0 Then
                x1 = bau.form2_molmasse
                x2 = bau.form2_MolaresNormvolumen
                x3 = bau.form2_bez_rho_gas
                '---------------------------------------------Massenstrom-------------------------------------------------------------
                If bau.form27_m_oder_v = 1 Then
                    If bau.form2_imedium = 1 Then        ' Dampf   
                        UNITGruppe = 16
                    Else
                        UNITGruppe = 7
                    End If
                    UNITEinheit = 1
                    UNITEinheitNeu = bau.form2_u_massenstrom
                    UNITWert = rechn_massenstrom
                    If UNITWert <> MDEF Then
                        If bau.form2_imedium = 1 Then        ' Dampf   
                            UNITRcode = UnitUmrechnen1("Form7.08:Berechnen3", _
                            UNITWert, UNITEinheitNeu, UNITGruppe, _
                            UNITEinheit, UNITErgebnis, x1, x2, x3, awert13, awert14)
                        Else
                            UNITRcode = UnitUmrechnen(UNITWert, _
                            UNITEinheitNeu, UNITGruppe, _
                            UNITEinheit, UNITErgebnis)
                        End If
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                                UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                        UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
                    Else
                        UNITra1 = ""
                        UNITText1 = ""
                    End If
                    text1 = MDIALOG(27, 24)
                End If
                '---------------------------------------------Volumenstrom-------------------------------------------------------------
                If bau.form27_m_oder_v = 2 Then
                    UNITGruppe = 8
                    UNITEinheit = 1
                    UNITEinheitNeu = bau.form2_u_volumenstrom
                    UNITWert = rechn_volumenstrom
                    If UNITWert <> MDEF Then
                        UNITRcode = UnitUmrechnen(UNITWert, _
                        UNITEinheitNeu, UNITGruppe, _
                        UNITEinheit, UNITErgebnis)
                        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, _
                                UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                        UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
                    Else
                        UNITra1 = ""
                        UNITText1 = ""
                    End If
                    text1 = MDIALOG(27, 25)
                End If
            End If

            Utility_ErrPos = "09:Berechnen3"
            ' The copy matches Berechnen3QausHub field for field, and bau.form27_HubblockInMM
            ' takes was from the third pass.
            bau.form27_vorh_querschnitt_a0api_zoll = A0DN_API_Zoll
            bau.form27_vorh_querschnitt_a0ist_zoll = A0ist_DN_Zoll
            bau.form27_peigengegendruck_status = p_eigengegendruck_status
            bau.form27_vorh_querschnitt = vorh_querschnitt
            bau.form27_erf_querschnitt = benoetigte_leitungsnennweite
            bau.form27_rechn_massenstrom = rechn_massenstrom
            bau.form27_rechn_volumenstrom = rechn_volumenstrom
            bau.form27_rechn_alphawert = rechn_alphawert
            bau.form27_wirkl_massenstrom = wirkl_massenstrom
            bau.form27_wirkl_volumenstrom = wirkl_volumenstrom
            bau.form27_wirkl_alphawert = wirkl_alphawert
            bau.form27_ueberdruck_eintritt = ueberdruck_eintritt
            bau.form27_max_zeta_eintritt = max_zeta_eintritt
            bau.form27_max_le_de_eintritt = max_le_de_eintritt
            bau.form27_max_le_eintritt = max_le_eintritt
            bau.form27_drohr_eintritt = drohr_eintritt
            bau.form27_drohr_austritt = drohr_austritt
            bau.form27_ueberdruck_austritt = ueberdruck_austritt
            bau.form27_pamax_b_20 = pa_max_bei_60b
            bau.form27_reaktionsk_eintritt = reak_eintritt
            bau.form27_reaktionsk_austritt = reak_austritt
            bau.form27_lwaa = lwaa
            bau.form27_lpaa = lpaa
            bau.form27_lwi = lwi
            bau.form27_lwi500 = lwi500
            bau.form27_lwi1000 = lwi1000
            bau.form27_lwi2000 = lwi2000
            bau.form27_lwi4000 = lwi4000
            bau.form27_lwi8000 = lwi8000
            bau.form27_lwa500 = lwa500
            bau.form27_lwa1000 = lwa1000
            bau.form27_lwa2000 = lwa2000
            bau.form27_lwa4000 = lwa4000
            bau.form27_lwa8000 = lwa8000
            bau.form27_lwaa500 = lwaa500
            bau.form27_lwaa1000 = lwaa1000
            bau.form27_lwaa2000 = lwaa2000
            bau.form27_lwaa4000 = lwaa4000
            bau.form27_lwaa8000 = lwaa8000
            bau.form27_lp30 = lp30
            bau.form27_lp1 = lp1
            bau.form27_lp30At = lp30_A
            bau.form27_lp1At = lp1_A
            bau.form27_pwl = pwl
            bau.form27_pslr = pslr
            bau.form27_druckverl_eintritt_b = druckverl_eintritt_b
            bau.form27_druckverl_eintritt_p = druckverl_eintritt_p
            bau.form27_teintritt_sattdampf = teintritt_sattdampf
            bau.form27_zeta_eintritt = zeta_eintritt
            bau.form27_zeta_austritt = zeta_austritt
            bau.form27_ta = ta
            bau.form27_formel = formel
            bau.form27_HubblockInMM = was
            bau.form27_f01 = f01
            bau.form27_f02 = f02
            bau.form27_f03 = f03
            bau.form27_f04 = f04
            bau.form27_f05 = f05
            bau.form27_f06 = f06
            bau.form27_f07 = f07
            bau.form27_f08 = f08
            bau.form27_f09 = f09
            bau.form27_f10 = f10
            bau.form27_f11 = f11
            bau.form27_f12 = f12
            bau.form27_f13 = f13
            bau.form27_f14 = f14
            bau.form27_f15 = f15
            bau.form27_f16 = f16
            bau.form27_f17 = f17
            bau.form27_f18 = f18
            bau.form27_f19 = f19
            bau.form27_f20 = f20
            bau.form27_f650_bereich = f650_bereich
            bau.form27_f650_formel89 = f650_formel89

            bau.Geometrie_dn_eintritt_m = drohr_eintritt
            bau.Geometrie_dn_austritt_m = drohr_austritt
            bau.Geometrie_iclass_e = iclass_e
            bau.Geometrie_iclass_a = iclass_a
            bau.Geometrie_baumass_a_m = baumass_a_m
            bau.Geometrie_baumass_as_m = MDEF
            bau.Geometrie_baumass_b_m = baumass_b_m
            bau.Geometrie_baumass_c_m = baumass_c_m
            bau.Geometrie_baumass_s_m = baumass_s_m
            bau.Geometrie_masse_lbs = masse_lbs
            bau.Geometrie_masse_kg = masse_kg
            bau.Geometrie_dn_eintritt_z = dN_eintritt_msi
            bau.Geometrie_dn_austritt_z = dN_austritt_msi
            bau.Geometrie_baumass_a_z = BaumasseA
            bau.Geometrie_baumass_as_z = ""
            bau.Geometrie_baumass_b_z = BaumasseB
            bau.Geometrie_baumass_c_z = BaumasseC
            bau.Geometrie_baumass_s_z = BaumasseS

            bau.form1_iHubblock_OK = True

            ' Updates the designation now that the flag is set, before the line below shows it.
            Zubehoer150()

            If bau.form2_HubblockAktiviert = True Then
                text = bau.form1_VentilMenge & " " & MDIALOG(27, 13) & " " & bau.form1_VentilBezEndauslegung
                RTB1.SelectionColor = System.Drawing.Color.Black
                RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
                RTB1.SelectedText = text & Chr(13) & Chr(13)

                text = MDIALOG(27, 22)
                UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
                UTILITYStringReplace("#", UNITra, text)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Black
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                RTB1.SelectedText = text & Chr(13)

                text = MDIALOG(27, 23)
                UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
                UTILITYStringReplace("#", UNITra, text)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Black
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                RTB1.SelectedText = text & Chr(13) & Chr(13)

                ' After the two bound lines, the computed lift is listed with the OK bitmap.
                text = MDIALOG(27, 20)
                UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM, Utility_sdecimal, UNITra, 0)
                UTILITYStringReplace("#", UNITra, text)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK.BMP")
                RTB1.SelectionColor = System.Drawing.Color.Black
                RTB1.SelectionFont = New System.Drawing.Font("Courier New", 10)
                RTB1.SelectedText = text & Chr(13)

                'berechnung Hubblockierung nach regelwerk min 30% von Xq
                If bau.form27_Hubblock30ProzentinMM = MDEF Then
                Else
                    ' The 30 % line is not recomputed here; it comes from Berechnen3MinMaxHub,
                    ' which Button1_Click and FormMitWertenBelegen run first. For example, a line
                    ' of 2.4 mm and a computed lift of 2 mm give the two blue notes, plus the
                    ' message box when bau.form1_Bemerkung8 is not blank.
                    If bau.form27_HubblockInMM < bau.form27_Hubblock30ProzentinMM Then
                        UTILITYDebugAusgabe(MyWriter, "/////////////////////////////////////////////", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Min. einstellbare Hubblockkierung           [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "Eingestellte Hubblockkierung                [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "30% der maximal einstellbaren Hubblockierung[mm       ] : " & UTILITYMyFormat(bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                        UTILITYDebugAusgabe(MyWriter, "/////////////////////////////////////////////", 0, 0, 0)
                        text = MDIALOG(27, 30)
                        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                        RTB1.SelectionColor = System.Drawing.Color.Blue
                        RTB1.SelectionFont = New System.Drawing.Font("Arial", 8)
                        RTB1.SelectedText = text & Chr(13)
                        text = MDIALOG(27, 31)
                        UNITRcode = UnitAufbereiten(21, 2, bau.form27_Hubblock30ProzentinMM, Utility_sdecimal, UNITra, 0)
                        UTILITYStringReplace("#", UNITra, text)
                        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                        RTB1.SelectionColor = System.Drawing.Color.Blue
                        RTB1.SelectionFont = New System.Drawing.Font("Arial", 8)
                        RTB1.SelectedText = text & Chr(13)
                        UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
                        text = bau.form1_Bemerkung8
                        If Trim(text) <> "" Then
                            Utility_Titel = UDIALOG(0, 1)
                            Utility_Meldung = MDIALOG(27, 29) 'hubblockierung hinweis
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Utility_Titel)
                        End If
                    End If
                End If

                ' A positive warning status adds a red note followed by the computed flow line
                ' prepared earlier from text1.
                If warnstatus > 0 Then
                    text = MDIALOG(27, 26)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = System.Drawing.Color.Red
                    RTB1.SelectionFont = New System.Drawing.Font("Arial", 8)
                    RTB1.SelectedText = text & Chr(13)

                    text = text1
                    UTILITYStringReplace("#", UNITra1 & " " & UNITText1, text)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = System.Drawing.Color.Black
                    RTB1.SelectionFont = New System.Drawing.Font("Arial", 8)
                    RTB1.SelectedText = text & Chr(13)

                End If
            End If

        End If
' Normal completion and every rcode exit meet here.
BERECHNEN3_ENDE:
        RTB1.ReadOnly = True

        Finally
        ' Cleanup as in the other two calculation methods.
        Utility_ErrPos = "99:Berechnen3"
        ' Debugausgaben (Scheduled) ********************************************************
        Try
            MyWriter.Flush()
            Debug.Listeners.Remove(MyWriter)
            MyWriter.Close()
        Catch ex As Exception
        End Try
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(s_procwriter, "") = True Then
                Kill(s_procwriter)
            End If
        End If
        ' Debugausgaben ********************************************************************
        System.Windows.Forms.Cursor.Current = strx1
        End Try
        Exit Sub

    End Sub
    ''' <summary>
    ''' Marks the form as changed, empties the text area and clears bau.form1_iHubblock_OK, so the
    ''' old result counts as stale. Zubehoer150 then does nothing, and FormMitWertenBelegen does not
    ''' recalculate on the next load until a new calculation succeeds. The two parameters are only
    ''' upper-cased.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok
        Utility_ErrPos = "01:ErgebnisClear"
        Woher = UCase(Woher)
        aktion = UCase(aktion)
        Utility_ErrPos = "02:ErgebnisClear"
        Global_FormModify = True
        RTB1.Clear()
        bau.form1_iHubblock_OK = False
    End Sub
    ''' <summary>
    ''' Starts a calculation. The boxes are read to fix the mode, the box to be computed is emptied,
    ''' and the boxes are read again so the emptied entry is stored as MDEF and Auslesen settles the
    ''' mode from one filled entry. Then results are cleared, the lift bounds are recomputed, and
    ''' the calculation runs in the chosen direction.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        '---------------------------------------------------------------------------------------------------------
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok
        '---------------------------------------------------------------------------------------------------------
        Dim was As String = ""
        Auslesen("BUTTON1")
        If bau.form27_m_oder_v = 1 Then
            ' Neither flow nor lift was entered: an error message is shown, focus goes to the flow
            ' box, and nothing is computed.
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(27, 11) ' hubblockierung durchfluss fehler
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                Text1_0.Focus()
                Exit Sub
            End If
            ' When both entries are filled, Auslesen kept the previous mode, so that mode decides
            ' which box is discarded. Mode 2 empties the flow box and computes the flow; mode 1
            ' empties the lift box and computes the lift.
            If bau.form27_qm_oder_hub = 2 Then            'durchfluss aus hub berechnen
                was = "QMAUSHUB"
                Text1_0.Text = ""
            End If
            If bau.form27_qm_oder_hub = 1 Then             'hub aus durchfluss berechnen
                was = "HUB"
                Text1_2.Text = ""
            End If
        End If

        ' Volume mode uses Text1_1 and Text1_3 the same way.
        If bau.form27_m_oder_v = 2 Then
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(27, 11) ' hubblockierung durchfluss fehler
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                Text1_1.Focus()
                Exit Sub
            End If

            If bau.form27_qm_oder_hub = 2 Then            'durchfluss aus hub berechnen
                was = "QMAUSHUB"
                Text1_1.Text = ""
            End If
            If bau.form27_qm_oder_hub = 1 Then             'hub aus durchfluss berechnen
                was = "HUB"
                Text1_3.Text = ""
            End If
        End If
        Auslesen("BUTTON1A")
        ErgebnisClear()
        Berechnen3MinMaxHub()
        ' Any value other than "QMAUSHUB", including an empty was when no mode branch ran, leads
        ' to Berechnen3.
        If was = "QMAUSHUB" Then
            Berechnen3QausHub()
        Else
            Berechnen3()
        End If
    End Sub
    ''' <summary>
    ''' Enables the input group to match the checkbox and clears results. When checked, it lists the
    ''' lift bounds from the last Berechnen3MinMaxHub run. bau.form2_HubblockAktiviert is updated
    ''' only by Auslesen, not here, and the guard skips all of this during load.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok
        Utility_ErrPos = "01:Check1_CheckedChanged"
        If NichtAusfuehren = True Then Exit Sub
        If Check1.Checked = True Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
        ErgebnisClear()
        If Check1.Checked = True Then
            RTB1.Clear()
            RTB1.ReadOnly = False

            Dim text As String = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, text)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
            RTB1.SelectedText = text & Chr(13)

            text = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, text)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
            RTB1.SelectedText = text & Chr(13) & Chr(13)

            RTB1.ReadOnly = True
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Looks up a box's limit string (aktion "EFELDER") or allowed-character set (aktion "ERLAUBT")
    ''' by the box's upper-cased name. An unknown name or aktion leaves v1 as it was passed in, and
    ''' the extra-decimal count comes back as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = UCase(aktion)
        TextboxName = UCase(TextboxName)
        ZusatzNachkommanStelle = 0
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"

        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
        End If
        Utility_ErrPos = "04:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
        End If


    End Sub
    ''' <summary>
    ''' Delete in a box empties its partner (flow Text1_0 with lift Text1_2, Text1_1 with Text1_3)
    ''' and clears results, so only one entry of each pair is left to drive the mode.
    ''' </summary>
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok
        Dim kurz As String = ""
        ' Quelle: Tabellenrechnung\Alleformulare
        kurz = sender.name
        kurz = UCase(kurz)
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            If kurz = "TEXT1_0" Then
                Text1_2.Text = ""
            ElseIf kurz = "TEXT1_1" Then
                Text1_3.Text = ""
            ElseIf kurz = "TEXT1_2" Then
                Text1_0.Text = ""
            ElseIf kurz = "TEXT1_3" Then
                Text1_1.Text = ""
            End If
            ErgebnisClear()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Filters typed characters. Enter is swallowed and sent on as Tab so focus moves on. In
    ''' numeric boxes a typed point or comma is swapped for the locale decimal sign before the
    ''' allowed-set check, so with a comma locale a typed "." is entered as "," and accepted. A
    ''' character outside the set beeps and is dropped.
    ''' </summary>
    Private Sub Text1_0_KeyPress(ByVal sender As System.Object, _
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress
        ' Develop: ok
        ' Quality: nein
        ' Documen: ok
        Dim found As Integer
        Dim rstring As String = ""
        Dim kurz As String = ""
        Dim Zeichen As String = ""
        ' Quelle: Tabellenrechnung\Alleformulare
        If NichtAusfuehren = True Then Exit Sub
        If e.KeyChar = Chr(13) Then      '  CR-Test  ENTER
            e.Handled = True
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
            Exit Sub
        End If
        Dim ZusatzNachkommanStelle As Integer
        DatenZurTextboxErmitteln("EFELDER", sender.name, rstring, ZusatzNachkommanStelle)
        Dim feldtyp As String = Mid(rstring, 1, 1)
        If feldtyp = "N" Then            'automatischer punkt
            Zeichen = e.KeyChar
            ' Only the character that differs from Utility_sdecimal is swapped; typing the
            ' locale's own sign passes unchanged.
            If Zeichen = "." And Utility_sdecimal = "," Then
                e.KeyChar = CChar(Utility_sdecimal)
            ElseIf Zeichen = "," And Utility_sdecimal = "." Then
                e.KeyChar = CChar(Utility_sdecimal)
            End If
        End If

        kurz = sender.name
        kurz = UCase(kurz)
        DatenZurTextboxErmitteln("ERLAUBT", kurz, rstring, ZusatzNachkommanStelle)
        If rstring <> "" Then
            Zeichen = e.KeyChar
            found = rstring.IndexOf(Zeichen)
            If found = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If
        ' Every accepted key, backspace included, empties the partner box and clears results,
        ' because flow and lift in a pair are alternative inputs.
        If kurz = "TEXT1_0" Then
            Text1_2.Text = ""
        ElseIf kurz = "TEXT1_1" Then
            Text1_3.Text = ""
        ElseIf kurz = "TEXT1_2" Then
            Text1_0.Text = ""
        ElseIf kurz = "TEXT1_3" Then
            Text1_1.Text = ""
        End If
        ErgebnisClear()
    End Sub
    ''' <summary>
    ''' Selects the whole text on entry so that typing replaces the old value.
    ''' </summary>
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter
        ' Develop: ok
        ' Quality: eingaben vom benutzer: nein
        ' Documen: ok
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Checks a box against its limit string when focus leaves. rcode 1 empties the box and rcode 2
    ''' keeps it; both cancel the focus change and show the message. Otherwise the box takes the
    ''' normalised text from EingabeKontrolle without trailing spaces.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating
        ' Develop: ok
        ' Quality: eingaben vom benutzer: nein
        ' Documen: ok
        Dim NachEingabeKontrolle As String = ""
        Dim text As String = ""
        Dim kurz As String = ""
        Dim rcode As Integer
        Dim NachGrenzKontrolle As String = ""
        Dim newtext As String = ""

        kurz = sender.name
        kurz = UCase(kurz)
        Dim ZusatzNachkommanStelle As Integer
        DatenZurTextboxErmitteln("EFELDER", kurz, NachGrenzKontrolle, ZusatzNachkommanStelle)

        text = sender.Text
        EingabeKontrolle(rcode, NachEingabeKontrolle, NachGrenzKontrolle, text, newtext, ZusatzNachkommanStelle, 0)
        If rcode = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = NachEingabeKontrolle
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If
        If rcode = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = NachEingabeKontrolle
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If
        sender.Text = RTrim(newtext)
    End Sub
End Class
