' Runs the START form: loading it, closing it, and showing calculation state and results. Load
' hides the form with Opacity 0 and sizes the field arrays. It then fills the help link, the
' status bar and the form values, and runs five data-loading routines while MyWait shows progress.
' Either of two "VonOben" flags makes Load run one task directly and exit without showing the
' form. Utility_ErrPos is updated before each step, ErgebnisClear sets
' Utility_MussModulGespeichertWerden and START_Closing checks it, and ErgebnisBelegen turns the
' bau flags into button states and RTB1 text.
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class START
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles both Resize and Move, so the stored form size and position are written again after
    ''' every change of either.
    ''' </summary>
    Private Sub START_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.Move
        Call UTILITYSchreibe_FormGroesse(Me)
    End Sub

#Region "Declarationen"
#End Region


#Region "Load"
    ''' <summary>
    ''' Load order matters here: the arrays are sized first, then static settings and form values
    ''' are set, then the five loaders run under MyWait. Only after that are MyWait closed,
    ''' NichtAusfuehren cleared and the form made visible.
    ''' </summary>
    Private Sub START_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Änderung 4.9.8
        Opacity = 0

        ' efelder0/erlaubt0 get one slot (index 0) and efelder1/erlaubt1 eleven slots (0 to 10),
        ' matching the TEXT0_0 and TEXT1_0 to TEXT1_10 names mapped in DatenZurTextboxErmitteln.
        ' ReDim without Preserve discards any earlier contents.
        ReDim efelder0(0)
        ReDim erlaubt0(0)
        ReDim efelder1(10)
        ReDim erlaubt1(10)

        '-----------------------------------------------------------------
        Utility_ErrPos = "00:START"
        ' The wait cursor stays until it is reset to Default after loading finishes further down.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The four cLabelAblaufInfo variables are given references to this form's four progress
        ' labels.
        cLabelAblaufInfo_1 = LabelAblaufInfo_1
        cLabelAblaufInfo_2 = LabelAblaufInfo_2
        cLabelAblaufInfo_3 = LabelAblaufInfo_3
        cLabelAblaufInfo_4 = LabelAblaufInfo_4
        '-----------------------------------------------------------------

        '------------
        'Help-Datei
        '------------
        Utility_ErrPos = "01:START"

        ' The help path is a plain concatenation with no separator added, so the folder value has
        ' to carry its own trailing separator.
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        '------------------------------------------------------------------------------------------------------------------------
        'es geht los
        '------------------------------------------------------------------------------------------------------------------------
        Utility_ErrPos = "02:START"
        ' NichtAusfuehren stays True for the whole load and is set back to False only after MyWait
        ' is closed.
        NichtAusfuehren = True

        Utility_ErrPos = "03:START"
        ' With KeyPreview the form receives key events before the focused control does.
        Me.KeyPreview = True

        '--------------------------------------------------------------------------------------------------------
        'gewünschte Rubrik (linke Maustaste) aufbauen
        '--------------------------------------------------------------------------------------------------------

        Utility_ErrPos = "04:START"

        Call FormBeschriftung()

        '-----------------------------------------------------------------

        '--------------------------------------------------------------------
        'Suchpfad,Dateiname, Typenbezeichnung und Stücklistennummer aufbauen

        Utility_ErrPos = "05:START"

        ' The status bar shows the trimmed data file name, plus the WORD data file in square
        ' brackets when one is set, e.g. "A.dat [B.doc]".
        StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
        If Utility_AktuelleWORDDatendatei <> "" Then
            StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility_AktuelleWORDDatendatei & "]"
        End If

        '-----------------------------------------------------------------
        'Versionsinformation
        '-----------------------------------------------------------------
        Utility_ErrPos = "06:START"

        StatusBarPanelModulversion.Text = Utility_ModulVersionIntern

        '--------------------------------------------------------------------------------------------------------
        'mögliche statischer Eigenschaften des Formulars eintragen
        '--------------------------------------------------------------------------------------------------------

        Utility_ErrPos = "07:START"
        '    setzt die Position des Formulars
        Call FormPosition()

        '----------------------------------------------------------------------------------
        'mögliche ModulInit - Werte eintragen
        '----------------------------------------------------------------------------------

        Utility_ErrPos = "08:START"

        ' Fills the controls for the LOAD case; loading continues whether or not it returns False.
        If FormMitWertenBelegen("LOAD") = False Then
        End If

        '----------------------------------------------------------------------------------
        'Erweiterungen, die nur beim Load durchzuführen sind
        '----------------------------------------------------------------------------------

        Utility_ErrPos = "09:START"

        ' rworgH starts at 1 and is handed to each of the five loaders. Before each call MyWait's
        ' label gets a prefix plus MDIALOG(1, 37), and Refresh repaints it at once, since the form
        ' cannot paint while Load is still running.
        Dim rworg As Integer = 1
        Dim rworgH As Integer = 1
        MyWait.LabelInfo.Text = "SM (Mini-S) " & MDIALOG(1, 37)
        MyWait.LabelInfo.Refresh()
        SMMakeDatenbelegen(rworgH)

        MyWait.LabelInfo.Text = "SEP " & MDIALOG(1, 37)
        MyWait.LabelInfo.Refresh()
        SEPMakeDatenbelegen(rworgH)

        MyWait.LabelInfo.Text = "SAPI " & MDIALOG(1, 37)
        MyWait.LabelInfo.Refresh()
        SMakeDatenbelegen(rworgH)

        MyWait.LabelInfo.Text = "SDIN " & MDIALOG(1, 37)
        MyWait.LabelInfo.Refresh()
        SDINMakeDatenbelegen(rworgH)

        MyWait.LabelInfo.Text = "VSE/VSR " & MDIALOG(1, 37)
        MyWait.LabelInfo.Refresh()
        VSEMakeDatenbelegen(rworgH)

        '----------------------------------------------------------------------------------
        'Garantietext anzeigen
        '----------------------------------------------------------------------------------

        Utility_ErrPos = "96:START"

        ' Shows the guarantee text for "P0100" in RTB1; the returned value does not change what
        ' happens next.
        If UTILITYZeigeGarantietext(RTB1, "P0100") = 0 Then
        End If

        '-----------------------------------------------------------------
        'Ladearbeiten beendet
        '-----------------------------------------------------------------

Loadarbeitenbeendet:

        Utility_ErrPos = "97:START"

        ' MyWait is closed only after all five loaders and the guarantee text have finished.
        MyWait.Close()

        Utility_ErrPos = "98:START"

        NichtAusfuehren = False

        Utility_ErrPos = "99:START"

        Cursor.Current = System.Windows.Forms.Cursors.Default

        '---------------------------------------------------------------------------
        Utility_ErrPos = "100:START"

        ' Utility_Form1Sichtbar is -1 by default and drops to 0 when either "VonOben" path below
        ' is taken.
        Utility_Form1Sichtbar = -1

        ' In this path the form stays at Opacity 0, WORDDokumentAnlegen runs directly, and
        ' Schaltknoepfe("EXIT") follows, so the user never sees the form.
        If Utility_WORDDokumentAnlegenVonOben = -1 Then

            Utility_Form1Sichtbar = 0

            Dim pRect As System.Drawing.Rectangle
            pRect.X = 100000
            pRect.Y = 100000
            WORDDokumentAnlegen()

            Call Schaltknoepfe("EXIT")

        End If

        Utility_ErrPos = "100.01:START"

        ' This check does not depend on the WORD check above, so if both flags are -1 both tasks
        ' run one after the other.
        If Utility_BauteilBufferAendernVonOben = -1 Then

            Utility_Form1Sichtbar = 0

            Dim pRect As System.Drawing.Rectangle
            pRect.X = 100000
            pRect.Y = 100000
            BauteilBufferAendern()

            Call Schaltknoepfe("EXIT")

        End If

        '--------------------------
        Utility_ErrPos = "101:START"

        ' Both status labels start hidden and auto-sized at Top 5. The one string variable
        ' revision receives, in turn, the text of each of the three UTILITYModulStatus queries.
        Dim revision As String = ""
        LabelRevision.Visible = False
        LabelRevision.AutoSize = True
        LabelVeraltet.Visible = False
        LabelVeraltet.AutoSize = True
        LabelRevision.Top = 5
        LabelVeraltet.Top = 5

        ' Labels are positioned and Opacity raised only outside the WORD path, so in that path the
        ' form stays invisible.
        If Utility_WORDDokumentAnlegenVonOben = 0 Then

            If UTILITYModulStatus("REVISION", -1, revision) = -1 Then
                LabelRevision.Text = revision
                ' Left is computed after Text is set because AutoSize recalculates Width from the
                ' text. For example, a ToolStrip width of 800 and a label width of 120 give Left
                ' 676, right-aligned with a 4-pixel margin.
                LabelRevision.Left = ToolStrip1.Width - LabelRevision.Width - 4
                LabelRevision.Visible = True
                ' When the revision label is shown, the VERALTET label moves down to 25 so the two
                ' do not overlap.
                LabelVeraltet.Top = 25
            End If

            If UTILITYModulStatus("VERALTET", -1, revision) = -1 Then
                LabelVeraltet.Text = revision
                LabelVeraltet.Left = ToolStrip1.Width - LabelVeraltet.Width - 4
                LabelVeraltet.Visible = True
            End If

            ' The info label spans the full ToolStrip width directly under it. It becomes visible
            ' only when the INFO query returns -1 and the returned text is not blank.
            LabelNichtFreiInfo.Left = 0
            LabelNichtFreiInfo.Top = ToolStrip1.Height
            LabelNichtFreiInfo.Width = ToolStrip1.Width
            If UTILITYModulStatus("INFO", 0, revision) = -1 Then
                LabelNichtFreiInfo.Text = revision
                If Trim(revision) <> "" Then
                    LabelNichtFreiInfo.Visible = True
                End If
            End If

            ' Opacity is raised last, so the form appears only after all labels have been laid
            ' out.
            Opacity = 100

        End If

    End Sub

#End Region

    ''' <summary>
    ''' After closing, the form optionally writes CreateDATEN = TRUE (only when called by BABSY32),
    ''' closes both open data files, deletes the log files and ends the module.
    ''' </summary>
    Private Sub START_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If Utility_ModulAufgerufenDurchBABSY32 = True Then
            Call UTILITYSchreibeVBREG("", "DATEN", "CreateDATEN", "TRUE")
        End If
        'Änderung 04.09.2012 Neu: BABSY_Umgang 09.11.2012
        Try
            ' Each file gets its own Try so that a failure on one, for example when no WORD file
            ' was opened, still lets the other one be closed.
            FileClose(Utility_AktuelleDatendateiOpenIO)
            Call UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleDatendatei)
        Catch
        End Try
        'Änderung 04.09.2012 Neu: BABSY_Umgang 09.11.2012
        Try
            FileClose(Utility_AktuelleWORDDatendateiOpenIO)
            Call UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleWORDDatendatei)
        Catch
        End Try

        Call LoescheLogDateien("START_Closed")

        Call UTILITYModulBeenden("")

    End Sub

    ''' <summary>
    ''' Asks only when unsaved changes are flagged. Yes lets the window close with Utility_abbruch
    ''' True; any other answer cancels the close and sets Utility_abbruch False.
    ''' </summary>
    Private Sub START_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        '******************************************************************'
        '* Modul wurde verändert und muss gespeichert werden              *'
        '******************************************************************'

        If Utility_MussModulGespeichertWerden = True Then

            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 20) & Utility_NL
            Utility_Meldung = Utility_Meldung & UDIALOG(0, 21)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If Utility_Result = Windows.Forms.DialogResult.Yes Then
                Utility_abbruch = True
                e.Cancel = False
            Else
                Utility_abbruch = False
                e.Cancel = True
            End If

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Looks up the stored value for a text box by its upper-cased name: "ERLAUBT" reads from the
    ''' erlaubt arrays and "EFELDER" from the efelder arrays. For example ("efelder", "Text1_3")
    ''' gives efelder1(3). An unknown name or action leaves v1 unchanged, and the upper-casing stays
    ''' local because both arguments are ByVal.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"

        '1=Feldinhalte 2=erlaubte Eingaben
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ' ZusatzNachkommanStelle is always returned as 0.
        ZusatzNachkommanStelle = 0

        '********************************************************************************
        '* Werte zurück                                                                 *
        '********************************************************************************

        Utility_ErrPos = "02:DatenZurTextboxErmitteln"

        '--------
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT0_0" Then v1 = erlaubt0(0)
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
            If TextboxName = "TEXT1_4" Then v1 = erlaubt1(4)
            If TextboxName = "TEXT1_5" Then v1 = erlaubt1(5)
            If TextboxName = "TEXT1_6" Then v1 = erlaubt1(6)
            If TextboxName = "TEXT1_7" Then v1 = erlaubt1(7)
            If TextboxName = "TEXT1_8" Then v1 = erlaubt1(8)
            If TextboxName = "TEXT1_9" Then v1 = erlaubt1(9)
            If TextboxName = "TEXT1_10" Then v1 = erlaubt1(10)
        End If

        Utility_ErrPos = "03:DatenZurTextboxErmitteln"

        '--------
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT0_0" Then v1 = efelder0(0)
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
            If TextboxName = "TEXT1_4" Then v1 = efelder1(4)
            If TextboxName = "TEXT1_5" Then v1 = efelder1(5)
            If TextboxName = "TEXT1_6" Then v1 = efelder1(6)
            If TextboxName = "TEXT1_7" Then v1 = efelder1(7)
            If TextboxName = "TEXT1_8" Then v1 = efelder1(8)
            If TextboxName = "TEXT1_9" Then v1 = efelder1(9)
            If TextboxName = "TEXT1_10" Then v1 = efelder1(10)
        End If

    End Sub

    ''' <summary>
    ''' Chooses one of three outcomes by Woher. A keypress in any TEXT field only marks the module
    ''' as changed ("T"), and BUTTON8 does the same plus an optional notice. Any other caller,
    ''' including the empty default, also invalidates the calculation and clears RTB1 and the
    ''' computed values.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility_ErrPos = "01:ErgebnisClear"

        Woher = Woher.ToUpper
        aktion = aktion.ToUpper
        '******************************************************************'
        '* Ergebnisse löschen, da Änderungen vorgenommen wurden           *'
        '******************************************************************'
        Dim merk_t As Integer = 0
        If Woher = "TEXT0_0_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_0_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_1_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_2_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_3_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_4_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_5_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_6_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_7_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_8_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_9_KEYPRESS" Then merk_t = -1
        If Woher = "TEXT1_10_KEYPRESS" Then merk_t = -1

        If merk_t = -1 Then
            Utility_MussModulGespeichertWerden = True
            StatusBarPanelSpeicherstatus.Text = "T"
            Exit Sub
        End If

        If Woher = "BUTTON8" Then
            Utility_MussModulGespeichertWerden = True
            StatusBarPanelSpeicherstatus.Text = "T"
            'BABSY-Text soll gleiches Verhalten aufweisen:
            If bau.Berechnet = 2 And Global_WORDVorlageModify = True Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(1, 38)
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            End If
            Global_WORDVorlageModify = 0
            Exit Sub
        End If

        Utility_ErrPos = "02:ErgebnisClear"

        ' Berechnet 1 with an empty BerechnetOK marks the results as stale; ErgebnisBelegen writes
        ' result text only when Berechnet is 2.
        bau.Berechnet = 1
        bau.BerechnetOK = ""
        StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        Utility_MussModulGespeichertWerden = True
        StatusBarPanelSpeicherstatus.Text = "T"

        '***************************************************************
        Global_NeuRechnen = 0

        Utility_ErrPos = "03:ErgebnisClear"

        RTB1.Clear()

        ' WordWrap is turned off right after clearing, before any new text is written.
        RTB1.WordWrap = False

        Utility_ErrPos = "04:ErgebnisClear"

        ' Both blanking calls run only on the full invalidation path, after RTB1 has been cleared.
        BauBlank("NURBERECHNETEWERTE")
        BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy("ERGEBNISCLEAR")

    End Sub

    ''' <summary>
    ''' Does the same invalidation as the default path of ErgebnisClear, but only clears RTB1. It
    ''' leaves Global_NeuRechnen, WordWrap and the bau blanking routines untouched.
    ''' </summary>
    Private Sub ErgebnisClear1(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility_ErrPos = "01:ErgebnisClear1"

        Woher = Woher.ToUpper
        aktion = aktion.ToUpper
        '******************************************************************'
        '* Ergebnisse löschen, da Änderungen vorgenommen wurden           *'
        '******************************************************************'

        Utility_ErrPos = "02:ErgebnisClear1"

        bau.Berechnet = 1
        bau.BerechnetOK = ""
        StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        Utility_MussModulGespeichertWerden = True
        StatusBarPanelSpeicherstatus.Text = "T"

        '*
        Utility_ErrPos = "03:ErgebnisClear"
        RTB1.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds the button states and status images from the bau flags: PJa means OK, PNo means not
    ''' OK and PLeer means not applicable. Then it writes the result name into RTB1 when the
    ''' calculation is complete.
    ''' </summary>
    Private Sub ErgebnisBelegen(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        Utility_ErrPos = "01:ErgebnisBelegen"


        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()


        Button2.Image = PJa.Image

        Utility_ErrPos = "02:ErgebnisBelegen"

        ' RTB1 is writable only while it is filled and goes back to read-only at the end.
        RTB1.ReadOnly = False
        RTB1.Clear()
        ' Sortiment 6 disables buttons 3, 6, 7 and 1, and Button8 then depends only on the
        ' cross-section OK flag. Otherwise regelwerk 3 or 8 always disables Button7, and a valve
        ' that is not OK disables buttons 7, 1 and 8.
        If bau.form1_iSortiment = 6 Then
            Button3.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            Button1.Enabled = False
            Button3.Image = PLeer.Image
            Button6.Image = PLeer.Image
            Button7.Image = PLeer.Image
            Button1.Image = PLeer.Image
            If bau.form1_iQuerschnittBerechnet_OK = 0 Then
                Button8.Enabled = False
            Else
                Button8.Enabled = True
            End If
        Else
            Button3.Enabled = True
            Button6.Enabled = True
            Button7.Enabled = True
            Button1.Enabled = True
            Button8.Enabled = True
            If bau.form2_iregelwerk = 3 Or bau.form2_iregelwerk = 8 Then
                Button7.Enabled = False
                Button7.Image = PLeer.Image
            End If
            If bau.form1_iVentilGewaehlt_OK = 0 Then
                Button7.Enabled = FALse
                Button1.Enabled = FALse
                Button8.Enabled = FALse
            Else
                If bau.form2_iregelwerk = 3 Or bau.form2_iregelwerk = 8 Then
                    Button7.Enabled = False
                    Button7.Image = PLeer.Image
                Else
                    Button7.Enabled = True
                End If
                Button1.Enabled = True
                Button8.Enabled = True
            End If
        End If
        'image von zeta
        If bau.form2_ZetaAktiviert = True Then
            If bau.form1_iZeta_OK = 0 Then
                Button3.Image = PNo.Image
                CBRohrW.Checked = True
            Else
                Button3.Image = PJa.Image
                CBRohrW.Checked = True
            End If
        Else
            Button3.Image = PLeer.Image
            CBRohrW.Checked = False
        End If

        ' merk_t starts at -1 and becomes 0 when the selected medium (1 to 6) has its OK flag at
        ' 0. For example, imedium 2 with iMedium2_OK 0 shows PNo; a medium outside 1 to 6 shows
        ' PJa.
        Dim merk_t As Integer = -1
        If bau.form2_imedium = 1 And bau.form1_iMedium1_OK = 0 Then merk_t = 0
        If bau.form2_imedium = 2 And bau.form1_iMedium2_OK = 0 Then merk_t = 0
        If bau.form2_imedium = 3 And bau.form1_iMedium3_OK = 0 Then merk_t = 0
        If bau.form2_imedium = 4 And bau.form1_iMedium4_OK = 0 Then merk_t = 0
        If bau.form2_imedium = 5 And bau.form1_iMedium5_OK = 0 Then merk_t = 0
        If bau.form2_imedium = 6 And bau.form1_iMedium6_OK = 0 Then merk_t = 0
        If merk_t = 0 Then
            Button5.Image = PNo.Image
        Else
            Button5.Image = PJa.Image
        End If

        If bau.form1_iVentilGewaehlt_OK = 0 Then
            Button6.Image = PNo.Image
        Else
            Button6.Image = PJa.Image
        End If

        If bau.form1_iEndauslegung_OK = 0 Then
            Button1.Image = PNo.Image
        Else
            Button1.Image = PJa.Image
        End If

        'BABSY-spezifisch...
        'image von Hublock
        If bau.form2_HubblockAktiviert = True Then
            If bau.form1_iHubblock_OK = 0 Then
                Button7.Image = PNo.Image
                CBHubBlock.Checked = True
            Else
                Button7.Image = PJa.Image
                CBHubBlock.Checked = True
            End If
        Else
            Button7.Image = PLeer.Image
        End If

        ' Sortiment 6 is applied again because the image steps above overwrote the blank images
        ' set at the start.
        If bau.form1_iSortiment = 6 Then
            Button3.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            Button1.Enabled = False
            Button3.Image = PLeer.Image
            Button6.Image = PLeer.Image
            Button7.Image = PLeer.Image
            Button1.Image = PLeer.Image
        End If

        ' Only a complete calculation (Berechnet = 2) gets the UDIALOG(0, 19) status and result
        ' text: the cross-section name for Sortiment 6, otherwise the valve name.
        If bau.Berechnet = 2 Then
            StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)
            Button8.Image = PJa.Image
            If bau.form1_iSortiment = 6 Then
                ErgebnisBelegen_QSBezeichnung(RTB1)
            Else
                ErgebnisBelegen_VentilBezeichnung(RTB1)
            End If

        Else
            Button8.Image = PNo.Image
        End If

        Utility_ErrPos = "99:ErgebnisBelegen"

        RTB1.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Loads the file as a Bitmap, places it on the clipboard (True keeps it there after the
    ''' program exits) and pastes it at RTB's caret if RTB accepts the Bitmap format. The clipboard
    ''' contents are replaced either way. It returns True only when the paste happened; a missing
    ''' file or a refused paste gives False.
    ''' </summary>
    Function BitmapEinfuegen(ByVal RTB As RichTextBox, ByVal Filename As String) As Boolean
        Dim wert As Boolean


        If UTILITYFindeDatei(Filename, "") = True Then
            Using image As Bitmap = Bitmap.FromFile(Filename)
            Clipboard.SetDataObject(image, True)
            Dim dataformat As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)

            If RTB.CanPaste(dataformat) Then
                RTB.Paste(dataformat)
                wert = True
            Else
                wert = False
            End If
            End Using

        End If

        Return wert

    End Function

    ''' <summary>
    ''' Compares the current overpressure values with the defaults for the active regelwerk and
    ''' unit, and shows MDIALOG(1, 29) when either differs. In the message, "#" is replaced by uro
    ''' and "~" by ur plus the unit text.
    ''' </summary>
    Private Sub ErgebnisBelegen_DefaultUeberdruck(ByVal Woher As String)
        Dim ur, uro As Single
        Dim Meldung, einheit As String
        Utility_ErrPos = "01:ErgebnisBelegen_DefaultUeberdruck"

        Woher = Woher.ToUpper

        '-------------------------------------------------
        'Defaultwerte ermitteln
        Meldung = ""
        einheit = ""
        ' uro is 21 for regelwerk 2, 3 for regelwerk 8 and 10 for 1 and 3 to 7. A regelwerk
        ' outside 1 to 8 leaves it at 0.
        If bau.form2_iregelwerk = 1 Then uro = 10.0# ' Edelstahl / Standard
        If bau.form2_iregelwerk = 2 Then uro = 21.0# ' Temperatur
        If bau.form2_iregelwerk = 3 Then uro = 10.0# ' DVGW
        If bau.form2_iregelwerk = 4 Then uro = 10.0# ' EX
        If bau.form2_iregelwerk = 5 Then uro = 10.0# ' P235GH
        If bau.form2_iregelwerk = 6 Then uro = 10.0# ' P265GH
        If bau.form2_iregelwerk = 7 Then uro = 10.0# ' A105
        If bau.form2_iregelwerk = 8 Then uro = 3.0#

        ' ur depends on the unit code (1 bar, 2 psi, 3 MPa): 0.1, 1.5 or 0.01, except 0 for
        ' regelwerk 2. For example, regelwerk 8 in psi gives uro 3 and "~" replaced by "1.5 psi".
        If bau.form2_u_ueberdruckbar = 1 Then 'bar
            einheit = " bar"
            If bau.form2_iregelwerk = 1 Then ur = 0.1
            If bau.form2_iregelwerk = 2 Then ur = 0.0
            If bau.form2_iregelwerk = 3 Then ur = 0.1
            If bau.form2_iregelwerk = 4 Then ur = 0.1
            If bau.form2_iregelwerk = 5 Then ur = 0.1
            If bau.form2_iregelwerk = 6 Then ur = 0.1
            If bau.form2_iregelwerk = 7 Then ur = 0.1
            If bau.form2_iregelwerk = 8 Then ur = 0.1
        ElseIf bau.form2_u_ueberdruckbar = 2 Then 'psi
            einheit = " psi"
            If bau.form2_iregelwerk = 1 Then ur = 1.5
            If bau.form2_iregelwerk = 2 Then ur = 0.0
            If bau.form2_iregelwerk = 3 Then ur = 1.5
            If bau.form2_iregelwerk = 4 Then ur = 1.5
            If bau.form2_iregelwerk = 5 Then ur = 1.5
            If bau.form2_iregelwerk = 6 Then ur = 1.5
            If bau.form2_iregelwerk = 7 Then ur = 1.5
            If bau.form2_iregelwerk = 8 Then ur = 1.5
        ElseIf bau.form2_u_ueberdruckbar = 3 Then 'MPa
            einheit = " MPa"
            If bau.form2_iregelwerk = 1 Then ur = 0.01
            If bau.form2_iregelwerk = 2 Then ur = 0.00
            If bau.form2_iregelwerk = 3 Then ur = 0.01
            If bau.form2_iregelwerk = 4 Then ur = 0.01
            If bau.form2_iregelwerk = 5 Then ur = 0.01
            If bau.form2_iregelwerk = 6 Then ur = 0.01
            If bau.form2_iregelwerk = 7 Then ur = 0.01
            If bau.form2_iregelwerk = 8 Then ur = 0.01
        End If

        ' Either value differing from its default is enough to show the message; matching both
        ' suppresses it.
        If bau.form2_ueberdruck <> uro Or bau.form2_ueberdruckbar <> ur Then
            Meldung = MDIALOG(1, 29)
            Call UTILITYStringReplace("#", uro, Meldung)
            Call UTILITYStringReplace("~", ur & einheit, Meldung)
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
        End If

    End Sub

#Region "Labels"

#End Region

End Class
