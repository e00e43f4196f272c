' Part of the START form: decides whether a record's text fields match typed search words, loads a
' stored cover-sheet record from a binary file, and lists, colours or removes data folders in a
' tree by their age in days. A double-click on a row of LVReport2 takes that row's data path,
' stores it in Utility.Utility_KomPfadDaten and in the saved last directory, switches to the
' second tab and then runs the refresh routines. Key presses in the search boxes and clicks on the
' filter checkboxes empty the matching result list whenever the criteria change. Each routine
' writes a step marker into Utility.Utility_ErrPos as it goes. The two folder routines share the
' age threshold and the time-source setting held in Utility.
Imports System.IO

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CB1_0 to CB1_12 each limit TextGefunden to one field; ticking any of them switches it from
    ''' whole-record matching to per-field matching.
    ''' </summary>
    Friend WithEvents CB1_10 As System.Windows.Forms.CheckBox
    Friend WithEvents CB1_11 As System.Windows.Forms.CheckBox
    Friend WithEvents CB1_12 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelAusgabesprache1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Receives one line per examined or removed folder: the age in days, the padded path and the
    ''' time stamp that was used.
    ''' </summary>
    Friend WithEvents InfoLB8 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Receives the explanatory lines that PrintRecursive2 and VorhandeneDatenDirsAusblenden write
    ''' about the age threshold and the time source.
    ''' </summary>
    Friend WithEvents Infolb8_1 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Decides whether one record matches the search text. The result is an Integer assigned from
    ''' Boolean values, so a match yields True converted to -1 and no match yields 0.
    ''' </summary>
    Private Function TextGefunden(ByVal SuchText As String,
                                  ByVal bez As String, ByVal titel As String, ByVal anlage As String,
                                  ByVal kunde As String, ByVal bestellnummer As String, ByVal auslegungsdaten As String, ByVal anlagenkennzeichen As String,
                                  ByVal spezifikation As String, ByVal kommission1 As String, ByVal dokunr As String, ByVal welvenortyp As String,
                                  ByVal erstellt As String, ByVal geprueft As String, ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String,
                                  ByVal w1 As String, ByVal w2 As String, ByVal w3 As String, ByVal w4 As String, ByVal w5 As String, ByVal w6 As String) As Integer

        Dim t1A As String
        Dim I As Integer
        Dim DX As Integer
        Dim daten As String

        Dim SText1() As String
        Dim AnzSText1 As Integer
        Dim Pos1 As Integer
        Dim AnzahlCheckBoxes As Integer

        daten = ""
        Utility.Utility_ErrPos = "01:TextGefunden"

        TextGefunden = False
        ' Blank search text matches every record.
        If Trim(SuchText) = "" Then
            TextGefunden = True
            Exit Function
        End If

        'Zuerst alles auf Grossbuchstaben
        Utility.Utility_ErrPos = "02:TextGefunden"
        ' The search text and all fields are trimmed and upper-cased so the comparison ignores
        ' case and outer spaces.
        SuchText = UCase(Trim(SuchText))
        bez = UCase(Trim(bez))
        titel = UCase(Trim(titel))
        anlage = UCase(Trim(anlage))
        kunde = UCase(Trim(kunde))
        bestellnummer = UCase(Trim(bestellnummer))
        auslegungsdaten = UCase(Trim(auslegungsdaten))
        anlagenkennzeichen = UCase(Trim(anlagenkennzeichen))

        spezifikation = UCase(Trim(spezifikation))
        kommission1 = UCase(Trim(kommission1))
        dokunr = UCase(Trim(dokunr))
        welvenortyp = UCase(Trim(welvenortyp))

        erstellt = UCase(Trim(erstellt))
        geprueft = UCase(Trim(geprueft))

        t1 = UCase(Trim(t1))
        t2 = UCase(Trim(t2))
        t3 = UCase(Trim(t3))
        t4 = UCase(Trim(t4))
        t5 = UCase(Trim(t5))
        t6 = UCase(Trim(t6))

        w1 = UCase(Trim(w1))
        w2 = UCase(Trim(w2))
        w3 = UCase(Trim(w3))
        w4 = UCase(Trim(w4))
        w5 = UCase(Trim(w5))
        w6 = UCase(Trim(w6))

        'Dann alles rein in eine t1A "kein Leerzeichen" -Variable = daten
        Utility.Utility_ErrPos = "04:TextGefunden"
        ' The fields are joined without a separator, so a word can also match across the join of
        ' two neighbouring fields: bez "PUMPE" and titel "ANLAGE" give "PUMPEANLAGE", which
        ' contains "EAN".
        daten = ""
        daten &= bez
        daten &= titel
        daten &= anlage
        daten &= kunde
        daten &= bestellnummer
        daten &= auslegungsdaten
        daten &= anlagenkennzeichen

        daten &= spezifikation
        daten &= kommission1
        daten &= dokunr
        daten &= welvenortyp

        daten &= erstellt
        daten &= geprueft

        daten &= t1
        daten &= t2
        daten &= t3
        daten &= t4
        daten &= t5
        daten &= t6

        daten &= w1
        daten &= w2
        daten &= w3
        daten &= w4
        daten &= w5
        daten &= w6


        ' w only records whether any field checkbox is ticked. It stays 0 when none is and becomes
        ' True (-1) otherwise, and this picks one of the two matching modes below.
        Dim w As Integer = 0
        If CB1_0.Checked Then w = True
        If CB1_1.Checked Then w = True
        If CB1_2.Checked Then w = True
        If CB1_3.Checked Then w = True
        If CB1_4.Checked Then w = True
        If CB1_5.Checked Then w = True
        If CB1_6.Checked Then w = True
        If CB1_7.Checked Then w = True
        If CB1_8.Checked Then w = True
        If CB1_9.Checked Then w = True
        If CB1_10.Checked Then w = True
        If CB1_11.Checked Then w = True
        If CB1_12.Checked Then w = True

        Utility.Utility_ErrPos = "05:TextGefunden"
        If w = 0 Then
            'Ohne Checkbox
            SText1 = Split(SuchText)
            Pos1 = 0
            AnzSText1 = UBound(SText1) + 1
            For I = 1 To AnzSText1
                t1A = UCase(Trim(SText1(I - 1)))
                DX = InStr(daten, t1A)
                If DX > 0 Then
                    Pos1 = Pos1 + 1
                End If
            Next I
            ' Pos1 counts the words that were found, and only a full count is a match. "PUMPE 400"
            ' against text that contains PUMPE but not 400 gives 1 of 2 and fails.
            If Pos1 = AnzSText1 Then
                TextGefunden = True
            End If

            'Ende ohne Checkbox
        Else
            'Mit Checkboxen
            Utility.Utility_ErrPos = "06:TextGefunden"

            ' Per-field mode: the number of ticked boxes is the number of fields that must each
            ' produce a hit.
            AnzahlCheckBoxes = 0
            If CB1_0.Checked Then AnzahlCheckBoxes += 1
            If CB1_1.Checked Then AnzahlCheckBoxes += 1
            If CB1_2.Checked Then AnzahlCheckBoxes += 1
            If CB1_3.Checked Then AnzahlCheckBoxes += 1
            If CB1_4.Checked Then AnzahlCheckBoxes += 1
            If CB1_5.Checked Then AnzahlCheckBoxes += 1
            If CB1_6.Checked Then AnzahlCheckBoxes += 1
            If CB1_7.Checked Then AnzahlCheckBoxes += 1
            If CB1_8.Checked Then AnzahlCheckBoxes += 1
            If CB1_9.Checked Then AnzahlCheckBoxes += 1
            If CB1_10.Checked Then AnzahlCheckBoxes += 1
            If CB1_11.Checked Then AnzahlCheckBoxes += 1
            If CB1_12.Checked Then AnzahlCheckBoxes += 1

            ' Here empty entries are dropped, so several spaces between words do not create extra
            ' search words.
            SText1 = SuchText.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Pos1 = 0
            AnzSText1 = UBound(SText1) + 1

            ' Each ticked field is tested on its own after both the field and each word go through
            ' UTILITYStringReplace with a space and an empty string. The field counts once as soon
            ' as any search word occurs in it, because Exit For leaves the word loop.
            If CB1_0.Checked Then 'Nur nach Bezeichnung
                ' daten is overwritten here, so the joined text built above plays no part in this
                ' mode.
                daten = bez
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)
                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_1.Checked Then 'Nur nach Titel
                daten = titel
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_2.Checked Then 'Nur nach Anlage
                daten = anlage
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_3.Checked Then 'Nur nach Kunde
                daten = kunde
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_4.Checked Then 'Nur nach Bestellnummer
                daten = bestellnummer
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_5.Checked Then 'Nur nach Auslegungsdaten
                daten = auslegungsdaten
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_6.Checked Then 'Nur nach Anlagenkennzeichen
                daten = anlagenkennzeichen
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_7.Checked Then 'Nur nach Spezifikation
                daten = spezifikation
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_8.Checked Then 'Nur nach Kommission oder Auftrag
                daten = kommission1
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_9.Checked Then 'Nur Nach Dokumentennummer
                daten = dokunr
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_10.Checked Then 'Nur nach Welvenortyp
                daten = welvenortyp
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_11.Checked Then 'Ersteller Mappe
                daten = erstellt
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If
            If CB1_12.Checked Then 'Prüfer Mappe
                daten = geprueft
                UTILITYStringReplace(" ", "", daten)
                For I = 1 To AnzSText1
                    t1A = UCase(Trim(SText1(I - 1)))
                    UTILITYStringReplace(" ", "", t1A)
                    DX = InStr(daten, t1A)

                    If DX > 0 Then
                        Pos1 = Pos1 + 1
                        Exit For
                    End If
                Next I
            End If


            ' The record matches only if every ticked field matched at least one word. With
            ' Bezeichnung and Kunde ticked and the words "PUMPE MUELLER", a bez containing PUMPE
            ' and a kunde containing MUELLER give Pos1 = 2 = AnzahlCheckBoxes. If kunde contains
            ' neither word, Pos1 = 1 and the record is rejected.
            If (Pos1 = AnzahlCheckBoxes) Then
                TextGefunden = True
            End If

            'Ende mit Checkbox
        End If

        Exit Function

    End Function

    ''' <summary>
    ''' Loads the stored cover-sheet record from Datendatei into BauDeckblatt with a binary FileGet.
    ''' The result is True unless the read throws, and a missing file also returns True and leaves
    ''' BauDeckblatt as it was.
    ''' </summary>
    Private Function VorhandeneDatenDeckblatt_Erweitert(ByVal Datendatei As String) As Boolean

        Dim FF As Integer

        Try
            Utility.Utility_ErrPos = "01:VorhandeneDatenDeckblatt_Erweitert"
            VorhandeneDatenDeckblatt_Erweitert = True

            If UTILITYFindeDatei(Datendatei, "") = True Then
                FF = FreeFile()
                FileOpen(FF, Datendatei, OpenMode.Binary)
                FileGet(FF, BauDeckblatt)
                FileClose(FF)
            End If
        Catch ex As Exception
            ' On failure the file is closed if a handle was taken, BauDeckblatt is reset through
            ' Initialize and False is returned.
            If FF <> 0 Then FileClose(FF)
            BauDeckblatt.Initialize()
            VorhandeneDatenDeckblatt_Erweitert = False
        End Try

    End Function

    ''' <summary>Rekursive Funktion zur Ausgabe von Treeview Knoten in der Listbox DatenOrdnerLB Ablauf</summary>
    Private Sub PrintRecursive1(ByVal n As TreeNode)

        Dim tn As TreeNode
        On Error Resume Next

        Utility.Utility_ErrPos = "01:PrintRecursive1"
        ' Walks the tree depth-first and adds each node's full path before those of its children,
        ' so a folder is listed above its subfolders. On Error Resume Next lets the walk carry on
        ' past a failing node.
        DatenordnerLB.Items.Add(n.FullPath)
        For Each tn In n.Nodes
            PrintRecursive1(tn)
        Next

    End Sub

    Private Sub LVReport2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVReport2.DoubleClick
        Dim KomPfadDaten As String = ""
        Dim Meldungsdatei As String = ""
        Utility.Utility_ErrPos = "01:LVReport2_DoubleClick"

        Dim IX As Integer
        Dim Row As Integer = -1
        ' Finds the first selected row. With none selected the handler jumps to the end, which
        ' only restores the default cursor.
        For IX = 0 To LVReport2.Items.Count - 1
            If (LVReport2.Items.Item(IX).Selected = True) Then
                Row = IX
                Exit For
            End If
        Next IX
        If Row = -1 Then
            GoTo ERROR_Renamed
        End If

        'Komission/Auftrag einlesen
        Utility.Utility_ErrPos = "02:LVReport2_DoubleClick"
        ' Columns 21 and 22 of the row carry the data path and the report file path that the rest
        ' of the handler works with.
        KomPfadDaten = Me.LVReport2.Items(Row).SubItems(21).Text
        Meldungsdatei = Me.LVReport2.Items(Row).SubItems(22).Text

        Utility.Utility_ErrPos = "03:LVReport2_DoubleClick"

        'Existiert die Datei noch
        If RB1_0.Checked = True Then
            If UTILITYFindeDatei(Meldungsdatei, "") = False Then
                Utility.Utility_Titel = MDIALOG(1, 0)
                Utility.Utility_Meldung = MDIALOG(1, 161) & Utility.Utility_NL
                Utility.Utility_Meldung &= Meldungsdatei
                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility.Utility_Titel)
                GoTo ERROR_Renamed
            End If
        End If

        Utility.Utility_ErrPos = "04:LVReport2_DoubleClick"
        ' Switches to the tab at index 1 and repaints it before the data is loaded.
        TabControlBABSY.SelectedIndex = 1
        TabControlBABSY.Refresh()

        Utility.Utility_ErrPos = "05:LVReport2_DoubleClick"
        Utility.Utility_KomPfadDaten = KomPfadDaten
        ' Adds a trailing backslash when one is missing, e.g. "D:\DATEN\K12" becomes
        ' "D:\DATEN\K12\". An existing backslash is kept.
        If Microsoft.VisualBasic.Right(Utility.Utility_KomPfadDaten, 1) <> "\" Then Utility.Utility_KomPfadDaten &= "\"
        InfoLabel3.Text = Utility.Utility_KomPfadDaten

        ' The new path is saved as the last directory and the saved last file is cleared, both
        ' before the refresh routines run.
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Utility.Utility_KomPfadDaten)
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, "")

        ' These refresh calls receive no path argument, so Utility.Utility_KomPfadDaten must
        ' already hold the new path at this point.
        VorhandeneDatenDirs("", "")
        VorhandeneDaten("AKTUALISIEREN_05:LVReport2_DoubleClick", 0)
        HomeKomPfadDaten("LVReport2.DoubleClick")

' Both the normal path and every early exit end here, so the cursor is reset to the default in
' each case.
ERROR_Renamed:
        Utility.Utility_ErrPos = "99:LVReport2_DoubleClick"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

    End Sub

    ''' <summary>
    ''' Any key press in the first search box empties the previous results and their label, so hits
    ''' for older search text are removed.
    ''' </summary>
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_0.KeyPress
        LVReport2.Items.Clear()
        Label10.Text = ""
    End Sub

    ''' <summary>
    ''' Does the same for the second search box, its result list LVReport3 and Label9.
    ''' </summary>
    Private Sub Text1_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_1.KeyPress
        LVReport3.Items.Clear()
        Label9.Text = ""
    End Sub

    ''' <summary>
    ''' Ticking or unticking one of these field filters likewise clears the result list and its
    ''' label.
    ''' </summary>
    Private Sub CB1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CB1_9.Click, CB1_8.Click, CB1_7.Click, CB1_6.Click, CB1_5.Click, _
    CB1_4.Click, CB1_3.Click, CB1_2.Click, CB1_1.Click, CB1_0.Click

        LVReport2.Items.Clear()
        Label10.Text = ""
    End Sub

    ''' <summary>
    ''' The CB2 filters clear the second result list in the same way.
    ''' </summary>
    Private Sub CB2_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB2_4.Click, CB2_3.Click, _
    CB2_2.Click, CB2_1.Click, CB2_0.Click

        LVReport3.Items.Clear()
        Label9.Text = ""
    End Sub
    ''' <summary>
    ''' Clicking Panel2 or any of these info labels hides Panel1 if it is showing.
    ''' </summary>
    Private Sub LabelInfo1_0_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Panel2.Click, LabelInfo1_0.Click, LabelInfo1_3.Click, _
    LabelInfo1_2.Click, LabelInfo1_1.Click, LabelInfo1_4.Click, LabelInfo1_5.Click, LabelInfo1_6.Click, _
    LabelInfo1_7.Click, LabelInfo1_8.Click, LabelInfo1_9.Click
        If Panel1.Visible = True Then 'Ansonsten kann es einen Fehler geben aus welchem der Text des Menüs erfolgt
            Panel1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the options dialog modally and disposes it once it closes. The three language labels
    ''' are then rebuilt from UDIALOG row 7 using Utility.Utility_DruckSprache as it stands after
    ''' the dialog, so a changed output language shows at once.
    ''' </summary>
    Private Sub LabelAusgabesprache1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles LabelAusgabesprache.Click, LabelAusgabesprache2.Click

        Dim O As New Optionen
        Utility.Utility_Result = O.ShowDialog()
        O.Dispose()

        LabelAusgabesprache.Text = UDIALOG(7, 0) & UDIALOG(7, Utility.Utility_DruckSprache)
        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility.Utility_DruckSprache)
        LabelAusgabesprache2.Text = UDIALOG(7, 0) & UDIALOG(7, Utility.Utility_DruckSprache)
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Colours folders by age. It walks the tree depth-first and paints a node blue when its age in
    ''' days reaches Utility.UTILITY_AnzahlTageFuerArchivierung, except for the node whose path
    ''' equals ordner.
    ''' </summary>
    Private Sub PrintRecursive2(ByVal n As TreeNode, ByVal ordner As String)

        Dim tn As TreeNode
        Dim daten As String = ""
        Dim datenB As String = ""
        Dim creationdate As DateTime
        Dim Jetzt As DateTime
        Dim AnzahlTage As Long
        Dim dc As Color
        Dim AnzTage As Integer = Utility.UTILITY_AnzahlTageFuerArchivierung

        On Error Resume Next

        Utility.Utility_ErrPos = "01:PrintRecursive2"
        ' ordner is normalised the same way as the node paths (trimmed, upper case, one trailing
        ' backslash removed) so the plain string comparison below can match.
        ordner = Trim(UCase(ordner))
        If Mid(ordner, Len(ordner), 1) = "\" Then
            ordner = Mid(ordner, 1, Len(ordner) - 1)
        End If

        ' The info list is cleared and refilled on each recursive call, so after the walk it holds
        ' one copy of these lines.
        Infolb8_1.Items.Clear()
        daten = "Alle Datenordner die " & CType(AnzTage, String) & " Tage oder älter sind werden Blau dargestellt"
        Infolb8_1.Items.Add(daten)
        If Utility.UTILITY_AnzahlTageAktion = 1 Then
            daten = "Auswertung der Datenordner erfolgt mif dem Parameter = GetCreationTime"
            Infolb8_1.Items.Add(daten)
        End If
        If Utility.UTILITY_AnzahlTageAktion = 2 Then
            daten = "Auswertung der Datenordner erfolgt mif dem Parameter = GetLastWriteTime"
            Infolb8_1.Items.Add(daten)
        End If
        daten = "Um diese Funktion wieder auszublenden müssen Sie die Tastenkombination 'STRG+1' drücken"
        Infolb8_1.Items.Add(daten)

        daten = Trim(UCase(n.FullPath))
        ' UTILITY_AnzahlTageAktion picks the time source: 1 uses the creation time and 2 the last
        ' write time. With any other value creationdate keeps its default DateTime value.
        If Utility.UTILITY_AnzahlTageAktion = 1 Then creationdate = File.GetCreationTime(daten)
        If Utility.UTILITY_AnzahlTageAktion = 2 Then creationdate = Directory.GetLastWriteTime(daten)
        Jetzt = Now
        ' DateDiff with "d" counts calendar-day boundaries, so a folder touched at 23:00 yesterday
        ' is 1 day old at 01:00 today.
        AnzahlTage = DateDiff("d", creationdate, Jetzt, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) 'Zeitdifferenz in Tagen zwischen creationdate und Jetzt
        ' The path is padded or cut to exactly 100 characters so the date column lines up, and an
        ' age of 7 is written as "0007".
        datenB = Mid(daten & Space(100), 1, 100)
        InfoLB8.Items.Add(Format(AnzahlTage, "0000") & "-" & datenB & "-" & creationdate)
        dc = Color.Black
        ' The starting folder itself is never coloured. A node younger than the threshold keeps
        ' the colour it already had, because only the blue case is assigned.
        If daten <> ordner Then
            If AnzahlTage >= AnzTage Then
                dc = Color.Blue
                n.ForeColor = dc
            End If
        End If

        For Each tn In n.Nodes
            PrintRecursive2(tn, ordner)
        Next

    End Sub

    ''' <summary>
    ''' Hides expired folders by removing each direct child of n whose age reaches the threshold.
    ''' The default data folder and the current data folder are kept, and deeper levels are not
    ''' visited.
    ''' </summary>
    Private Sub VorhandeneDatenDirsAusblenden(ByVal n As TreeNode)
        Dim filecreationdate As DateTime
        Dim ZuVergleichenderOrdner As String = ""
        Dim aktuellerOrdner As String = ""
        Dim tn As TreeNode
        Dim daten As String = ""
        Dim datenB As String = ""
        Dim Jetzt As DateTime
        Dim AnzahlTage As Long
        Dim AnzTage As Integer = Utility.UTILITY_AnzahlTageFuerArchivierung

        On Error Resume Next

        Utility.Utility_ErrPos = "01:VorhandeneDatenDirsAusblenden"

        'Diese Routine behält mit Hilfe von n alle Ordner deren Datum nicht agbgelaufen ist.
        'Alle anderen werden aus dem Tree gelöscht.

        Infolb8_1.Items.Clear()
        daten = "Alle Datenordner die " & CType(AnzTage, String) & " Tage oder älter sind werden ausgeblendet"
        Infolb8_1.Items.Add(daten)
        If Utility.UTILITY_AnzahlTageAktion = 1 Then
            daten = "Auswertung der Datenordner erfolgt mif dem Parameter = GetCreationTime"
            Infolb8_1.Items.Add(daten)
        End If
        If Utility.UTILITY_AnzahlTageAktion = 2 Then
            daten = "Auswertung der Datenordner erfolgt mif dem Parameter = GetLastWriteTime"
            Infolb8_1.Items.Add(daten)
        End If
        daten = "Um diese Funktion wieder auszublenden müssen Sie die Tastenkombination 'STRG+1' drücken"
        Infolb8_1.Items.Add(daten)

        ' Both protected folders are normalised the same way as the node paths so the exact string
        ' comparisons below work.
        ZuVergleichenderOrdner = Trim(UCase(Utility.Utility_DefaultKomPfadDaten))
        If Mid(ZuVergleichenderOrdner, Len(ZuVergleichenderOrdner), 1) = "\" Then
            ZuVergleichenderOrdner = Mid(ZuVergleichenderOrdner, 1, Len(ZuVergleichenderOrdner) - 1)
        End If

        aktuellerOrdner = Trim(UCase(Utility.Utility_KomPfadDaten))
        If Mid(aktuellerOrdner, Len(aktuellerOrdner), 1) = "\" Then
            aktuellerOrdner = Mid(aktuellerOrdner, 1, Len(aktuellerOrdner) - 1)
        End If

' Removing a node changes n.Nodes while For Each is enumerating it, so after each removal the scan
' restarts from the first child. Each restart follows a removal, so the loop ends once a full pass
' removes nothing.
again:
        For Each tn In n.Nodes
            daten = Trim(UCase(tn.FullPath))
            ' Uses the same time-source choice and day count as PrintRecursive2.
            If Utility.UTILITY_AnzahlTageAktion = 1 Then filecreationdate = File.GetCreationTime(daten)
            If Utility.UTILITY_AnzahlTageAktion = 2 Then filecreationdate = Directory.GetLastWriteTime(daten)
            Jetzt = Now
            AnzahlTage = DateDiff("d", filecreationdate, Jetzt, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) 'Zeitdifferenz in Tagen zwischen creationdate und Jetzt

            If daten <> ZuVergleichenderOrdner Then
                If daten <> aktuellerOrdner Then
                    If AnzahlTage >= AnzTage Then
                        tn.Remove()
                        datenB = Mid(daten & Space(80), 1, 80)
                        ' Each removed folder is logged with its zero-padded age, its path padded
                        ' or cut to 80 characters and its time stamp.
                        InfoLB8.Items.Add(Format(AnzahlTage, "0000") & "-" & datenB & "-" & filecreationdate)
                        GoTo again
                    End If
                End If
            End If
        Next

    End Sub

End Class
