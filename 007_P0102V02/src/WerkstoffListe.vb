' Implements a material picker form: on load it labels its controls with UDIALOG(3, n) texts,
' checks that the index file named by Utility_WerkIDX can be found and fills ListBox1 with six
' material groups. Choosing a group rescans the whole index file and lists the matching materials
' in ListBox2. Each record's product-form text goes into ErzeugnisForm under a number appended
' after '|' to its list entry, so the entry still finds its text after the list is sorted.
' Selecting a material shows that text in Label1 and the matching product-form pictures in P1 to
' P6. Button1 searches ListBox2 from the current entry, Button2 hands the chosen entry back
' through WAPRWerkstofflisteWstnr with DialogResult Yes, and ToolStripButton1 answers No.
Imports DatenLibrary.Utility

Public Class WerkstoffListe 'Werkstoffliste (von Wprases aus)

    ''' <summary>
    ''' Sized to indices 0 to 1000 in Load and enlarged in Werkstoffe when more records match.
    ''' </summary>
    Dim ErzeugnisForm() As String

    ''' <summary>
    ''' Answers No without touching WAPRWerkstofflisteWstnr, which Load has already emptied; when
    ''' the form runs as a modal dialog, setting DialogResult closes it.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Me.DialogResult() = DialogResult.No

    End Sub

    Private Sub FormPosition()

        ' With On Error Resume Next each failing statement is skipped and the next one still runs,
        ' so a failed step leaves the form with whatever the earlier steps set.
        On Error Resume Next

        Utility_ErrPos = "01:FormPosition"

        'Position des Fensters importieren oder festlegen
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Me.AutoScroll = False

        'Alle Eigenschaften von Form_nach_groesse_a4_hoch
        Dim D = New System.Drawing.Size
        D.Width = 780
        D.Height = 570

        ' The same 780 by 570 size serves as both maximum and current size, so the user cannot
        ' enlarge the window beyond it.
        Me.MaximumSize = D
        Me.Size = D

        'Zentrieren des Fensters auf deiner Bildschirmoberfläche (Screen)
        Dim WindowSize = New System.Drawing.Rectangle
        ' X and Y center the form in Utility_Arbeitsflaeche: on a work area 1920 wide, (1920 -
        ' 780) / 2 gives X = 570.
        WindowSize.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        WindowSize.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        WindowSize.Width = Utility_Arbeitsflaeche.Width
        WindowSize.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = WindowSize

        ' Called after the defaults above, so whatever it sets on Me comes last and takes
        ' precedence over them.
        UTILITYLeseSetze_FormPosition(Me)

    End Sub

    Private Sub WerkstoffListe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '*************************************************************
        '* WAPR_Win
        '*       Programmiert in Visual Basic .NET 2010
        '*
        '* Beschreibung: Nachbildung von Wprases in .NET
        '* Module      : Werkstoffliste
        '*
        '* 18.12.2015
        '*
        '*************************************************************

        ReDim ErzeugnisForm(1000)

        ' Utility_ErrPos is updated before each step so that error dialogs here and in Werkstoffe
        ' show in their title where the failure happened.
        Utility_ErrPos = "01:STARTWerkstoffliste"

        'Busy-Cursor einschalten
        Cursor.Current() = Cursors.WaitCursor

        '***************************************************************
        '* Formatieren der Anzeige und der Buttonleiste, Tooltips     *
        '* Zuweisen des Hilfe-Namespace                               *
        '***************************************************************
        Utility_ErrPos = "02:STARTWerkstoffliste"

        'Beschriftung Formular
        Me.Text = UDIALOG(3, 0)
        Me.GroupBox1.Text = UDIALOG(3, 2)
        Me.GroupBox2.Text = UDIALOG(3, 3)
        Me.GroupBox3.Text = UDIALOG(3, 4)
        Me.GroupBox4.Text = UDIALOG(3, 37)
        Me.Richtung1.Text = UDIALOG(3, 5)
        Me.Richtung2.Text = UDIALOG(3, 6)

        '***************************************************************
        '* Formatieren der Anzeige und der Buttonleiste, Tooltips     *
        '* Zuweisen des Hilfe-Namespace                               *
        '***************************************************************
        Utility_ErrPos = "03:STARTWerkstoffliste"

        'Tooltips
        Me.ToolStripButton1.ToolTipText = UDIALOG(3, 1)
        Me.ToolTip1.SetToolTip(Me.Button1, UDIALOG(3, 7))
        Me.ToolTip1.SetToolTip(Me.Button2, UDIALOG(3, 35))
        Me.ToolTip1.SetToolTip(Me.Richtung1, UDIALOG(3, 30))
        Me.ToolTip1.SetToolTip(Me.Richtung2, UDIALOG(3, 30))
        Me.ToolTip1.SetToolTip(Me.Label1, UDIALOG(3, 31))
        Me.ToolTip1.SetToolTip(Me.ListBox1, UDIALOG(3, 32))
        Me.ToolTip1.SetToolTip(Me.ListBox2, UDIALOG(3, 33))
        Me.ToolTip1.SetToolTip(Me.Text1_0, UDIALOG(3, 34))

        '****************************************************************
        '* Werte voreinstellen                                         *
        '***************************************************************
        Utility_ErrPos = "04:STARTWerkstoffliste"

        ' Richtung2 starts checked, so Button1 searches downward from the selected entry unless
        ' the user picks Richtung1.
        Richtung1.Checked = fAlse
        Richtung2.Checked = True

        '***************************************************************
        '* Form positionieren, Text für ListBox1 holen, Auswahl 1     *
        '***************************************************************
        Utility_ErrPos = "05:STARTWerkstoffliste"

        'Form positionieren
        FormPosition()

        'Werkstoffindexfile vom Ort der Datei suchen (Directory)

        If UTILITYFindeDatei(Utility_WerkIDX, "") = False Then

            Utility_ErrPos = "06:STARTWerkstoffliste"

            'Fehlermeldung
            Me.Show()
            ' The form is shown before the message so the box has a visible owner. ListBox1 stays
            ' empty on this path, so Werkstoffe never runs and ListBox2 stays empty too.
            Utility_Titel = UDIALOG(0, 0) & " " & "[" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 51) & Utility_NL
            Utility_Meldung = Utility_Meldung & Utility_WerkIDX
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Else

            Utility_ErrPos = "07:STARTWerkstoffliste"
            ' Werkstoffe reads the group number from the text after the first '|' of the chosen
            ' entry, so these six dialog texts decide which filter each row applies.
            ListBox1.Items.Clear()
            ListBox1.Items.Add(UDIALOG(3, 10))
            ListBox1.Items.Add(UDIALOG(3, 11))
            ListBox1.Items.Add(UDIALOG(3, 12))
            ListBox1.Items.Add(UDIALOG(3, 13))
            ListBox1.Items.Add(UDIALOG(3, 14))
            ListBox1.Items.Add(UDIALOG(3, 15))
            ' Setting SelectedIndex raises ListBox1_SelectedIndexChanged, which fills ListBox2 for
            ' the first group while the form is still loading.
            ListBox1.SelectedIndex = 0

        End If

        '***************************************************************
        '* -> STARTWerkstoffliste                                      *
        '***************************************************************
        Utility_ErrPos = "08:STARTWerkstoffliste"
        ' Emptied so that a caller reading WAPRWerkstofflisteWstnr sees an empty string unless
        ' Button2 fills it.
        WAPRWerkstofflisteWstnr = ""
        ' Button2, which hands a material back, appears only when the caller set
        ' WAPRWerkstofflisteMitUebernahme to -1.
        If WAPRWerkstofflisteMitUebernahme = -1 Then Button2.Visible = True

        '***************************************************************
        '* Window anzeigen, Busy-Cursor ausschalten                    *
        '***************************************************************
        Utility_ErrPos = "09:STARTWerkstoffliste"

        'Anzeige einschalten
        Me.Show()

        'Focus aufs Suchtextfeld
        Text1_0.Focus()
        Me.TopMost = fAlse

        'Busy-Cursor ausschalten
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        'Busy-Cursor einschalten
        Cursor.Current() = Cursors.WaitCursor

        ' Each picture gets its own Try because Image may be Nothing, which makes Dispose throw;
        ' one empty box must not stop the others from being cleared.
        Try

            'Bildvorgabe löschen
            P1.Image.Dispose()
            P1.Image = Nothing
            Me.ToolTip1.SetToolTip(P1, "")

        Catch
        End Try

        Try

            'Bildvorgabe löschen
            P2.Image.Dispose()
            P2.Image = Nothing
            Me.ToolTip1.SetToolTip(P2, "")

        Catch
        End Try

        Try

            'Bildvorgabe löschen
            P3.Image.Dispose()
            P3.Image = Nothing
            Me.ToolTip1.SetToolTip(P3, "")

        Catch
        End Try

        Try

            'Bildvorgabe löschen
            P4.Image.Dispose()
            P4.Image = Nothing
            Me.ToolTip1.SetToolTip(P4, "")

        Catch
        End Try

        Try

            'Bildvorgabe löschen
            P5.Image.Dispose()
            P5.Image = Nothing
            Me.ToolTip1.SetToolTip(P5, "")

        Catch
        End Try

        Try

            'Bildvorgabe löschen
            P6.Image.Dispose()
            P6.Image = Nothing
            Me.ToolTip1.SetToolTip(P6, "")

        Catch
        End Try

        Dim Fehler As Integer
        ' Rebuilds ListBox2 for the group now selected; Werkstoffe shows its own error box on
        ' failure.
        Call Werkstoffe(Fehler)

        'Busy-Cursor ausschalten
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Rereads the whole index file on each group change and rebuilds ListBox2 and ErzeugnisForm
    ''' together: entry i of ErzeugnisForm belongs to the list item that ends in i written as five
    ''' digits.
    ''' </summary>
    Private Sub Werkstoffe(ByRef Fehler As Integer)

        '*************************************************************
        '* Entspricht der Prozedur  Werkstoffe von Wprases           *
        '*                                                           *
        '* Werkstoffe                                                *
        '*                                                           *
        '*           Testet, ob die Gruppe eingesetzt wird, und 		 *
        '*           fügt die Elemente den ListBoxen hinzu. 			 *
        '*                                                           *
        '* Aufruf durch: ListBox1_SelectedIndexChanged        		 *
        '*************************************************************

        'Testet, ob die Gruppe eingesetzt wird, und fügt die Elemente den ListBoxen hinzu. 

        Dim inhalt As String = ""
        Dim AktuellerText As String = ""
        Dim WkstSort As String = ""
        Dim SchmBez As String = ""
        Dim WerkstArt As String = ""
        Dim Warm As Short
        Dim Anw As Short
        Dim i As Integer
        Dim Begriff As String = ""
        Dim SelectIndex As Integer
        Dim z As Integer
        Dim AW As String = ""
        Dim IWert As Integer
        Dim FILEWSTIDX As System.IO.StreamReader = Nothing
        Dim UpdateOffen As Boolean = False

        Utility_ErrPos = "01:Werkstoffe"
        Fehler = 0

        Try

            Utility_ErrPos = "02:Werkstoffe"

            'Index des gewählten Eintrags in der Werkstoffgruppenliste
            AktuellerText = ListBox1.SelectedItem.ToString
            ' Without a '|' IndexOf gives -1, so Substring starts at 0 and Val reads the whole
            ' entry; Val gives 0 for text not starting with a number, and group 0 lets no record
            ' through.
            z = AktuellerText.IndexOf("|")
            inhalt = Trim(AktuellerText.Substring(z + 1))
            SelectIndex = Val(inhalt)

            i = 0

            '***************************************************************
            '* Gewählten Filter auf die Dateien anwenden                  *
            '***************************************************************
            Utility_ErrPos = "03:Werkstoffe"

            ' BeginUpdate suspends redrawing while items are added; UpdateOffen records that
            ' EndUpdate is still owed so the Catch can balance it.
            ListBox2.BeginUpdate()
            UpdateOffen = True
            ListBox2.Items.Clear()
            ' Sorting is off while filling, so items keep file order during the loop and are
            ' sorted once at the end.
            ListBox2.Sorted = fAlse

            Utility_ErrPos = "04:Werkstoffe"

            ' The index file is read as code page 1252 text, one fixed-width record per line.
            FILEWSTIDX = New System.IO.StreamReader(Utility_WerkIDX, System.Text.Encoding.GetEncoding(1252))
            inhalt = FILEWSTIDX.ReadLine
            While Not inhalt Is Nothing

                Utility_ErrPos = "05:Werkstoffe"

                inhalt = RTrim(inhalt)
                ' Fixed columns: 1-40 go to WkstSort, 41-80 to SchmBez, 81-120 to AW and 141-180
                ' to WerkstArt; columns 121-140 are not read, and Mid returns a shorter or empty
                ' string when the trimmed line ends early.
                WkstSort = Mid(inhalt, 1, 40)
                SchmBez = Mid(inhalt, 41, 40)
                AW = Mid(inhalt, 81, 40)
                WerkstArt = Mid(inhalt, 141, 40)

                ' Characters 6 and 7 of WerkstArt are taken as character codes into Warm and Anw,
                ' whose bits are tested below. If the record is too short, Mid yields an empty
                ' string, Asc raises an error and the Catch ends the scan of the whole file.
                IWert = Asc(Mid(WerkstArt, 6, 1))
                Warm = CShort(IWert)
                IWert = Asc(Mid(WerkstArt, 7, 1))
                Anw = CShort(IWert)

                ' Group 1 takes records whose WerkstArt character 5 is not 'A', group 12 those
                ' where it is 'A'. Groups 2, 3, 4 and 5 need bittest to yield -1 for bit 0, 1, 2
                ' or 4 of Warm, characters 4 and 5 not 'A' and character 1 not 'E'. Any other
                ' number matches nothing.
                Utility_ErrPos = "06:Werkstoffe"

                'Gussteilgruppe
                If SelectIndex = 1 And Mid(WerkstArt, 5, 1) <> "A" Then GoTo Verfuegbar
                ' VB And does not short-circuit, so every Mid and bittest in these conditions is
                ' evaluated even when SelectIndex differs.
                If SelectIndex = 2 And bittest(Warm, 0) = -1 And
                   Mid(WerkstArt, 4, 1) <> "A" And Mid(WerkstArt, 5, 1) <> "A" And Mid(WerkstArt, 1, 1) <> "E" Then GoTo Verfuegbar
                If SelectIndex = 3 And bittest(Warm, 1) = -1 And
                   Mid(WerkstArt, 4, 1) <> "A" And Mid(WerkstArt, 5, 1) <> "A" And Mid(WerkstArt, 1, 1) <> "E" Then GoTo Verfuegbar
                If SelectIndex = 4 And bittest(Warm, 2) = -1 And
                   Mid(WerkstArt, 4, 1) <> "A" And Mid(WerkstArt, 5, 1) <> "A" And Mid(WerkstArt, 1, 1) <> "E" Then GoTo Verfuegbar
                If SelectIndex = 5 And bittest(Warm, 4) = -1 And
                   Mid(WerkstArt, 4, 1) <> "A" And Mid(WerkstArt, 5, 1) <> "A" And Mid(WerkstArt, 1, 1) <> "E" Then GoTo Verfuegbar
                If SelectIndex = 12 And Mid(WerkstArt, 5, 1) = "A" Then GoTo Verfuegbar
                GoTo Nichtverfuegbar

Verfuegbar:

                Utility_ErrPos = "07:Werkstoffe"

                ' i counts only records that passed the filter, so beyond index 1000 the array
                ' grows one slot at a time, with Preserve keeping the earlier texts.
                If i > UBound(ErzeugnisForm) Then ReDim Preserve ErzeugnisForm(i)
                ErzeugnisForm(i) = ""
                ' When bittest yields -1 for bit 7 of Anw, only UDIALOG(3, 45) is stored and bits
                ' 0 to 4 are skipped. Otherwise each set bit appends its label, 46 to 50, plus
                ' three spaces, so bits 0 and 2 give the texts 46 and 48.
                If bittest(Anw, 7) = -1 Then
                    ErzeugnisForm(i) = UDIALOG(3, 45) & "   "
                    GoTo erzeugnisform
                End If
                If bittest(Anw, 0) = -1 Then ErzeugnisForm(i) = ErzeugnisForm(i) & UDIALOG(3, 46) & "   "
                If bittest(Anw, 1) = -1 Then ErzeugnisForm(i) = ErzeugnisForm(i) & UDIALOG(3, 47) & "   "
                If bittest(Anw, 2) = -1 Then ErzeugnisForm(i) = ErzeugnisForm(i) & UDIALOG(3, 48) & "   "
                If bittest(Anw, 3) = -1 Then ErzeugnisForm(i) = ErzeugnisForm(i) & UDIALOG(3, 49) & "   "
                If bittest(Anw, 4) = -1 Then ErzeugnisForm(i) = ErzeugnisForm(i) & UDIALOG(3, 50) & "   "

erzeugnisform:

                Utility_ErrPos = "08:Werkstoffe"

                ' The text is padded to exactly 200 characters and followed by '|' and i in five
                ' digits, e.g. i = 7 gives '|00007'. With the suffix always in the same column,
                ' sorting orders by the material text and the suffix still leads back to
                ' ErzeugnisForm(i).
                Begriff = RTrim(WkstSort & " " & SchmBez & " " & AW)
                Begriff = Begriff & Space(200)
                Begriff = Mid(Begriff, 1, 200) & "|" & Format(i, "00000")
                ListBox2.Items.Add(Begriff)

                i = i + 1

Nichtverfuegbar:
                inhalt = FILEWSTIDX.ReadLine
            End While

            Utility_ErrPos = "09:Werkstoffe"
            FILEWSTIDX.Close()
            ' The Sorted setter resorts the items already in the list; it is switched on only for
            ' two or more items.
            If ListBox2.Items.Count > 1 Then ListBox2.Sorted = True
            ListBox2.EndUpdate()
            UpdateOffen = False

            Utility_ErrPos = "10:Werkstoffe"

            'Text für Standard anzeigen
            If ListBox2.Items.Count > 0 Then
                ' Selecting the first sorted item also raises ListBox2_SelectedIndexChanged, which
                ' loads the matching pictures.
                ListBox2.SelectedIndex = 0
                AktuellerText = ListBox2.SelectedItem.ToString
                z = AktuellerText.IndexOf("|")
                inhalt = Trim(AktuellerText.Substring(z + 1, 5))
                IWert = Val(inhalt)
                Label1.Text = ErzeugnisForm(IWert)
            Else
                Label1.Text = ""
            End If

        Catch ex As Exception

            ' The reader is closed and EndUpdate is called only if BeginUpdate is still pending;
            ' ListBox2 keeps the items added before the failure, and the exception text is shown
            ' with Utility_ErrPos in the title.
            If Not FILEWSTIDX Is Nothing Then FILEWSTIDX.Close()
            If UpdateOffen Then ListBox2.EndUpdate()
            Utility_Titel = UDIALOG(0, 0) & " " & "[" & Utility_ErrPos & "]"
            'Gib die MeldungNr aus Protokoll aus
            Utility_Meldung = ex.ToString()
            'Zeige die Dialogbox an und warte weiter auf die Benutzereingabe
            Utility_Antwort = MsgBox(Utility_Meldung, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), Utility_Titel)

        End Try

    End Sub

    ''' <summary>
    ''' Reads the five-digit suffix of the selected item, shows ErzeugnisForm of that number in
    ''' Label1 and shows one picture for each product-form label found in that text.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

        Dim i As Integer
        Dim AktuellerText As String = ""
        Dim Suchtext As String = ""

        Try

            'Index des gewählten Eintrags in der Werkstoffgruppenliste
            AktuellerText = ListBox2.SelectedItem.ToString
            ' When nothing is selected, SelectedItem is Nothing and ToString throws; the outer
            ' Catch ends the handler without a message.
            i = AktuellerText.IndexOf("|")
            AktuellerText = Trim(AktuellerText.Substring(i + 1, 5))
            i = Val(AktuellerText)
            Label1.Text = ErzeugnisForm(i)
            ' Uppercased so the label search below ignores case; each label is uppercased and
            ' trimmed the same way.
            Suchtext = UCase(ErzeugnisForm(i))

            'Bildvorgabe löschen
            Try
                'Bildvorgabe löschen
                P1.Image.Dispose()
                P1.Image = Nothing
                Me.ToolTip1.SetToolTip(P1, "")
            Catch
            End Try

            Try
                'Bildvorgabe löschen
                P2.Image.Dispose()
                P2.Image = Nothing
                Me.ToolTip1.SetToolTip(P2, "")
            Catch
            End Try

            Try
                'Bildvorgabe löschen
                P3.Image.Dispose()
                P3.Image = Nothing
                Me.ToolTip1.SetToolTip(P3, "")
            Catch
            End Try

            Try
                'Bildvorgabe löschen
                P4.Image.Dispose()
                P4.Image = Nothing
                Me.ToolTip1.SetToolTip(P4, "")
            Catch
            End Try

            Try
                'Bildvorgabe löschen
                P5.Image.Dispose()
                P5.Image = Nothing
                Me.ToolTip1.SetToolTip(P5, "")
            Catch
            End Try

            Try
                'Bildvorgabe löschen
                P6.Image.Dispose()
                P6.Image = Nothing
                Me.ToolTip1.SetToolTip(P6, "")
            Catch
            End Try

            Try
                ' A picture is loaded only if its label, UDIALOG(3, 45) to (3, 50), occurs in the
                ' text; a label that trims to empty is found at position 0 and always shows. A
                ' missing BMP throws and leaves only that box empty.
                If Suchtext.IndexOf(Trim(UCase(UDIALOG(3, 45)))) < 0 Then GoTo kein_Gussteil
                P1.Image() = Image.FromFile(Utility_ProgPfadSystemBilder & "GUSSTEIL.BMP")
                ToolTip1.SetToolTip(P1, UDIALOG(3, 36) & UDIALOG(3, 45))

kein_Gussteil:

            Catch
            End Try

            Try
                If Suchtext.IndexOf(Trim(UCase(UDIALOG(3, 46)))) < 0 Then GoTo kein_Blech
                P2.Image() = Image.FromFile(Utility_ProgPfadSystemBilder & "BLECH.BMP")
                ToolTip1.SetToolTip(P2, UDIALOG(3, 36) & UDIALOG(3, 46))

kein_Blech:

            Catch
            End Try

            Try
                If Suchtext.IndexOf(Trim(UCase(UDIALOG(3, 47)))) < 0 Then GoTo kein_Rohr
                P3.Image() = Image.FromFile(Utility_ProgPfadSystemBilder & "ROHR.BMP")
                ToolTip1.SetToolTip(P3, UDIALOG(3, 36) & UDIALOG(3, 47))

kein_Rohr:

            Catch
            End Try

            Try
                If Suchtext.IndexOf(Trim(UCase(UDIALOG(3, 48)))) < 0 Then GoTo kein_Schmiedeteil
                P4.Image() = Image.FromFile(Utility_ProgPfadSystemBilder & "SCHMIEDETEIL.BMP")
                ToolTip1.SetToolTip(P4, UDIALOG(3, 36) & UDIALOG(3, 48))

kein_Schmiedeteil:

            Catch
            End Try

            Try
                If Suchtext.IndexOf(Trim(UCase(UDIALOG(3, 49)))) < 0 Then GoTo kein_Stabstahl
                P5.Image() = Image.FromFile(Utility_ProgPfadSystemBilder & "STABSTAHL.BMP")
                ToolTip1.SetToolTip(P5, UDIALOG(3, 36) & UDIALOG(3, 49))

kein_Stabstahl:

            Catch
            End Try

            Try
                If Suchtext.IndexOf(Trim(UCase(UDIALOG(3, 50)))) < 0 Then GoTo kein_Draht
                P6.Image() = Image.FromFile(Utility_ProgPfadSystemBilder & "DRAHT.BMP")
                ToolTip1.SetToolTip(P6, UDIALOG(3, 36) & UDIALOG(3, 50))

kein_Draht:

            Catch
            End Try

        Catch ex As Exception

            'keine wirkliche Fehlerroutine, da beim Start und Abbruch durch Fehler ansonsten Meldung folgt
        End Try

    End Sub

    ''' <summary>
    ''' sender is late bound, which needs Option Strict Off; selecting the whole text lets a new
    ''' search term replace the old one as soon as the user types.
    ''' </summary>
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_0.Enter

        'Markiert den gesamten Text im Suchfeld
        sender.SelectionStart = 0
        sender.SelectionLength() = Len(sender.Text)

    End Sub

    ''' <summary>
    ''' Searches ListBox2 for the text in Text1_0, starting one entry past the selection in the
    ''' chosen direction, and leaves the first hit selected, so repeated clicks step on to the next
    ''' hit.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim Suchtext As String = ""
        Dim Listbox2Inhalt As String = ""
        Dim MinText As Integer
        Dim MaxText As Integer
        Dim Schritt As Integer
        Dim Schleife As Integer
        Dim Zaehler As Integer
        Dim Merker As Integer
        Dim i As Integer

        'Busy-Cursor einschalten
        Cursor.Current() = Cursors.WaitCursor

        Utility_ErrPos = "01:Button1_Click"

        'Suchtext holen
        Suchtext = Trim(Text1_0.Text)

        'Gibt es überhaupt einen Suchtext?
        If Len(Suchtext) = 0 Or Suchtext = Space(Len(Suchtext)) Then

            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = UDIALOG(3, 8)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Text1_0.Focus()

        Else    'gibt es wie vorgesehen

            Utility_ErrPos = "02:Button1_Click"

            'Suchwerte festlegen

            'Welchen Eintrag hat der Benutzer gewählt
            Merker = ListBox2.SelectedIndex()

            ' Upward the loop runs from the entry above the selection down to 0; with the first
            ' entry or nothing selected, MinText is -1 and the loop from -1 to 0 with step -1
            ' makes no pass.
            If Richtung1.Checked Then

                'Suche nach oben
                MaxText = 0
                MinText = ListBox2.SelectedIndex() - 1 'Es wird schon im aktuellen Eintrag gesucht
                If MinText < -1 Then MinText = -1
                Schritt = -1

                'ProgressBar sichtbar machen und initialisieren
                Schleife = MinText - MaxText
                If Schleife = 0 Then Schleife = 1

            ElseIf Richtung2.Checked Then

                'Suche nach unten
                MinText = ListBox2.SelectedIndex() + 1 'Es wird schon im aktuellen Eintrag gesucht
                ' Downward the loop runs from the entry below the selection, 0 when nothing is
                ' selected, to the last one; at the last entry MinText exceeds MaxText and no pass
                ' runs.
                MaxText = ListBox2.Items.Count() - 1
                Schritt = 1

                'ProgressBar sichtbar machen und initialisieren
                Schleife = MaxText - MinText
                If Schleife = 0 Then Schleife = 1

            End If

            Utility_ErrPos = "03:Button1_Click"

            'Dialogelemente vorbereiten
            PB1.Minimum = 0
            ' One bar step per pass: 10 items, entry 3 selected, searching down gives i from 4 to
            ' 9, Schleife 5, Maximum 6 and six steps. A Schleife raised from 0 to 1 leaves room to
            ' spare, and a negative one comes with an empty loop, so Value never passes Maximum.
            PB1.Maximum = Schleife + 1
            PB1.Visible = True
            PB1.Refresh()

            Utility_ErrPos = "04:Button1_Click"

            ' Zaehler becomes -1 on a hit. Suchtext is then reread untrimmed and only trailing
            ' spaces are cut at the comparison, so leading spaces stay part of the search.
            Zaehler = 0
            'Suchtext dem Suchbutton entnehmen und ListBox1 durchsuchen
            Suchtext = Me.Text1_0.Text

            'die Prozedur fürs Suchen in der ListBox
            ListBox2.BeginUpdate()

            For i = MinText To MaxText Step Schritt

                'ProgressBar aktualisieren
                PB1.Value = PB1.Value + 1

                If Suchtext <> "" Then
                    ' Each candidate is selected in turn, which raises
                    ' ListBox2_SelectedIndexChanged for every entry passed. The item text includes
                    ' the padding and the '|' suffix, so a search for digits can also hit that
                    ' suffix number.
                    ListBox2.SelectedIndex = i
                    Listbox2Inhalt = ListBox2.SelectedItem.ToString
                    If InStr(Listbox2Inhalt, RTrim(Suchtext)) > 0 Then
                        ListBox2.SelectedIndex = i
                        Zaehler = -1
                        Exit For
                    End If
                End If

            Next i

            ListBox2.EndUpdate()

            ' The loop leaves the last entry tried selected, so without a hit the selection
            ' returns to Merker, the entry chosen before the search.
            If Zaehler = 0 Then

                'Liste f1 nach anfang formatiern u Programmende
                ListBox2.SelectedIndex = Merker

                'Suchergebnis melden bei Fehler
                Utility_Titel = UDIALOG(0, 1) 'Zusatzinformationen
                Utility_Meldung = UDIALOG(3, 9) 'Die Suche führte zu keinem Ergebnis
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If

        'nach Suche wieder aufraeumen
        PB1.Value = 0
        PB1.Visible = False
        Text1_0.Focus()

        'Busy-Cursor ausschalten
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Hands back the full item text, with its 200-character padding and '|' suffix; with no
    ''' selection SelectedItem is Nothing, the call throws and an empty string is stored instead.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click

        Try
            WAPRWerkstofflisteWstnr = ListBox2.SelectedItem.ToString
        Catch
            WAPRWerkstofflisteWstnr = ""
        End Try
        ' Yes tells the caller that WAPRWerkstofflisteWstnr holds the choice.
        Me.DialogResult() = DialogResult.Yes

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button3.Click

        Utility_ErrPos = "01:Button3_Click"

        Dim Suchname As String = ""

        Suchname = "VGWST.PDF"
        ' Help directory and file name are joined and uppercased before WaprUtility.WAPRPDFStarten
        ' is asked to open the document.
        Suchname = UCase(Trim(Utility_ProgPfadSystemHilfe & Suchname))

        WaprUtility.WAPRPDFStarten(Suchname)

    End Sub

End Class
