' Runs the start form of the module: loading, window placement, keyboard input for the text boxes
' Text0_0 to Text0_12 and Text1_0 to Text1_8, display of results and shutdown. Loading keeps the
' form almost transparent while it fills arrays, status bar and fields. It then either runs a
' one-time Word document or component buffer path and exits, or shows status labels and becomes
' visible. Each text box finds its entries in efelder0/efelder1 and erlaubt0/erlaubt1 by its name
' through DatenZurTextboxErmitteln. Any accepted keystroke calls ErgebnisClear. NichtAusfuehren
' blocks key handling while loading runs.
Imports P0102V02.Module1

Partial Public Class START
    Inherits System.Windows.Forms.Form
#Region "Variablendefinition für dieses Formular"
#End Region

    ''' <summary>
    ''' Handles Move as well as Resize, so the form size is written out on every move too, alongside
    ''' START_Move.
    ''' </summary>
    Private Sub START_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize, Me.Move
        UTILITYSchreibe_FormGroesse(Me)

    End Sub

    Private Sub START_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Aktion As String, Ueberschrift As String

        '*** Damit dieses Formular unsichtbar wird
        Me.Opacity = 0.01D
        ' Sizes the arrays to indexes 0 to 12 and 0 to 8, one slot per text box of each group, as
        ' DatenZurTextboxErmitteln expects; ReDim without Preserve empties any earlier contents.
        ReDim efelder0(12), erlaubt0(12)
        ReDim efelder1(8), erlaubt1(8)

        '*** Kein sichtbares Element
        Utility.Utility_ErrPos = "00:START"
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Utility.Utility_ErrPos = "01:START"
        HelpProvider1.HelpNamespace = Utility.Utility_ProgPfadSystemHilfe + Utility.Utility_HilfeDatei

        Utility.Utility_ErrPos = "02:START"
        ' While True, the KeyPress handler returns at once; it is set back to False only near the
        ' end of loading.
        NichtAusfuehren = True


        '*** TAB-Weiterschaltung
        Utility.Utility_ErrPos = "03:START"
        ' The form sees key events before the focused control does.
        Me.KeyPreview = True

        '*** Beschriftung setzen und Variable mit Werten belegen (aus Utility)
        Utility.Utility_ErrPos = "04:START"
        FormBeschriftung()

        '*** AktuelleDateinamen laden aus INI 
        Utility.Utility_ErrPos = "05:START"
        StatusBarPanelDateinamen.Text = Trim(Utility.Utility_AktuelleDatendatei)
        ' The Word data file is appended in brackets, e.g. "A.DAT" and "B.DOC" give "A.DAT
        ' [B.DOC]"; with no Word file only the data file name shows.
        If Utility.Utility_AktuelleWORDDatendatei <> "" Then StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility.Utility_AktuelleWORDDatendatei & "]"

        '*** Modulversion setzen
        Utility.Utility_ErrPos = "06:START"
        StatusBarPanelModulversion.Text = Utility.Utility_ModulVersionIntern

        '*** Tabpage-Datenpool zwischenspeichern und dann entfernen
        Utility.Utility_ErrPos = "07:START"
        ' Takes the fourth tab by position, so a tab added or moved before it in the designer
        ' changes which page is kept aside and removed.
        TabPageDatenpool = TabControl1.TabPages(3)    ' die Anzahl der Tabreiter können sich zur Entwicklungszeit noch ändern
        TabControl1.TabPages.Remove(TabPageDatenpool)
        ' Runs after the tab removal, so selecting index 0 and sizing the panel use the reduced
        ' tab set.
        FormPosition()

        ' was für eine Aktion?
        ' LOAD=Aktion beim Programmstart
        ' DAT1_DAT2=Aktion bei Empfang (Datentausch)
        ' PRINT=Ausdruck gestateten wenn NICHT mehrmalig aufgerufen
        Utility.Utility_ErrPos = "08:START"
        Aktion = "LOAD"
        ' The result is ignored; loading continues whether or not filling the values succeeded.
        If FormMitWertenBelegen(Aktion) = False Then
            ' do nothing
        End If

        Utility.Utility_ErrPos = "96:START"
        If UTILITYZeigeGarantietext(RTB1, "P0102") = True Then
        End If

        Utility.Utility_ErrPos = "97:START"
        ' Closes the wait window once loading work is done.
        MyWait.Close()

        Utility.Utility_ErrPos = "98:START"
        NichtAusfuehren = False

        Utility.Utility_ErrPos = "99:START"
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Lets pending window messages run before the one-time paths below, which may close the
        ' form.
        Application.DoEvents()


        '*** Alles ist geladen
        Utility.Utility_ErrPos = "100:START"
        ' Visible is the default; each one-time path below sets it back to 0.
        Utility.Utility_Form1Sichtbar = True
        ' When the Word document is to be created from outside, the form stays at 0.01 opacity,
        ' the document is created and the module exits through the EXIT button action.
        If Utility.Utility_WORDDokumentAnlegenVonOben = True Then
            Utility.Utility_Form1Sichtbar = 0
            Dim prc As Rectangle
            prc.X = 100000 : prc.Y = 100000
            WORDDokumentAnlegen()
            Schaltknoepfe("EXIT")
            ' Der Aufruf vom BABSY-Modul kann nur einmal pro Sitzung stattfinden
        End If
        '*** Alles ist geladen
        Utility.Utility_ErrPos = "100.01:START"
        ' Same pattern for changing the component buffer: invisible, run the change, then exit.
        If Utility.Utility_BauteilBufferAendernVonOben = True Then
            Utility.Utility_Form1Sichtbar = 0
            Dim prc As Rectangle
            prc.X = 100000 : prc.Y = 100000
            BauteilBufferAendern()
            Schaltknoepfe("EXIT")
            ' Der Aufruf vom BABSY-Modul kann nur einmal pro Sitzung stattfinden
        End If

        Utility.Utility_ErrPos = "101:START"
        ' AutoSize is set before any text is assigned, so each label's Width follows its text when
        ' Left is computed below.
        LabelRevision.Visible = False : LabelRevision.AutoSize = True
        LabelVeraltet.Visible = False : LabelVeraltet.AutoSize = True
        LabelRevision.Top = 5 : LabelVeraltet.Top = 5
        ' Only the normal start reaches this block; on the Word path the form never gets full
        ' opacity.
        If Utility.Utility_WORDDokumentAnlegenVonOben = 0 Then
            If UTILITYModulStatus("REVISION", True, Ueberschrift) = True Then
                LabelRevision.Text = Ueberschrift
                ' Aligns the label 4 pixels from the right end of the tool strip, e.g. width 800
                ' and label width 120 give Left 676.
                LabelRevision.Left = ToolStrip1.Width - LabelRevision.Width - 4
                ' Moves the outdated label down to 25 so both labels stack instead of overlapping
                ' at Top 5.
                LabelRevision.Visible = True : LabelVeraltet.Top = 25
            End If
            If UTILITYModulStatus("VERALTET", True, Ueberschrift) = True Then
                LabelVeraltet.Text = Ueberschrift
                LabelVeraltet.Left = ToolStrip1.Width - LabelVeraltet.Width - 4
                LabelVeraltet.Visible = True
            End If
            ' The info label spans the full tool strip width directly below it.
            LabelNichtFreiInfo.Left = 0 : LabelNichtFreiInfo.Top = ToolStrip1.Height : LabelNichtFreiInfo.Width = ToolStrip1.Width
            If UTILITYModulStatus("INFO", 0, Ueberschrift) = True Then
                LabelNichtFreiInfo.Text = Ueberschrift
                ' A blank info text keeps the label hidden even when the status call succeeds.
                If Trim(Ueberschrift) <> "" Then LabelNichtFreiInfo.Visible = True
            End If
            ' Makes the form fully visible, ending the near-invisible state set at the start of
            ' loading.
            Me.Opacity = 100D
        End If

    End Sub

    ''' <summary>
    ''' On close, stores the CreateDATEN flag only when the module was started by BABSY32, then
    ''' closes both data files, deletes log files and ends the module.
    ''' </summary>
    Private Sub START_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' Nur einmal pro Sitzung: CreateDATEN=True
        If Utility.Utility_ModulAufgerufenDurchBABSY32 = True Then
            UTILITYSchreibeVBREG("", "DATEN", "CreateDATEN", "TRUE")
        End If

        ' Die Daten- bzw. OLE-Datei wieder freigeben.
        Try
            ' Data file and Word file each have their own Try, so a failure on the first still
            ' lets the second be closed and released.
            FileClose(Utility.Utility_AktuelleDatendateiOpenIO)
            UTILITYDateiImZugriffDatenbank(1, Utility.Utility_AktuelleDatendatei)
        Catch ex As Exception
        End Try
        Try
            FileClose(Utility.Utility_AktuelleWORDDatendateiOpenIO)
            UTILITYDateiImZugriffDatenbank(1, Utility.Utility_AktuelleWORDDatendatei)
        Catch ex As Exception
        End Try
        UTILITYLoescheLogDateien("START_Closed", Global_Form2_Berechnen, Global_Form3_Berechnen)

        UTILITYModulBeenden()

    End Sub
    ''' <summary>
    ''' Asks only when there are unsaved changes: Yes lets the close go on and sets Utility_abbruch,
    ''' No cancels the close and the form stays open.
    ''' </summary>
    Private Sub START_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '*** Wurde etwas geändert und nicht gespeichert?

        If Utility.Utility_MussModulGespeichertWerden = True Then
            Utility.Utility_Titel = UDIALOG(0, 1)
            Utility.Utility_Meldung = UDIALOG(0, 20) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & UDIALOG(0, 21)
            Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If Utility.Utility_Result = Windows.Forms.DialogResult.Yes Then
                Utility.Utility_abbruch = True : e.Cancel = False
            Else
                Utility.Utility_abbruch = False : e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps a text box name to its array slot: "ERLAUBT" returns allowed characters from
    ''' erlaubt0/erlaubt1, "EFELDER" returns the field entry from efelder0/efelder1. TEXT0_n uses
    ''' index n of the first array, TEXT1_n of the second.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)

        Utility.Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        ' Names are compared in upper case, so a control name such as "Text0_3" matches "TEXT0_3".
        ' ZusatzNachkommanStelle is always returned as 0. An unknown name or action leaves v1
        ' unchanged.
        aktion = aktion.ToUpper() : TextboxName = TextboxName.ToUpper() : ZusatzNachkommanStelle = 0

        ' Ermittle die zulässigen Eingabezeichen
        Utility.Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT0_0" Then v1 = erlaubt0(0)
            If TextboxName = "TEXT0_1" Then v1 = erlaubt0(1)
            If TextboxName = "TEXT0_2" Then v1 = erlaubt0(2)
            If TextboxName = "TEXT0_3" Then v1 = erlaubt0(3)
            If TextboxName = "TEXT0_4" Then v1 = erlaubt0(4)
            If TextboxName = "TEXT0_5" Then v1 = erlaubt0(5)
            If TextboxName = "TEXT0_6" Then v1 = erlaubt0(6)
            If TextboxName = "TEXT0_7" Then v1 = erlaubt0(7)
            If TextboxName = "TEXT0_8" Then v1 = erlaubt0(8)
            If TextboxName = "TEXT0_9" Then v1 = erlaubt0(9)
            If TextboxName = "TEXT0_10" Then v1 = erlaubt0(10)
            If TextboxName = "TEXT0_11" Then v1 = erlaubt0(11)
            If TextboxName = "TEXT0_12" Then v1 = erlaubt0(12)
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
            If TextboxName = "TEXT1_4" Then v1 = erlaubt1(4)
            If TextboxName = "TEXT1_5" Then v1 = erlaubt1(5)
            If TextboxName = "TEXT1_6" Then v1 = erlaubt1(6)
            If TextboxName = "TEXT1_7" Then v1 = erlaubt1(7)
            If TextboxName = "TEXT1_8" Then v1 = erlaubt1(8)
        End If

        Utility.Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT0_0" Then v1 = efelder0(0)
            If TextboxName = "TEXT0_1" Then v1 = efelder0(1)
            If TextboxName = "TEXT0_2" Then v1 = efelder0(2)
            If TextboxName = "TEXT0_3" Then v1 = efelder0(3)
            If TextboxName = "TEXT0_4" Then v1 = efelder0(4)
            If TextboxName = "TEXT0_5" Then v1 = efelder0(5)
            If TextboxName = "TEXT0_6" Then v1 = efelder0(6)
            If TextboxName = "TEXT0_7" Then v1 = efelder0(7)
            If TextboxName = "TEXT0_8" Then v1 = efelder0(8)
            If TextboxName = "TEXT0_9" Then v1 = efelder0(9)
            If TextboxName = "TEXT0_10" Then v1 = efelder0(10)
            If TextboxName = "TEXT0_11" Then v1 = efelder0(11)
            If TextboxName = "TEXT0_12" Then v1 = efelder0(12)
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
            If TextboxName = "TEXT1_4" Then v1 = efelder1(4)
            If TextboxName = "TEXT1_5" Then v1 = efelder1(5)
            If TextboxName = "TEXT1_6" Then v1 = efelder1(6)
            If TextboxName = "TEXT1_7" Then v1 = efelder1(7)
            If TextboxName = "TEXT1_8" Then v1 = efelder1(8)
        End If

    End Sub

    ''' <summary>
    ''' Marks all results as out of date after an input change: calculation state back to 1, module
    ''' marked as needing save ("T" in the status bar), result box emptied, then calculated values
    ''' blanked through BauBlank.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility.Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper() : aktion = aktion.ToUpper()


        '*** Es müssen alle Berechnungen erneut stattfinden
        Utility.Utility_ErrPos = "02:ErgebnisClear"
        bau.Berechnet = 1 : bau.BerechnetOK = ""
        StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        Utility.Utility_MussModulGespeichertWerden = True : StatusBarPanelSpeicherstatus.Text = "T"

        '*** alle Ergebnisse löschen
        Utility.Utility_ErrPos = "03:ErgebnisClear"
        RTB1.Clear() : RTB1.WordWrap = False

        '*** Jede Eingabe löst alle weteren abhängigen Ergebnisse
        Utility.Utility_ErrPos = "04:ErgebnisClear"
        ' Only keyboard callers reset the partial steps to 1, switch both step buttons to the "no"
        ' image and drop the accessory text; other callers keep those states.
        If Woher = "KEYPRESS" Or Woher = "KEYDOWN" Then
            bau.TeilBerechnet_0 = 1 : bau.TeilBerechnet_1 = 1 : bau.TeilBerechnet_3 = 1 : bau.TeilBerechnet_4 = 1
            btGroessenbestimmung.Image = PNo.Image : btAntriebsbestimmung.Image = PNo.Image
            bau.form6_zubehoer = ""
        End If

        Utility.Utility_ErrPos = "05:ErgebnisClear"
        BauBlank("NURBERECHNETEWERTE")

    End Sub


    ''' <summary>
    ''' Die RichtTextBox erhält einen Ergebnstext.
    ''' </summary>
    Private Sub ErgebnisBelegen(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        ' Writes the result text into RTB1 from the partial step states, where 2 means the step
        ' was completed. The box is writable only while being filled.
        Utility.Utility_ErrPos = "01:ErgebnisBelegen"
        Woher = Woher.ToUpper() : aktion = aktion.ToUpper()

        '*** List-Box löschen
        RTB1.Clear() : RTB1.ReadOnly = False

        ' TeilBerechnet_0 = In Form2
        ' TeilBerechnet_1 = In Form6 wenn Bremse gewählt
        ' TeilBerechnet_3 = In Form7 wenn Antrieb gewählt
        ' TeilBerechnet_4 = In Form7 wenn Antrieb Sonderheiten

        '*** Armatur/Bremse/Größe gewählt, weil Gr_karte an der rq-armatur hängt
        Utility.Utility_ErrPos = "02:ErgebnisBelegen"
        ' A completed size step sets the whole calculation to state 2, shows the "yes" image and
        ' lists the chosen valve.
        If bau.TeilBerechnet_0 = 2 Then
            bau.Berechnet = 2 : StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19) : bau.BerechnetOK = ""
            btGroessenbestimmung.Image = PJa.Image
            FehlerInfoText(0, "", MDIALOG(1, 10), bau.form2_armaturgewaehlt, "")
        Else
            btGroessenbestimmung.Image = PNo.Image
        End If

        '*** Antrieb gewählt, weil Zubehör an der Bremse hängt
        Utility.Utility_ErrPos = "03:ErgebnisBelegen"
        If bau.TeilBerechnet_3 = 2 Then
            btAntriebsbestimmung.Image = PJa.Image
            ' Accessory text is listed only when the brake step is also complete; otherwise the
            ' line appears with an empty value.
            If bau.TeilBerechnet_1 = 2 Then
                FehlerInfoText(0, "", MDIALOG(1, 11), Trim(bau.form6_zubehoer), "")
            Else
                FehlerInfoText(0, "", MDIALOG(1, 11), "", "")
            End If
            ' Drive value 0 and 5 print fixed texts from MDIALOG(1, 15) and MDIALOG(1, 16); any
            ' other value prints the drive name.
            If bau.form7_Agew = 0 Then
                FehlerInfoText(0, "", MDIALOG(1, 12), MDIALOG(1, 15), "")
            ElseIf bau.form7_Agew = 5 Then
                FehlerInfoText(0, "", MDIALOG(1, 12), MDIALOG(1, 16), "")
            Else
                FehlerInfoText(0, "", MDIALOG(1, 12), bau.form7_antrieb, "")
            End If
            FehlerInfoText(0, "", MDIALOG(1, 13), bau.form7_getriebe, "")
            ' The drive specialities line is always written; its value is filled only when step 4
            ' is 2.
            If bau.TeilBerechnet_4 = 2 Then
                FehlerInfoText(0, "", MDIALOG(1, 14), bau.form7_antriebsonderheit, "")
            Else
                FehlerInfoText(0, "", MDIALOG(1, 14), "", "")
            End If
        Else
            btAntriebsbestimmung.Image = PNo.Image
        End If


        Utility.Utility_ErrPos = "99:ErgebnisBelegen"
        '*** ScrollBar zurücksetzen und RichTextBox sperren
        RTB1.ReadOnly = True : RTB1.SelectionStart = 0 : RTB1.ScrollToCaret()
        Text0_0.Focus()

    End Sub

    ''' <summary>
    ''' Sizes the form to the work area but at most 1024 x 768, centers it and centers Panel1 below
    ''' the tool strip. It stores the bounds in the Global_Form variables.
    ''' </summary>
    Private Sub FormPosition()

        ' Any failing step is skipped and the next one runs, so a partly set layout raises no
        ' error.
        On Error Resume Next
        Dim prc As Rectangle, prcSize As System.Drawing.Size

        Utility.Utility_ErrPos = "01:FormPosition"
        TabControl1.SelectedIndex = 0

        '*** Die Größe des Formlar definieren und in Variable merken für spätere Wiederherstellung
        Utility.Utility_ErrPos = "02:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        If Utility_Arbeitsflaeche.Width > 1024 Then
            prcSize.Width = 1024
        Else
            prcSize.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 768 Then
            prcSize.Height = 768
        Else
            prcSize.Height = Utility_Arbeitsflaeche.Height
        End If
        Me.MaximumSize = prcSize : Me.Size = prcSize

        ' Centers the form, e.g. a 1920 x 1080 work area gives size 1024 x 768 and position X 448,
        ' Y 156.
        prc.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        prc.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        prc.Width = Utility_Arbeitsflaeche.Width : prc.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = prc
        Me.AutoScroll = True

        '*** Die Panels müssen erhalten bleiben, weil sonst die Proportion/Zentriertheit verlorengeht
        Panel1.Width = TabControl1.Width + 4 : Panel1.Height = TabControl1.Height + 3
        ' Centers the panel horizontally, and vertically in the client area below the tool strip.
        ' E.g. client height 730, strip 25, panel 600 give (705 - 600) / 2 + 25 = 77.5, which VB
        ' rounds to 78 on assignment.
        Panel1.Left = (ClientSize.Width - Panel1.Width) / 2
        Panel1.Top = ((ClientSize.Height - ToolStrip1.Height) - Panel1.Height) / 2 + ToolStrip1.Height

        '*** Die Lage und Größe des Formlar definieren und in Variable merken für spätere Wiederherstellung
        Utility.Utility_ErrPos = "03.FormPosition"
        ' Keeps the final position and size in the globals and writes the form size out.
        Global_FormLinks = Me.Left : Global_FormOben = Me.Top
        Global_FormBreite = Me.Width : Global_FormHoehe = Me.Height
        UTILITYSchreibe_FormGroesse(Me)

    End Sub

    ''' <summary>
    ''' Refreshes the stored bounds on every move; any error while reading them is ignored.
    ''' </summary>
    Private Sub START_Move(sender As Object, e As EventArgs) Handles MyBase.Move

        '*** Die Lage und Größe des Formlar definieren und in Variable merken für spätere Wiederherstellung
        Try
            Global_FormLinks = Me.Left : Global_FormOben = Me.Top
            Global_FormBreite = Me.Width : Global_FormHoehe = Me.Height
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Delete changes the text without raising KeyPress, so it clears the results here instead.
    ''' </summary>
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text0_0.KeyDown, Text0_1.KeyDown, Text0_2.KeyDown, Text0_3.KeyDown,
            Text0_4.KeyDown, Text0_5.KeyDown, Text0_6.KeyDown, Text0_7.KeyDown, Text0_8.KeyDown, Text0_9.KeyDown,
            Text0_10.KeyDown, Text0_11.KeyDown, Text0_12.KeyDown, Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown, Text1_4.KeyDown, Text1_5.KeyDown, Text1_6.KeyDown, Text1_7.KeyDown, Text1_8.KeyDown

        'INPUT/OUTPUT OK
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            ErgebnisClear("KEYDOWN")
        End If
    End Sub

    ''' <summary>
    ''' Filters each typed character by the box's allowed set and clears the results for every
    ''' accepted character.
    ''' </summary>
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text0_0.KeyPress, Text0_1.KeyPress, Text0_2.KeyPress, Text0_3.KeyPress,
            Text0_4.KeyPress, Text0_5.KeyPress, Text0_6.KeyPress, Text0_7.KeyPress, Text0_8.KeyPress, Text0_9.KeyPress,
            Text0_10.KeyPress, Text0_11.KeyPress, Text0_12.KeyPress, Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_4.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_7.KeyPress, Text1_8.KeyPress
        'INPUT/OUTPUT OK
        Dim EinzelErlaubt As String, ZusatzNachkommaStelle As Integer, Textboxname As String
        Dim aktType As String

        ' Ignored during loading, so values set into the boxes there do not clear results.
        If NichtAusfuehren = True Then Exit Sub

        ' Enter is swallowed and turned into Tab, moving focus to the next control, which also
        ' raises Validating for this box.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ' übernehmen
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        '*** Eingebbare Zeichen in Abhängigkeit der Textbox herausfinden 
        Call DatenZurTextboxErmitteln("EFELDER", sender.name, EinzelErlaubt, ZusatzNachkommaStelle)

        '*** Wenn Numerisch und Punkt, dann abändern auf Komma, falls Komma erlaubt ist
        aktType = Mid(EinzelErlaubt, 1, 1)
        ' For a numeric field, marked by "N" as first character of its field entry, a typed "." or
        ' "," becomes the system decimal separator, e.g. "." becomes "," when Utility_sdecimal is
        ' ",".
        If aktType = "N" Then
            Dim ergChar As String = CStr(e.KeyChar)
            If ergChar = "." And Utility.Utility_sdecimal = "," Then
                e.KeyChar = Utility.Utility_sdecimal
            ElseIf ergChar = "," And Utility.Utility_sdecimal = "." Then
                e.KeyChar = Utility.Utility_sdecimal
            End If
        End If

        Textboxname = sender.name : Textboxname = Textboxname.ToUpper()
        ' The separator swap above happens first, so the converted character is the one checked
        ' here.
        Call DatenZurTextboxErmitteln("ERLAUBT", Textboxname, EinzelErlaubt, ZusatzNachkommaStelle)
        ' An empty allowed string means no filter. Otherwise a character not in the string,
        ' including control characters such as Backspace, beeps and is discarded.
        If EinzelErlaubt <> "" Then
            Dim ergChar As String = CStr(e.KeyChar)
            Dim ergPos As Integer = EinzelErlaubt.IndexOf(ergChar)
            If ergPos = -1 Then
                Beep() : e.Handled = True : Exit Sub
            End If
        End If

        '*** Ab hier muss der Text gelöscht werden
        Call ErgebnisClear("KEYPRESS")


    End Sub

    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text0_0.Enter, Text0_1.Enter, Text0_2.Enter, Text0_3.Enter, Text0_4.Enter, Text0_5.Enter, Text0_6.Enter, Text0_7.Enter, Text0_8.Enter, Text0_9.Enter, Text0_10.Enter, Text0_11.Enter, Text0_12.Enter,
            Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_6.Enter, Text1_7.Enter, Text1_8.Enter
        ' Selects the whole content on entry so typing replaces the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text0_0.Validating, Text0_1.Validating, Text0_2.Validating, Text0_3.Validating, Text0_4.Validating, Text0_5.Validating, Text0_6.Validating, Text0_7.Validating, Text0_8.Validating, Text0_9.Validating, Text0_10.Validating, Text0_11.Validating, Text0_12.Validating,
            Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_7.Validating, Text1_8.Validating
        'INPUT/OUTPUT OK
        Dim TextboxName As String, ergdatei_name As String, Erlaubt As String, EingabeKontrolleOK As Integer
        Dim ergMeldung As String, ergNeuerWert As String, WievieleNachkommastelleninTextbox As Integer

        '*** Den Namen der Textbox ermitteln
        TextboxName = sender.name

        ' The field entry from efelder is passed as the rule for EingabeKontrolle; the decimal
        ' count returned here is always 0.
        Call DatenZurTextboxErmitteln("EFELDER", TextboxName, Erlaubt, WievieleNachkommastelleninTextbox)

        '*** Die Eingabe auf Gültigkeit kontrollieren
        ergdatei_name = sender.Text
        ' EingabeKontrolle returns 0 for OK, 1 for an error and 2 for a warning, together with the
        ' message and the normalized value.
        Call EingabeKontrolle(EingabeKontrolleOK, ergMeldung, Erlaubt, ergdatei_name, ergNeuerWert, WievieleNachkommastelleninTextbox)

        ' An error empties the box and keeps focus there; a warning keeps the text and the focus;
        ' both show the message.
        If EingabeKontrolleOK = 1 Then          ' FEHLER
            sender.Text = ""
            e.Cancel = True : Utility.Utility_Titel = UDIALOG(0, 0)
            Utility.Utility_Meldung = ergMeldung
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        ElseIf EingabeKontrolleOK = 2 Then      ' WARNUNG
            e.Cancel = True : Utility.Utility_Titel = UDIALOG(0, 0)
            Utility.Utility_Meldung = ergMeldung
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            ' Valid input is replaced by the normalized value without trailing blanks.
            sender.Text = RTrim(ergNeuerWert)
        End If

    End Sub

End Class
