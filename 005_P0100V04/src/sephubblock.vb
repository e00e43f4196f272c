' Lets the user enter either a required flow (mass or volume side, chosen by bau.form27_m_oder_v)
' or a stroke in millimetres, and derives the other through SEPBerechnen. FormMitWertenBelegen
' fills the boxes from bau.form27_werte1, builds the range descriptors in efelder1 and calls
' Berechnen3MinMaxHub, whose min and max stroke become the bounds of the stroke boxes. Auslesen
' reads the boxes back and sets form27_qm_oder_hub, which picks flow-to-stroke (Berechnen3) or
' stroke-to-flow (Berechnen3QausHub). Results go to bau and to RTB1, and bau.form1_iHubblock_OK
' marks them current until ErgebnisClear resets it after an edit. Berechnen3MinMaxHub must run
' before either calculation.
Option Strict Off
Option Explicit On
Imports System.io
''' <summary>
''' Option Strict Off is relied on throughout. sender.name and sender.Text are late-bound on Object,
''' and text is assigned straight to Single in WertAuslesen and Auslesen. Boolean results are also
''' stored in numeric bau fields and compared with them, where True becomes -1 and False 0, so tests
''' against -1 and tests against True agree.
''' </summary>
Public Class sephubblock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Highest index of the per-box arrays. ReDim with it gives elements 0 to 3, one for each of
    ''' Text1_0 to Text1_3: the mass-side flow and stroke boxes Text1_0/Text1_2, and the volume-side
    ''' boxes Text1_1/Text1_3.
    ''' </summary>
    Const eanz1 As Short = 3
    ' fenderung06
    '2022-06-22
    '2023-06-22
    '2023-12-04
    ' fenderung08
    'eanz 3 wegen Zusatz VEP 150 für NL
    '************************************
    Dim efelder1() As String : Dim erlaubt1() As String
    '' Variablen
    Dim NichtAusfuehren As Boolean = True
    ''' <summary>
    ''' Eleven-element buffer handed to every SEPBerechnen call in this form, so whatever one call
    ''' leaves in it is visible to the next.
    ''' </summary>
    Dim SEP_Info(10) As String

    ''' <summary>
    ''' Order matters. The arrays must be sized before FormMitWertenBelegen writes them, and
    ''' captions are set before values. NichtAusfuehren stays True until everything is placed, so
    ''' the change and key handlers ignore the updates the code makes itself. Global_FormModify
    ''' starts at 0 here and is set by ErgebnisClear.
    ''' </summary>
    Private Sub sephubblock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' System
        '*******
        Utility_ErrPos = "01:SEPHUBBLOCK"
        ' eanz1 is 3, so each array gets the four slots 0 to 3 that FormMitWertenBelegen and
        ' DatenZurTextboxErmitteln index.
        ReDim efelder1(eanz1) : ReDim erlaubt1(eanz1)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
        NichtAusfuehren = True
        Global_FormModify = 0
        Me.KeyPreview = True
        ' Beschriftung zuweisen
        '*********************
        FormBeschriftung()
        ' Werte zuweisen
        '***************
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        ' Form Position
        '**************
        FormPosition()
        NichtAusfuehren = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Captions come from the MDIALOG text table: row 25 for this form and row 0 for the toolbar
    ''' tips. GroupBox2 and GroupBox4 get the same caption, as do GroupBox3 and GroupBox5.
    ''' FormPosition stacks each pair at one spot, and FormMitWertenBelegen hides the member of each
    ''' pair that does not match the mass or volume mode.
    ''' </summary>
    Sub FormBeschriftung()
        ' Form
        Me.Text = MDIALOG(25, 1)
        ' Toggles
        '*******
        Check1.Text = MDIALOG(25, 2)
        ' Labels
        '*******
        Label1_4.Text = MDIALOG(25, 3)
        Label1_5.Text = MDIALOG(25, 4)
        Label1_10.Text = MDIALOG(25, 5)
        Label1_11.Text = MDIALOG(25, 6)
        GroupBox2.Text = MDIALOG(25, 7)
        GroupBox3.Text = MDIALOG(25, 8)
        GroupBox4.Text = MDIALOG(25, 7)
        GroupBox5.Text = MDIALOG(25, 8)
        Label1_0.Text = MDIALOG(25, 9)
        Label1_1.Text = MDIALOG(25, 10)
        Label1_2.Text = MDIALOG(25, 14) : Label1_3.Text = MDIALOG(25, 14)
        ' Buttons   
        '*********
        Button1.Text = MDIALOG(25, 12)
        ' ToolBar
        '********
        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        ToolBarButton3.ToolTipText = MDIALOG(0, 52)
        ' ToolTips
        '********
        ToolTip1.SetToolTip(Text1_0, MDIALOG(25, 15)) : ToolTip1.SetToolTip(Text1_2, MDIALOG(25, 15))
        ToolTip1.SetToolTip(Text1_1, MDIALOG(25, 16)) : ToolTip1.SetToolTip(Text1_3, MDIALOG(25, 16))
        ToolTip1.SetToolTip(Label1_6, MDIALOG(25, 17))
        ToolTip1.SetToolTip(Label1_12, MDIALOG(25, 18))
    End Sub
    ''' <summary>
    ''' On Error Resume Next means a failing layout statement is skipped and the rest still runs.
    ''' The 500 by 510 size is enforced by MaximumSize, which is set before DesktopBounds. When
    ''' DesktopBounds then asks for the full working-area size at the stored left and top position,
    ''' the form size cannot exceed 500 by 510.
    ''' </summary>
    Private Sub FormPosition()
        ' Festlegungen
        '*************
        On Error Resume Next
        Me.Width = 500 : Me.Height = 510
        GroupBox1.Width = 476 : GroupBox1.Height = 396
        ' Form Position
        '**************
        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        ' Grösse !                      
        Me.MaximumSize = New System.Drawing.Size(500, 510)
        Me.Size = New System.Drawing.Size(500, 510)
        Me.DesktopBounds = New System.Drawing.Rectangle(Global_FormLinks, Global_FormOben, Utility_Arbeitsflaeche.Width, Utility_Arbeitsflaeche.Height)
        Me.AutoScroll = False
        ' Each volume-side group box is laid exactly over its mass-side counterpart.
        ' FormMitWertenBelegen later hides whichever one does not match bau.form27_m_oder_v.
        GroupBox4.Top = GroupBox2.Top : GroupBox4.Left = GroupBox2.Left
        GroupBox5.Top = GroupBox3.Top : GroupBox5.Left = GroupBox3.Left
        Panel1.BorderStyle = BorderStyle.None
        Panel1.Left = 0 : Panel1.Top = 51
    End Sub
    ''' <summary>
    ''' Buttons 0 to 2 store "", "Z" or "V" in the global Global_Navigator, and all three then leave
    ''' the form the same way. A click on any other index does nothing. The boxes are read first so
    ''' bau reflects the screen. If the stroke limit is switched off, the stored inputs and required
    ''' flows are reset to 3.0E+33 and qm_oder_hub goes back to 1, so no old entries are carried
    ''' over.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Meldungsvariablen
        '******************
        Dim iWert As Integer
        ' IndexOf returns -1 for a button that is not in the collection, which fails the range
        ' test below.
        iWert = ToolBar1.Buttons.IndexOf(e.Button)
        If iWert >= 0 And iWert <= 2 Then
            If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = ""
            If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z"
            If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V"
            Auslesen("")
            If bau.form2_HubblockAktiviert = 0 Then
                ' 3.0E+33 is the value this form writes to mark a field as unset. WertAufbereiten1
                ' turns such a value into a blank box on the next load.
                bau.form27_werte1(0) = 3.0E+33 : bau.form27_werte1(1) = 3.0E+33 : bau.form27_werte1(2) = 3.0E+33 : bau.form27_werte1(3) = 3.0E+33
                bau.form27_qmerfblock = 3.0E+33 : bau.form27_qverfblock = 3.0E+33
                bau.form27_qm_oder_hub = 1
            End If
            ' Eingaben Textboxen nochmal checken
            '***********************************
            iWert = -1
            If NochmalRangeKontrolle(Text1_0) = False Then iWert = 0
            If NochmalRangeKontrolle(Text1_1) = False Then iWert = 0
            If NochmalRangeKontrolle(Text1_2) = False Then iWert = 0
            If NochmalRangeKontrolle(Text1_3) = False Then iWert = 0
            If iWert = -1 Then
                ' EndKontrolle appends the accessory code to the valve designation when the limit
                ' is active and accepted. Setting DialogResult then closes the form with the
                ' result No if it was opened with ShowDialog.
                EndKontrolle("") : Me.DialogResult = System.Windows.Forms.DialogResult.No
            End If
        End If
    End Sub
    ''' <summary>
    ''' Public entry point that does nothing with woher beyond upper-casing it and forwards to
    ''' Zubehoer150. Because Zubehoer150 has no handler of its own, an error raised there lands in
    ''' the On Error Resume Next here and ends that call quietly.
    ''' </summary>
    Public Sub EndKontrolle(Optional ByVal woher As String = "")
        ' Meldungsvariablen
        '******************
        On Error Resume Next
        Dim help As String
        Utility_ErrPos = "01:EndKontrolle"
        woher = woher.ToUpper()
        Call Zubehoer150()
    End Sub
    ''' <summary>
    ''' Adds the first five characters of s_sonderheit_150 to the end-design valve designation, and
    ''' also to the special-valve designation when that is active. It does this only while the limit
    ''' is enabled and its result accepted (both fields -1). The InStr test makes repeated calls
    ''' harmless: this runs after each successful calculation and again from EndKontrolle, and a
    ''' code already present is not appended again. Example: "ABC  DEF" with code "XYZ12" becomes
    ''' "ABC DEF XYZ12", and a second call leaves it unchanged.
    ''' </summary>
    Private Sub Zubehoer150()
        Dim help, seiten As String
        If bau.form2_HubblockAktiviert = -1 And bau.form1_iHubblock_OK = -1 Then
            help = bau.form1_VentilBezEndauslegung
            ' Runs of spaces are reduced longest first, from ten down to two, each to a single
            ' space. A run of eleven becomes two after the first pass and one after the last. help
            ' is edited in place by UTILITYStringReplace, since the same variable is used
            ' afterwards.
            UTILITYStringReplace("          ", " ", help)
            UTILITYStringReplace("         ", " ", help)
            UTILITYStringReplace("        ", " ", help)
            UTILITYStringReplace("       ", " ", help)
            UTILITYStringReplace("      ", " ", help)
            UTILITYStringReplace("     ", " ", help)
            UTILITYStringReplace("    ", " ", help)
            UTILITYStringReplace("   ", " ", help)
            UTILITYStringReplace("  ", " ", help)
            seiten = Mid(s_sonderheit_150, 1, 5)
            If InStr(help, seiten) = 0 Then
                help = help & " " & seiten
            End If
            bau.form1_VentilBezEndauslegung = help
            If bau.EndAus_SpezialVentilAktiviert = -1 Then
                ' The special-valve text is trimmed before the spaces are collapsed, so no leading
                ' or trailing blank stays in front of the appended code. The standard designation
                ' above is not trimmed.
                help = Trim(bau.SP_VentilBezEndauslegung)
                UTILITYStringReplace("          ", " ", help)
                UTILITYStringReplace("         ", " ", help)
                UTILITYStringReplace("        ", " ", help)
                UTILITYStringReplace("       ", " ", help)
                UTILITYStringReplace("      ", " ", help)
                UTILITYStringReplace("     ", " ", help)
                UTILITYStringReplace("    ", " ", help)
                UTILITYStringReplace("   ", " ", help)
                UTILITYStringReplace("  ", " ", help)
                seiten = Mid(s_sonderheit_150, 1, 5)
                If InStr(help, seiten) = 0 Then
                    help = help & " " & seiten
                End If
                bau.SP_VentilBezEndauslegung = help
                ' A Unicode (UTF-16, little-endian) byte copy of the final special designation is
                ' kept alongside the string, at two bytes per character. A 20-character text gives
                ' 40 bytes.
                Dim u As System.Text.UnicodeEncoding = New System.Text.UnicodeEncoding()
                bau.SP_VentilBezEndauslegung_Unicode = New Byte(300) {}
                bau.SP_VentilBezEndauslegung_Unicode = u.GetBytes(bau.SP_VentilBezEndauslegung)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Re-runs the Validating range check on one box but only reports the outcome: the text is
    ''' neither cleared nor is focus held. The result is set to True before anything else, so under
    ''' On Error Resume Next a runtime error in any step counts as passed. EingabeKontrolle receives
    ''' the box's efelder1 descriptor and an empty allowed-character string. For fehler 1 and fehler
    ''' 2 alike, its message is shown and the function returns False.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As System.Object) As Boolean
        ' Meldungsvariablen
        '******************
        Dim fehler As Integer
        Dim meldung As String = ""
        Dim efeld As String = ""
        Dim erlaubt As String = ""
        Dim sbuffer As String = ""
        Dim wert As String = ""
        Dim zusatz As Integer
        ' Umsetzung
        '**********
        On Error Resume Next
        NochmalRangeKontrolle = True
        sbuffer = sender.name
        wert = sender.text
        Call DatenZurTextboxErmitteln("EFELDER", sbuffer, efeld, zusatz)
        ' Range prüfen
        '*************
        EingabeKontrolle(fehler, meldung, efeld, wert, erlaubt, zusatz, 0)
        If fehler = 1 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
        If fehler = 2 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
    End Function
    ''' <summary>
    ''' Copies the four boxes into bau.form27_werte1 (blank text becomes 3.0E+33) and stores Check1
    ''' as the enable flag (-1 or 0). It then decides from the active side whether the user gave a
    ''' flow (qm_oder_hub 1) or a stroke (qm_oder_hub 2). Only the active pair counts: werte1(0)/(2)
    ''' for mass, werte1(1)/(3) for volume. When both values of the pair are filled, or neither,
    ''' qm_oder_hub and the required flows keep their previous values.
    ''' </summary>
    Sub Auslesen(Optional ByVal woher As String = "")
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper()
        ' Text that is not a number raises an error inside WertAuslesen. The handler here resumes
        ' at the next line, so that werte1 element keeps whatever it held before.
        WertAuslesen(Text1_0, bau.form27_werte1(0))
        WertAuslesen(Text1_1, bau.form27_werte1(1))
        WertAuslesen(Text1_2, bau.form27_werte1(2))
        WertAuslesen(Text1_3, bau.form27_werte1(3))
        ' (Check1.Checked = True) is a Boolean. Stored into the numeric field it becomes -1 or 0,
        ' which is what Zubehoer150 tests against -1.
        bau.form2_HubblockAktiviert = (Check1.Checked = True)
        If bau.form27_m_oder_v = 1 Then
            ' Einerseits qm etwas vorhanden, andereseits der Hub
            '****************************************************
            If bau.form27_werte1(0) <> MDEF And bau.form27_werte1(2) = MDEF Then
                bau.form27_qm_oder_hub = 1
                ' In flow mode the required flows come straight from the inputs. werte1(1) is
                ' normally 3.0E+33 here, because FormMitWertenBelegen clears the volume side in
                ' mass mode and disables Text1_1.
                bau.form27_qmerfblock = bau.form27_werte1(0)
                bau.form27_qverfblock = bau.form27_werte1(1)
            End If
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) <> MDEF Then
                bau.form27_qm_oder_hub = 2
                ' Berechnete qm Stoffstrom !
                '***************************
                bau.form27_qmerfblock = CType(LabelQM.Text, Single)
                bau.form27_qverfblock = CType(LabelQV.Text, Single)
            End If
        Else
            If bau.form27_m_oder_v = 2 Then
                ' Einerseits qm etwas vorhanden, andereseits der Hub
                '****************************************************
                If bau.form27_werte1(1) <> MDEF And bau.form27_werte1(3) = MDEF Then
                    bau.form27_qm_oder_hub = 1
                    ' On the volume side the mass slot werte1(0) is copied as well.
                    ' FormMitWertenBelegen sets that slot to 3.0E+33 in volume mode and disables
                    ' its box, so qmerfblock normally becomes 3.0E+33.
                    bau.form27_qmerfblock = bau.form27_werte1(0)
                    bau.form27_qverfblock = bau.form27_werte1(1)
                End If
                If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) <> MDEF Then
                    bau.form27_qm_oder_hub = 2
                    ' Berechnete Stoffstrom !
                    '************************
                    bau.form27_qmerfblock = CType(LabelQM.Text, Single)
                    bau.form27_qverfblock = CType(LabelQV.Text, Single)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the per-box descriptors, fills the boxes from the stored values, shows the stored and
    ''' computed flow for the active side and hides the other side's controls. The flow box's
    ''' descriptor bounds are then replaced by those two displayed flows. The stroke boxes' bounds
    ''' are replaced by the min and max stroke from Berechnen3MinMaxHub, and these bounds are what
    ''' the later EingabeKontrolle calls receive. If an enabled and accepted stroke limit exists,
    ''' the matching calculation reruns at the end.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        ' Meldungsvariablen
        '******************
        Dim seh1 As String = ""
        Dim seh2 As String = ""
        Dim molmasse, molarenormvolumen, bez_rho_gas As Single
        Dim bez_rho_gas_s, frei As Single
        Dim seh3 As String = ""
        Utility_ErrPos = "01:FormMitWertenBelegen"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        FormMitWertenBelegen = True
        woher = woher.ToUpper()
        woher = Trim(woher)
        ' Eingabefelder für KONEXTFENSTER belegen
        '****************************************
        If bau.form2_imedium = 1 Then
            ' Descriptor layout, going by the Mid positions used in this form: character 1 is a
            ' type flag ("N" makes KeyPress map the decimal key), 3–12 a lower value, 14–23 an
            ' upper value, 25–26 the unit group and 28–29 the unit. The group is 16 for imedium 1
            ' and 7 otherwise. Format(…, "00") writes a unit of 5 as "05", so the unit stays two
            ' characters wide.
            efelder1(0) = "N-      0.00-   9999999-16-" & Format(bau.form2_u_massenstrom, "00")
        Else
            efelder1(0) = "N-      0.00-   9999999-07-" & Format(bau.form2_u_massenstrom, "00")
        End If
        efelder1(1) = "N-      0.00-   9999999-08-" & Format(bau.form2_u_volumenstrom, "00")
        ' Stroke boxes use group 03 and unit 03 when WertAufbereiten1 formats them. Their bound
        ' texts are placeholders that are overwritten further down with the computed min and max
        ' stroke.
        efelder1(2) = "N-     0.001-     10.00-03-03"
        efelder1(3) = "N-     0.001-     10.00-03-03"
        ' Each box accepts digits, space, the decimal separator in Utility_sdecimal and Chr(8),
        ' the backspace character, so backspace passes the KeyPress filter.
        erlaubt1(0) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(1) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(2) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(3) = "0123456789 " & Utility_sdecimal & Chr(8)
        If bau.form27_m_oder_v = 1 Then
            ' Wenn qmerfblock und hub = 3E33 dann hier qmerfblock eintragen !
            '*****************************************************************
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) = MDEF Then bau.form27_werte1(0) = bau.form2_massenstrom
            bau.form27_werte1(1) = 3.0E+33 : bau.form27_werte1(3) = 3.0E+33
            If bau.form27_werte1(0) <> MDEF And bau.form27_werte1(2) = MDEF Then bau.form27_qm_oder_hub = 1
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) <> MDEF Then bau.form27_qm_oder_hub = 2
        Else
            If bau.form27_m_oder_v = 2 Then
                ' Mirror of the mass case: the mass-side slots are cleared, and
                ' bau.form2_volumenstrom is offered when nothing is stored.
                bau.form27_werte1(0) = 3.0E+33 : bau.form27_werte1(2) = 3.0E+33
                ' Wenn qverfblock und hub = 3E33 dann hier qmerfblock eintragen !
                '*****************************************************************
                If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) = MDEF Then bau.form27_werte1(1) = bau.form2_volumenstrom
                If bau.form27_werte1(1) <> MDEF And bau.form27_werte1(3) = MDEF Then bau.form27_qm_oder_hub = 1
                If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) <> MDEF Then bau.form27_qm_oder_hub = 2
            End If
        End If
        ' Variablen Werte übertragen und wenn 3.0E+33 ein Space gendommen
        ' (Variable , Eingabefeld , Textbox , zusätzliche Nachkommkastelle)
        '*******************************************************************
        WertAufbereiten1(bau.form27_werte1(0), efelder1(0), Text1_0)
        WertAufbereiten1(bau.form27_werte1(1), efelder1(1), Text1_1)
        WertAufbereiten1(bau.form27_werte1(2), efelder1(2), Text1_2)
        WertAufbereiten1(bau.form27_werte1(3), efelder1(3), Text1_3)
        ' Selektieren
        '************
        Check1.Checked = (bau.form2_HubblockAktiviert)
        If Check1.Checked Then GroupBox1.Enabled = True Else GroupBox1.Enabled = False
        ' Objekt Werte einsetzen
        '***********************
        molmasse = bau.form2_molmasse
        molarenormvolumen = bau.form2_MolaresNormvolumen
        bez_rho_gas = bau.form2_bez_rho_gas
        If bau.form27_m_oder_v = 1 Then
            ' Umrechnungen
            '*************
            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            ' Label1_6 shows bau.form2_massenstrom in the user's unit; converting from that same
            ' unit only formats it. Label1_8 shows bau.form9_rechn_massenstrom, which is given in
            ' unit 1, multiplied by bau.form1_VentilMenge and converted to the user's unit. For
            ' imedium 1 the conversion goes through UnitUmrechnen1, which also receives molar
            ' mass, molar norm volume and relative gas density. Other media use plain
            ' UnitUmrechnen.
            UNITEinheit = bau.form2_u_massenstrom : UNITEinheitNeu = bau.form2_u_massenstrom : UNITWert = bau.form2_massenstrom
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form25.01:FormMitWertenBelegen", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, molmasse, molarenormvolumen, bez_rho_gas, bez_rho_gas_s, frei)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = "" : UNITText = ""
            End If
            Label1_6.Text = UNITra
            Label1_7.Text = UNITText
            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            UNITEinheit = 1 : UNITEinheitNeu = bau.form2_u_massenstrom : UNITWert = bau.form9_rechn_massenstrom
            ' The multiplication is guarded, so an unset computed flow stays 3.0E+33 and its label
            ' stays blank instead of showing a scaled marker.
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form25.02:FormMitWertenBelegen", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, molmasse, molarenormvolumen, bez_rho_gas, bez_rho_gas_s, frei)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = "" : UNITText = ""
            End If
            Label1_8.Text = UNITra
            Label1_9.Text = UNITText
            ' Mass mode blanks the volume labels, disables the volume-side boxes Text1_1 and
            ' Text1_3, and of the GroupBox3/GroupBox5 pair shows only GroupBox3.
            Label1_12.Text = "" : Label1_14.Text = ""
            Label1_13.Text = "" : Label1_15.Text = ""
            GroupBox4.Visible = False
            LabelUnit1_0.Text = Label1_7.Text : LabelUnit1_1.Text = Label1_14.Text
            Text1_1.Enabled = False : Text1_3.Enabled = False
            GroupBox3.Visible = True
            GroupBox5.Visible = False
            ' The two displayed flows become the flow box's bounds. Commas are turned into dots,
            ' and each text is padded or cut to ten characters before Mid overwrites positions
            ' 3–12 and 14–23 in place. Example: Label1_6 "1234,5" becomes "1234.5    " in the
            ' lower field. A text longer than ten characters loses its tail.
            seh1 = Label1_6.Text : UTILITYStringReplace(",", ".", seh1)
            seh2 = Label1_8.Text : UTILITYStringReplace(",", ".", seh2)
            Mid(efelder1(0), 3, 10) = Mid(seh1 & Space(10), 1, 10)
            Mid(efelder1(0), 14, 10) = Mid(seh2 & Space(10), 1, 10)
        End If
        If bau.form27_m_oder_v = 2 Then
            ' Umrechnungen
            '*************
            UNITGruppe = 8
            UNITEinheit = bau.form2_u_volumenstrom : UNITEinheitNeu = bau.form2_u_volumenstrom : UNITWert = bau.form2_volumenstrom
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = "" : UNITText = ""
            End If
            Label1_12.Text = UNITra
            Label1_14.Text = UNITText
            UNITGruppe = 8
            UNITEinheit = 1 : UNITEinheitNeu = bau.form2_u_volumenstrom : UNITWert = bau.form9_rechn_volumenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = "" : UNITText = ""
            End If
            Label1_13.Text = UNITra
            Label1_15.Text = UNITText
            Label1_6.Text = "" : Label1_7.Text = ""
            Label1_8.Text = "" : Label1_9.Text = ""
            ' Volume mode hides GroupBox2 and GroupBox3, shows GroupBox5 and disables the
            ' mass-side boxes. LabelUnit1_1 takes Label1_14, the volume unit text set just above,
            ' while LabelUnit1_0 takes Label1_7, which is now blank.
            GroupBox2.Visible = False
            LabelUnit1_0.Text = Label1_7.Text : LabelUnit1_1.Text = Label1_14.Text
            Text1_0.Enabled = False : Text1_2.Enabled = False
            GroupBox3.Visible = False
            GroupBox5.Visible = True
            seh1 = Label1_12.Text : UTILITYStringReplace(",", ".", seh1)
            seh2 = Label1_13.Text : UTILITYStringReplace(",", ".", seh2)
            Mid(efelder1(1), 3, 10) = Mid(seh1 & Space(10), 1, 10)
            Mid(efelder1(1), 14, 10) = Mid(seh2 & Space(10), 1, 10)
        End If
        ' Min - Max HubBlockierung
        '*************************
        Call Berechnen3MinMaxHub()
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, seh1, 0)
        UTILITYStringReplace(",", ".", seh1)
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, seh2, 0)
        UTILITYStringReplace(",", ".", seh2)
        Mid(efelder1(2), 3, 10) = Mid(seh1 & Space(10), 1, 10)
        Mid(efelder1(2), 14, 10) = Mid(seh2 & Space(10), 1, 10)
        Mid(efelder1(3), 3, 10) = Mid(seh1 & Space(10), 1, 10)
        Mid(efelder1(3), 14, 10) = Mid(seh2 & Space(10), 1, 10)
        ' When the limit is enabled, RTB1 is rebuilt with only the min and max lines. Each MDIALOG
        ' text carries a "#" that is replaced by the formatted value. The box is made writable for
        ' the inserts and set read-only again afterwards.
        If bau.form2_HubblockAktiviert = True Then
            RTB1.Clear()
            RTB1.ReadOnly = False
            seh3 = MDIALOG(25, 22) : UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh3)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = seh3 & vbCr
            seh3 = MDIALOG(25, 23) : UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh3)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = seh3 & vbCr & vbCr
            RTB1.ReadOnly = True
        End If

        ' Hausberechnung
        '***************
        If bau.form2_HubblockAktiviert = True Then
            If bau.form1_iHubblock_OK = True Then
                If bau.form27_qm_oder_hub = 1 Then
                    Call Berechnen3()
                ElseIf bau.form27_qm_oder_hub = 2 Then
                    Call Berechnen3QausHub()
                End If
            End If
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Utility_ErrPos = "99:FormMitWertenBelegen"
    End Function
    ''' <summary>
    ''' Writes wert into C as text formatted by UnitAufbereiten, using the group and unit read from
    ''' positions 25–26 and 28–29 of the descriptor. An unset value leaves C blank. Example: with
    ''' descriptor "N-     0.001-     10.00-03-03", group and unit are both 3. UNITGruppe,
    ''' UNITEinheitNeu, UNITErgebnis and UNITra are shared globals, so this overwrites whatever
    ''' other code last left in them.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)
        Dim t As String = ""
        If wert <> MDEF Then
            UNITGruppe = CInt(Val(Mid(Efeld, 25, 2)))
            UNITEinheitNeu = CInt(Val(Mid(Efeld, 28, 2)))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            t = RTrim(UNITra)
        End If
        C.Text = t
    End Sub
    ''' <summary>
    ''' Text made only of spaces, including empty text since Space(0) is empty, becomes 3.0E+33.
    ''' Anything else is converted implicitly to Single under Option Strict Off. Non-numeric text
    ''' raises an error there and leaves wert unchanged. Example: "   " gives 3.0E+33.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)
        If C.Text = Space(Len(C.Text)) Then
            wert = 3.0E+33
        Else
            wert = C.Text
        End If
    End Sub
    ''' <summary>
    ''' Stroke-to-flow path. Takes the stroke from werte1(2) or werte1(3), converts all inputs
    ''' through AlleWerteAufbereiten and runs SEPBerechnen once with knotenzahl 6, whose trace text
    ''' says stroke in, qmrech and qvrech out. The flow is shown in LabelQM or LabelQV in the user's
    ''' unit, every result is copied into bau, the limit is marked accepted and RTB1 gets the
    ''' summary. iHubblock_OK is set to 0 first, so a disabled limit or rcode 1 leaves the result
    ''' marked not accepted.
    ''' </summary>
    Private Sub Berechnen3QausHub()
        Dim cerg As Cursor
        Dim seh1 As String = "" : Dim seh3 As String = ""
        Dim rcode, knotenzahl, rechenart, iStart As Integer
        Dim hub3minmax, forderhubinmm As Single
        Dim unit_molmasse, unit_molarenormvolumen, unit_bezrhogas As Single
        ' Aufbereitete Werte
        '*******************
        Dim wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10 As Single
        Dim wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20 As Single
        Dim wert21, wert22, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30 As Single
        Dim wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38, wert39, wert40 As Single
        Dim wert41, wert42 As Single
        ' Rückgabewerte der SEP Berechnung
        '*********************************
        Dim iHinweis, peigengegendruck_status As Integer
        Dim a0api_zoll, a0ist_zoll, qmrech, qvrech, vorh_querschnitt, erf_querschnitt As Single
        Dim drohr_eintritt, drohr_austritt, dn_eintritt_z, dn_austritt_z, frei1, frei2 As Single
        Dim baumass_a_m, baumass_as_m, baumass_b_m, baumass_bs_m, baumass_h1_m, masse_kg As Single
        Dim rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert As Single
        Dim ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, ueberdruck_austritt As Single
        Dim reaktionsk_eintritt, reaktionsk_austritt, lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000 As Single
        Dim lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000 As Single
        Dim lp30, lp1, lp30At, lp1At, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf As Single
        Dim zeta_eintritt, zeta_austritt, ta, formel, frei3, frei4, pamax_b_20 As Single
        Dim f01, f02, f03, f04, f05, f06, f07, f08, f09, f10 As Single
        Dim f11, f12, f13, f14, f15, f16, f17, f18, f19, f20 As Single
        Dim f650_bereich As String = "" : Dim f650_formel89 As String = "" : Dim ifrei As Integer = 0
        ' Deklaration Prüfen
        '*******************
        Utility_ErrPos = "00:Berechnen3QausHub"
        ' Trace output goes to the file named by Global_SEP_Berechnen3QausHub. If that file cannot
        ' be created, the exception is swallowed and mykv stays Nothing.
        Dim mykv As System.Diagnostics.TextWriterTraceListener = Nothing : Dim myfile As String = ""
        ' Debugging
        '**********
        Try
            myfile = Global_SEP_Berechnen3QausHub
            mykv = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(myfile))
            System.Diagnostics.Debug.Listeners.Add(mykv)
        Catch xx As Exception
        End Try
        ' This Try has only a Finally. An error raised inside still propagates to the caller after
        ' the listener is released, and in that case the log deletion and cursor restore after End
        ' Try do not run.
        Try
        Utility_ErrPos = "01:Berechnen3QausHub"
        cerg = System.Windows.Forms.Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        RTB1.Clear() : RTB1.ReadOnly = False
        ' "3E33" is the placeholder text that Auslesen later converts back to 3.0E+33. It stays in
        ' place if the calculation stops early.
        LabelQM.Text = "3E33" : LabelQV.Text = "3E33"
        ' hub3minmax stays 0 if m_oder_v is neither 1 nor 2.
        If bau.form27_m_oder_v = 1 Then
            hub3minmax = bau.form27_werte1(2)
        End If
        If bau.form27_m_oder_v = 2 Then
            hub3minmax = bau.form27_werte1(3)
        End If

        bau.form1_iHubblock_OK = 0
        If bau.form2_HubblockAktiviert = False Then GoTo ENDE
        ' Umrechnungen aller Werte
        '*************************
        Utility_ErrPos = "02:Berechnen3QausHub"
        Call AlleWerteAufbereiten("Berechnen3QausHub", wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, _
            wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, wert25, _
            wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38, wert39, wert40, _
            wert41, wert42)
        ' Berechnung zuordnen 
        '*********************
        knotenzahl = 6 : rechenart = 0
        forderhubinmm = hub3minmax
        iStart = -1
        ' hub3minmax wirkt über forderhubinmm
        '************************************
        UTILITYDebugAusgabe(mykv, "**********************************************************", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Form25.Berechnen3QausHub", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "was = 6 = eingabe ist hub , rückgabe ist qmrech und qvrech", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "**********************************************************", 0, 0, 0)
        Utility_ErrPos = "03:Berechnen3QausHub"
        ' Every SEPBerechnen call in this form uses the same argument order: wert37–wert42 in the
        ' leading slots, then wert01–wert36, then the valve settings. The calls differ in
        ' knotenzahl, in the stroke variable and in how many result variables follow; this one
        ' takes the full result list.
        rcode = SEPBerechnen(mykv, SEP_Info, knotenzahl, rechenart, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
            bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
            iStart, wert37, wert38, forderhubinmm, bau.form2_u_visco, wert39, wert40, wert41, wert42, _
            wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, _
            wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, _
            wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, _
            bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, _
            bau.form1_VentilDSa, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
            iHinweis, peigengegendruck_status, a0api_zoll, a0ist_zoll, qmrech, qvrech, vorh_querschnitt, erf_querschnitt, _
            drohr_eintritt, drohr_austritt, dn_eintritt_z, dn_austritt_z, frei1, frei2, _
            baumass_a_m, baumass_as_m, baumass_b_m, baumass_bs_m, baumass_h1_m, masse_kg, _
            rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert, _
            ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, ueberdruck_austritt, _
            reaktionsk_eintritt, reaktionsk_austritt, lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
            lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, _
            lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf, _
            zeta_eintritt, zeta_austritt, ta, formel, frei3, frei4, pamax_b_20, _
            f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
            f650_bereich, f650_formel89, ifrei, lp30At, lp1At, bau.form1_Ventild0ist)
        ' rcode 1 stops before anything is written to bau, so iHubblock_OK stays 0 and RTB1 stays
        ' empty.
        If rcode = 1 Then GoTo ENDE
        ' Hubblockierung ins Typenschild eintragen
        '*****************************************
        Utility_ErrPos = "04:Berechnen3QausHub"
        unit_molmasse = bau.form2_molmasse
        unit_molarenormvolumen = bau.form2_MolaresNormvolumen
        unit_bezrhogas = bau.form2_bez_rho_gas
        ' The returned qmrech is in unit 1 and is converted to the user's mass unit. For imedium
        ' 1, wert13 and wert14 from AlleWerteAufbereiten are passed as the last two arguments. The
        ' other flow label is set to "3E33" so Auslesen can convert it, and seh3 takes the result
        ' text for mass (24) or volume (25).
        If bau.form27_m_oder_v = 1 Then
            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            UNITEinheit = 1 : UNITEinheitNeu = bau.form2_u_massenstrom : UNITWert = qmrech
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form25.04:Berechnen3QausHub", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, unit_molmasse, unit_molarenormvolumen, unit_bezrhogas, wert13, wert14)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
            Else
                UNITra1 = "" : UNITText1 = ""
            End If
            seh3 = MDIALOG(25, 24) : LabelQM.Text = UNITra1
            LabelQV.Text = "3E33"
        End If
        Utility_ErrPos = "05:Berechnen3QausHub"
        If bau.form27_m_oder_v = 2 Then
            UNITGruppe = 8
            UNITEinheit = 1 : UNITEinheitNeu = bau.form2_u_volumenstrom : UNITWert = qvrech
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
            Else
                UNITra1 = "" : UNITText1 = ""
            End If
            seh3 = MDIALOG(25, 25) : LabelQV.Text = UNITra1
            LabelQM.Text = "3E33"
        End If
        ' Berechnete Felder in die globalen Variablem übertragen
        '*******************************************************
        Utility_ErrPos = "06:Berechnen3QausHub"
        ' Every SEPBerechnen output is copied into bau, so consumers of the form27_* and
        ' Geometrie_* fields see this run's values.
        bau.form27_vorh_querschnitt_a0api_zoll = a0api_zoll
        bau.form27_vorh_querschnitt_a0ist_zoll = a0ist_zoll
        bau.form27_peigengegendruck_status = peigengegendruck_status
        bau.form27_vorh_querschnitt = vorh_querschnitt
        bau.form27_erf_querschnitt = erf_querschnitt
        bau.form27_rechn_massenstrom = qmrech
        bau.form27_rechn_volumenstrom = qvrech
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
        bau.form27_pamax_b_20 = pamax_b_20
        bau.form27_reaktionsk_eintritt = reaktionsk_eintritt
        bau.form27_reaktionsk_austritt = reaktionsk_austritt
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
        bau.form27_lp30At = lp30At
        bau.form27_lp1At = lp1At
        bau.form27_pwl = pwl
        bau.form27_pslr = pslr
        bau.form27_druckverl_eintritt_b = druckverl_eintritt_b
        bau.form27_druckverl_eintritt_p = druckverl_eintritt_p
        bau.form27_teintritt_sattdampf = teintritt_sattdampf
        bau.form27_zeta_eintritt = zeta_eintritt
        bau.form27_zeta_austritt = zeta_austritt
        bau.form27_ta = ta
        bau.form27_formel = formel
        bau.form27_HubblockInMM = forderhubinmm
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
        bau.Geometrie_iclass_e = Val(seh1)
        bau.Geometrie_iclass_a = Val(seh3)
        bau.Geometrie_baumass_a_m = baumass_a_m
        bau.Geometrie_baumass_as_m = baumass_as_m
        bau.Geometrie_baumass_b_m = baumass_b_m
        bau.Geometrie_baumass_bs_m = baumass_bs_m
        bau.Geometrie_baumass_h1_m = baumass_h1_m
        bau.Geometrie_masse_kg = masse_kg
        bau.Geometrie_dn_eintritt_z = CStr(dn_eintritt_z)
        bau.Geometrie_dn_austritt_z = CStr(dn_austritt_z)
        ' iHubblock_OK must be set before Zubehoer150 runs, because Zubehoer150 appends the
        ' accessory code only while it is -1.
        bau.form1_iHubblock_OK = -1
        Call Zubehoer150()
        ' Ausdruck in rtb1
        '*****************
        If bau.form2_HubblockAktiviert = True Then
            seh1 = CType(bau.form1_VentilMenge, String) & " " & MDIALOG(25, 13) & " " & bau.form1_VentilBezEndauslegung
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Arial", 10)
            RTB1.SelectedText = seh1 & vbCr & vbCr
            seh1 = MDIALOG(25, 22) : UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = seh1 & vbCr
            seh1 = MDIALOG(25, 23) : UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = seh1 & vbCr & vbCr
            seh1 = seh3
            UTILITYStringReplace("#", UNITra1 & " " & UNITText1, seh1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = seh1 & vbCr & vbCr
        End If

        ' Prüfung Hubblockierung kleiner 30%
        '*****
        bau.form27_Hubblock30ProzentinMM = 3.0E+33
        If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then
            bau.form27_Hubblock30ProzentinMM = bau.form27_HubblockInMM_Max / 100.0! * 30.0!
        End If
        If bau.form2_HubblockAktiviert = True Then
            If bau.form27_Hubblock30ProzentinMM <> MDEF Then
                If bau.form27_HubblockInMM < bau.form27_Hubblock30ProzentinMM Then
                    UTILITYDebugAusgabe(mykv, "/////////////////////////////////////////////", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Min. einstellbare Hubblockkierung           [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Eingegeben Hubblockkierung                  [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "30% der maximal einstellbaren Hubblockierung[mm       ] : " & UTILITYMyFormat(bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "/////////////////////////////////////////////", 0, 0, 0)
                    seh1 = MDIALOG(25, 30)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue : RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = seh1 & vbCr
                    seh1 = MDIALOG(25, 31)
                    UNITRcode = UnitAufbereiten(21, 2, bau.form27_Hubblock30ProzentinMM, Utility_sdecimal, UNITra, 0)
                    UTILITYStringReplace("#", UNITra, seh1)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue : RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = seh1 & vbCr
                    ' bau.form1_Bemerkung8 is first refreshed from its Unicode field. If that
                    ' remark is not blank, an information message box appears on top of the RTB1
                    ' notes.
                    UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
                    seh1 = bau.form1_Bemerkung8
                    If Trim(seh1) <> "" Then
                        Utility_Titel = UDIALOG(0, 1)
                        Utility_Meldung = MDIALOG(25, 29)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                    End If
                End If
            End If
        End If
        ' Debugging
        '******************
ENDE:
        ' ENDE lies inside the Try, so the GoTo exits land here and still pass through the
        ' Finally.
        RTB1.ReadOnly = True
        Finally
        Utility_ErrPos = "99:Berechnen3QausHub"
        ' mykv is Nothing when the file could not be opened. The resulting exception is caught
        ' here, so the remaining cleanup still runs.
        Try
            mykv.Flush()
            System.Diagnostics.Debug.Listeners.Remove(mykv) : mykv.Close()
        Catch xx As Exception
        End Try
        End Try
        ' With Utility_DebugLog at 0, the trace file is deleted after each run. Otherwise it stays
        ' on disk until the next run, whose File.CreateText overwrites it.
        If Utility_DebugLog = 0 Then If UTILITYFindeDatei(myfile, "") = True Then Kill(myfile)
        Cursor.Current = cerg

    End Sub
    ''' <summary>
    ''' Computes the smallest and largest stroke limit by running SEPBerechnen with knotenzahl 4
    ''' twice. The first run uses the flow shown in Label1_6 or Label1_12 and the second the one in
    ''' Label1_8 or Label1_13; the results go to form27_HubblockInMM_Min and
    ''' form27_HubblockInMM_Max. For each run the required flows in bau are swapped for the label
    ''' values only while AlleWerteAufbereiten reads them and are then restored, so the user's own
    ''' required flow is kept. This method does not test whether the limit is enabled.
    ''' </summary>
    Private Sub Berechnen3MinMaxHub()
        Dim cerg As Cursor
        Dim rcode, knotenzahl, rechenart, iStart As Integer
        Dim hubmin As Single
        Dim qmerfblock_alt, qverfblock_alt As Single
        ' Aufbereitete Werte
        '*******************
        Dim wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10 As Single
        Dim wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20 As Single
        Dim wert21, wert22, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30 As Single
        Dim wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38, wert39, wert40 As Single
        Dim wert41, wert42 As Single
        ' Rückgabewerte der SEP Berechnung
        '*********************************
        Dim iHinweis, peigengegendruck_status As Integer
        Dim a0api_zoll, a0ist_zoll As Single
        ' Deklaration Prüfen
        '*******************
        Utility_ErrPos = "00:Berechnen3MinMaxHub"
        Dim mykv As System.Diagnostics.TextWriterTraceListener = Nothing : Dim myfile As String = ""
        ' Debugging
        '**********
        Try
            myfile = Global_SEP_Berechnen3MinMaxHub
            mykv = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(myfile))
            System.Diagnostics.Debug.Listeners.Add(mykv)
        Catch xx As Exception
        End Try
        Try
        cerg = System.Windows.Forms.Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' Min max auf 3.0E+33 setzen
        '***************************
        bau.form27_HubblockInMM_Min = 3.0E+33
        bau.form27_HubblockInMM_Max = 3.0E+33
        bau.form27_Hubblock30ProzentinMM = 3.0E+33
        ' Umrechnen aller Werte
        '**********************
        Utility_ErrPos = "01:Berechnen3MinMaxHub"
        qmerfblock_alt = bau.form27_qmerfblock
        qverfblock_alt = bau.form27_qverfblock
        ' The label of the inactive side is blank, so WertAuslesen sets that flow to 3.0E+33 and
        ' only the active side carries a value into this run.
        WertAuslesen(Label1_6, bau.form27_qmerfblock)
        WertAuslesen(Label1_12, bau.form27_qverfblock)
        Call AlleWerteAufbereiten("Berechnen3MinMaxHub", wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, _
            wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, wert25, _
            wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38, wert39, wert40, _
            wert41, wert42)
        bau.form27_qmerfblock = qmerfblock_alt
        bau.form27_qverfblock = qverfblock_alt
        ' Berechnung zuordnen 
        '*********************
        knotenzahl = 4 : rechenart = 0 'Berechnung minimale Hubblockierung
        ' hubmin goes in as 0 and is read back as the computed stroke. iStart is -1 for every
        ' SEPBerechnen call in this form.
        hubmin = 0 : iStart = -1
        UTILITYDebugAusgabe(mykv, "*********************************************", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Form25.Berechnen3MinMaxHub", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "was = 4 = hubblockierung minimal mm ermitteln", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "*********************************************", 0, 0, 0)
        Utility_ErrPos = "02:Berechnen3MinMaxHub"
        ' This shorter call passes results only up to a0ist_zoll, and only hubmin is used from
        ' them.
        rcode = SEPBerechnen(mykv, SEP_Info, knotenzahl, rechenart, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
             bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
             iStart, wert37, wert38, hubmin, bau.form2_u_visco, wert39, wert40, wert41, wert42, _
             wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, _
             wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, _
             wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, _
             bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, _
             bau.form1_VentilDSa, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
             iHinweis, peigengegendruck_status, a0api_zoll, a0ist_zoll)
        If rcode = 1 Then GoTo ende
        ' Hubblokierung ins Feld bau.form27_HubblockInMM_Min übertragen
        '***************************************************************
        Utility_ErrPos = "03:Berechnen3MinMaxHub"
        bau.form27_HubblockInMM_Min = hubmin
        Utility_ErrPos = "04:Berechnen3MinMaxHub"
        qmerfblock_alt = bau.form27_qmerfblock
        qverfblock_alt = bau.form27_qverfblock
        ' The second pass uses the computed flow times VentilMenge shown in Label1_8/Label1_13,
        ' and the stroke it yields is stored as the maximum.
        WertAuslesen(Label1_8, bau.form27_qmerfblock)
        WertAuslesen(Label1_13, bau.form27_qverfblock)
        Call AlleWerteAufbereiten("Berechnen3MinMaxHub", wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, _
            wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, wert25, _
            wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38, wert39, wert40, _
            wert41, wert42)
        bau.form27_qmerfblock = qmerfblock_alt
        bau.form27_qverfblock = qverfblock_alt
        ' Berechnung zuordnen 
        '*********************
        knotenzahl = 4 : rechenart = 0
        hubmin = 0 : iStart = -1
        UTILITYDebugAusgabe(mykv, "*********************************************", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Form25.Berechnen3MinMaxHub", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Normbedingungen fuer Typenschild bestimmen   ", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "was = 4 = hubblockierung maximal mm ermitteln", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "*********************************************", 0, 0, 0)
        Utility_ErrPos = "05:Berechnen3MinMaxHub"
        rcode = SEPBerechnen(mykv, SEP_Info, knotenzahl, rechenart, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
             bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
             iStart, wert37, wert38, hubmin, bau.form2_u_visco, wert39, wert40, wert41, wert42, _
             wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, _
             wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, _
             wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, _
             bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, _
             bau.form1_VentilDSa, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
             iHinweis, peigengegendruck_status, a0api_zoll, a0ist_zoll)
        If rcode = 1 Then GoTo ende
        ' Übertragung in globale Variable
        '********************************
        Utility_ErrPos = "06:Berechnen3MinMaxHub"
        bau.form27_HubblockInMM_Max = hubmin
        ' Prüfung Hubblockierung kleiner 30%
        '*****
        bau.form27_Hubblock30ProzentinMM = 3.0E+33
        ' Same threshold rule as in Berechnen3QausHub. Berechnen3 reads the value left here rather
        ' than computing its own.
        If bau.form2_iregelwerk = 4 Or bau.form2_iregelwerk = 5 Or bau.form2_iregelwerk = 7 Then
            bau.form27_Hubblock30ProzentinMM = bau.form27_HubblockInMM_Max / 100.0! * 30.0!
        End If
ende:
        ' Debugging
        '******************
        Finally
        Utility_ErrPos = "99:Berechnen3MinMaxHub"
        Try
            mykv.Flush()
            System.Diagnostics.Debug.Listeners.Remove(mykv) : mykv.Close()
        Catch xx As Exception
        End Try
        End Try
        If Utility_DebugLog = 0 Then If UTILITYFindeDatei(myfile, "") = True Then Kill(myfile)

        Cursor.Current = cerg
    End Sub
    ''' <summary>
    ''' Flow-to-stroke path with three SEPBerechnen runs. A knotenzahl 4 run finds the stroke for
    ''' the required flow, and a knotenzahl 5 run feeds that stroke back to get qmrech and qvrech,
    ''' which are stored in fixed norm units per medium. A final knotenzahl 4 run with all outputs
    ''' gives the results that are kept. rcode 1 at any stage jumps to ENDE; after the first run
    ''' only bau.form27_HubblockInMM may already have been set.
    ''' </summary>
    Private Sub Berechnen3()
        Dim cerg As Cursor
        Dim seh1 As String = "" : Dim seh3 As String = ""
        Dim rcode, knotenzahl, rechenart, iStart As Integer
        Dim hubmin As Single
        Dim unit_molmasse, unit_molarenormvolumen, unit_bezrhogas As Single
        ' Aufbereitete Werte
        '*******************
        Dim wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10 As Single
        Dim wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20 As Single
        Dim wert21, wert22, wert23, wert24, wert25, wert26, wert27, wert28, wert29, wert30 As Single
        Dim wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38, wert39, wert40 As Single
        Dim wert41, wert42 As Single
        ' Rückgabewerte der SEP Berechnung
        '*********************************
        Dim iHinweis, peigengegendruck_status As Integer
        Dim a0api_zoll, a0ist_zoll, qmrech, qvrech, vorh_querschnitt, erf_querschnitt As Single
        Dim drohr_eintritt, drohr_austritt, dn_eintritt_z, dn_austritt_z, frei1, frei2 As Single
        Dim baumass_a_m, baumass_as_m, baumass_b_m, baumass_bs_m, baumass_h1_m, masse_kg As Single
        Dim rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert As Single
        Dim ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, ueberdruck_austritt As Single
        Dim reaktionsk_eintritt, reaktionsk_austritt, lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000 As Single
        Dim lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000 As Single
        Dim lp30, lp1, lp30At, lp1At, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf As Single
        Dim zeta_eintritt, zeta_austritt, ta, formel, frei3, frei4, pamax_b_20 As Single
        Dim f01, f02, f03, f04, f05, f06, f07, f08, f09, f10 As Single
        Dim f11, f12, f13, f14, f15, f16, f17, f18, f19, f20 As Single
        Dim f650_bereich As String = "" : Dim f650_formel89 As String = "" : Dim ifrei As Integer = 0
        ' Deklaration Prüfen
        '*******************
        Utility_ErrPos = "00:Berechnen3"
        Dim mykv As System.Diagnostics.TextWriterTraceListener = Nothing : Dim myfile As String = ""
        ' Debugging
        '**********
        Try
            myfile = Global_SEP_Berechnen3
            mykv = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(myfile))
            System.Diagnostics.Debug.Listeners.Add(mykv)
        Catch xx As Exception
        End Try
        Try
        Utility_ErrPos = "01:Berechnen3"
        cerg = System.Windows.Forms.Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        RTB1.Clear() : RTB1.ReadOnly = False
        LabelQM.Text = "3E33" : LabelQV.Text = "3E33"
        bau.form1_iHubblock_OK = 0
        If bau.form2_HubblockAktiviert = False Then GoTo ENDE
        ' Umrechnungen aller Werte
        '*************************
        Utility_ErrPos = "02:Berechnen3"
        Call AlleWerteAufbereiten("Berechnen3", wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, _
            wert11, wert12, wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, wert25, _
            wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, wert37, wert38, wert39, wert40, _
            wert41, wert42)
        ' Berechnung zuordnen 
        '*********************
        knotenzahl = 4 : rechenart = 0 'Berechnung minimale Hubblockierung
        hubmin = 0 : iStart = -1
        UTILITYDebugAusgabe(mykv, "*****************************************", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Form25.Berechnen3", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "was = 4 = hubblockierung in mm ermitteln  ", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "*****************************************", 0, 0, 0)
        Utility_ErrPos = "03:Berechnen3"
        rcode = SEPBerechnen(mykv, SEP_Info, knotenzahl, rechenart, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
            bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
            iStart, wert37, wert38, hubmin, bau.form2_u_visco, wert39, wert40, wert41, wert42, _
            wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, _
            wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, _
            wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, _
            bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, _
            bau.form1_VentilDSa, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
            iHinweis, peigengegendruck_status, a0api_zoll, a0ist_zoll)
        If rcode = 1 Then GoTo ENDE
        ' Hubblokierung im Übergabefeld bau.form27_HubblockInMM notieren
        '***************************************************
        Utility_ErrPos = "04:Berechnen3"
        ' The stroke from the first run is stored at once and reused as the input of the
        ' knotenzahl 5 run. The final run later overwrites it with its own result.
        bau.form27_HubblockInMM = hubmin
        ' Rückgabe Berechnung
        '********************
        knotenzahl = 5 : rechenart = 0
        hubmin = bau.form27_HubblockInMM : iStart = -1
        UTILITYDebugAusgabe(mykv, "**********************************************************************", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Form25.Berechnen3", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "was = 5 = hubblockierung Typenschild , Rueckgabe von qmrech und qvrech", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "**********************************************************************", 0, 0, 0)
        Utility_ErrPos = "05:Berechnen3"
        rcode = SEPBerechnen(mykv, SEP_Info, knotenzahl, rechenart, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
            bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
            iStart, wert37, wert38, hubmin, bau.form2_u_visco, wert39, wert40, wert41, wert42, _
            wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, _
            wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, _
            wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, _
            bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, _
            bau.form1_VentilDSa, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
            iHinweis, peigengegendruck_status, a0api_zoll, a0ist_zoll, qmrech, qvrech)
        If rcode = 1 Then GoTo ENDE
        Utility_ErrPos = "06:Berechnen3"
        ' The norm conversion for imedium 1 uses a molar mass of 28.96 with the relative density
        ' unset (3.0E+33). unit_molarenormvolumen has not been assigned at this point and is
        ' passed as 0.
        unit_molmasse = 28.96
        unit_bezrhogas = 3.0E+33
        ' Rückrechnung qmrech in Massenstrom laut Medium
        '***********************************************
        If bau.form2_imedium = 1 Then
            UNITGruppe = 16 : UNITEinheit = 1 : UNITEinheitNeu = 13 : UNITWert = qmrech
            UNITRcode = UnitUmrechnen1("Form25.06:Berechnen3", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, unit_molmasse, unit_molarenormvolumen, unit_bezrhogas, wert13, wert14)
            ' An unset result is shown as 0. The value is then formatted, and the text is assigned
            ' back to UNITErgebnis, so bau.form27_rechn_massenstrom_norm holds the rounded
            ' displayed number rather than the raw result.
            If UNITErgebnis = MDEF Then UNITErgebnis = 0.0!
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
            UNITErgebnis = UNITra : bau.form27_rechn_massenstrom_norm = UNITErgebnis
        Else
            ' Media 2 and 3 store a mass flow in group 7, unit 4; media 4 to 6 store a volume flow
            ' in group 8, unit 8. Any other imedium value stores no norm flow.
            If bau.form2_imedium = 2 Then
                UNITGruppe = 7 : UNITEinheit = 1 : UNITEinheitNeu = 4 : UNITWert = qmrech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis) : bau.form27_rechn_massenstrom_norm = UNITErgebnis
            Else
                If bau.form2_imedium = 3 Then
                    UNITGruppe = 7 : UNITEinheit = 1 : UNITEinheitNeu = 4 : UNITWert = qmrech
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis) : bau.form27_rechn_massenstrom_norm = UNITErgebnis
                Else
                    If bau.form2_imedium = 4 Or bau.form2_imedium = 5 Or bau.form2_imedium = 6 Then
                        UNITGruppe = 8 : UNITEinheit = 1 : UNITEinheitNeu = 8 : UNITWert = qvrech
                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis) : bau.form27_rechn_volumenstrom_norm = UNITErgebnis
                    End If
                End If
            End If
        End If
        ' Berechnung Hubblockierung Endauslegung
        '***************************************
        knotenzahl = 4 : rechenart = 0 : hubmin = 0 : iStart = -1
        UTILITYDebugAusgabe(mykv, "*************************************", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "Form25.Berechnen3", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "was = 4 = Hubblockierung Endauslegung", 0, 0, 0)
        UTILITYDebugAusgabe(mykv, "*************************************", 0, 0, 0)
        Utility_ErrPos = "07:Berechnen3"
        rcode = SEPBerechnen(mykv, SEP_Info, knotenzahl, rechenart, bau.form2_ZetaAktiviert, bau.form2_SchallAktiviert, bau.form2_schallnorm, _
             bau.form2_schallnorm1, bau.form2_schallnorm2, bau.form2_schallnorm3, bau.form1_iSortiment, bau.form2_iregelwerk, bau.form2_imedium, _
             iStart, wert37, wert38, hubmin, bau.form2_u_visco, wert39, wert40, wert41, wert42, _
             wert01, wert02, wert03, wert04, wert05, wert06, wert07, wert08, wert09, wert10, wert11, wert12, _
             wert13, wert14, wert15, wert16, wert17, wert18, wert19, wert20, wert21, wert22, wert23, wert24, _
             wert25, wert26, wert27, wert28, wert29, wert30, wert31, wert32, wert33, wert34, wert35, wert36, _
             bau.form28_bmethode, bau.form28_bmethodewas, bau.form1_VentilMenge, bau.form1_VentilHaube, bau.form1_VentilDS, _
             bau.form1_VentilDSa, bau.form1_VentilSKB, bau.form1_Ventiliwahl, bau.form1_Ventilifeld, _
             iHinweis, peigengegendruck_status, a0api_zoll, a0ist_zoll, qmrech, qvrech, vorh_querschnitt, erf_querschnitt, _
             drohr_eintritt, drohr_austritt, dn_eintritt_z, dn_austritt_z, frei1, frei2, _
             baumass_a_m, baumass_as_m, baumass_b_m, baumass_bs_m, baumass_h1_m, masse_kg, _
             rechn_alphawert, wirkl_massenstrom, wirkl_volumenstrom, wirkl_alphawert, _
             ueberdruck_eintritt, max_zeta_eintritt, max_le_de_eintritt, max_le_eintritt, ueberdruck_austritt, _
             reaktionsk_eintritt, reaktionsk_austritt, lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, _
             lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, _
             lp30, lp1, pwl, pslr, druckverl_eintritt_b, druckverl_eintritt_p, teintritt_sattdampf, _
             zeta_eintritt, zeta_austritt, ta, formel, frei3, frei4, pamax_b_20, _
             f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, _
             f650_bereich, f650_formel89, ifrei, lp30At, lp1At, bau.form1_Ventild0ist)
        If rcode = 1 Then GoTo ENDE
        Utility_ErrPos = "08:Berechnen3"
        ' When iHinweis is positive, the flow from the final run is formatted for a red remark in
        ' RTB1. Otherwise UNITra1, UNITText1 and seh3 keep their earlier contents and are not
        ' printed.
        If iHinweis > 0 Then
            unit_molmasse = bau.form2_molmasse
            unit_molarenormvolumen = bau.form2_MolaresNormvolumen
            unit_bezrhogas = bau.form2_bez_rho_gas
            If bau.form27_m_oder_v = 1 Then
                If bau.form2_imedium = 1 Then
                    UNITGruppe = 16
                Else
                    UNITGruppe = 7
                End If
                UNITEinheit = 1 : UNITEinheitNeu = bau.form2_u_massenstrom : UNITWert = qmrech
                If UNITWert <> MDEF Then
                    If bau.form2_imedium = 1 Then
                        UNITRcode = UnitUmrechnen1("Form25.08:Berechnen3", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, unit_molmasse, unit_molarenormvolumen, unit_bezrhogas, wert13, wert14)
                    Else
                        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    End If
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                    Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
                Else
                    UNITra1 = "" : UNITText1 = ""
                End If
                seh3 = MDIALOG(25, 24)
            End If
            If bau.form27_m_oder_v = 2 Then
                UNITGruppe = 8 : UNITEinheit = 1 : UNITEinheitNeu = bau.form2_u_volumenstrom : UNITWert = qvrech
                If UNITWert <> MDEF Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra1, 0)
                    Call UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText1, "")
                Else
                    UNITra1 = "" : UNITText1 = ""
                End If
                seh3 = MDIALOG(25, 25)
            End If
        End If
        ' Berechnete Felder in die globalen Variablen übertragen (wird immer durchgeführt)
        '**********************************************************************************
        Utility_ErrPos = "09:Berechnen3"
        ' This copy runs whenever the final run succeeds, whatever iHinweis is.
        bau.form27_vorh_querschnitt_a0api_zoll = a0api_zoll
        bau.form27_vorh_querschnitt_a0ist_zoll = a0ist_zoll
        bau.form27_peigengegendruck_status = peigengegendruck_status
        bau.form27_vorh_querschnitt = vorh_querschnitt
        bau.form27_erf_querschnitt = erf_querschnitt
        bau.form27_rechn_massenstrom = qmrech
        bau.form27_rechn_volumenstrom = qvrech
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
        bau.form27_pamax_b_20 = pamax_b_20
        bau.form27_reaktionsk_eintritt = reaktionsk_eintritt
        bau.form27_reaktionsk_austritt = reaktionsk_austritt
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
        bau.form27_lp30At = lp30At
        bau.form27_lp1At = lp1At
        bau.form27_pwl = pwl
        bau.form27_pslr = pslr
        bau.form27_druckverl_eintritt_b = druckverl_eintritt_b
        bau.form27_druckverl_eintritt_p = druckverl_eintritt_p
        bau.form27_teintritt_sattdampf = teintritt_sattdampf
        bau.form27_zeta_eintritt = zeta_eintritt
        bau.form27_zeta_austritt = zeta_austritt
        bau.form27_ta = ta
        bau.form27_formel = formel
        ' bau.form27_HubblockInMM ends as the final run's stroke, which is what the summary and
        ' the 30% check use.
        bau.form27_HubblockInMM = hubmin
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
        bau.Geometrie_iclass_e = Val(seh1)
        bau.Geometrie_iclass_a = Val(seh3)
        bau.Geometrie_baumass_a_m = baumass_a_m
        bau.Geometrie_baumass_as_m = baumass_as_m
        bau.Geometrie_baumass_b_m = baumass_b_m
        bau.Geometrie_baumass_bs_m = baumass_bs_m
        bau.Geometrie_baumass_h1_m = baumass_h1_m
        bau.Geometrie_masse_kg = masse_kg
        bau.Geometrie_dn_eintritt_z = CStr(dn_eintritt_z)
        bau.Geometrie_dn_austritt_z = CStr(dn_austritt_z)
        ' As in Berechnen3QausHub, the accepted flag must be set before Zubehoer150, which only
        ' appends the accessory code while it is -1.
        bau.form1_iHubblock_OK = -1
        Call Zubehoer150()
        ' Ausdruck in rtb1
        '*****************
        If bau.form2_HubblockAktiviert = True Then
            seh1 = CType(bau.form1_VentilMenge, String) & " " & MDIALOG(25, 13) & " " & bau.form1_VentilBezEndauslegung
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Arial", 10)
            RTB1.SelectedText = seh1 & vbCr & vbCr
            seh1 = MDIALOG(25, 22) : UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = seh1 & vbCr
            seh1 = MDIALOG(25, 23) : UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = seh1 & vbCr & vbCr
            seh1 = MDIALOG(25, 20)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh1)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 10)
            RTB1.SelectedText = seh1 & vbCr
            ' Prüfung Hubblockierung kleiner 30%
            '*************************************
            If bau.form27_Hubblock30ProzentinMM <> MDEF Then
                If bau.form27_HubblockInMM < bau.form27_Hubblock30ProzentinMM Then
                    UTILITYDebugAusgabe(mykv, "/////////////////////////////////////////////", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Min. einstellbare Hubblockkierung           [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "Eingestellte Hubblockkierung                [mm       ] : " & UTILITYMyFormat(bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "30% der maximal einstellbaren Hubblockierung[mm       ] : " & UTILITYMyFormat(bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                    UTILITYDebugAusgabe(mykv, "/////////////////////////////////////////////", 0, 0, 0)
                    seh1 = MDIALOG(25, 30)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue : RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = seh1 & vbCr
                    seh1 = MDIALOG(25, 31)
                    UNITRcode = UnitAufbereiten(21, 2, bau.form27_Hubblock30ProzentinMM, Utility_sdecimal, UNITra, 0)
                    UTILITYStringReplace("#", UNITra, seh1)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                    RTB1.SelectionColor = Color.Blue : RTB1.SelectionFont = New Font("Arial", 8)
                    RTB1.SelectedText = seh1 & vbCr
                    UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
                    seh1 = bau.form1_Bemerkung8
                    If Trim(seh1) <> "" Then
                        Utility_Titel = UDIALOG(0, 1)
                        Utility_Meldung = MDIALOG(25, 29)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                    End If
                End If
            End If
            ' The red remark uses seh3, the text chosen above for mass or volume, with "#"
            ' replaced by the flow and its unit.
            If iHinweis > 0 Then
                seh1 = MDIALOG(25, 26)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB1.SelectionColor = Color.Red : RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = seh1 & vbCr
                seh1 = seh3
                UTILITYStringReplace("#", UNITra1 & " " & UNITText1, seh1)
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = seh1 & vbCr
            End If

        End If
        ' Debugging
        '******************
ENDE:
        RTB1.ReadOnly = True
        Finally
        Utility_ErrPos = "99:Berechnen3"
        Try
            mykv.Flush()
            System.Diagnostics.Debug.Listeners.Remove(mykv) : mykv.Close()
        Catch xx As Exception
        End Try
        End Try
        If Utility_DebugLog = 0 Then If UTILITYFindeDatei(myfile, "") = True Then Kill(myfile)
        Cursor.Current = cerg
    End Sub
    ''' <summary>
    ''' Marks the form modified, empties RTB1 and sets iHubblock_OK to 0, so the previous result no
    ''' longer counts as accepted. Until a new calculation succeeds, this blocks Zubehoer150 and the
    ''' recalculation on the next load.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper() : aktion = aktion.ToUpper()
        Utility_ErrPos = "02:ErgebnisClear"
        Global_FormModify = True
        RTB1.Clear()
        bau.form1_iHubblock_OK = 0
    End Sub
    ''' <summary>
    ''' Reads the boxes and refuses to calculate when both values of the active side are blank.
    ''' Otherwise it discards the entry that the current qm_oder_hub says is not the input: the
    ''' stroke box in flow mode, the flow box in stroke mode. If both boxes were filled, Auslesen
    ''' left qm_oder_hub unchanged, so the mode from the previous read decides which entry is
    ''' dropped. The boxes are then read again so the cleared one becomes 3.0E+33, the result is
    ''' cleared, min and max are recomputed, and the matching calculation runs.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Berechnung_qmausHub As String = ""
        Call Auslesen("BUTTON1")

        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(25, 11)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Text1_0.Focus()
                Exit Sub
            End If
            If bau.form27_qm_oder_hub = 2 Then
                Berechnung_qmausHub = "QMAUSHUB"
                Text1_0.Text = ""
            End If
            If bau.form27_qm_oder_hub = 1 Then
                Berechnung_qmausHub = "HUB"
                Text1_2.Text = ""
            End If
        End If
        If bau.form27_m_oder_v = 2 Then
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(25, 11)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Text1_1.Focus()
                Exit Sub
            End If
            If bau.form27_qm_oder_hub = 2 Then
                Berechnung_qmausHub = "QMAUSHUB"
                Text1_1.Text = ""
            End If
            If bau.form27_qm_oder_hub = 1 Then
                Berechnung_qmausHub = "HUB"
                Text1_3.Text = ""
            End If
        End If
        Call Auslesen("BUTTON1A")
        Call ErgebnisClear()
        ' Hubblockierung min- max
        '************************
        Berechnen3MinMaxHub()
        ' "QMAUSHUB" runs stroke-to-flow. Both "HUB" and an empty value (qm_oder_hub neither 1 nor
        ' 2) run Berechnen3.
        If Berechnung_qmausHub = "QMAUSHUB" Then Call Berechnen3QausHub() Else Call Berechnen3()
    End Sub
    ''' <summary>
    ''' Ignored during load. Toggling enables or disables the input group and clears the result.
    ''' When switched on, RTB1 shows the min and max stroke left by the last Berechnen3MinMaxHub
    ''' run, without calculating anything new. bau.form2_HubblockAktiviert itself changes only at
    ''' the next Auslesen.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckedChanged
        Dim seh3 As String
        Utility_ErrPos = "01:Check1_CheckedChanged"
        If NichtAusfuehren = True Then Exit Sub
        ' Widerum Anzeigen  , auslesen wenn Ergebis aktualisiert werden soll
        '*******************************************************************
        If Check1.Checked Then GroupBox1.Enabled = True Else GroupBox1.Enabled = False
        Call ErgebnisClear()
        If Check1.Checked Then
            RTB1.Clear()
            RTB1.ReadOnly = False
            seh3 = MDIALOG(25, 22) : UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh3)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = seh3 & vbCr
            seh3 = MDIALOG(25, 23) : UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, seh3)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black : RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = seh3 & vbCr & vbCr
            RTB1.ReadOnly = True
        End If
    End Sub
    '*******************************************************************************************************************
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        ' Initialisierung
        '****************
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        ' Returns through v1 the efelder1 or erlaubt1 entry for the named box, chosen by aktion
        ' "EFELDER" or "ERLAUBT". Both strings are compared upper-cased, so case does not matter.
        ' An unknown name or action leaves v1 as the caller passed it, and ZusatzNachkommanStelle
        ' is always returned as 0.
        aktion = aktion.ToUpper() : TextboxName = TextboxName.ToUpper() : ZusatzNachkommanStelle = 0
        ' Erlaubt-Pos 1
        '**************
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        ' Erlaubt-Pos > 1
        '****************
        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
        End If
        ' EingabeFelder mit Prüfzahlen
        '*****************************
        Utility_ErrPos = "04:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
        End If
    End Sub
    ''' <summary>
    ''' Pressing Delete in any box empties its partner on the same side (Text1_0 with Text1_2,
    ''' Text1_1 with Text1_3) and drops the result. The key is not marked handled, so the box still
    ''' carries out its own delete.
    ''' </summary>
    Private Sub Text1_0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1_2.KeyDown, Text1_1.KeyDown, Text1_3.KeyDown, Text1_0.KeyDown
        Dim seh As String = ""
        seh = eventSender.name : seh = seh.ToUpper()
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
            If seh = "TEXT1_0" Then
                Text1_2.Text = ""
            ElseIf seh = "TEXT1_1" Then
                Text1_3.Text = ""
            ElseIf seh = "TEXT1_2" Then
                Text1_0.Text = ""
            ElseIf seh = "TEXT1_3" Then
                Text1_1.Text = ""
            End If
            Call ErgebnisClear()
        End If

    End Sub
    ''' <summary>
    ''' Enter is swallowed and turned into a Tab so focus moves on. For other keys, a typed dot or
    ''' comma is replaced by Utility_sdecimal; with "," as separator, typing "." enters ",". The key
    ''' is then checked against the box's allowed set, and a missing character such as "a" beeps and
    ''' is discarded. An accepted key clears the partner box on the same side and the result, as
    ''' Delete does.
    ''' </summary>
    Private Sub Text1_0_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1_2.KeyPress, Text1_1.KeyPress, Text1_3.KeyPress, Text1_0.KeyPress
        Dim sbuffer As String = ""
        Dim wert As String = "" : Dim ZusatzNachkommanStelle As Integer : Dim stelle As Integer
        Dim swert As String = ""
        Dim seh1 As String

        If NichtAusfuehren = True Then Exit Sub
        If eventArgs.KeyChar = ControlChars.Cr Then
            eventArgs.Handled = True
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
        Else
            ' Erlaubte Zeichen - Stelle
            '**************************
            Call DatenZurTextboxErmitteln("EFELDER", eventSender.name, wert, ZusatzNachkommanStelle)
            ' All four descriptors start with "N", so the decimal mapping applies to every box.
            seh1 = Mid(wert, 1, 1)
            If seh1 = "N" Then
                ' Kommata Punkt Umsetzung
                '************************
                swert = eventArgs.KeyChar
                If swert = "." And Utility_sdecimal = "," Then
                    eventArgs.KeyChar = CChar(Utility_sdecimal)
                ElseIf swert = "," And Utility_sdecimal = "." Then
                    eventArgs.KeyChar = CChar(Utility_sdecimal)
                End If
            End If
            sbuffer = eventSender.name : sbuffer = sbuffer.ToUpper()
            Call DatenZurTextboxErmitteln("ERLAUBT", sbuffer, wert, ZusatzNachkommanStelle)
            If wert <> "" Then
                swert = eventArgs.KeyChar
                ' Backspace is found here because Chr(8) is in every allowed set, so it is never
                ' blocked.
                stelle = wert.IndexOf(swert)
                If stelle = -1 Then Call Beep() : eventArgs.Handled = True : Exit Sub
            End If
            ' Each branch jumps to fertig, and a name that matches none of them reaches it as
            ' well, so the result is cleared for every accepted key.
            If sbuffer = "TEXT1_0" Then Text1_2.Text = "" : GoTo fertig
            If sbuffer = "TEXT1_1" Then Text1_3.Text = "" : GoTo fertig
            If sbuffer = "TEXT1_2" Then Text1_0.Text = "" : GoTo fertig
            If sbuffer = "TEXT1_3" Then Text1_1.Text = "" : GoTo fertig
fertig:
            Call ErgebnisClear()
        End If

    End Sub
    ''' <summary>
    ''' Selects the whole text when a box gets focus, so typing replaces the old value.
    ''' </summary>
    Private Sub Text1_0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1_2.Enter, Text1_1.Enter, Text1_3.Enter, Text1_0.Enter
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
    ''' <summary>
    ''' Runs when focus leaves a box, checking the text with EingabeKontrolle against that box's
    ''' descriptor. fehler 1 empties the box and fehler 2 keeps the text; in both cases Cancel holds
    ''' focus in the box and the message is shown. Otherwise the box takes the right-trimmed text
    ''' returned through erlaubt.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1_2.Validating, Text1_1.Validating, Text1_3.Validating, Text1_0.Validating
        Dim meldung As String = ""
        Dim sbuffer As String = ""
        Dim efeld As String = ""
        Dim fehler As Integer : Dim wert As String = "" : Dim erlaubt As String = ""
        Dim zusatz As Integer
        sbuffer = eventSender.name : sbuffer = sbuffer.ToUpper()
        Call DatenZurTextboxErmitteln("EFELDER", sbuffer, efeld, zusatz)
        wert = eventSender.Text
        Call Module1.EingabeKontrolle(fehler, meldung, efeld, wert, erlaubt, zusatz, 0)
        If fehler = 1 Then
            eventSender.Text = ""
            eventArgs.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            If fehler = 2 Then
                eventArgs.Cancel = True
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = meldung
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Else
                eventSender.Text = RTrim(erlaubt)
            End If
        End If

    End Sub
End Class
