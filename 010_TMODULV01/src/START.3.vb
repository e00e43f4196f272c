' The START form runs the module's main window. On load it sizes the per-field arrays, fills and
' positions the form, closes the wait window and shows revision and info labels. Toolbar clicks
' lead to calculation, options, loading, saving and the Word print or preview. The text boxes
' share handlers that look up each box's edit descriptor and allowed characters by control name,
' filter keystrokes, clear results on each edit and check input on Validating. NichtAusfuehren
' stops keystroke handling while values are filled in by code. Option Strict Off is needed for the
' late-bound calls on sender.
Option Strict Off
Option Explicit On

Imports TDatenLade
Imports TDateiFunktion
Imports TDIAEingabeKontrolle
Imports TAuswertungen
Imports TSWDateiFunktionen

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles both Resize and Move, so the stored form geometry is rewritten after every change of
    ''' size or location, not only of size.
    ''' </summary>
    Private Sub START_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.Move
        UTILITYSchreibe_FormGroesse(Me)
    End Sub

    Private Sub START_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 of efelder0/erlaubt0 serves Text0_0, and indices 0 to 32 of efelder1/erlaubt1
        ' serve Text1_0 to Text1_32 in DatenZurTextboxErmitteln. ReDim without Preserve empties
        ' any earlier contents, so these lines must run before anything reads the arrays.
        ReDim efelder0(0)
        ReDim erlaubt0(0)
        ReDim efelder1(32) '0-32 = 33
        ReDim erlaubt1(32)

        Dim hstr As String


        ' Each step first writes "NN:" plus the routine name to Utility_ErrPos, so the last value
        ' reached marks how far the routine got.
        Utility_ErrPos = "00:" & "START"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Utility_ErrPos = "01:" & "START"
        HelpProvider1.HelpNamespace = Utility.Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
        Utility_ErrPos = "02:" & "START"
        ' Stays True until the form has been filled, the wait window closed and the form
        ' positioned, so the KeyPress handler ignores events raised meanwhile.
        NichtAusfuehren = True
        Utility_ErrPos = "03:" & "START"
        ' KeyPreview lets the form receive key events before the focused control does.
        KeyPreview = True

        Utility_ErrPos = "04:" & "START"
        FormBeschriftung()
        Utility_ErrPos = "05:" & "START"
        ' The panel shows the trimmed data file name, followed by the Word data file in brackets
        ' when one is set, e.g. "a.dat [b.doc]".
        StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
        If Utility_AktuelleWORDDatendatei <> "" Then
            StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility_AktuelleWORDDatendatei & "]"
        End If
        Utility_ErrPos = "06:" & "START"
        StatusBarPanelModulversion.Text = Utility_ModulVersionIntern
        Utility_ErrPos = "07:" & "START"
        If FormMitWertenBelegen("LOAD") = False Then
        End If
        Utility_ErrPos = "08:" & "START"
        ' Runs after the values are filled in, so sizing and centring work on the finished layout.
        FormPosition()

        Utility_ErrPos = "97:" & "START"
        ' Closes the MyWait window held by Module1. It must already exist when the form loads.
        Module1.MyWait.Close()
        Utility_ErrPos = "98:" & "START"
        NichtAusfuehren = False
        Utility_ErrPos = "99:" & "START"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Utility_ErrPos = "100:" & "START"
        'von CalcDATEN übernehmen
        If Utility_BauteilBufferAendernVonOben = -1 Then
            ' When Utility_BauteilBufferAendernVonOben is -1, the form first runs
            ' BauteilBufferAendern and then Schaltknoepfe(0), the same call the toolbar's first
            ' button makes.
            Utility_Form1Sichtbar = 0
            Dim alt As Rectangle
            alt.X = 100000
            alt.Y = 100000
            BauteilBufferAendern()
            Schaltknoepfe(0)
        End If

        Utility_ErrPos = "101:" & "START"
        ' Both labels start hidden with AutoSize on, so setting Text below resizes them before
        ' their Left is computed from Width.
        LabelRevision.Visible = False
        LabelRevision.AutoSize = True
        LabelVeraltet.Visible = False
        LabelVeraltet.AutoSize = True
        LabelRevision.Top = 5
        LabelVeraltet.Top = 5
        If UTILITYModulStatus("REVISION", -1, hstr) = True Then
            LabelRevision.Text = hstr
            ' Right-aligns the label 4 pixels inside the toolbar's right edge. With a toolbar 800
            ' wide and a label 120 wide, Left = 800 - 120 - 4 = 676.
            LabelRevision.Left = ToolBar1.Width - LabelRevision.Width - 4
            LabelRevision.Visible = True
            ' When the revision label is shown, the outdated label moves down from 5 to 25 so the
            ' two stack instead of overlapping.
            LabelVeraltet.Top = 25
        End If
        If UTILITYModulStatus("VERALTET", -1, hstr) = True Then
            LabelVeraltet.Text = hstr
            LabelVeraltet.Left = ToolBar1.Width - LabelVeraltet.Width - 4
            LabelVeraltet.Visible = True
        End If

        ' The info strip spans the toolbar's full width directly below it. It appears only if the
        ' status query succeeds and returns non-blank text.
        LabelNichtFreiInfoX.Left = 0
        LabelNichtFreiInfoX.Top = ToolBar1.Height
        LabelNichtFreiInfoX.Width = ToolBar1.Width
        If UTILITYModulStatus("INFO", 0, hstr) = True Then
            LabelNichtFreiInfoX.Text = hstr
            If Trim(hstr) <> "" Then LabelNichtFreiInfoX.Visible = True
        End If

    End Sub

    Private Sub START_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        'Zurückschreiben in REGISTRIERY
        If Utility_ModulAufgerufenDurchBABSY32 = True Then
            ' This registry value is written only when BABSY32 started the module.
            UTILITYSchreibeVBREG("", "DATEN", "CreateDATEN", "TRUE")
        End If

        ' Each file is closed in its own Try, so a failure on the data file does not skip closing
        ' the Word file. Errors from either step are swallowed.
        Try
            FileClose(Utility_AktuelleDatendateiOpenIO)
            UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleDatendatei)
        Catch
        End Try
        Try
            FileClose(Utility_AktuelleWORDDatendateiOpenIO)
            UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleWORDDatendatei)
        Catch
        End Try

        ' Runs last, after both files have been closed and released.
        UTILITYModulBeenden("")

    End Sub

    Private Sub START_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The user is asked only when there are unsaved changes. Yes lets the close go on with
        ' Utility_abbruch True. Any other answer sets e.Cancel and keeps the form open.
        If Utility_MussModulGespeichertWerden = True Then
            Utility_Titel = UDIALOG(0, 1) 'Titel
            Utility_Meldung = UDIALOG(0, 20) & Utility_NL 'Jetzt Daten Speichern?
            Utility_Meldung = Utility_Meldung & UDIALOG(0, 21) 'Daten gehen sonst verloren! - Ob geschlossen werden soll!
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, System.Windows.Forms.MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Asterisk)
            If Utility_Result = System.Windows.Forms.DialogResult.Yes Then 'Yes = Speichern
                Utility_abbruch = True
                e.Cancel = False
            Else
                Utility_abbruch = False
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps a control name, case-insensitively, to its entry: "Text1_7" becomes "TEXT1_7" and reads
    ''' erlaubt1(7) or efelder1(7), and Text0_0 reads index 0 of the *0 arrays.
    ''' ZusatzNachkommanStelle is always reset to 0. When the action or name matches nothing, v1
    ''' keeps whatever value the caller passed in.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        ' Sub nur in einem Modul

        Utility_ErrPos = "01:" & "DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ZusatzNachkommanStelle = 0
        Utility_ErrPos = "02:" & "DatenZurTextboxErmitteln"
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
            If TextboxName = "TEXT1_11" Then v1 = erlaubt1(11)
            If TextboxName = "TEXT1_12" Then v1 = erlaubt1(12)
            If TextboxName = "TEXT1_13" Then v1 = erlaubt1(13)
            If TextboxName = "TEXT1_14" Then v1 = erlaubt1(14)
            If TextboxName = "TEXT1_15" Then v1 = erlaubt1(15)
            If TextboxName = "TEXT1_16" Then v1 = erlaubt1(16)
            If TextboxName = "TEXT1_17" Then v1 = erlaubt1(17)
            If TextboxName = "TEXT1_18" Then v1 = erlaubt1(18)
            If TextboxName = "TEXT1_19" Then v1 = erlaubt1(19)
            If TextboxName = "TEXT1_20" Then v1 = erlaubt1(20)
            If TextboxName = "TEXT1_21" Then v1 = erlaubt1(21)
            If TextboxName = "TEXT1_22" Then v1 = erlaubt1(22)
            If TextboxName = "TEXT1_23" Then v1 = erlaubt1(23)
            If TextboxName = "TEXT1_24" Then v1 = erlaubt1(24)
            If TextboxName = "TEXT1_25" Then v1 = erlaubt1(25)
            If TextboxName = "TEXT1_26" Then v1 = erlaubt1(26)
            If TextboxName = "TEXT1_27" Then v1 = erlaubt1(27)
            If TextboxName = "TEXT1_28" Then v1 = erlaubt1(28)
            If TextboxName = "TEXT1_29" Then v1 = erlaubt1(29)
            If TextboxName = "TEXT1_30" Then v1 = erlaubt1(30)
            If TextboxName = "TEXT1_31" Then v1 = erlaubt1(31)
            If TextboxName = "TEXT1_32" Then v1 = erlaubt1(32)
        End If
        Utility_ErrPos = "03:" & "DatenZurTextboxErmitteln"
        ' Same name-to-index mapping as the ERLAUBT branch, reading the edit descriptors instead
        ' of the allowed-character strings.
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
            If TextboxName = "TEXT1_11" Then v1 = efelder1(11)
            If TextboxName = "TEXT1_12" Then v1 = efelder1(12)
            If TextboxName = "TEXT1_13" Then v1 = efelder1(13)
            If TextboxName = "TEXT1_14" Then v1 = efelder1(14)
            If TextboxName = "TEXT1_15" Then v1 = efelder1(15)
            If TextboxName = "TEXT1_16" Then v1 = efelder1(16)
            If TextboxName = "TEXT1_17" Then v1 = efelder1(17)
            If TextboxName = "TEXT1_18" Then v1 = efelder1(18)
            If TextboxName = "TEXT1_19" Then v1 = efelder1(19)
            If TextboxName = "TEXT1_20" Then v1 = efelder1(20)
            If TextboxName = "TEXT1_21" Then v1 = efelder1(21)
            If TextboxName = "TEXT1_22" Then v1 = efelder1(22)
            If TextboxName = "TEXT1_23" Then v1 = efelder1(23)
            If TextboxName = "TEXT1_24" Then v1 = efelder1(24)
            If TextboxName = "TEXT1_25" Then v1 = efelder1(25)
            If TextboxName = "TEXT1_26" Then v1 = efelder1(26)
            If TextboxName = "TEXT1_27" Then v1 = efelder1(27)
            If TextboxName = "TEXT1_28" Then v1 = efelder1(28)
            If TextboxName = "TEXT1_29" Then v1 = efelder1(29)
            If TextboxName = "TEXT1_30" Then v1 = efelder1(30)
            If TextboxName = "TEXT1_31" Then v1 = efelder1(31)
            If TextboxName = "TEXT1_32" Then v1 = efelder1(32)

        End If

    End Sub

    ''' <summary>
    ''' Marks earlier results invalid. Berechnet is set to 1 and BerechnetOK emptied, the module is
    ''' flagged as unsaved with status "T", the RTB1 output is cleared and BauBlank blanks only the
    ''' computed values.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        'Sub nur in einem Modul

        Utility_ErrPos = "01:" & "ErgebnisClear"
        Woher = Woher.ToUpper
        aktion = aktion.ToUpper
        Utility_ErrPos = "02:" & "ErgebnisClear"
        BAU.Berechnet = 1
        BAU.BerechnetOK = ""
        StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)

        Utility_MussModulGespeichertWerden = True
        StatusBarPanelSpeicherstatus.Text = "T" 'erst nach Berechnung speicherbar

        Utility_ErrPos = "03:" & "ErgebnisClear"
        RTB1.Clear()

        Utility_ErrPos = "04:" & "ErgebnisClear"
        BauBlank("NURBERECHNETEWERTE")

    End Sub

    ''' <summary>
    ''' Only sets RTB1 to read-only.
    ''' </summary>
    Private Sub ErgebnisBelegen(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        ' Sub nur in einem Modul
        Dim ua As String

        Utility_ErrPos = "01:" & "ErgebnisBelegen"
        Woher = Woher.ToUpper
        aktion = aktion.ToUpper

        Utility_ErrPos = "99:" & "ErgebnisBelegen"
        RTB1.ReadOnly = True

    End Sub

    Private Sub FormPosition()
        ' With Resume Next, a failing statement is skipped and positioning carries on with the
        ' next one.
        On Error Resume Next
        ToolBarButton10.Visible = False
        ToolBarButton11.Visible = False
        Platzhalter5.Visible = False
        ToolBarButton8.Visible = False

        Utility_ErrPos = "01:" & "FormPosition"
        StartPosition = FormStartPosition.WindowsDefaultLocation
        Dim alt As Size
        'Max Size des Screens, wenns größer ist
        If Utility_Arbeitsflaeche.Width > 1024 Then
            alt.Width = 1024
        Else
            alt.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 768 Then
            alt.Height = 768
        Else
            alt.Height = Utility_Arbeitsflaeche.Height
        End If

        ' Setting MaximumSize before the bounds keeps the work-area-sized rectangle below from
        ' enlarging the form beyond alt.
        MaximumSize = alt

        Size = alt
        Dim p As Rectangle
        ' Centres the form in the work area. For a 1920 x 1040 area and a 1024 x 768 form, X =
        ' (1920 - 1024) / 2 = 448 and Y = (1040 - 768) / 2 = 136. CInt rounds halves to even, so
        ' 511.5 becomes 512.
        p.X = CInt((Utility_Arbeitsflaeche.Width - Width) / 2)
        p.Y = CInt((Utility_Arbeitsflaeche.Height - Height) / 2)
        p.Width = Utility_Arbeitsflaeche.Width
        p.Height = Utility_Arbeitsflaeche.Height
        DesktopBounds = p
        AutoScroll = True
        ' Centres Panel1 using the form's outer size, so the usable client area is not taken into
        ' account.
        Panel1.Left = CInt((Me.Width - Panel1.Width) / 2)
        Panel1.Top = CInt((Me.Height - Panel1.Height) / 2)
        UTILITYSchreibe_FormGroesse(Me)

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Utility.UTILITYSchreibe_FormGroesse(Me)
        ' Dispatch uses the button's position in ToolBar1.Buttons, so reordering or inserting
        ' buttons changes which action each button runs. Cases 0 and 8 leave the routine right
        ' after Schaltknoepfe.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 'Berechnen
                Schaltknoepfe(0)
                Exit Sub
            Case 1 'Zoom
            Case 2 'Einstellungen/Optionen
                ' Auslesen("") copies the current field values out of the form before the dialog,
                ' load, save or print uses them.
                Auslesen("")
                Dim f10 As New Optionen
                Utility_Result = f10.ShowDialog()
                f10.Dispose()
                If FormMitWertenBelegen("OPTIONEN") = False Then
                End If

                ' The print language label joins UDIALOG(7, 0) with the entry that
                ' Utility_DruckSprache indexes.
                LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)
                Refresh()

            Case 3 'Info
                Dim f10 As New ModulGrundlagen
                Utility_Result = f10.ShowDialog()
                f10.Dispose()
            Case 4 'neu
            Case 5 'Laden
                Auslesen("")
                If UTILITYDatenLaden(Me, StatusBarPanelDateinamen, "", "") Then
                    ' NichtAusfuehren suppresses keystroke handling while the loaded values are
                    ' written into the boxes. The save flag is cleared only when loading reports
                    ' success.
                    NichtAusfuehren = True
                    If FormMitWertenBelegen("DatenLaden") = False Then
                    End If
                    NichtAusfuehren = False
                    Utility_MussModulGespeichertWerden = False
                    StatusBarPanelSpeicherstatus.Text = "F"
                End If

            Case 6
                ' Berechnet is set to 2 and the status text changed before the values are read and
                ' saved.
                BAU.Berechnet = 2
                BAU.BerechnetOK = ""
                StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)

                Auslesen("")
                Call UTILITYDatenSpeichern(Me, StatusBarPanelSpeicherstatus, StatusBarPanelDateinamen, "")
            Case 7 'neu
            Case 8 'Drucken Dialog
                Schaltknoepfe(8)
                Exit Sub
            Case 9 'Drucken
                Auslesen("")
                UTILITYWORDDokumentDruckenAnzeigen(Me, "PRINT")

            Case 10 'Anzeigen
                Auslesen("")
                UTILITYWORDDokumentDruckenAnzeigen(Me, "OPEN")

            Case 11 'neu
            Case 12 'neu
            Case 13 'neu
            Case 14 'neu
            Case 15 'Programm beenden
        End Select

    End Sub

    ''' <summary>
    ''' Text1_13 to Text1_20 are not in these Handles lists, so the shared key, focus and validation
    ''' handlers do not apply to them. Delete clears results even though it does not raise KeyPress.
    ''' </summary>
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text0_0.KeyDown, Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_5.KeyDown, Text1_6.KeyDown, Text1_7.KeyDown, Text1_8.KeyDown, Text1_9.KeyDown, Text1_10.KeyDown, Text1_11.KeyDown, Text1_12.KeyDown, Text1_21.KeyDown, Text1_22.KeyDown, Text1_24.KeyDown, Text1_23.KeyDown, Text1_26.KeyDown, Text1_25.KeyDown, Text1_28.KeyDown, Text1_27.KeyDown, Text1_30.KeyDown, Text1_29.KeyDown, Text1_32.KeyDown, Text1_31.KeyDown
        If e.KeyCode = Keys.Delete Then 'alles löschen
            ErgebnisClear("", "")
        End If
    End Sub

    ''' <summary>
    ''' Enter is swallowed and turned into Tab, so it moves to the next field. For other keys, the
    ''' character is checked against the field's allowed string, and any accepted character
    ''' invalidates earlier results.
    ''' </summary>
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text0_0.KeyPress, Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_7.KeyPress, Text1_8.KeyPress, Text1_9.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, Text1_12.KeyPress, Text1_21.KeyPress, Text1_22.KeyPress, Text1_24.KeyPress, Text1_23.KeyPress, Text1_26.KeyPress, Text1_25.KeyPress, Text1_28.KeyPress, Text1_27.KeyPress, Text1_30.KeyPress, Text1_29.KeyPress, Text1_32.KeyPress, Text1_31.KeyPress
        Dim tname As String
        Dim str As String
        If NichtAusfuehren = True Then Exit Sub
        Dim p3 As Integer

        If e.KeyChar = Chr(13) Then 'Cariage Return
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        Else

            'Endprüfung 
            DatenZurTextboxErmitteln("EFELDER", sender.name, tname, p3)

            Dim ii As String = Mid(tname, 1, 1)
            ' For descriptors starting with "N", either decimal mark is replaced by
            ' Utility_sdecimal. With sdecimal "," a typed "." becomes ",". This happens before the
            ' allowed-character check, so that check sees the converted character.
            If ii = "N" Then
                Dim v2 As String = CStr(e.KeyChar) 'Decimal Komma extra
                If v2 = "." And Utility_sdecimal = "," Then
                    e.KeyChar = CChar(Utility_sdecimal)
                ElseIf v2 = "," And Utility_sdecimal = "." Then
                    e.KeyChar = CChar(Utility_sdecimal)
                End If
            End If

            str = sender.name
            str = str.ToUpper

            DatenZurTextboxErmitteln("ERLAUBT", str, tname, p3)
            ' An empty allowed string accepts every key. Otherwise a character not found in it
            ' beeps, is dropped and skips ErgebnisClear.
            If tname <> "" Then
                Dim v2 As String = CStr(e.KeyChar)
                p3 = tname.IndexOf(v2)
                If p3 = -1 Then
                    Beep()
                    e.Handled = True
                    GoTo Gleich1
                End If
            End If

            ErgebnisClear("", "") 'Wird sowieso nicht angezeigt

Gleich1:
        End If

    End Sub

    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text0_0.Enter, Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_6.Enter, Text1_7.Enter, Text1_8.Enter, Text1_9.Enter, Text1_10.Enter, Text1_11.Enter, Text1_12.Enter, Text1_21.Enter, Text1_22.Enter, Text1_24.Enter, Text1_23.Enter, Text1_26.Enter, Text1_25.Enter, Text1_28.Enter, Text1_27.Enter, Text1_30.Enter, Text1_29.Enter, Text1_32.Enter, Text1_31.Enter
        ' Selecting the whole text on entry means the next keystroke replaces the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    ''' <summary>
    ''' EingabeKontrolle checks the text against the field's edit descriptor. It returns a result
    ''' code, a message and a normalized value.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text0_0.Validating, Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_7.Validating, Text1_8.Validating, Text1_9.Validating, Text1_10.Validating, Text1_11.Validating, Text1_12.Validating, Text1_21.Validating, Text1_22.Validating, Text1_24.Validating, Text1_23.Validating, Text1_26.Validating, Text1_25.Validating, Text1_28.Validating, Text1_27.Validating, Text1_30.Validating, Text1_29.Validating, Text1_32.Validating, Text1_31.Validating
        Dim pResult As String
        Dim tName As String
        Dim EditFeld As String
        Dim Result As Integer
        Dim v1 As String
        Dim v2 As String

        tName = sender.name
        Dim p3 As Integer
        'Hole das Editfeld
        DatenZurTextboxErmitteln("EFELDER", tName, EditFeld, p3)

        'Übergibt Text für Fehlermeldung
        v1 = sender.Text 'Eingabe zur Pr

        'Inhalt des Feldes wird geprüft
        EingabeKontrolle(Result, pResult, EditFeld, v1, v2, p3)
        ' Result 1 empties the box and Result 2 keeps the text. Both cancel validation so focus
        ' stays and show pResult. Any other result writes the right-trimmed normalized value back
        ' into the box.
        If Result = 1 Then ' Typenkonvertierung
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0) ' Eingabefehler
            Utility_Meldung = pResult
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        ElseIf Result = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0) 'Eingabefehler
            Utility_Meldung = pResult
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            sender.Text = RTrim(v2) 'Rückgabe Wert
        End If
    End Sub


End Class
