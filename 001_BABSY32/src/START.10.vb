' Fills the LVReport2 result table for the search started with Button2 on the START form. After
' TreeView2 is walked with PrintRecursive1, each folder path in DatenordnerLB is scanned for files
' whose path contains ".CSHEET". Those files are collected in DeckblattLB, and folders without
' such a file go to DatenordnerLB1. With RB1_0 checked, each collected file is read through
' VorhandeneDatenDeckblatt_Erweitert and the shared BauDeckblatt record, filtered with
' TextGefunden against the upper-cased text of Text1_0, and listed as one 23-column row. With
' RB1_1 checked, each folder name is filtered with TextGefunden1 and listed instead, while
' Utility_ErrPos, ListViewBelegen and Abbruch_KomPos carry the stage marker, the fill state and
' the stop check between rows.
Imports System.IO

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole search on the UI thread. Application.DoEvents inside both row loops lets
    ''' pending UI events run between rows, and Abbruch_KomPos is checked right after each of those
    ''' calls.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim f_name As String
        Dim RootNode As System.Windows.Forms.TreeNode
        Dim nn As String = ""
        Dim ss As String = ""
        Dim pp As Integer
        Dim jj As Int32

        Dim ordnerpfad As String = ""
        Dim meldung As String = ""
        Dim titel As String = ""
        Dim daten As String = ""
        Dim deckblatt As String = ""
        Dim messpunkt As String = ""
        Dim auftrag_ad As String = ""
        Dim auftrag As String = ""
        Dim ean As String = ""
        Dim pruefer As String = ""
        Dim autrag_datum As String = ""
        Dim pruef_datum As String = ""
        Dim bemerkungen As String = ""
        Dim statusbit1 As String = ""
        Dim statusbit2 As String = ""
        Dim statusdatum1 As String = ""
        Dim statusdatum2 As String = ""
        Dim art As String = ""
        Dim index_von_deckblatt As String = ""
        Dim index_von_kopf As String = ""

        Dim t1 As String = ""
        Dim t2 As String = ""
        Dim t3 As String = ""
        Dim t4 As String = ""
        Dim t5 As String = ""
        Dim t6 As String = ""
        Dim w1 As String = ""
        Dim w2 As String = ""
        Dim w3 As String = ""
        Dim w4 As String = ""
        Dim w5 As String = ""
        Dim w6 As String = ""
        Dim trennerposition_index_datei As Integer       '28.05.16
        Dim pfad As String                                  '28.05.16
        Dim ExtraPruefung As Integer
        ' Utility_ErrPos holds a stage marker such as "05:Button2_Click", and every error box
        ' below shows it in its title. The marker is therefore set again before each stage that
        ' can fail.
        Utility.Utility_ErrPos = "01:Button2_Click"
        Cursor.Current = Cursors.Default
        ' ListViewBelegen stays -1 while LVReport2 is rebuilt. It is set back to 0 at Ende, which
        ' both GoTo jumps and the normal path reach.
        ListViewBelegen = -1
        ' All four lists are cleared so that results never mix with an earlier search. In this
        ' method nothing but the tree walk below runs before DatenordnerLB is read.
        DatenordnerLB.Items.Clear()
        DatenordnerLB1.Items.Clear()
        DeckblattLB.Items.Clear()
        LVReport2.Items.Clear()
        ' BeginUpdate stops LVReport2 from redrawing while many rows are added one by one. The
        ' matching EndUpdate at Ende runs on every path that reaches that label.
        LVReport2.BeginUpdate()
        Label10.Text = ""
        ' The three mode checks compare against fixed upper-case words. Global_DatenordnerAnzeigen
        ' must therefore hold exactly "ARCHIV", "LAST20" or "LASTAKTIV" in upper case, and any
        ' other value shows no box. Each box is modal and appears before any folder is scanned.
        If Global_DatenordnerAnzeigen = UCase(Trim("ARCHIV")) Then
            meldung = MDIALOG(1, 186)                               '"Die '***'-Ordnerstruktur wird angezeigt"
            UTILITYStringReplace("***", "ARCHIV", meldung)
            ' Only the ARCHIV message also has its "XXX" placeholder filled, with
            ' UTILITY_AnzahlTageFuerArchivierung.
            UTILITYStringReplace("XXX", UTILITY_AnzahlTageFuerArchivierung, meldung)
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation + vbOKOnly, Utility_Titel)
        End If
        If Global_DatenordnerAnzeigen = UCase(Trim("LAST20")) Then
            meldung = MDIALOG(1, 187)                               '"Die '***'-Ordnerstruktur wird angezeigt"
            UTILITYStringReplace("***", "LAST20", meldung)
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation + vbOKOnly, Utility_Titel)
        End If
        If Global_DatenordnerAnzeigen = UCase(Trim("LASTAKTIV")) Then
            meldung = MDIALOG(1, 456)             '"Die '***'-Ordnerstruktur wird angezeigt"
            UTILITYStringReplace("***", "LASTAKTIV", meldung)
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = meldung
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation + vbOKOnly, Utility_Titel)
        End If

        Utility.Utility_ErrPos = "02:Button2_Click"
        ' Each top-level node of TreeView2 is handed to PrintRecursive1, and DatenordnerLB is read
        ' right after this walk.
        For Each RootNode In TreeView2.Nodes
            PrintRecursive1(RootNode)
        Next RootNode

        Utility.Utility_ErrPos = "03:Button2_Click"
        ' With no folders there is nothing to scan, so control jumps to Ende. Ende still ends the
        ' update of LVReport2 and restores the buttons.
        If DatenordnerLB.Items.Count <= 0 Then GoTo Ende
        Utility.Utility_ErrPos = "04:Button2_Click"
        ' The search text is trimmed and upper-cased once here. nn is then passed unchanged to
        ' TextGefunden or TextGefunden1 for every row.
        ss = Trim(Text1_0.Text)
        nn = UCase(ss)

        Utility.Utility_ErrPos = "05:Button2_Click"
        ' Folders are read by moving SelectedIndex and taking SelectedItem, so the list's
        ' selection walks through every entry in turn.
        For i = 0 To DatenordnerLB.Items.Count - 1
            ' ExtraPruefung starts at 0 for each folder and becomes -1 once a matching file is
            ' seen. A folder that keeps 0 is added to DatenordnerLB1.
            ExtraPruefung = 0
            DatenordnerLB.SelectedIndex = i
            ordnerpfad = DatenordnerLB.SelectedItem.ToString

            Utility.Utility_ErrPos = "06:Button2_Click"
            Try
                ' All files are listed with "*.*" and then filtered by their text. A file is
                ' accepted whenever ".CSHEET" occurs anywhere in its path, so "C:\X\A.CSHEET.BAK"
                ' is taken as well as "C:\X\A.CSHEET".
                For Each f_name In Directory.GetFiles(ordnerpfad, "*.*")
                    daten = UTILITYPfadUCase(f_name)
                    ' The match is made on an upper-cased copy, so it ignores case. The path itself
                    ' (UTILITYPfadUCase) is what DeckblattLB stores and what later shows in the table.
                    If (Not daten.ToUpper.IndexOf(".CSHEET") < 0) Then
                        DeckblattLB.Items.Add(daten)
                        ExtraPruefung = -1
                    End If
                Next f_name
                If ExtraPruefung = 0 Then
                    DatenordnerLB1.Items.Add(ordnerpfad)
                End If
            Catch excpt As Exception
                ' A folder that cannot be listed, for example a missing one or one with denied
                ' access, raises an exception in GetFiles. The box names stage 06, the folder goes
                ' to neither list, and the loop goes on with the next folder.
                Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"        '"SYSTEM"
                Utility_Meldung = MDIALOG(1, 4) & Utility_NL                       ' "Fehler : "
                ' Inside a Catch, VB's Err object is filled from the caught exception, so
                ' Err.Number and ErrorToString describe the same failure as excpt.Message.
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                Utility_Meldung = Utility_Meldung & excpt.Message
                Utility_Antwort = MsgBox(Utility_Meldung, vbOKOnly + vbCritical, Utility_Titel)
            End Try
        Next i
        ' Cover-sheet mode builds one row per collected file whose fields match the search text.
        ' RB1_0 and RB1_1 are tested independently, and if neither is checked no rows are built
        ' and control falls through to Ende.
        If RB1_0.Checked Then
            Utility.Utility_ErrPos = "07:Button2_Click"
            ' With no collected files, an information box is shown and the jump skips the rest of
            ' the method, including both modes.
            If DeckblattLB.Items.Count <= 0 Then
                Utility_Titel = MDIALOG(1, 7)                                   '"Information"
                Utility_Meldung = MDIALOG(1, 139) & Utility_NL               '"Keine Daten gefunden, die den Suchkriterien entsprechen"
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation + vbOKOnly, Utility_Titel)
                GoTo Ende
            End If
            Utility.Utility_ErrPos = "08:Button2_Click"
            ' Button2 is hidden and Button8 shown while rows are built. Ende swaps them back.
            Button2.Visible = False
            Button8.Visible = True
            Try
                'List laden
                LVReport2.GridLines = False
                PBar4.Minimum = 0
                ' PBar4 runs from 0 to the last index, so its Value can be set to the loop counter
                ' directly. With a single file, Maximum is 0 and the only Value used, 0, is still
                ' in range.
                PBar4.Maximum = DeckblattLB.Items.Count - 1

                For pp = 0 To DeckblattLB.Items.Count - 1
                    PBar4.Value = pp
                    ' The file path is taken through SelectedIndex and SelectedItem, the same way
                    ' as the folders above.
                    DeckblattLB.SelectedIndex = pp
                    deckblatt = DeckblattLB.SelectedItem.ToString
                    index_von_deckblatt = deckblatt
                    ' The directory part ends in the code's own separator "\" (under Mono the file
                    ' name follows a "/"), so "C:\DATEN\A\X.CSHEET" gives "C:\DATEN\A\".
                    trennerposition_index_datei = index_von_deckblatt.LastIndexOfAny({"\"c, "/"c})           '28.05.16
                    pfad = Trim(index_von_deckblatt.Substring(0, trennerposition_index_datei)) & "\"            '28.05.16

                    ' Every field is cleared before each file. A file for which
                    ' VorhandeneDatenDeckblatt_Erweitert returns False therefore still reaches
                    ' TextGefunden, but with empty fields instead of the previous file's values.
                    art = ""                '18.03.14
                    messpunkt = ""
                    auftrag_ad = ""
                    auftrag = ""
                    ean = ""
                    pruefer = ""
                    autrag_datum = ""
                    pruef_datum = ""                    'Prüfdatum
                    bemerkungen = ""
                    statusbit1 = ""
                    statusbit2 = ""
                    statusdatum1 = ""
                    statusdatum2 = ""
                    t1 = ""
                    t2 = ""
                    t3 = ""
                    t4 = ""
                    t5 = ""
                    t6 = ""
                    w1 = ""                 '13.11.13
                    w2 = ""
                    w3 = ""                 '13.11.13
                    w4 = ""                 '13.11.13
                    w5 = ""                 '13.11.13
                    w6 = ""                 '13.11.13
                    ' Values are taken from the shared BauDeckblatt record only after a True
                    ' result. Each pair first calls UTILITYUnicode_AufString with the _unicode
                    ' field and its string field, then copies the string field. The local names
                    ' differ from the record fields they receive (messpunkt gets form1_titel,
                    ' pruefer gets form1_anlagenkennzeichen), and the row columns follow the local
                    ' variables.
                    If VorhandeneDatenDeckblatt_Erweitert(deckblatt) Then
                        UTILITYUnicode_AufString(BauDeckblatt.ModulBezeichnungUnicode, BauDeckblatt.ModulBezeichnung)
                        ' Only art is trimmed; the other fields keep any surrounding spaces.
                        art = Trim(BauDeckblatt.ModulBezeichnung)
                        UTILITYUnicode_AufString(BauDeckblatt.form1_titel_unicode, BauDeckblatt.form1_titel)
                        messpunkt = BauDeckblatt.form1_titel
                        UTILITYUnicode_AufString(BauDeckblatt.form1_anlage_projekt_unicode, BauDeckblatt.form1_anlage_projekt)
                        auftrag_ad = BauDeckblatt.form1_anlage_projekt
                        UTILITYUnicode_AufString(BauDeckblatt.form1_kunde_unicode, BauDeckblatt.form1_kunde)
                        auftrag = BauDeckblatt.form1_kunde
                        UTILITYUnicode_AufString(BauDeckblatt.form1_bestellnummer_unicode, BauDeckblatt.form1_bestellnummer)
                        ean = BauDeckblatt.form1_bestellnummer
                        UTILITYUnicode_AufString(BauDeckblatt.form1_auslegungsdaten_unicode, BauDeckblatt.form1_auslegungsdaten)
                        autrag_datum = BauDeckblatt.form1_auslegungsdaten
                        UTILITYUnicode_AufString(BauDeckblatt.form1_anlagenkennzeichen_unicode, BauDeckblatt.form1_anlagenkennzeichen)
                        pruefer = BauDeckblatt.form1_anlagenkennzeichen
                        ' For pruefer and pruef_datum only, the placeholder "{13}" is replaced by
                        ' "|", so a value "A{13}B" is shown as "A|B".
                        UTILITYStringReplace("{13}", "|", pruefer)
                        UTILITYUnicode_AufString(BauDeckblatt.form1_spezifikation_unicode, BauDeckblatt.form1_spezifikation)
                        pruef_datum = BauDeckblatt.form1_spezifikation
                        UTILITYStringReplace("{13}", "|", pruef_datum)
                        UTILITYUnicode_AufString(BauDeckblatt.form1_kommission1_unicode, BauDeckblatt.form1_kommission1)
                        bemerkungen = BauDeckblatt.form1_kommission1
                        UTILITYUnicode_AufString(BauDeckblatt.form1_dokunr_unicode, BauDeckblatt.form1_dokunr)
                        statusbit1 = BauDeckblatt.form1_dokunr
                        UTILITYUnicode_AufString(BauDeckblatt.form1_welvenortyp_unicode, BauDeckblatt.form1_welvenortyp)
                        statusbit2 = BauDeckblatt.form1_welvenortyp
                        UTILITYUnicode_AufString(BauDeckblatt.form1_erstellt_unicode, BauDeckblatt.form1_erstellt)
                        statusdatum1 = BauDeckblatt.form1_erstellt
                        UTILITYUnicode_AufString(BauDeckblatt.form1_geprueft_unicode, BauDeckblatt.form1_geprueft)
                        statusdatum2 = BauDeckblatt.form1_geprueft
                        UTILITYUnicode_AufString(BauDeckblatt.form1_t1_unicode, BauDeckblatt.form1_t1)
                        t1 = BauDeckblatt.form1_t1
                        UTILITYUnicode_AufString(BauDeckblatt.form1_t2_unicode, BauDeckblatt.form1_t2)
                        t2 = BauDeckblatt.form1_t2
                        UTILITYUnicode_AufString(BauDeckblatt.form1_t3_unicode, BauDeckblatt.form1_t3)
                        t3 = BauDeckblatt.form1_t3
                        UTILITYUnicode_AufString(BauDeckblatt.form1_t4_unicode, BauDeckblatt.form1_t4)
                        t4 = BauDeckblatt.form1_t4
                        UTILITYUnicode_AufString(BauDeckblatt.form1_t5_unicode, BauDeckblatt.form1_t5)
                        t5 = BauDeckblatt.form1_t5
                        UTILITYUnicode_AufString(BauDeckblatt.form1_t6_unicode, BauDeckblatt.form1_t6)
                        t6 = BauDeckblatt.form1_t6
                        UTILITYUnicode_AufString(BauDeckblatt.form1_w1_unicode, BauDeckblatt.form1_w1)
                        w1 = BauDeckblatt.form1_w1
                        UTILITYUnicode_AufString(BauDeckblatt.form1_w2_unicode, BauDeckblatt.form1_w2)
                        w2 = BauDeckblatt.form1_w2
                        UTILITYUnicode_AufString(BauDeckblatt.form1_w3_unicode, BauDeckblatt.form1_w3)
                        w3 = BauDeckblatt.form1_w3
                        UTILITYUnicode_AufString(BauDeckblatt.form1_w4_unicode, BauDeckblatt.form1_w4)
                        w4 = BauDeckblatt.form1_w4
                        UTILITYUnicode_AufString(BauDeckblatt.form1_w5_unicode, BauDeckblatt.form1_w5)
                        w5 = BauDeckblatt.form1_w5
                        UTILITYUnicode_AufString(BauDeckblatt.form1_w6_unicode, BauDeckblatt.form1_w6)
                        w6 = BauDeckblatt.form1_w6
                    End If
                    ' TextGefunden receives nn and all 25 field values and signals a match with
                    ' -1. Only on a match is a row added. The search sees t1–t6 and w1–w6
                    ' separately, because they are merged only afterwards.
                    jj = TextGefunden(nn, art, messpunkt, auftrag_ad, auftrag, ean, pruefer, autrag_datum,
                                 pruef_datum, bemerkungen, statusbit1, statusbit2,
                                 statusdatum1, statusdatum2, t1, t2, t3, t4, t5, t6, w1, w2, w3, w4, w5, w6)
                    If jj = -1 Then
                        Utility.Utility_ErrPos = "09:Button2_Click"
                        ' Each t/w pair is merged into one cell as "t | w". For example, t1
                        ' "Druck" with w1 "5 bar" gives "Druck | 5 bar", and t1 "Druck" with an
                        ' empty w1 gives "Druck | ".
                        w1 = t1 & " | " & w1                    '13.11.13
                        w2 = t2 & " | " & w2
                        w3 = t3 & " | " & w3                    '13.11.13
                        w4 = t4 & " | " & w4                    '13.11.13
                        w5 = t5 & " | " & w5                    '13.11.13
                        w6 = t6 & " | " & w6                    '13.11.13
                        ' Only when both parts are empty does the merged text trim to a bare "|".
                        ' That text is then cleared, so the cell stays blank instead of showing a
                        ' lone separator.
                        If Trim(w1) = "|" Then w1 = ""
                        If Trim(w2) = "|" Then w2 = ""
                        If Trim(w3) = "|" Then w3 = ""
                        If Trim(w4) = "|" Then w4 = ""
                        If Trim(w5) = "|" Then w5 = ""
                        If Trim(w6) = "|" Then w6 = ""

                        ' The row has 23 columns: 0 art, 1–12 the fields in the order added, 13–18
                        ' the merged pairs, 19–20 empty, 21 the folder with a trailing "\", and 22
                        ' the full file path. The subitem indices tagged below and the 23 column
                        ' widths depend on this order.
                        Dim LstViewItem3 As New ListViewItem(art)
                        LstViewItem3.SubItems.Add(messpunkt)
                        LstViewItem3.SubItems.Add(auftrag_ad)
                        LstViewItem3.SubItems.Add(auftrag)
                        LstViewItem3.SubItems.Add(ean)
                        LstViewItem3.SubItems.Add(pruefer)
                        '  Wenn es ein Bauticket ist, dann pruefer = Anlagenkennzeichen (500-1000) = 13
                        '  Wenn es ein Baudeckblatt ist, dann pruefer = Auszuwertende Trenderspektive (1043-1084) = 42
                        LstViewItem3.SubItems.Add(autrag_datum)
                        LstViewItem3.SubItems.Add(pruef_datum)
                        LstViewItem3.SubItems.Add(bemerkungen)
                        LstViewItem3.SubItems.Add(statusbit1)
                        LstViewItem3.SubItems.Add(statusbit2)
                        LstViewItem3.SubItems.Add(statusdatum1)
                        LstViewItem3.SubItems.Add(statusdatum2)

                        '17.06.
                        LstViewItem3.SubItems.Add(w1)
                        LstViewItem3.SubItems.Add(w2)
                        LstViewItem3.SubItems.Add(w3)
                        LstViewItem3.SubItems.Add(w4)
                        LstViewItem3.SubItems.Add(w5)
                        LstViewItem3.SubItems.Add(w6)

                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add(pfad)
                        LstViewItem3.SubItems.Add(deckblatt)
                        LVReport2.Items.AddRange(New ListViewItem() {LstViewItem3})
                        LstViewItem3 = Nothing
                    End If
                    ' DoEvents lets queued UI events run between rows, which also keeps PBar4 and
                    ' the list repainting during a long scan.
                    Application.DoEvents()
                    ' A value of -1 ends the loop and keeps the rows built so far. The flag is
                    ' reset to 0 so that the next search is not stopped at once.
                    If Abbruch_KomPos = -1 Then
                        Abbruch_KomPos = 0
                        Exit For
                    End If
                Next pp
                ' Tag "240" is placed on subitems 13–18 of every row, which are exactly the six
                ' merged columns. It runs after the loop, so rows added before a stop are covered
                ' as well.
                For i = 0 To LVReport2.Items.Count - 1
                    LVReport2.Items.Item(i).SubItems.Item(13).Tag = "240"
                    LVReport2.Items.Item(i).SubItems.Item(14).Tag = "240"
                    LVReport2.Items.Item(i).SubItems.Item(15).Tag = "240"
                    LVReport2.Items.Item(i).SubItems.Item(16).Tag = "240"
                    LVReport2.Items.Item(i).SubItems.Item(17).Tag = "240"
                    LVReport2.Items.Item(i).SubItems.Item(18).Tag = "240"
                Next i
                ' Grid lines were switched off for the fill and are switched back on once all rows
                ' exist.
                LVReport2.GridLines = True
                PBar4.Value = 0
                ' With no rows, the label shows "0" plus the MDIALOG suffix. Width -2 sizes each
                ' column to its header text in WinForms, since there is no content to measure.
                If LVReport2.Items.Count <= 0 Then
                    Label10.Text = "0" & MDIALOG(1, 175)         '" Elemente"
                    'Spaltenbreite an Spaltenbeschriftung anpassen !
                    LVReport2.Columns(0).Width = -2
                    LVReport2.Columns(1).Width = -2
                    LVReport2.Columns(2).Width = -2
                    LVReport2.Columns(3).Width = -2
                    LVReport2.Columns(4).Width = -2
                    LVReport2.Columns(5).Width = -2
                    LVReport2.Columns(6).Width = -2
                    LVReport2.Columns(7).Width = -2
                    LVReport2.Columns(8).Width = -2
                    LVReport2.Columns(9).Width = -2
                    LVReport2.Columns(10).Width = -2
                    LVReport2.Columns(11).Width = -2
                    LVReport2.Columns(12).Width = -2
                    LVReport2.Columns(13).Width = -2
                    LVReport2.Columns(14).Width = -2
                    LVReport2.Columns(15).Width = -2
                    LVReport2.Columns(16).Width = -2
                    LVReport2.Columns(17).Width = -2
                    LVReport2.Columns(18).Width = -2
                    LVReport2.Columns(19).Width = -2
                    LVReport2.Columns(20).Width = -2
                    LVReport2.Columns(21).Width = -2
                    LVReport2.Columns(22).Width = -2
                Else
                    ' With rows, width -1 sizes each column to its widest cell content.
                    Label10.Text = LVReport2.Items.Count & MDIALOG(1, 175)       '" Elemente"
                    LVReport2.Columns(0).Width = -1
                    LVReport2.Columns(1).Width = -1
                    LVReport2.Columns(2).Width = -1
                    LVReport2.Columns(3).Width = -1
                    LVReport2.Columns(4).Width = -1
                    LVReport2.Columns(5).Width = -1
                    LVReport2.Columns(6).Width = -1
                    LVReport2.Columns(7).Width = -1
                    LVReport2.Columns(8).Width = -1
                    LVReport2.Columns(9).Width = -1
                    LVReport2.Columns(10).Width = -1
                    LVReport2.Columns(11).Width = -1
                    LVReport2.Columns(12).Width = -1
                    LVReport2.Columns(13).Width = -1
                    LVReport2.Columns(14).Width = -1
                    LVReport2.Columns(15).Width = -1
                    LVReport2.Columns(16).Width = -1
                    LVReport2.Columns(17).Width = -1
                    LVReport2.Columns(18).Width = -1
                    LVReport2.Columns(19).Width = -1
                    LVReport2.Columns(20).Width = -1
                    LVReport2.Columns(21).Width = -1
                    LVReport2.Columns(22).Width = -1
                End If

                ' After auto-sizing, each column is raised to a fixed minimum. A column 0 measured
                ' at 60 becomes 113, while the merged columns 13–18 and the empty 19–20 only need
                ' 12.
                If LVReport2.Columns(0).Width < 113 Then LVReport2.Columns(0).Width = 113
                If LVReport2.Columns(1).Width < 37 Then LVReport2.Columns(1).Width = 37
                If LVReport2.Columns(2).Width < 87 Then LVReport2.Columns(2).Width = 87
                If LVReport2.Columns(3).Width < 49 Then LVReport2.Columns(3).Width = 49
                If LVReport2.Columns(4).Width < 88 Then LVReport2.Columns(4).Width = 88
                If LVReport2.Columns(5).Width < 103 Then LVReport2.Columns(5).Width = 103
                If LVReport2.Columns(6).Width < 119 Then LVReport2.Columns(6).Width = 119
                If LVReport2.Columns(7).Width < 79 Then LVReport2.Columns(7).Width = 79
                If LVReport2.Columns(8).Width < 119 Then LVReport2.Columns(8).Width = 119
                If LVReport2.Columns(9).Width < 85 Then LVReport2.Columns(9).Width = 85
                If LVReport2.Columns(10).Width < 77 Then LVReport2.Columns(10).Width = 77
                If LVReport2.Columns(11).Width < 50 Then LVReport2.Columns(11).Width = 50
                If LVReport2.Columns(12).Width < 61 Then LVReport2.Columns(12).Width = 61
                If LVReport2.Columns(13).Width < 12 Then LVReport2.Columns(13).Width = 12
                If LVReport2.Columns(14).Width < 12 Then LVReport2.Columns(14).Width = 12
                If LVReport2.Columns(15).Width < 12 Then LVReport2.Columns(15).Width = 12
                If LVReport2.Columns(16).Width < 12 Then LVReport2.Columns(16).Width = 12
                If LVReport2.Columns(17).Width < 12 Then LVReport2.Columns(17).Width = 12
                If LVReport2.Columns(18).Width < 12 Then LVReport2.Columns(18).Width = 12
                If LVReport2.Columns(19).Width < 12 Then LVReport2.Columns(19).Width = 12
                If LVReport2.Columns(20).Width < 12 Then LVReport2.Columns(20).Width = 12
                If LVReport2.Columns(21).Width < 78 Then LVReport2.Columns(21).Width = 78
                If LVReport2.Columns(22).Width < 69 Then LVReport2.Columns(22).Width = 69

                Try
                    ' With no rows, Items(0) throws, the empty Catch swallows it, and the
                    ' EndUpdate here is skipped. The EndUpdate at Ende still runs in that case.
                    LVReport2.Items(0).Selected = True
                    LVReport2.Items(0).Focused = True
                    LVReport2.EndUpdate()
                    LVReport2.Focus()
                Catch
                End Try
            Catch excpt As Exception
                Try
                    LVReport.EndUpdate()
                    LVReport1.EndUpdate()
                Catch
                End Try
                ' Any failure while building rows ends this mode. The title shows the last marker
                ' set, e.g. "[08:Button2_Click]" before the first matching row, and
                ' "[09:Button2_Click]" for every later failure once a match has been processed.
                Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"        '"SYSTEM"
                Utility_Meldung = MDIALOG(1, 4) & Utility_NL                       ' "Fehler : "
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                Utility_Meldung = Utility_Meldung & excpt.Message
                Utility_Antwort = MsgBox(Utility_Meldung, vbOKOnly + vbCritical, Utility_Titel)
            End Try
        End If

        ' Folder mode builds one row per entry of DatenordnerLB, matched by folder name only, and
        ' no cover-sheet file is read. Folders with and without ".CSHEET" files are both
        ' candidates, because DatenordnerLB rather than DeckblattLB is used.
        If RB1_1.Checked Then
            Utility.Utility_ErrPos = "10:Button2_Click"
            Button2.Visible = False
            Button8.Visible = True
            Try
                LVReport2.GridLines = False
                PBar4.Minimum = 0
                ' The progress bar here spans the folder count instead of the file count.
                PBar4.Maximum = DatenordnerLB.Items.Count - 1

                For pp = 0 To DatenordnerLB.Items.Count - 1
                    PBar4.Value = pp
                    DatenordnerLB.SelectedIndex = pp
                    titel = DatenordnerLB.SelectedItem.ToString

                    index_von_kopf = titel
                    ' Only "\" is searched here, so "C:\DATEN\A\PROJ1" gives art "PROJ1". With no
                    ' "\" in the path, LastIndexOf returns -1, Substring(0) keeps the whole path,
                    ' and Trim then applies.
                    trennerposition_index_datei = index_von_kopf.LastIndexOf("\")           '28.05.16
                    titel = Trim(index_von_kopf.Substring(trennerposition_index_datei + 1))    '28.05.16

                    art = titel
                    ' These fields are cleared for each folder but are not used in this mode's
                    ' rows, which carry only the name and the path.
                    messpunkt = ""
                    auftrag_ad = ""
                    auftrag = ""
                    ean = ""
                    pruefer = ""
                    autrag_datum = ""
                    pruef_datum = ""
                    bemerkungen = ""
                    statusbit1 = ""
                    statusbit2 = ""
                    statusdatum1 = ""
                    statusdatum2 = ""
                    ' TextGefunden1 compares nn with the folder name alone and signals a match
                    ' with -1.
                    If TextGefunden1(nn, art) = -1 Then
                        Utility.Utility_ErrPos = "11:Button2_Click"
                        ' The row keeps the same 23-column layout as the cover-sheet mode. It
                        ' holds the name in column 0, columns 1–20 empty, the full folder path
                        ' without a trailing "\" in column 21, and column 22 empty because no file
                        ' belongs to the row.
                        Dim LstViewItem3 As New ListViewItem(art)
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add("")
                        LstViewItem3.SubItems.Add(index_von_kopf)       '28.05.16
                        LstViewItem3.SubItems.Add("")       '28.05.16
                        LVReport2.Items.AddRange(New ListViewItem() {LstViewItem3})
                        LstViewItem3 = Nothing
                    End If
                    ' As in the cover-sheet loop, queued UI events run here and Abbruch_KomPos is
                    ' checked after each folder.
                    Application.DoEvents()
                    If Abbruch_KomPos = -1 Then
                        Abbruch_KomPos = 0
                        Exit For
                    End If
                Next pp
                ' The finishing steps match the cover-sheet mode: grid lines back on, progress
                ' reset, count label and auto-sized columns.
                LVReport2.GridLines = True
                PBar4.Value = 0
                If LVReport2.Items.Count <= 0 Then
                    Label10.Text = "0" & MDIALOG(1, 175)     '" Elemente"
                    'Spaltenbreite an Spaltenbeschriftung anpassen !
                    LVReport2.Columns(0).Width = -2
                    LVReport2.Columns(1).Width = -2
                    LVReport2.Columns(2).Width = -2
                    LVReport2.Columns(3).Width = -2
                    LVReport2.Columns(4).Width = -2
                    LVReport2.Columns(5).Width = -2
                    LVReport2.Columns(6).Width = -2
                    LVReport2.Columns(7).Width = -2
                    LVReport2.Columns(8).Width = -2
                    LVReport2.Columns(9).Width = -2
                    LVReport2.Columns(10).Width = -2
                    LVReport2.Columns(11).Width = -2
                    LVReport2.Columns(12).Width = -2
                    LVReport2.Columns(13).Width = -2
                    LVReport2.Columns(14).Width = -2
                    LVReport2.Columns(15).Width = -2
                    LVReport2.Columns(16).Width = -2
                    LVReport2.Columns(17).Width = -2
                    LVReport2.Columns(18).Width = -2
                    LVReport2.Columns(19).Width = -2
                    LVReport2.Columns(20).Width = -2
                    LVReport2.Columns(21).Width = -2
                    LVReport2.Columns(22).Width = -2
                Else
                    Label10.Text = LVReport2.Items.Count & MDIALOG(1, 175)     '" Elemente"
                    LVReport2.Columns(0).Width = -1
                    LVReport2.Columns(1).Width = -1
                    LVReport2.Columns(2).Width = -1
                    LVReport2.Columns(3).Width = -1
                    LVReport2.Columns(4).Width = -1
                    LVReport2.Columns(5).Width = -1
                    LVReport2.Columns(6).Width = -1
                    LVReport2.Columns(7).Width = -1
                    LVReport2.Columns(8).Width = -1
                    LVReport2.Columns(9).Width = -1
                    LVReport2.Columns(10).Width = -1
                    LVReport2.Columns(11).Width = -1
                    LVReport2.Columns(12).Width = -1
                    LVReport2.Columns(13).Width = -1
                    LVReport2.Columns(14).Width = -1
                    LVReport2.Columns(15).Width = -1
                    LVReport2.Columns(16).Width = -1
                    LVReport2.Columns(17).Width = -1
                    LVReport2.Columns(18).Width = -1
                    LVReport2.Columns(19).Width = -1
                    LVReport2.Columns(20).Width = -1
                    LVReport2.Columns(21).Width = -1
                    LVReport2.Columns(22).Width = -1
                End If

                ' Only column 0 gets a minimum here, 150, because no other column shows a field
                ' value in this mode except the path in column 21.
                If LVReport2.Columns(0).Width < 150 Then LVReport2.Columns(0).Width = 150

                Try
                    LVReport2.Items(0).Selected = True
                    LVReport2.Items(0).Focused = True
                    LVReport2.EndUpdate()
                    LVReport2.Focus()
                Catch
                End Try
            Catch excpt As Exception
                Try
                    LVReport.EndUpdate()
                    LVReport1.EndUpdate()
                Catch
                End Try
                ' The same error box as in the cover-sheet mode, with marker 10 or 11 depending on
                ' whether a matching folder has been processed yet.
                Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"        '"SYSTEM"
                Utility_Meldung = MDIALOG(1, 4) & Utility_NL                       ' "Fehler : "
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                Utility_Meldung = Utility_Meldung & excpt.Message
                Utility_Antwort = MsgBox(Utility_Meldung, vbOKOnly + vbCritical, Utility_Titel)
            End Try
        End If

' Reached by both GoTo jumps and by the normal end of either mode. It resets ListViewBelegen, ends
' the update begun at the start, and restores the buttons.
Ende:
        Utility.Utility_ErrPos = "99:Button2_Click"
        ListViewBelegen = 0
        LVReport2.EndUpdate()
        Try
            ' The buttons are swapped back inside a Try so that a failure here cannot stop the
            ' cursor reset that follows.
            Button8.Visible = False
            Button2.Visible = True
        Catch
        End Try
        Cursor.Current = Cursors.Default
    End Sub

End Class
