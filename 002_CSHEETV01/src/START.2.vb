' Runs the START form: loading sets up the input-rule arrays, labels, status bar and window size,
' the toolbar runs commands by button index, and shared handlers check keystrokes and validate all
' input boxes. Each input box looks up its format and allowed characters in efelder0/efelder1 and
' erlaubt0/erlaubt1 through DatenZurTextboxErmitteln, using its upper-cased control name. Any
' accepted keystroke calls ErgebnisClear, which drops the calculated results and marks the module
' as unsaved. NichtAusfuehren is held True while the form is being filled, so keystroke handling
' is skipped during that time. Closing asks about saving while Utility_MussModulGespeichertWerden
' is set, and the Closed handler releases the open data files.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

#End Region

    ''' <summary>
    ''' Moving and resizing both pass through here, so the stored form geometry follows every change
    ''' of size or position.
    ''' </summary>
    Private Sub START_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.Move
        Call UTILITYSchreibe_FormGroesse(Me)
    End Sub

    Private Sub START_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ReDim without Preserve makes new arrays whose string elements are Nothing, which VB
        ' compares equal to "". Slot 0 of the 0-arrays belongs to Text0_0.
        ReDim efelder0(0)
        ReDim erlaubt0(0)

        ' Upper bound 32 gives 33 slots, indices 0 to 32, one for each box Text1_0 to Text1_32 as
        ' mapped in DatenZurTextboxErmitteln.
        ReDim efelder1(32)
        ReDim erlaubt1(32)

        ' Utility_ErrPos is set before each step, so its value always names the last step reached
        ' in this method.
        Utility_ErrPos = "00:START"

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        'Bildschirmhintergrund erstellen------------------------------------------
        Utility_ErrPos = "01:START"

        ' Button2 is shown only when both flags are True. Otherwise Text1_3 is stretched to
        ' Text1_2's width to fill the space.
        If Utility_WelvenorNetz = True And Utility_Diktator = True Then
            Button2.Visible = True
        Else
            Text1_3.Width = Text1_2.Width 'zweites Textfeld in voller Breite
        End If

        Utility_ErrPos = "02:START"
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
        Utility_ErrPos = "03:START"

        ' While this is True, the KeyPress handler returns at once, so filling the boxes below
        ' does not clear results or reject characters. It is reset at the end of loading.
        NichtAusfuehren = True
        Utility_ErrPos = "04:START"
        ' KeyPreview lets the form see key events before the focused control does.
        Me.KeyPreview = True

        Utility_ErrPos = "05:START"
        Call FormBeschriftung() 'Strings laden
        Utility_ErrPos = "06:START"

        ' The status bar shows the trimmed data file name and then, if set, the WORD file in
        ' brackets, for example "calc.dat [calc.doc]".
        StatusBarPanelDateinamen.Text = Trim$(Utility_AktuelleDatendatei)
        If Utility_AktuelleWORDDatendatei <> "" Then
            StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility_AktuelleWORDDatendatei & "]"
        End If

        Utility_ErrPos = "07:START"
        StatusBarPanelModulversion.Text = Utility_ModulVersionIntern

        Utility_ErrPos = "08:START"
        ' The return value is not acted on, because the If body is empty. The call is made only to
        ' fill the controls for the "LOAD" case.
        If FormMitWertenBelegen("LOAD") = True Then
        End If

        Utility_ErrPos = "09:START"
        ' Window size and position are set only after the controls are filled. The waiting window
        ' is closed after that.
        Call FormPosition()

        Utility_ErrPos = "97:START"
        MyWait.Close()

        Utility_ErrPos = "98:START"
        NichtAusfuehren = False

        Utility_ErrPos = "99:START"
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Refresh()

        Utility_ErrPos = "100:START"
        ' When this flag is set, the form is marked not visible, BauteilBufferAendern runs, and
        ' the same start action as toolbar button 0 is run at once.
        If Utility_BauteilBufferAendernVonOben = True Then

            Utility_Form1Sichtbar = False
            Dim X As New Rectangle
            X.X = 100000
            X.Y = 100000
            Call BauteilBufferAendern()

            Call Schaltknoepfe(0) 'STARTADSER
        End If

        ' T is read only after a UTILITYModulStatus call returns True. It then holds the text for
        ' the matching label.
        Dim T As String
        Utility_ErrPos = "101:START"
        LabelRevision.Visible = False
        LabelRevision.AutoSize = True
        LabelVeraltet.Visible = False
        LabelVeraltet.AutoSize = True
        LabelRevision.Top = 5
        LabelVeraltet.Top = 5

        ' AutoSize is set first so that Width matches the text. The label is then right-aligned 4
        ' pixels from the toolbar's end, for example toolbar 800 and label 120 give Left 676.
        ' Whenever the revision label shows, the VERALTET label moves down to Top 25 so the two do
        ' not overlap.
        If UTILITYModulStatus("REVISION", True, T) = True Then
            LabelRevision.Text = T
            LabelRevision.Left = ToolBar1.Width - LabelRevision.Width - 4
            LabelRevision.Visible = True
            LabelVeraltet.Top = 25
        End If
        If UTILITYModulStatus("VERALTET", True, T) = True Then
            LabelVeraltet.Text = T
            LabelVeraltet.Left = ToolBar1.Width - LabelVeraltet.Width - 4
            LabelVeraltet.Visible = True
        End If

        ' The info label spans the full width of the toolbar, directly below it. It becomes
        ' visible only when the returned text is not blank.
        LabelNichtFreiInfoX.Left = 0
        LabelNichtFreiInfoX.Top = ToolBar1.Height
        LabelNichtFreiInfoX.Width = ToolBar1.Width
        If UTILITYModulStatus("INFO", False, T) = True Then
            LabelNichtFreiInfoX.Text = T
            If Trim$(T) <> "" Then
                LabelNichtFreiInfoX.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' On close, a caller flag first writes CreateDATEN=TRUE, then both data files are released,
    ''' then the module status is reset.
    ''' </summary>
    Private Sub START_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        'alle Dateien schließen-----------------------------------------------------
        If Utility_ModulAufgerufenDurchBABSY32 = True Then
            Call UTILITYSchreibeVBREG("", "DATEN", "CreateDATEN", "TRUE")
        End If

        Try
            ' Each file close sits in its own Try. An exception on the first file therefore does
            ' not skip the second file or the UTILITYModulBeenden call.
            FileClose(Utility_AktuelleDatendateiOpenIO)              'wenn eine Datei mit diesem EIndeutigenKennzeichn. offen ist wird sie hier wieder geschlossen
            Call UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleDatendatei)    'aus .INI
        Catch

        End Try

        Try
            FileClose(Utility_AktuelleWORDDatendateiOpenIO)              'wenn eine Datei mit diesem EIndeutigenKennzeichn. offen ist wird sie hier wieder geschlossen
            Call UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleWORDDatendatei) 'aus .INI
        Catch
        End Try

        Call UTILITYModulBeenden("") 'ModulStatus zurücksetzen

    End Sub
    ''' <summary>
    ''' Runs only while unsaved changes are flagged. Answering Yes lets the form close. Any other
    ''' answer cancels the close and leaves the form open.
    ''' </summary>
    Private Sub START_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If Utility_MussModulGespeichertWerden = True Then

            Utility_Titel = UDIALOG(0, 1) 'Frage
            Utility_Meldung = UDIALOG(0, 20) & Utility_NL ' speichern
            Utility_Meldung &= UDIALOG(0, 21)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If Utility_Result = Windows.Forms.DialogResult.Yes Then
                Utility_abbruch = True
                e.Cancel = False 'schließen
            Else
                Utility_abbruch = False
                e.Cancel = True 'nicht schließen
            End If

        End If

    End Sub
    ''' <summary>
    ''' Gets the format string (EFELDER) or the allowed-character list (ERLAUBT) for a box from the
    ''' upper-cased names of action and box. For example, "Text1_12" becomes "TEXT1_12" and reads
    ''' erlaubt1(12). An unknown box name or action leaves v1 unchanged. ZusatzNachkommanStelle is
    ''' always returned as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper()
        TextboxName = TextboxName.ToUpper()
        ZusatzNachkommanStelle = 0

        Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            'erlaubtes Zeichen----------------------------------------------------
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

        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            'editfelder-----------------------------------------------------------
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
    ''' Called for every accepted keystroke and for Delete. It marks the calculation as not done
    ''' (Berechnet 1, status text from UDIALOG(0,18)), sets the unsaved flag with "T", empties RTB1
    ''' and blanks only the calculated values of bau.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()

        Utility_ErrPos = "02:ErgebnisClear"
        bau.Berechnet = 1
        bau.BerechnetOK = ""
        StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18) 'nicht berechnet
        Utility_MussModulGespeichertWerden = True
        StatusBarPanelSpeicherstatus.Text = "T"

        Utility_ErrPos = "03:ErgebnisClear"
        RTB1.Clear()

        Utility_ErrPos = "04:ErgebnisClear"
        Call BauBlank("NURBERECHNETEWERTE")
    End Sub

    ''' <summary>
    ''' Of all its steps, this only makes RTB1 read-only.
    ''' </summary>
    Private Sub ErgebnisBelegen(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility_ErrPos = "01:ErgebnisBelegen"
        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()

        Utility_ErrPos = "99:ErgebnisBelegen"
        RTB1.ReadOnly = True

    End Sub

    ''' <summary>
    ''' On Error Resume Next means a failing step here is skipped and the following steps still run.
    ''' </summary>
    Private Sub FormPosition()
        On Error Resume Next

        ToolBarButton10.Visible = False
        ToolBarButton11.Visible = False
        Platzhalter5.Visible = False
        ToolBarButton8.Visible = False

        Utility_ErrPos = "01:FormPosition"
        StartPosition = FormStartPosition.WindowsDefaultLocation

        Dim ABC As Size
        ' Width and height are capped separately at 844 by 724. A smaller work area gives its own
        ' size for that side.
        If Utility_Arbeitsflaeche.Width > 844 Then 'Max Groesse
            ABC.Width = 844
        Else
            ABC.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 724 Then 'Max Groesse
            ABC.Height = 724
        Else
            ABC.Height = Utility_Arbeitsflaeche.Height
        End If

        Me.MaximumSize = ABC
        Me.Size = ABC

        ' Centres the form in the work area, for example 1280 by 1024 with size 844 by 724 gives X
        ' 218 and Y 150. The results of "/" are Doubles converted to Integer, so a .5 result
        ' rounds to the even number.
        Dim X As New Rectangle
        X.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        X.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        X.Width = Utility_Arbeitsflaeche.Width
        X.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = X
        Me.AutoScroll = True 'ScrollBar

        Call UTILITYSchreibe_FormGroesse(Me)

    End Sub

#Region "Toolbar"
    ''' <summary>
    ''' The form geometry is saved before any command runs. Buttons are told apart by their index in
    ''' ToolBar1.Buttons, and indexes with no code do nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Call UTILITYSchreibe_FormGroesse(Me)

        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            Case 0
                'START--------------------------------------------------------------------------START
                Call Schaltknoepfe(0) 'STARTADSER
                'START--------------------------------------------------------------------------ENDE

            Case 1
                'Platzhalter------------------------------------------------------------------Platzhalter
            Case 2
                'OPTIONEN-----------------------------------------------------------------------OPTIONEN
                Auslesen("")
                ' Auslesen stores the current inputs before the options dialog opens. Afterwards
                ' the form is refilled for "OPTIONEN" and the output-language label is rebuilt
                ' from UDIALOG(7, Utility_DruckSprache).
                Dim f As New Optionen
                Utility_Result = f.ShowDialog()
                f.Dispose()

                If FormMitWertenBelegen("OPTIONEN") = True Then

                End If
                LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)
                Me.Refresh()
                'OPTIONEN---------------------------------------------------------------------ENDE
            Case 3
                'Info--------------------------------------------------------------------------Info

                Dim f As New ModulGrundlagen
                Utility_Result = f.ShowDialog()
                f.Dispose()

                'Info--------------------------------------------------------------------------ENDE

            Case 4

            ' Auslesen runs before loading so that the old file name is still in place. The refill
            ' is wrapped in NichtAusfuehren, and a successful load then marks the module as saved
            ' with "F".
            Case 5
                'LADEN-------------------------------------------------------------------------LADEN
                Auslesen("") 'wegen Änderungsstatus
                'vorher auslesen, damit alter Dateiname noch in Position 1 steht
                If UTILITYDatenLaden(Me, StatusBarPanelDateinamen, "", "") = True Then
                    NichtAusfuehren = True
                    If FormMitWertenBelegen("DatenLaden") = True Then
                    End If
                    NichtAusfuehren = False
                    Utility_MussModulGespeichertWerden = False
                    StatusBarPanelSpeicherstatus.Text = "F"
                End If
                'LADEN-------------------------------------------------------------------------ENDE

            Case 6
                'SPEICHERN----------------------------------------------------------------SPEICHERN
                bau.Berechnet = 2
                ' Saving first marks the calculation as done (Berechnet 2, status text from
                ' UDIALOG(0,19)), then reads the inputs and writes them out.
                bau.BerechnetOK = ""
                StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19) 'berechnet
                Auslesen("")
                Call UTILITYDatenSpeichern(Me, StatusBarPanelSpeicherstatus, StatusBarPanelDateinamen, "")
                'SPEICHERN----------------------------------------------------------------ENDE

            Case 7
                'Platzhalter------------------------------------------------------------------Platzhalter
            Case 8
                'PARASTART--------------------------------------------------------------PARASTART
                Call Schaltknoepfe(8)

                'PARASTART--------------------------------------------------------------PARASTART
            Case 9
                'DRUCKEN--------------------------------------------------------------DRUCKEN
                Auslesen("")
                ' Print and display both call the same WORD routine after Auslesen. Only the
                ' "PRINT" or "OPEN" argument differs.
                Call UTILITYWORDDokumentDruckenAnzeigen(Me, "PRINT")
                'DRUCKEN--------------------------------------------------------------DRUCKEN
            Case 10
                'ANZEIGEN--------------------------------------------------------------ANZEIGEN
                Auslesen("")
                Call UTILITYWORDDokumentDruckenAnzeigen(Me, "OPEN")
                'ANZEIGEN--------------------------------------------------------------ANZEIGEN
            Case 11
                'Platzhalter------------------------------------------------------------------Platzhalter
            Case 12
                'Platzhalter------------------------------------------------------------------Platzhalter
            Case 13
                'Platzhalter------------------------------------------------------------------Platzhalter
            Case 14
                'Platzhalter------------------------------------------------------------------Platzhalter
            Case 15
                'Platzhalter------------------------------------------------------------------Platzhalter

        End Select
    End Sub

#End Region

    'Eingabefelder--------------------------------------------------------------
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text0_0.KeyDown, Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_5.KeyDown, Text1_6.KeyDown, Text1_7.KeyDown, Text1_8.KeyDown, Text1_9.KeyDown, Text1_10.KeyDown, Text1_11.KeyDown, Text1_12.KeyDown, Text1_13.KeyDown, Text1_14.KeyDown, Text1_16.KeyDown, Text1_15.KeyDown, Text1_18.KeyDown, Text1_17.KeyDown, Text1_20.KeyDown, Text1_19.KeyDown, Text1_21.KeyDown, Text1_22.KeyDown, Text1_24.KeyDown, Text1_23.KeyDown, Text1_26.KeyDown, Text1_25.KeyDown, Text1_28.KeyDown, Text1_27.KeyDown, Text1_30.KeyDown, Text1_29.KeyDown, Text1_32.KeyDown, Text1_31.KeyDown

        ' Delete raises no KeyPress, so results are cleared here when a character is removed with
        ' it.
        If e.KeyCode = Keys.Delete Then
            Call ErgebnisClear("", "")
        End If
    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text0_0.KeyPress, Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_7.KeyPress, Text1_8.KeyPress, Text1_9.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, Text1_12.KeyPress, Text1_13.KeyPress, Text1_14.KeyPress, Text1_16.KeyPress, Text1_15.KeyPress, Text1_18.KeyPress, Text1_17.KeyPress, Text1_20.KeyPress, Text1_19.KeyPress, Text1_21.KeyPress, Text1_22.KeyPress, Text1_24.KeyPress, Text1_23.KeyPress, Text1_26.KeyPress, Text1_25.KeyPress, Text1_28.KeyPress, Text1_27.KeyPress, Text1_30.KeyPress, Text1_29.KeyPress, Text1_32.KeyPress, Text1_31.KeyPress

        ' Set during loading and refilling, so programmatic changes do not clear results.
        If NichtAusfuehren = True Then Exit Sub

        ' Enter is swallowed and replaced by a Tab, which moves focus to the next box and in turn
        ' fires its Validating.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        Dim ea As String
        Dim b As Integer

        ' A format string starting with "N" marks a number field. Then "." or "," typed is turned
        ' into the system decimal separator, so "." becomes "," when Utility_sdecimal is ",".
        Call DatenZurTextboxErmitteln("EFELDER", sender.name, ea, b)
        Dim a As Integer
        Dim e2 As String, tmp As String

        e2 = Mid$(ea, 1, 1)
        If e2 = "N" Then 'ZahlenFormat
            tmp = e.KeyChar
            If tmp = "." And Utility_sdecimal = "," Then
                e.KeyChar = Utility_sdecimal
            ElseIf tmp = "," And Utility_sdecimal = "." Then
                e.KeyChar = Utility_sdecimal
            End If
        End If

        Dim X As String
        X = sender.name
        X = X.ToUpper()

        ' The allowed-character check uses the key after the separator has been converted. An
        ' empty list, or Nothing from the ReDim, lets every key through. A key missing from a
        ' non-empty list beeps and is discarded.
        Call DatenZurTextboxErmitteln("ERLAUBT", X, ea, b)
        If ea <> "" Then
            tmp = e.KeyChar
            a = ea.IndexOf(tmp)
            If a = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If

        ' Typing in Text1_3 hides and empties RTB2 as well.
        If X = "TEXT1_3" Then
            RTB2.Visible = False
            RTB2.Clear()
        End If

        Call ErgebnisClear("", "")

    End Sub

    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text0_0.Enter, Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_6.Enter, Text1_7.Enter, Text1_8.Enter, Text1_9.Enter, Text1_10.Enter, Text1_11.Enter, Text1_12.Enter, Text1_13.Enter, Text1_14.Enter, Text1_16.Enter, Text1_15.Enter, Text1_18.Enter, Text1_17.Enter, Text1_20.Enter, Text1_19.Enter, Text1_21.Enter, Text1_22.Enter, Text1_24.Enter, Text1_23.Enter, Text1_26.Enter, Text1_25.Enter, Text1_28.Enter, Text1_27.Enter, Text1_30.Enter, Text1_29.Enter, Text1_32.Enter, Text1_31.Enter
        'Auswahl der Zahl markieren
        sender.SelectionStart = 0
        ' Selects the whole text on entering the box, so the first keystroke replaces the old
        ' value.
        sender.SelectionLength = Len(sender.Text)
    End Sub
    ''' <summary>
    ''' Checks the box when it loses focus. Its format string goes to EingabeKontrolle as the
    ''' pattern. Result 1 empties the box, and result 2 keeps the text, but both show the message
    ''' and cancel, keeping focus in the box. Any other result writes back neuertext with trailing
    ''' spaces removed.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text0_0.Validating, Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_7.Validating, Text1_8.Validating, Text1_9.Validating, Text1_10.Validating, Text1_11.Validating, Text1_12.Validating, Text1_13.Validating, Text1_14.Validating, Text1_16.Validating, Text1_15.Validating, Text1_18.Validating, Text1_17.Validating, Text1_20.Validating, Text1_19.Validating, Text1_21.Validating, Text1_22.Validating, Text1_24.Validating, Text1_23.Validating, Text1_26.Validating, Text1_25.Validating, Text1_28.Validating, Text1_27.Validating, Text1_30.Validating, Text1_29.Validating, Text1_32.Validating, Text1_31.Validating


        Dim tname As String
        tname = sender.name

        Dim regex As String
        Dim typ As Integer

        Dim ZusatzNachkommaStelle As Integer
        Call DatenZurTextboxErmitteln("EFELDER", tname, regex, ZusatzNachkommaStelle)

        Dim Prüftext As String, Meldung As String, neuertext As String

        Prüftext = sender.Text
        Call EingabeKontrolle(typ, Meldung, regex, Prüftext, neuertext, ZusatzNachkommaStelle)

        If typ = 1 Then  'direkte Falscheingabe-----------------------------
            sender.Text = "" 'leeren
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0) 'Falscheingabe
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Sub
        End If

        If typ = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0) 'Falscheingabe
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Sub
        Else
            sender.Text = Microsoft.VisualBasic.RTrim(neuertext)
        End If

    End Sub

End Class
