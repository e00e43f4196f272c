Partial Public Class FormExcelAusgang
    Inherits System.Windows.Forms.Form

    '******************************************************************************************************
    'FormMitWertenBelegen
    '******************************************************************************************************
    Private Function FormMitWertenBelegen(woher As String) As Boolean
        ' Holds the trimmed value of Utility_KomPfadDaten. The same text goes to both labels and
        ' becomes Suchpfad, so the folder shown to the user is always the folder that is checked
        ' and searched.
        Dim InfoAusgabe As String = ""
        ' Folder whose top level is scanned for result files. It is only a copy of InfoAusgabe,
        ' and it is tested with Directory.Exists before GetFiles runs, so the listing never starts
        ' on a missing folder.
        Dim Suchpfad As String
        ' Has two roles. While listing, it holds the value UTILITYPfadUCase returns for the full
        ' path. Inside the per-file loop, it holds the bare file name with its extension removed,
        ' which becomes the item text and so column 0 of the row.
        Dim Dateiname As String
        ' Text after the last dot of the bare name. It is used only to strip itself, together with
        ' its dot, from Dateiname before the name is shown.
        Dim Extension As String = ""
        ' Remembers the cursor in effect before the run, so the final step after Verlassen_Sub can
        ' put it back once the wait cursor is no longer needed.
        Dim SaveCursor As System.Windows.Forms.Cursor
        Dim AktuellerModul As String = ""

        Dim Kunde_Rechnung As String = ""
        ' Set per file by the series branch to SAPI, SM, SDIN or VSE, and copied into Zeile89
        ' right after. For Sortiment 6 it is reused afterwards to hold the type name for column 3,
        ' which no longer affects Zeile89.
        Dim Kunde_Anlage As String = ""
        ' Used only for Sortiment 6. It receives the trimmed make text, which is joined after the
        ' type name in column 3.
        Dim Kunde_Datum As String = ""

        Dim wort As String = ""

        ' Full path of the entry currently selected in InfoLB1. It is handed to
        ' VorhandeneDaten_Erweitert as it stands, and a copy of it is cut down to the bare file
        ' name for display.
        Dim Temp As String = ""
        ' Trimmed module name taken from bau for column 2. It is reset per file so that a rejected
        ' file cannot pass a name on to the next row.
        Dim Modulbezeichnung As String = ""
        ' Text for the status cell, column 111. It is built from one of two dialog texts plus an "
        ' <OK>" or " <Error>" suffix when the calculation state is 2.
        Dim Statustext As String = ""
        Dim Zaehler As Integer

        Dim ExcelTxt1 As String = ""
        Dim ExcelTxt2 As String = ""
        ' ExcelTxt3 and ExcelTxt4 receive the two connection values moved out of Zeile144 and
        ' Zeile145 for SM series marked GG in characters 6 and 7. They fill columns 86 and 87.
        Dim ExcelTxt3 As String = ""
        Dim ExcelTxt4 As String = ""
        ' ExcelTxt5 takes the value of z07 for SM and SDIN and ends up in column 110. For VSE it
        ' is set to the empty marker, and for SAPI and unknown series it keeps the empty value
        ' from the reset.
        Dim ExcelTxt5 As String = ""

        ' Loop index shared by three loops. In the per-file loop it is at the same time the
        ' progress bar value and the InfoLB1 index. Afterwards it counts the 122 columns in the
        ' width loops.
        Dim cnt1 As Integer

        ' Position of the last backslash, and then of the last dot, in the current name. Both uses
        ' take Substring(pos1 + 1), so a result of -1 simply means "from the start".
        Dim pos1 As Integer

        ' Either 0 or 1. A value of 1 draws the status cell in red. It is set in both branches of
        ' the BerechnetOK test, so only files that reach the status step change it.
        Dim PruefungOK As Integer = 0
        Dim CharXpos As Integer = 0

        Dim anzpos1 As Integer = 0
        Dim anzpos2 As Integer = 0
        Dim anzpos3 As Integer = 0
        Dim anzpos4 As Integer = 0
        Dim schl_anzpos As Integer = 0

        Dim Schluessel As String = ""

        ' z00 to z19 receive the dimension values from the series-specific Abmasse1 call of SAPI,
        ' SM or SDIN. VSE has no such call, so for VSE they stay empty from the reset, apart from
        ' z02 and z07, which get the empty marker.
        Dim z00 As String = ""
        Dim z01 As String = ""
        Dim z02 As String = ""
        Dim z03 As String = ""
        Dim z04 As String = ""
        Dim z05 As String = ""
        Dim z06 As String = ""
        Dim z07 As String = ""
        Dim z08 As String = ""
        Dim z09 As String = ""
        Dim z10 As String = ""
        Dim z11 As String = ""
        Dim z12 As String = ""
        Dim z13 As String = ""
        Dim z14 As String = ""
        Dim z15 As String = ""
        Dim z16 As String = ""
        Dim z17 As String = ""
        Dim z18 As String = ""
        Dim z19 As String = ""

        ' Zeile00 to Zeile12 hold the material fields from the series-specific Werkstoff call.
        ' SAPI and SDIN fill Zeile00 to Zeile06, SM fills up to Zeile11 and VSE up to Zeile12.
        ' Together they form columns 88 to 99.
        Dim Zeile00 As String = ""
        Dim Zeile01 As String = ""
        Dim Zeile02 As String = ""
        Dim Zeile03 As String = ""
        Dim Zeile04 As String = ""
        Dim Zeile05 As String = ""
        Dim Zeile06 As String = ""
        Dim Zeile07 As String = ""
        Dim Zeile08 As String = ""
        Dim Zeile09 As String = ""
        Dim Zeile10 As String = ""
        Dim Zeile11 As String = ""
        Dim Zeile12 As String = ""

        ' Zeile13 to Zeile19 carry the customer data: rule set, code and connection, hood or
        ' adjusting ring, medium, and the two state fields. They are written to columns 5 to 10.
        Dim Zeile13 As String = ""
        Dim Zeile14 As String = ""
        Dim Zeile15 As String = ""
        Dim Zeile16 As String = ""
        Dim Zeile17 As String = ""
        Dim Zeile18 As String = ""
        Dim Zeile19 As String = ""

        ' From Zeile20 on, the fields mostly come in pairs, each pair filled by one Aufbereiten
        ' call through its two by-reference parameters. When the row is built, most pairs are
        ' joined with a space into a single cell.
        Dim Zeile20 As String = ""
        Dim Zeile21 As String = ""
        Dim Zeile22 As String = ""
        Dim Zeile23 As String = ""
        Dim Zeile24 As String = ""
        Dim Zeile25 As String = ""
        Dim Zeile26 As String = ""
        Dim Zeile27 As String = ""
        Dim Zeile28 As String = ""
        Dim Zeile29 As String = ""
        Dim Zeile30 As String = ""
        Dim Zeile31 As String = ""
        Dim Zeile32 As String = ""
        Dim Zeile33 As String = ""
        Dim Zeile34 As String = ""
        Dim Zeile35 As String = ""
        Dim Zeile36 As String = ""
        Dim Zeile37 As String = ""
        Dim Zeile38 As String = ""
        Dim Zeile39 As String = ""
        Dim Zeile40 As String = ""
        Dim Zeile41 As String = ""
        Dim Zeile42 As String = ""
        Dim Zeile43 As String = ""
        Dim Zeile44 As String = ""
        Dim Zeile45 As String = ""
        Dim Zeile46 As String = ""
        Dim Zeile47 As String = ""
        Dim Zeile48 As String = ""
        Dim Zeile49 As String = ""
        Dim Zeile50 As String = ""
        Dim Zeile51 As String = ""
        Dim Zeile52 As String = ""
        Dim Zeile53 As String = ""
        Dim Zeile54 As String = ""
        Dim Zeile55 As String = ""
        Dim Zeile56 As String = ""
        Dim Zeile57 As String = ""
        Dim Zeile58 As String = ""
        Dim Zeile59 As String = ""
        Dim Zeile60 As String = ""
        Dim Zeile61 As String = ""
        Dim Zeile62 As String = ""
        Dim Zeile63 As String = ""
        Dim Zeile64 As String = ""
        Dim Zeile65 As String = ""
        Dim Zeile66 As String = ""
        Dim Zeile67 As String = ""
        Dim Zeile68 As String = ""
        Dim Zeile69 As String = ""
        Dim Zeile70 As String = ""
        Dim Zeile71 As String = ""
        Dim Zeile72 As String = ""
        Dim Zeile73 As String = ""
        Dim Zeile74 As String = ""
        Dim Zeile75 As String = ""
        Dim Zeile76 As String = ""
        Dim Zeile77 As String = ""
        Dim Zeile78 As String = ""
        Dim Zeile79 As String = ""
        Dim Zeile80 As String = ""
        Dim Zeile81 As String = ""
        Dim Zeile82 As String = ""
        Dim Zeile83 As String = ""
        Dim Zeile84 As String = ""
        Dim Zeile85 As String = ""
        Dim Zeile86 As String = ""
        Dim Zeile87 As String = ""
        Dim Zeile88 As String = ""
        Dim Zeile89 As String = ""
        Dim Zeile90 As String = ""
        Dim Zeile91 As String = ""
        Dim Zeile92 As String = ""
        Dim Zeile93 As String = ""
        Dim Zeile94 As String = ""
        Dim Zeile95 As String = ""
        Dim Zeile96 As String = ""
        Dim Zeile97 As String = ""
        Dim Zeile98 As String = ""
        Dim Zeile99 As String = ""
        Dim Zeile100 As String = ""
        Dim Zeile101 As String = ""
        Dim Zeile102 As String = ""
        Dim Zeile103 As String = ""
        Dim Zeile104 As String = ""
        Dim Zeile105 As String = ""
        Dim Zeile106 As String = ""
        Dim Zeile107 As String = ""
        Dim Zeile108 As String = ""
        Dim Zeile109 As String = ""
        Dim Zeile110 As String = ""
        Dim Zeile111 As String = ""
        Dim Zeile112 As String = ""
        Dim Zeile113 As String = ""
        Dim Zeile114 As String = ""
        Dim Zeile115 As String = ""
        Dim Zeile116 As String = ""
        Dim Zeile117 As String = ""
        Dim Zeile118 As String = ""
        Dim Zeile119 As String = ""
        Dim Zeile120 As String = ""
        Dim Zeile121 As String = ""
        Dim Zeile122 As String = ""
        Dim Zeile123 As String = ""
        Dim Zeile124 As String = ""
        Dim Zeile125 As String = ""
        Dim Zeile126 As String = ""
        Dim Zeile127 As String = ""
        Dim Zeile128 As String = ""
        Dim Zeile129 As String = ""
        Dim Zeile130 As String = ""
        Dim Zeile131 As String = ""
        Dim Zeile132 As String = ""
        Dim Zeile133 As String = ""
        Dim Zeile134 As String = ""
        Dim Zeile135 As String = ""
        Dim Zeile136 As String = ""
        Dim Zeile137 As String = ""
        Dim Zeile138 As String = ""
        Dim Zeile139 As String = ""
        Dim Zeile140 As String = ""
        Dim Zeile141 As String = ""
        Dim Zeile142 As String = ""
        Dim Zeile143 As String = ""
        Dim Zeile144 As String = ""
        Dim Zeile145 As String = ""
        Dim Zeile146 As String = ""
        Dim Zeile147 As String = ""
        Dim Zeile148 As String = ""
        Dim Zeile149 As String = ""
        Dim Zeile150 As String = ""
        Dim Zeile151 As String = ""

        ' Zeile155 holds the component number. Zeile156 to Zeile163 are alpha and the three area
        ' pairs, which keep their text only for Sortiment 6. No fields numbered 152 to 154 exist,
        ' so the numbering of the fields does not match the column numbers.
        Dim Zeile155 As String = ""
        Dim Zeile156 As String = ""
        Dim Zeile157 As String = ""
        Dim Zeile158 As String = ""
        Dim Zeile159 As String = ""
        Dim Zeile160 As String = ""
        Dim Zeile161 As String = ""
        Dim Zeile162 As String = ""
        Dim Zeile163 As String = ""


        ' Integer flag copied per file. Only the value -1 is tested, so 0 and every other value
        ' lead to the regular valve name in column 3.
        Dim spezPosVentileintragen As Integer = 0
        Dim spezPosVentilTxt As String = ""


        ' Utility_ErrPos records the current stage, and both Catch blocks put it into the message
        ' title.
        Utility_ErrPos = "01:FormMitWertenBelegen"
        '###############################################################################################
        'Mauszeiger Sanduhr
        '###############################################################################################
        SaveCursor = Cursor.Current
        ' The wait cursor stays until the cursor saved here is restored at the end, on both the
        ' normal path and the missing-folder jump.
        Cursor.Current = Cursors.WaitCursor
        '###############################################################################################

        '###############################################################################################
        ' Konvertieren in GROßbuchstaben
        '###############################################################################################
        woher = woher.ToUpper()

        '###############################################################################################
        'Infolabel
        '###############################################################################################
        InfoAusgabe = Trim(Utility_KomPfadDaten)
        ' The label shows the trimmed folder path from Utility_KomPfadDaten, the same path that is
        ' searched below.
        InfoLabel1.Text = InfoAusgabe
        ToolStripLabel1.Text = InfoAusgabe
        '###############################################################################################

        '***********************************************************************************************
        'GroupBox1 deaktivieren
        '***********************************************************************************************
        GroupBox1.Enabled = False
        '***********************************************************************************************

        '***********************************************************************************************
        'LV1 initialisieren
        '***********************************************************************************************
        '###############################################################################################
        LV1.Items.Clear()
        '###############################################################################################

        '###############################################################################################
        LV1.BeginUpdate()
        '###############################################################################################
        '***********************************************************************************************

        '***********************************************************************************************
        'InfoLB1 initialisieren
        '***********************************************************************************************
        '###############################################################################################
        InfoLB1.Items.Clear()
        '###############################################################################################

        '###############################################################################################
        InfoLB1.Sorted = True
        '###############################################################################################
        '***********************************************************************************************

        '###############################################################################################
        'DateiListe erstellen
        '###############################################################################################
        Utility_ErrPos = "02:FormMitWertenBelegen"

        '***********************************************************************************************
        'Zielpfad überprüfen
        '***********************************************************************************************
        Suchpfad = InfoAusgabe
        ' A missing folder shows a message and jumps to Verlassen_Sub. That still ends the update
        ' of LV1, re-enables GroupBox1, repeats the language calls and restores the cursor; LV1
        ' stays empty because it was cleared above.
        If System.IO.Directory.Exists(Suchpfad) = False Then
            ' The title and the message come from the dialog text functions UDIALOG and MDIALOG.
            ' The missing folder path is appended on its own line after Utility_NL, so the user
            ' can see which folder was tried.
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(8, 27) + Utility_NL + Suchpfad
            ' With OkOnly the only possible answer is OK, so whatever is stored in
            ' Utility_Antwort, the run goes on to the jump below.
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
            ' The jump skips the folder listing, the first round of the four preparation calls
            ' with Utility_DruckSprache and the whole per-file block. The cleanup under
            ' Verlassen_Sub still runs.
            GoTo Verlassen_Sub
        End If
        '***********************************************************************************************

        '***********************************************************************************************
        'Erstellen der Liste -> InfoLB1
        '***********************************************************************************************
        Utility_ErrPos = "02:FormMitWertenBelegen"

        ' Only the folder listing is guarded here. An exception from GetFiles, for instance an
        ' UnauthorizedAccessException when the folder cannot be read, lands in the Catch below
        ' while the stage is still 02.
        Try
            ' GetFiles lists only the top level of Suchpfad; subfolders are not searched. The
            ' search term is looked for in the whole upper-case path, so the test ignores the case
            ' of the name, and the term may sit anywhere in it, e.g. VALVE1.P0100V03.
            Dim files() As String = IO.Directory.GetFiles(Suchpfad, "*.*")
            ' Receives each full path from GetFiles in turn. The pattern *.* matches every file,
            ' so all filtering is done by the name test inside the loop rather than by the
            ' pattern.
            Dim csvdateiname As String = ""
            ' The search term is set again for every file. Its value depends only on
            ' Utility_Diverses.
            Dim strSuchbegriff As String = ""

            ' Each file is handled on its own. Names that do not contain the search term are
            ' passed over without any message, so a folder with no matching file simply gives an
            ' empty InfoLB1.
            For Each csvdateiname In files

                '###############################################################################################
                Dateiname = UTILITYPfadUCase(csvdateiname)
                '###############################################################################################

                '###############################################################################################
                strSuchbegriff = ".P0100V"
                ' When Utility_Diverses is "[SEP]", only names containing ".P0109V" are taken
                ' instead of ".P0100V". The global does not change inside the loop, so one run
                ' never mixes the two kinds.
                If Utility_Diverses = "[SEP]" Then
                    strSuchbegriff = ".P0109V"
                End If
                '###############################################################################################

                '###############################################################################################
                'Nur Dateinamen mit strSuchbegriff übernehmen
                '###############################################################################################
                If Dateiname.ToUpper.IndexOf(strSuchbegriff) >= 0 Then
                    ' InfoLB1 was set to sorted before filling. Files are therefore processed and
                    ' listed in ascending order of their path, not in the order
                    ' GetFiles returns them.
                    InfoLB1.Items.Add(Dateiname)
                End If
                '###############################################################################################
            Next
            '###############################################################################################

        Catch ex As Exception
            ' An error while listing shows this message but does not stop the run. The language
            ' calls and the per-file loop still run with whatever names were added before the
            ' error.
            Utility_Titel = MDIALOG(35, 3) + " [" + Utility_ErrPos + "]"
            ' The message has three parts: a general text, then the VB error number with its text
            ' taken from the Err object (which the Catch also fills), and finally the exception
            ' message.
            Utility_Meldung = MDIALOG(35, 2) + Utility_NL
            ' Str puts a leading space before a non-negative number, which LTrim removes. For
            ' example, Err.Number 53 gives " 53" and then "53", so the number starts its line
            ' directly.
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
            Utility_Meldung = Utility_Meldung + ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
        End Try
        '***********************************************************************************************

        '***********************************************************************************************
        'SAPI
        '***********************************************************************************************
        InfoLabel2.Text = MDIALOG(35, 203) + "SAPI"
        ' Refresh repaints the label at once. The whole run works on the UI thread without
        ' processing messages, so a plain Text change would not become visible until the run ends.
        InfoLabel2.Refresh()

        ' These four calls use Utility_DruckSprache and run before the first file is read. The
        ' same four are repeated with Utility_Sprache after Verlassen_Sub, both on the normal path
        ' and after the missing-folder jump.
        SMakeDatenbelegen(Utility_DruckSprache)
        '***********************************************************************************************

        '***********************************************************************************************
        'SM
        '***********************************************************************************************
        InfoLabel2.Text = MDIALOG(35, 203) + "SM"
        InfoLabel2.Refresh()

        ' The four preparation calls run in the order SAPI, SM, SDIN, VSE. Each runs only after
        ' its own label text has been shown and repainted, so the label names the series being
        ' prepared at that moment.
        SMMakeDatenbelegen(Utility_DruckSprache)
        '***********************************************************************************************

        '***********************************************************************************************
        'SDIN
        '***********************************************************************************************
        InfoLabel2.Text = MDIALOG(35, 203) + "SDIN"
        InfoLabel2.Refresh()

        ' All four preparation calls finish before the first file is read. Their counterparts with
        ' Utility_Sprache run only after the last file, at Verlassen_Sub.
        SDINMakeDatenbelegen(Utility_DruckSprache)
        '***********************************************************************************************

        '***********************************************************************************************
        'VSE
        '***********************************************************************************************
        InfoLabel2.Text = MDIALOG(35, 203) + "VSE"
        InfoLabel2.Refresh()

        ' VSE is prepared last. Right after it, the label is cleared so that no series name stays
        ' visible while the file list is being worked through.
        VSEMakeDatenbelegen(Utility_DruckSprache)
        '***********************************************************************************************

        '***********************************************************************************************
        InfoLabel2.Text = ""
        InfoLabel2.Refresh()
        '***********************************************************************************************

        '***********************************************************************************************
        'Dateien einzeln einlesen
        '***********************************************************************************************
        Utility_ErrPos = "03:FormMitWertenBelegen"
        ' With no matching file, the whole per-file block is skipped. That block includes the
        ' column width loops and the bau.Initialize and BauBlank calls, so LV1 stays empty and
        ' keeps its previous column widths.
        If InfoLB1.Items.Count > 0 Then
            ' This Try covers every file in the list. An exception in any one file ends the loop
            ' for all remaining files, and the rows already added stay in LV1.
            Try
                '###############################################################################################
                PBar1.Minimum = 0
                ' Maximum is Count - 1 because Value is set to the zero-based index; with a single
                ' file both are 0. The If above guarantees at least one entry.
                PBar1.Maximum = InfoLB1.Items.Count - 1
                '###############################################################################################

                '###############################################################################################
                For cnt1 = 0 To InfoLB1.Items.Count - 1
                    '###############################################################################################
                    PBar1.Value = cnt1
                    '###############################################################################################

                    '###############################################################################################
                    'Eintragsweise die Dateien bearbeiten
                    '###############################################################################################
                    InfoLB1.SelectedIndex = cnt1
                    ' Selecting the entry both reads it and moves the visible selection in InfoLB1
                    ' along with the progress bar.
                    Temp = InfoLB1.SelectedItem.ToString
                    '###############################################################################################

                    '###############################################################################################
                    'reinen Dateinamen ermitteln
                    '###############################################################################################
                    pos1 = Temp.LastIndexOf("\")
                    ' Example: for C:\DATA\VALVE1.P0100V03 the name becomes VALVE1.P0100V03 and,
                    ' below, the extension becomes P0100V03. If a name held no dot, LastIndexOf
                    ' would return -1 and the whole name would be taken as the extension.
                    Dateiname = Trim(Temp.Substring(pos1 + 1))
                    '###############################################################################################

                    '###############################################################################################
                    'Extension abtrennen
                    '###############################################################################################
                    pos1 = Dateiname.LastIndexOf(".")
                    Extension = Trim(Dateiname.Substring(pos1 + 1))
                    ' Dateiname is handed over with "." + Extension as the text to replace by an
                    ' empty string. The result is the text shown in column 0 and in InfoLabel2.
                    Call UTILITYStringReplace("." + Extension, "", Dateiname)
                    '###############################################################################################

                    '###############################################################################################
                    'Infolabel
                    '###############################################################################################
                    InfoLabel2.Text = MDIALOG(35, 204) + Dateiname
                    InfoLabel2.Refresh()
                    '###############################################################################################

                    '###############################################################################################
                    'Datenfelder initialisieren
                    '###############################################################################################
                    Modulbezeichnung = ""
                    Statustext = ""
                    ' Kunde_Anlage must start empty because only the four recognised series set
                    ' it. For any other series, Zeile89 and so column 49 stay empty.
                    Kunde_Anlage = ""

                    ' Starts at 0, so a file is never shown as failed unless its own BerechnetOK
                    ' says so.
                    PruefungOK = 0

                    ' All fields are reset for every file because many are written only on some
                    ' paths. Examples: Zeile100 only for stutzeneintritt 0 to 3, Zeile126 only
                    ' above the pressure-loss limit, Zeile90 to Zeile126 or Zeile127 to Zeile133
                    ' depending on the zeta flags, and Zeile00 to Zeile12 depending on the series.
                    ' Without the reset, a row would carry values left over from the previous
                    ' file.
                    z00 = ""
                    z01 = ""
                    z02 = ""
                    z03 = ""
                    z04 = ""
                    z05 = ""
                    z06 = ""
                    z07 = ""
                    z08 = ""
                    z09 = ""
                    z10 = ""
                    z11 = ""
                    z12 = ""
                    z13 = ""
                    z14 = ""
                    z15 = ""
                    z16 = ""
                    z17 = ""
                    z18 = ""
                    z19 = ""

                    ' Zeile00 to Zeile12 are cleared here because the series fill different
                    ' numbers of material fields. SAPI and SDIN fill seven, SM twelve and VSE
                    ' thirteen.
                    Zeile00 = ""
                    Zeile01 = ""
                    Zeile02 = ""
                    Zeile03 = ""
                    Zeile04 = ""
                    Zeile05 = ""
                    Zeile06 = ""
                    Zeile07 = ""
                    Zeile08 = ""
                    Zeile09 = ""
                    Zeile10 = ""
                    Zeile11 = ""
                    Zeile12 = ""
                    Zeile13 = ""
                    Zeile14 = ""
                    Zeile15 = ""
                    Zeile16 = ""
                    Zeile17 = ""
                    Zeile18 = ""
                    Zeile19 = ""
                    Zeile20 = ""
                    Zeile21 = ""
                    Zeile22 = ""
                    Zeile23 = ""
                    Zeile24 = ""
                    Zeile25 = ""
                    Zeile26 = ""
                    Zeile27 = ""
                    Zeile28 = ""
                    Zeile29 = ""
                    Zeile30 = ""
                    Zeile31 = ""
                    Zeile32 = ""
                    Zeile33 = ""
                    Zeile34 = ""
                    Zeile35 = ""
                    Zeile36 = ""
                    Zeile37 = ""
                    Zeile38 = ""
                    Zeile39 = ""
                    Zeile40 = ""
                    Zeile41 = ""
                    Zeile42 = ""
                    Zeile43 = ""
                    Zeile44 = ""
                    Zeile45 = ""
                    Zeile46 = ""
                    Zeile47 = ""
                    Zeile48 = ""
                    Zeile49 = ""
                    Zeile50 = ""
                    Zeile51 = ""
                    Zeile52 = ""
                    Zeile53 = ""
                    Zeile54 = ""
                    Zeile55 = ""
                    Zeile56 = ""
                    Zeile57 = ""
                    Zeile58 = ""
                    Zeile59 = ""
                    Zeile60 = ""
                    Zeile61 = ""
                    Zeile62 = ""
                    Zeile63 = ""
                    Zeile64 = ""
                    Zeile65 = ""
                    Zeile66 = ""
                    Zeile67 = ""
                    Zeile68 = ""
                    Zeile69 = ""
                    Zeile70 = ""
                    Zeile71 = ""
                    Zeile72 = ""
                    Zeile73 = ""
                    Zeile74 = ""
                    Zeile75 = ""
                    Zeile76 = ""
                    Zeile77 = ""
                    Zeile78 = ""
                    Zeile79 = ""
                    Zeile80 = ""
                    Zeile81 = ""
                    Zeile82 = ""
                    Zeile83 = ""
                    Zeile84 = ""
                    Zeile85 = ""
                    Zeile86 = ""
                    Zeile87 = ""
                    Zeile88 = ""
                    Zeile89 = ""
                    Zeile90 = ""
                    Zeile91 = ""
                    Zeile92 = ""
                    Zeile93 = ""
                    Zeile94 = ""
                    Zeile95 = ""
                    Zeile96 = ""
                    Zeile97 = ""
                    Zeile98 = ""
                    Zeile99 = ""
                    Zeile100 = ""
                    Zeile101 = ""
                    Zeile102 = ""
                    Zeile103 = ""
                    Zeile104 = ""
                    Zeile105 = ""
                    Zeile106 = ""
                    Zeile107 = ""
                    Zeile108 = ""
                    Zeile109 = ""
                    Zeile110 = ""
                    Zeile111 = ""
                    Zeile112 = ""
                    Zeile113 = ""
                    Zeile114 = ""
                    Zeile115 = ""
                    Zeile116 = ""
                    Zeile117 = ""
                    Zeile118 = ""
                    Zeile119 = ""
                    Zeile120 = ""
                    Zeile121 = ""
                    Zeile122 = ""
                    Zeile123 = ""
                    Zeile124 = ""
                    Zeile125 = ""
                    Zeile126 = ""
                    Zeile127 = ""
                    Zeile128 = ""
                    Zeile129 = ""
                    Zeile130 = ""
                    Zeile131 = ""
                    Zeile132 = ""
                    Zeile133 = ""
                    Zeile134 = ""
                    Zeile135 = ""
                    Zeile136 = ""
                    Zeile137 = ""
                    Zeile138 = ""
                    Zeile139 = ""
                    Zeile140 = ""
                    Zeile141 = ""
                    Zeile142 = ""
                    Zeile143 = ""
                    Zeile144 = ""
                    Zeile145 = ""
                    Zeile146 = ""
                    Zeile147 = ""
                    Zeile148 = ""
                    Zeile149 = ""
                    Zeile150 = ""
                    Zeile151 = ""
                    ' ExcelTxt3 to ExcelTxt5 are reset together with the Zeile fields because they
                    ' feed columns 86, 87 and 110. ExcelTxt5 is set only by the SM, SDIN and VSE
                    ' branches.
                    ExcelTxt3 = ""
                    ExcelTxt4 = ""
                    ExcelTxt5 = ""
                    Zeile155 = ""
                    Zeile156 = ""
                    Zeile157 = ""
                    Zeile158 = ""
                    Zeile159 = ""
                    Zeile160 = ""
                    Zeile161 = ""
                    Zeile162 = ""
                    Zeile163 = ""
                    '###############################################################################################

                    '###############################################################################################
                    'Einlesen der Datei
                    '###############################################################################################
                    If VorhandeneDaten_Erweitert(Temp) = True Then

                        ' Files for which VorhandeneDaten_Erweitert does not return True get no
                        ' row. This flag is read right after loading, so it belongs to this file;
                        ' it only chooses which valve name goes to column 3 when Sortiment is not
                        ' 6.
                        spezPosVentileintragen = bau.EndAus_SpezialVentilAktiviert

                        '###############################################################################################
                        '### Kundendaten
                        '###############################################################################################
                        'Regelwerk
                        '###############################################################################################
                        Call Aufbereiten_RegelwerkCodeAnschluss(Zeile13, Zeile14, Zeile15)
                        ' A "~" in these fields is shown as an empty cell. Zeile13 to Zeile19 are
                        ' cleared right here because the long clearing block further down skips
                        ' them and starts again at Zeile20.
                        If Trim(Zeile13) = "~" Then
                            Zeile13 = ""
                        End If
                        If Trim(Zeile14) = "~" Then
                            Zeile14 = ""
                        End If
                        If Trim(Zeile15) = "~" Then
                            Zeile15 = ""
                        End If
                        '###############################################################################################

                        '###############################################################################################
                        'Haube/Stellring
                        '###############################################################################################
                        Call Aufbereiten_HaubeStellring(Zeile16)
                        ' Same rule as for the rule-set fields: a marker here becomes an empty
                        ' cell in column 8.
                        If Trim(Zeile16) = "~" Then
                            Zeile16 = ""
                        End If
                        '###############################################################################################

                        '###############################################################################################
                        'Medium
                        '###############################################################################################
                        Call Aufbereiten_Medium(Zeile17)
                        ' The medium text goes to column 9. A marker leaves that cell empty.
                        If Trim(Zeile17) = "~" Then
                            Zeile17 = ""
                        End If
                        '###############################################################################################

                        '###############################################################################################
                        'Aggregatzustand
                        '###############################################################################################
                        Call Aufbereiten_Aggregatzustand(Zeile18, Zeile19)
                        ' Zeile18 and Zeile19 are joined with a space into column 10. If both are
                        ' markers, that cell ends up holding just one space.
                        If Trim(Zeile18) = "~" Then
                            Zeile18 = ""
                        End If
                        If Trim(Zeile19) = "~" Then
                            Zeile19 = ""
                        End If
                        '###############################################################################################
                        '###############################################################################################
                        '### Ende -> Kundendaten
                        '###############################################################################################


                        '###############################################################################################
                        'Werte MG / BD / IE / RGF
                        '###############################################################################################
                        Call Aufbereiten_Werte("MG", Zeile20, Zeile21)
                        ' Each Aufbereiten_Werte call passes a key and two fields by reference.
                        ' The BD pair is the one whose two fields are both placed in a cell,
                        ' column 12, while MG, IE and RGF each give a cell built from their first
                        ' field plus a space.
                        Call Aufbereiten_Werte("BD", Zeile22, Zeile23)
                        ' IE and RGF end up in columns 13 and 14, next to BD.
                        Call Aufbereiten_Werte("IE", Zeile24, Zeile25)
                        Call Aufbereiten_Werte("RGF", Zeile26, Zeile27)
                        ' Both halves are set to "~" so the clearing block further down empties
                        ' them. Column 15 is therefore always a single space, yet it keeps its
                        ' place in the layout.
                        Zeile28 = "~"
                        Zeile29 = "~"
                        '###############################################################################################


                        '###############################################################################################
                        'Dichte/Blockdichte/Viskosität
                        '###############################################################################################
                        Call Aufbereiten_Werte("DICHTE", Zeile30, Zeile31)
                        ' DICHTE, BDICHTE and VISKO give columns 16, 17 and 18, each as a pair
                        ' joined by a space.
                        Call Aufbereiten_Werte("BDICHTE", Zeile32, Zeile33)
                        Call Aufbereiten_Werte("VISKO", Zeile34, Zeile35)
                        '###############################################################################################


                        '###############################################################################################
                        '### Drücke
                        '###############################################################################################
                        'ADE
                        '###############################################################################################
                        Call Aufbereiten_Werte("ADE", Zeile36, Zeile37)
                        '###############################################################################################

                        '###############################################################################################
                        'ATE
                        '###############################################################################################
                        Call Aufbereiten_Werte("ATE", Zeile38, Zeile39)
                        '###############################################################################################

                        '###############################################################################################
                        'ADA
                        '###############################################################################################
                        Call Aufbereiten_Werte("ADA", Zeile40, Zeile41)
                        '###############################################################################################

                        '###############################################################################################
                        'ATA
                        '###############################################################################################
                        Call Aufbereiten_Werte("ATA", Zeile42, Zeile43)
                        '###############################################################################################

                        '###############################################################################################
                        'Temp
                        '###############################################################################################
                        Call Aufbereiten_Werte("TEMP", Zeile44, Zeile45)
                        '###############################################################################################

                        '###############################################################################################
                        'Medienseite / Versorgungsseite
                        '###############################################################################################
                        Call Aufbereiten_Werte("MS", Zeile46, Zeile47)
                        ' MS gives column 24 and VS column 25, both as full pairs.
                        Call Aufbereiten_Werte("VS", Zeile48, Zeile49)
                        '###############################################################################################

                        '###############################################################################################
                        'PANSPRECH
                        '###############################################################################################
                        Call Aufbereiten_Werte("PANSPRECH", Zeile50, Zeile51)
                        '###############################################################################################

                        '###############################################################################################
                        'COLD
                        '###############################################################################################
                        Call Aufbereiten_Werte("COLD", Zeile52, Zeile53)
                        '###############################################################################################

                        '###############################################################################################
                        'KONDRUCK
                        '###############################################################################################
                        Call Aufbereiten_Werte("KONDRUCK", Zeile54, Zeile55)
                        '###############################################################################################

                        '###############################################################################################
                        'VARDRUCK
                        '###############################################################################################
                        Call Aufbereiten_Werte("VARDRUCK", Zeile56, Zeile57)
                        '###############################################################################################

                        '###############################################################################################
                        'UDRUCK
                        '###############################################################################################
                        Call Aufbereiten_Werte("UDRUCK", Zeile58, Zeile59)
                        '###############################################################################################

                        '###############################################################################################
                        'Druckdifferenz
                        '###############################################################################################
                        Call Aufbereiten_Werte("DRUCKDIFF", Zeile60, Zeile61)
                        '###############################################################################################
                        '###############################################################################################
                        '### Ende -> Drücke
                        '###############################################################################################


                        '###############################################################################################
                        '### Querschnitte
                        '###############################################################################################
                        Call Aufbereiten_Querschnitt("EQ", Zeile62, Zeile63)
                        ' The EQ and VQ cross-sections go to columns 33 and 34, each as a full
                        ' pair.
                        Call Aufbereiten_Querschnitt("VQ", Zeile64, Zeile65)
                        ' ZAWX is prepared with the RStrom routine, not Aufbereiten_Querschnitt,
                        ' and is shown in column 35 from its first field.
                        Call Aufbereiten_RStrom("ZAWX", Zeile66, Zeile67)
                        ' Alpha and the three area values are prepared for every file, but they
                        ' keep their text only for Sortiment 6 and are cleared further down
                        ' otherwise.
                        Call Aufbereiten_Werte("ALPHA", Zeile156, Zeile157)

                        ' AEFF, AOERF and DOERF fill columns 113, 114 and 115 at the end of the
                        ' row, after the status and Sortiment cells.
                        Call Aufbereiten_QS("AEFF", Zeile158, Zeile159)
                        Call Aufbereiten_QS("AOERF", Zeile160, Zeile161)
                        Call Aufbereiten_QS("DOERF", Zeile162, Zeile163)

                        '###############################################################################################


                        '###############################################################################################
                        'Massenstrom
                        '###############################################################################################
                        Call Aufbereiten_RStrom("RMS", Zeile68, Zeile69)
                        ' Both calls run even when the stored flow equals MDEF. The check after
                        ' them then overwrites all four fields, so the order of "prepare first,
                        ' then blank" must stay as it is.
                        Call Aufbereiten_WStrom("WMS", Zeile70, Zeile71)
                        ' The stored flow is compared as a Single with exact equality, so only a
                        ' value of exactly 3.0E+33 blanks the mass flow cells in columns 36 and
                        ' 37. The volume flow check below does the same for columns 38 and 39.
                        If bau.form2_massenstrom = MDEF Then
                            Zeile68 = ""
                            Zeile69 = ""
                            Zeile70 = ""
                            Zeile71 = ""
                        End If
                        '###############################################################################################

                        '###############################################################################################
                        'Volumenstrom
                        '###############################################################################################
                        Call Aufbereiten_RStrom("RVS", Zeile72, Zeile73)
                        ' Same order as for the mass flow: prepare first, then blank all four
                        ' fields if the stored volume flow equals MDEF.
                        Call Aufbereiten_WStrom("WVS", Zeile74, Zeile75)
                        If bau.form2_volumenstrom = MDEF Then
                            Zeile72 = ""
                            Zeile73 = ""
                            Zeile74 = ""
                            Zeile75 = ""
                        End If
                        '###############################################################################################


                        '###############################################################################################
                        'Wasserdurchfluss
                        '###############################################################################################
                        Call Aufbereiten_WStrom("WAW", Zeile76, Zeile77)
                        '###############################################################################################


                        '###############################################################################################
                        'Unterdruck
                        '###############################################################################################
                        Call Aufbereiten_Werte("UDRUCK", Zeile78, Zeile79)
                        '###############################################################################################

                        '###############################################################################################
                        'ZETA-Wert
                        '###############################################################################################
                        Call Aufbereiten_Zeta("MAXZETA", Zeile80, Zeile81)

                        ' -1 is the integer value of True in VB. When both flags are -1, the
                        ' maximum zeta is cleared here (column 42) and the detailed pipe data
                        ' further down are filled instead. Otherwise the maximum zeta shows here
                        ' and again in column 70.
                        If bau.form2_ZetaAktiviert = -1 And bau.form1_iZeta_OK = -1 Then
                            Zeile80 = ""
                            Zeile81 = ""
                        End If
                        '###############################################################################################

                        '###############################################################################################
                        'Hubblock mm
                        '###############################################################################################
                        Zeile82 = ""
                        ' Both Hubblock fields are set empty again right before the flag test.
                        ' Because of this, column 43 holds only a single space whenever either
                        ' flag differs from -1.
                        Zeile83 = ""

                        ' The Hubblock cell (column 43) stays empty unless both flags are -1. The
                        ' value gets two decimals, e.g. 12.5 becomes "12.50" with unit "mm"; the
                        ' decimal separator follows the current culture.
                        If bau.form2_HubblockAktiviert = -1 And bau.form1_iHubblock_OK = -1 Then
                            Zeile82 = Format(bau.form27_HubblockInMM, "######0.00")
                            Zeile83 = "mm"
                        End If
                        '###############################################################################################

                        '###############################################################################################
                        If Trim(UCase(bau.form1_VentilSerieIntern)) = "SAPI" Then
                            ' SAPI, SDIN and VSE must match the trimmed upper-case series name
                            ' exactly. SM matches any name whose first two characters are SM, e.g.
                            ' SM100. A name matching none of them leaves the connection,
                            ' construction, material and dimension fields empty.
                            Call Aufbereiten_S_Anschluss(Zeile142, Zeile143, Zeile144, Zeile145, Zeile146, Zeile147, Zeile148, Zeile149)
                            ' SAPI writes eight connection fields, four construction fields and
                            ' seven material fields. Zeile150 and Zeile151 stay empty for SAPI, so
                            ' columns 80 and 84 end with a trailing space.
                            Call Aufbereiten_S_Konstruktion(Zeile84, Zeile85, Zeile86, Zeile87)
                            Call Aufbereiten_S_Werkstoff(Zeile00, Zeile01, Zeile02, Zeile03, Zeile04, Zeile05, Zeile06)
                            ' For SAPI, z02 and z07 are not replaced by the marker as they are for
                            ' SM, SDIN and VSE. They therefore appear in columns 104 and 105, and
                            ' ExcelTxt5 stays empty.
                            Call Aufbereiten_S_SSheet_Abmasse1(z00, z01, z02, z03, z04, z05, z06, z07, z08, z09, z10, z11, z12, z13, z14, z15, z16, z17, z18, z19)
                            Kunde_Anlage = "SAPI"

                        ElseIf Trim(UCase(Mid(bau.form1_VentilSerieIntern, 1, 2))) = "SM" Then
                            ' SM shares the eight-field connection layout of SAPI but fills twelve
                            ' material fields, Zeile00 to Zeile11, which reach column 99.
                            Call Aufbereiten_SM_Anschluss(Zeile142, Zeile143, Zeile144, Zeile145, Zeile146, Zeile147, Zeile148, Zeile149)
                            Call Aufbereiten_SM_Konstruktion(Zeile84, Zeile85, Zeile86, Zeile87)
                            Call Aufbereiten_SM_Werkstoff(Zeile00, Zeile01, Zeile02, Zeile03, Zeile04, Zeile05, Zeile06, Zeile07, Zeile08, Zeile09, Zeile10, Zeile11)
                            Call Aufbereiten_SM_SSheet_Abmasse1(z00, z01, z02, z03, z04, z05, z06, z07, z08, z09, z10, z11, z12, z13, z14, z15, z16, z17, z18, z19)
                            ' For SM, the value of z07 moves to ExcelTxt5 (column 110), and z02
                            ' and z07 are set to "~" so that columns 104 and 105 of the dimension
                            ' block come out empty. SDIN does the same below. VSE has no dimension
                            ' call and only gets the empty markers.
                            ExcelTxt5 = z07
                            z07 = "~"
                            z02 = "~"
                            Kunde_Anlage = "SM"
                            ' This case is selected by characters 6 and 7 of the series name (Mid
                            ' is 1-based). Zeile144 and Zeile145 then appear in columns 86 and 87
                            ' instead of 79 and 83, which stay empty. For every other series
                            ' ExcelTxt3 and ExcelTxt4 stay empty from the reset.
                            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                                ExcelTxt3 = Zeile144
                                ExcelTxt4 = Zeile145
                                Zeile144 = ""
                                Zeile145 = ""
                            End If

                        ElseIf Trim(UCase(bau.form1_VentilSerieIntern)) = "SDIN" Then
                            ' SDIN is the only series that fills ten connection fields. Its
                            ' Zeile150 and Zeile151 are appended to Zeile146 and Zeile147 in
                            ' columns 80 and 84.
                            Call Aufbereiten_SDIN_Anschluss(Zeile142, Zeile143, Zeile144, Zeile145, Zeile146, Zeile147, Zeile148, Zeile149, Zeile150, Zeile151)
                            Call Aufbereiten_SDIN_Konstruktion(Zeile84, Zeile85, Zeile86, Zeile87)
                            Call Aufbereiten_SDIN_Werkstoff(Zeile00, Zeile01, Zeile02, Zeile03, Zeile04, Zeile05, Zeile06)
                            Call Aufbereiten_SDIN_SSheet_Abmasse1(z00, z01, z02, z03, z04, z05, z06, z07, z08, z09, z10, z11, z12, z13, z14, z15, z16, z17, z18, z19)
                            ' Same moves as for SM: the value of z07 goes to column 110, and the
                            ' two fields set to the marker end up empty after the marker check.
                            ExcelTxt5 = z07
                            z07 = "~"
                            z02 = "~"
                            Kunde_Anlage = "SDIN"

                        ElseIf Trim(UCase(bau.form1_VentilSerieIntern)) = "VSE" Then
                            ' VSE fills only four connection fields and two construction fields.
                            ' Columns 81 and 85, as well as 46 and 47, therefore stay empty, and
                            ' columns 80 and 84 hold a single space.
                            Call Aufbereiten_VSE_Anschluss(Zeile142, Zeile143, Zeile144, Zeile145)
                            Call Aufbereiten_VSE_Konstruktion(Zeile84, Zeile85)
                            ' VSE is the only series that writes Zeile12, which is joined directly
                            ' to Zeile00 in column 88.
                            Call Aufbereiten_VSE_Werkstoff(Zeile00, Zeile01, Zeile02, Zeile03, Zeile04, Zeile05, Zeile06, Zeile07, Zeile08, Zeile09, Zeile10, Zeile11, Zeile12)
                            ' With no dimension call, z00 to z19 stay empty from the reset. Only
                            ' the three markers are set here, and the marker check later turns
                            ' them into empty strings as well.
                            ExcelTxt5 = "~"
                            z07 = "~"
                            z02 = "~"

                            Kunde_Anlage = "VSE"

                        End If
                        ' Zeile89 takes the series text set in the branch above and goes to column
                        ' 49. For Sortiment 6 it is cleared again before the row is built.
                        Call Aufbereiten_Sortiment(Zeile88)
                        Zeile89 = Kunde_Anlage

                        ' The same two flags choose the pipe section. With both at -1, Zeile90 to
                        ' Zeile126 (columns 50 to 69) are filled. Otherwise only Zeile127 to
                        ' Zeile133 (columns 70 to 73) are filled, and the other group stays empty
                        ' from the reset.
                        If bau.form2_ZetaAktiviert = -1 And bau.form1_iZeta_OK = -1 Then
                            ' The inlet and outlet pipe diameters become columns 50 and 51, each
                            ' as a full pair.
                            Call Aufbereiten_Zeta("ROHR_DURCHMESSER_EINTRITT", Zeile90, Zeile91)
                            Call Aufbereiten_Zeta("ROHR_DURCHMESSER_AUSTRITT", Zeile92, Zeile93)
                            ' The inlet and outlet zeta values go to columns 52 and 53, each built
                            ' from its first field plus a space.
                            Call Aufbereiten_Zeta("ZETAWERT_EINTRITT", Zeile94, Zeile95)
                            Call Aufbereiten_Zeta("ZETAWERT_AUSTRITT", Zeile96, Zeile97)
                            ' The inlet pipe length pair fills column 54, just before the inlet
                            ' connector text in column 55.
                            Call Aufbereiten_Zeta("LAENGE_ROHR_EINTRITT", Zeile98, Zeile99)
                            ' Only values 0 to 3 give a text. Any other value leaves Zeile100, and
                            ' so column 55, empty.
                            If bau.form21_stutzeneintritt = 0 Then
                                ' Each value from 0 to 3 maps to its own print text,
                                ' DRUCKDIALOG(56) to DRUCKDIALOG(59). For example, stutzeneintritt
                                ' 2 gives DRUCKDIALOG(58).
                                Zeile100 = DRUCKDIALOG(56)
                            End If
                            If bau.form21_stutzeneintritt = 1 Then
                                Zeile100 = DRUCKDIALOG(57)
                            End If
                            If bau.form21_stutzeneintritt = 2 Then
                                Zeile100 = DRUCKDIALOG(58)
                            End If
                            If bau.form21_stutzeneintritt = 3 Then
                                Zeile100 = DRUCKDIALOG(59)
                            End If
                            Call Aufbereiten_Zeta("KRUEMMER45_EINTRITT", Zeile101, Zeile102)
                            ' The second field is overwritten with the fixed text DRUCKDIALOG(52)
                            ' after the call, so whatever the call wrote there is not shown. The
                            ' same is done for every bend, breeches piece and branch below, on
                            ' both inlet and outlet.
                            Zeile102 = DRUCKDIALOG(52)

                            Call Aufbereiten_Zeta("KRUEMMER90_EINTRITT", Zeile103, Zeile104)
                            Zeile104 = DRUCKDIALOG(52)

                            ' The breeches piece and the 90-degree branch follow the same pattern
                            ' and give columns 58 and 59.
                            Call Aufbereiten_Zeta("HOSENSTUECK_EINTRITT", Zeile105, Zeile106)
                            Zeile106 = DRUCKDIALOG(52)

                            Call Aufbereiten_Zeta("ABZWEIG90_EINTRITT", Zeile107, Zeile108)
                            Zeile108 = DRUCKDIALOG(52)

                            ' The installed zeta on the inlet side fills column 60 from its first
                            ' field. Unlike the bends, its second field is not overwritten with
                            ' the fixed text.
                            Call Aufbereiten_Zeta("ZETAEINBAU_EINTRITT", Zeile109, Zeile110)

                            ' The outlet pipe length goes to column 61.
                            Call Aufbereiten_Zeta("LAENGE_ROHR_AUSTRITT", Zeile111, Zeile112)

                            ' Zeile113 stands in column 62, in the place where the inlet side has
                            ' its connector text, and is left empty in this branch.
                            Zeile113 = ""

                            ' The outlet bends, breeches piece and branch mirror the inlet ones
                            ' and fill columns 63 to 66.
                            Call Aufbereiten_Zeta("KRUEMMER45_AUSTRITT", Zeile114, Zeile115)
                            Zeile115 = DRUCKDIALOG(52)

                            Call Aufbereiten_Zeta("KRUEMMER90_AUSTRITT", Zeile116, Zeile117)
                            Zeile117 = DRUCKDIALOG(52)

                            Call Aufbereiten_Zeta("HOSENSTUECK_AUSTRITT", Zeile118, Zeile119)
                            Zeile119 = DRUCKDIALOG(52)

                            Call Aufbereiten_Zeta("ABZWEIG90_AUSTRITT", Zeile120, Zeile121)
                            Zeile121 = DRUCKDIALOG(52)

                            ' The installed outlet zeta and the inlet pressure loss fill columns
                            ' 67 and 68.
                            Call Aufbereiten_Zeta("ZETAEINBAU_AUSTRITT", Zeile122, Zeile123)
                            Call Aufbereiten_Zeta("DRUCKVERLUST_EINTRITT", Zeile124, Zeile125)
                            ' The second field is always "%". Zeile126 (column 69) gets a text
                            ' only when the inlet pressure loss reaches or exceeds
                            ' Global_DruckverlustAmEintritt; below that it stays empty.
                            Zeile125 = "%"
                            ' For example, with a limit of 10, a loss of exactly 10 already sets
                            ' the text in column 69, while 9.99 leaves the cell empty.
                            If bau.Ergebnis_druckverl_eintritt_p >= Global_DruckverlustAmEintritt Then
                                Zeile126 = DRUCKDIALOG(60)
                            End If

                        Else
                            ' Without both zeta flags at -1, the maximum zeta appears here a
                            ' second time, now in column 70, next to column 42.
                            Call Aufbereiten_Zeta("MAXZETA", Zeile127, Zeile128)
                            ' Zeile129 receives a fixed print text rather than a value from bau.
                            ' It is the only field of this group not filled by Aufbereiten_Zeta.
                            Zeile129 = DRUCKDIALOG(53)
                            ' MAXLE/DE and MAXLE give columns 72 and 73. Of these two, only MAXLE
                            ' is shown with both of its fields.
                            Call Aufbereiten_Zeta("MAXLE/DE", Zeile130, Zeile131)
                            Call Aufbereiten_Zeta("MAXLE", Zeile132, Zeile133)
                        End If

                        ' The UDruck and RKraft pairs for inlet and outlet fill columns 74 to 77
                        ' for every loaded file, whatever the zeta flags.
                        Call Aufbereiten_UDruck("EINTRITT", Zeile134, Zeile135)
                        Call Aufbereiten_UDruck("AUSTRITT", Zeile136, Zeile137)
                        Call Aufbereiten_RKraft("EINTRITT", Zeile138, Zeile139)
                        Call Aufbereiten_RKraft("AUSTRITT", Zeile140, Zeile141)
                        ' The component number goes to column 1, right after the file name.
                        Zeile155 = bau.form1_KomponentenNr

                        ' Every field that still holds "~" (spaces around it ignored) becomes an
                        ' empty string before the row is built. Setting a field to "~" earlier is
                        ' the way used here to force an empty cell, as done for Zeile28, Zeile29,
                        ' z02, z07 and ExcelTxt5. A new field that can hold "~" needs its own
                        ' check here, or the "~" shows in the cell.
                        If Trim(z00) = "~" Then
                            z00 = ""
                        End If
                        If Trim(z01) = "~" Then
                            z01 = ""
                        End If
                        If Trim(z02) = "~" Then
                            z02 = ""
                        End If
                        If Trim(z03) = "~" Then
                            z03 = ""
                        End If
                        If Trim(z04) = "~" Then
                            z04 = ""
                        End If
                        If Trim(z05) = "~" Then
                            z05 = ""
                        End If
                        If Trim(z06) = "~" Then
                            z06 = ""
                        End If
                        If Trim(z07) = "~" Then
                            z07 = ""
                        End If
                        If Trim(z08) = "~" Then
                            z08 = ""
                        End If
                        If Trim(z09) = "~" Then
                            z09 = ""
                        End If
                        If Trim(z10) = "~" Then
                            z10 = ""
                        End If
                        If Trim(z11) = "~" Then
                            z11 = ""
                        End If
                        If Trim(z12) = "~" Then
                            z12 = ""
                        End If
                        If Trim(z13) = "~" Then
                            z13 = ""
                        End If
                        If Trim(z14) = "~" Then
                            z14 = ""
                        End If
                        If Trim(z15) = "~" Then
                            z15 = ""
                        End If
                        If Trim(z16) = "~" Then
                            z16 = ""
                        End If
                        If Trim(z17) = "~" Then
                            z17 = ""
                        End If
                        If Trim(z18) = "~" Then
                            z18 = ""
                        End If
                        If Trim(z19) = "~" Then
                            z19 = ""
                        End If
                        ' The material fields get the same check. A marker in Zeile00 is removed
                        ' before Zeile00 is joined with Zeile12, so column 88 never starts with
                        ' it.
                        If Trim(Zeile00) = "~" Then
                            Zeile00 = ""
                        End If
                        If Trim(Zeile01) = "~" Then
                            Zeile01 = ""
                        End If
                        If Trim(Zeile02) = "~" Then
                            Zeile02 = ""
                        End If
                        If Trim(Zeile03) = "~" Then
                            Zeile03 = ""
                        End If
                        If Trim(Zeile04) = "~" Then
                            Zeile04 = ""
                        End If
                        If Trim(Zeile05) = "~" Then
                            Zeile05 = ""
                        End If
                        If Trim(Zeile06) = "~" Then
                            Zeile06 = ""
                        End If
                        If Trim(Zeile07) = "~" Then
                            Zeile07 = ""
                        End If
                        If Trim(Zeile08) = "~" Then
                            Zeile08 = ""
                        End If
                        If Trim(Zeile09) = "~" Then
                            Zeile09 = ""
                        End If
                        If Trim(Zeile10) = "~" Then
                            Zeile10 = ""
                        End If
                        If Trim(Zeile11) = "~" Then
                            Zeile11 = ""
                        End If
                        If Trim(Zeile12) = "~" Then
                            Zeile12 = ""
                        End If
                        If Trim(Zeile20) = "~" Then
                            Zeile20 = ""
                        End If
                        If Trim(Zeile21) = "~" Then
                            Zeile21 = ""
                        End If
                        If Trim(Zeile22) = "~" Then
                            Zeile22 = ""
                        End If
                        If Trim(Zeile23) = "~" Then
                            Zeile23 = ""
                        End If
                        If Trim(Zeile24) = "~" Then
                            Zeile24 = ""
                        End If
                        If Trim(Zeile25) = "~" Then
                            Zeile25 = ""
                        End If
                        If Trim(Zeile26) = "~" Then
                            Zeile26 = ""
                        End If
                        If Trim(Zeile27) = "~" Then
                            Zeile27 = ""
                        End If
                        If Trim(Zeile28) = "~" Then
                            Zeile28 = ""
                        End If
                        If Trim(Zeile29) = "~" Then
                            Zeile29 = ""
                        End If
                        If Trim(Zeile30) = "~" Then
                            Zeile30 = ""
                        End If
                        If Trim(Zeile31) = "~" Then
                            Zeile31 = ""
                        End If
                        If Trim(Zeile32) = "~" Then
                            Zeile32 = ""
                        End If
                        If Trim(Zeile33) = "~" Then
                            Zeile33 = ""
                        End If
                        If Trim(Zeile34) = "~" Then
                            Zeile34 = ""
                        End If
                        If Trim(Zeile35) = "~" Then
                            Zeile35 = ""
                        End If
                        If Trim(Zeile36) = "~" Then
                            Zeile36 = ""
                        End If
                        If Trim(Zeile37) = "~" Then
                            Zeile37 = ""
                        End If
                        If Trim(Zeile38) = "~" Then
                            Zeile38 = ""
                        End If
                        If Trim(Zeile39) = "~" Then
                            Zeile39 = ""
                        End If
                        If Trim(Zeile40) = "~" Then
                            Zeile40 = ""
                        End If
                        If Trim(Zeile41) = "~" Then
                            Zeile41 = ""
                        End If
                        If Trim(Zeile42) = "~" Then
                            Zeile42 = ""
                        End If
                        If Trim(Zeile43) = "~" Then
                            Zeile43 = ""
                        End If
                        If Trim(Zeile44) = "~" Then
                            Zeile44 = ""
                        End If
                        If Trim(Zeile45) = "~" Then
                            Zeile45 = ""
                        End If
                        If Trim(Zeile46) = "~" Then
                            Zeile46 = ""
                        End If
                        If Trim(Zeile47) = "~" Then
                            Zeile47 = ""
                        End If
                        If Trim(Zeile48) = "~" Then
                            Zeile48 = ""
                        End If
                        If Trim(Zeile49) = "~" Then
                            Zeile49 = ""
                        End If
                        If Trim(Zeile50) = "~" Then
                            Zeile50 = ""
                        End If
                        If Trim(Zeile51) = "~" Then
                            Zeile51 = ""
                        End If
                        If Trim(Zeile52) = "~" Then
                            Zeile52 = ""
                        End If
                        If Trim(Zeile53) = "~" Then
                            Zeile53 = ""
                        End If
                        If Trim(Zeile54) = "~" Then
                            Zeile54 = ""
                        End If
                        If Trim(Zeile55) = "~" Then
                            Zeile55 = ""
                        End If
                        If Trim(Zeile56) = "~" Then
                            Zeile56 = ""
                        End If
                        If Trim(Zeile57) = "~" Then
                            Zeile57 = ""
                        End If
                        If Trim(Zeile58) = "~" Then
                            Zeile58 = ""
                        End If
                        If Trim(Zeile59) = "~" Then
                            Zeile59 = ""
                        End If
                        If Trim(Zeile60) = "~" Then
                            Zeile60 = ""
                        End If
                        If Trim(Zeile61) = "~" Then
                            Zeile61 = ""
                        End If
                        If Trim(Zeile62) = "~" Then
                            Zeile62 = ""
                        End If
                        If Trim(Zeile63) = "~" Then
                            Zeile63 = ""
                        End If
                        If Trim(Zeile64) = "~" Then
                            Zeile64 = ""
                        End If
                        If Trim(Zeile65) = "~" Then
                            Zeile65 = ""
                        End If
                        If Trim(Zeile66) = "~" Then
                            Zeile66 = ""
                        End If
                        If Trim(Zeile67) = "~" Then
                            Zeile67 = ""
                        End If
                        If Trim(Zeile68) = "~" Then
                            Zeile68 = ""
                        End If
                        If Trim(Zeile69) = "~" Then
                            Zeile69 = ""
                        End If
                        If Trim(Zeile70) = "~" Then
                            Zeile70 = ""
                        End If
                        If Trim(Zeile71) = "~" Then
                            Zeile71 = ""
                        End If
                        If Trim(Zeile72) = "~" Then
                            Zeile72 = ""
                        End If
                        If Trim(Zeile73) = "~" Then
                            Zeile73 = ""
                        End If
                        If Trim(Zeile74) = "~" Then
                            Zeile74 = ""
                        End If
                        If Trim(Zeile75) = "~" Then
                            Zeile75 = ""
                        End If
                        If Trim(Zeile76) = "~" Then
                            Zeile76 = ""
                        End If
                        If Trim(Zeile77) = "~" Then
                            Zeile77 = ""
                        End If
                        If Trim(Zeile78) = "~" Then
                            Zeile78 = ""
                        End If
                        If Trim(Zeile79) = "~" Then
                            Zeile79 = ""
                        End If
                        If Trim(Zeile80) = "~" Then
                            Zeile80 = ""
                        End If
                        If Trim(Zeile81) = "~" Then
                            Zeile81 = ""
                        End If
                        If Trim(Zeile82) = "~" Then
                            Zeile82 = ""
                        End If
                        If Trim(Zeile83) = "~" Then
                            Zeile83 = ""
                        End If
                        If Trim(Zeile84) = "~" Then
                            Zeile84 = ""
                        End If
                        If Trim(Zeile85) = "~" Then
                            Zeile85 = ""
                        End If
                        If Trim(Zeile86) = "~" Then
                            Zeile86 = ""
                        End If
                        If Trim(Zeile87) = "~" Then
                            Zeile87 = ""
                        End If
                        ' A marker returned by Aufbereiten_Sortiment is removed here, after the
                        ' range text was written and before the row is built.
                        If Trim(Zeile88) = "~" Then
                            Zeile88 = ""
                        End If
                        If Trim(Zeile89) = "~" Then
                            Zeile89 = ""
                        End If
                        ' The detailed pipe fields are checked the same way. If Zeile101 is "~",
                        ' column 56 becomes a space followed by the DRUCKDIALOG(52) text, because
                        ' its partner field was overwritten with that fixed text.
                        If Trim(Zeile90) = "~" Then
                            Zeile90 = ""
                        End If
                        If Trim(Zeile91) = "~" Then
                            Zeile91 = ""
                        End If
                        If Trim(Zeile92) = "~" Then
                            Zeile92 = ""
                        End If
                        If Trim(Zeile93) = "~" Then
                            Zeile93 = ""
                        End If
                        If Trim(Zeile94) = "~" Then
                            Zeile94 = ""
                        End If
                        If Trim(Zeile95) = "~" Then
                            Zeile95 = ""
                        End If
                        If Trim(Zeile96) = "~" Then
                            Zeile96 = ""
                        End If
                        If Trim(Zeile97) = "~" Then
                            Zeile97 = ""
                        End If
                        If Trim(Zeile98) = "~" Then
                            Zeile98 = ""
                        End If
                        If Trim(Zeile99) = "~" Then
                            Zeile99 = ""
                        End If
                        If Trim(Zeile100) = "~" Then
                            Zeile100 = ""
                        End If
                        If Trim(Zeile101) = "~" Then
                            Zeile101 = ""
                        End If
                        If Trim(Zeile102) = "~" Then
                            Zeile102 = ""
                        End If
                        If Trim(Zeile103) = "~" Then
                            Zeile103 = ""
                        End If
                        If Trim(Zeile104) = "~" Then
                            Zeile104 = ""
                        End If
                        If Trim(Zeile105) = "~" Then
                            Zeile105 = ""
                        End If
                        If Trim(Zeile106) = "~" Then
                            Zeile106 = ""
                        End If
                        If Trim(Zeile107) = "~" Then
                            Zeile107 = ""
                        End If
                        If Trim(Zeile108) = "~" Then
                            Zeile108 = ""
                        End If
                        If Trim(Zeile109) = "~" Then
                            Zeile109 = ""
                        End If
                        If Trim(Zeile110) = "~" Then
                            Zeile110 = ""
                        End If
                        If Trim(Zeile111) = "~" Then
                            Zeile111 = ""
                        End If
                        If Trim(Zeile112) = "~" Then
                            Zeile112 = ""
                        End If
                        If Trim(Zeile113) = "~" Then
                            Zeile113 = ""
                        End If
                        If Trim(Zeile114) = "~" Then
                            Zeile114 = ""
                        End If
                        If Trim(Zeile115) = "~" Then
                            Zeile115 = ""
                        End If
                        If Trim(Zeile116) = "~" Then
                            Zeile116 = ""
                        End If
                        If Trim(Zeile117) = "~" Then
                            Zeile117 = ""
                        End If
                        If Trim(Zeile118) = "~" Then
                            Zeile118 = ""
                        End If
                        If Trim(Zeile119) = "~" Then
                            Zeile119 = ""
                        End If
                        If Trim(Zeile120) = "~" Then
                            Zeile120 = ""
                        End If
                        If Trim(Zeile121) = "~" Then
                            Zeile121 = ""
                        End If
                        If Trim(Zeile122) = "~" Then
                            Zeile122 = ""
                        End If
                        If Trim(Zeile123) = "~" Then
                            Zeile123 = ""
                        End If
                        If Trim(Zeile124) = "~" Then
                            Zeile124 = ""
                        End If
                        If Trim(Zeile125) = "~" Then
                            Zeile125 = ""
                        End If
                        If Trim(Zeile126) = "~" Then
                            Zeile126 = ""
                        End If
                        ' The summary group is checked even when the detailed branch ran, in which
                        ' case these fields are already empty from the reset.
                        If Trim(Zeile127) = "~" Then
                            Zeile127 = ""
                        End If
                        If Trim(Zeile128) = "~" Then
                            Zeile128 = ""
                        End If
                        If Trim(Zeile129) = "~" Then
                            Zeile129 = ""
                        End If
                        If Trim(Zeile130) = "~" Then
                            Zeile130 = ""
                        End If
                        If Trim(Zeile131) = "~" Then
                            Zeile131 = ""
                        End If
                        If Trim(Zeile132) = "~" Then
                            Zeile132 = ""
                        End If
                        If Trim(Zeile133) = "~" Then
                            Zeile133 = ""
                        End If
                        If Trim(Zeile134) = "~" Then
                            Zeile134 = ""
                        End If
                        If Trim(Zeile135) = "~" Then
                            Zeile135 = ""
                        End If
                        If Trim(Zeile136) = "~" Then
                            Zeile136 = ""
                        End If
                        If Trim(Zeile137) = "~" Then
                            Zeile137 = ""
                        End If
                        If Trim(Zeile138) = "~" Then
                            Zeile138 = ""
                        End If
                        If Trim(Zeile139) = "~" Then
                            Zeile139 = ""
                        End If
                        If Trim(Zeile140) = "~" Then
                            Zeile140 = ""
                        End If
                        If Trim(Zeile141) = "~" Then
                            Zeile141 = ""
                        End If
                        ' Connection fields from every series pass through here, including
                        ' Zeile144 and Zeile145, which may already be empty after the GG move.
                        If Trim(Zeile142) = "~" Then
                            Zeile142 = ""
                        End If
                        If Trim(Zeile143) = "~" Then
                            Zeile143 = ""
                        End If
                        If Trim(Zeile144) = "~" Then
                            Zeile144 = ""
                        End If
                        If Trim(Zeile145) = "~" Then
                            Zeile145 = ""
                        End If
                        If Trim(Zeile146) = "~" Then
                            Zeile146 = ""
                        End If
                        If Trim(Zeile147) = "~" Then
                            Zeile147 = ""
                        End If
                        If Trim(Zeile148) = "~" Then
                            Zeile148 = ""
                        End If
                        If Trim(Zeile149) = "~" Then
                            Zeile149 = ""
                        End If
                        If Trim(Zeile150) = "~" Then
                            Zeile150 = ""
                        End If
                        If Trim(Zeile151) = "~" Then
                            Zeile151 = ""
                        End If
                        ' For SM with GG, the moved connection values go through the same check,
                        ' so a marker from the SM connection call never reaches columns 86 and 87.
                        If Trim(ExcelTxt3) = "~" Then
                            ExcelTxt3 = ""
                        End If
                        If Trim(ExcelTxt4) = "~" Then
                            ExcelTxt4 = ""
                        End If
                        ' This is where the VSE marker is removed, which leaves column 110 empty
                        ' for VSE.
                        If Trim(ExcelTxt5) = "~" Then
                            ExcelTxt5 = ""
                        End If
                        ' Zeile155 is a copy of the component number from bau. A component number
                        ' that is just the marker also becomes empty.
                        If Trim(Zeile155) = "~" Then
                            Zeile155 = ""
                        End If
                        ' The alpha and area fields lose their markers here, even though for
                        ' ranges other than 6 they are emptied completely further down.
                        If Trim(Zeile156) = "~" Then
                            Zeile156 = ""
                        End If
                        If Trim(Zeile157) = "~" Then
                            Zeile157 = ""
                        End If
                        If Trim(Zeile158) = "~" Then
                            Zeile158 = ""
                        End If
                        If Trim(Zeile159) = "~" Then
                            Zeile159 = ""
                        End If
                        If Trim(Zeile160) = "~" Then
                            Zeile160 = ""
                        End If
                        If Trim(Zeile161) = "~" Then
                            Zeile161 = ""
                        End If
                        If Trim(Zeile162) = "~" Then
                            Zeile162 = ""
                        End If
                        If Trim(Zeile163) = "~" Then
                            Zeile163 = ""
                        End If

                        '###############################################################################################
                        'spezPosVentileintragen=0 , Deaktiviert ! spezPosVentileintragen=-1 , Aktiviert !
                        '###############################################################################################
                        Modulbezeichnung = Trim(bau.ModulBezeichnung)

                        ' The status starts from one dialog text and is replaced by another once
                        ' the calculation state is 2. The suffix added in that case names the
                        ' result.
                        Statustext = MDIALOG(35, 5)
                        ' Files whose bau.Berechnet is not 2 get no row at all, so the default
                        ' text MDIALOG(35, 5) set just above never reaches the list.
                        If bau.Berechnet = 2 Then
                            Statustext = MDIALOG(35, 4)

                            ' Only "F" marks a failed calculation. Any other value, including an
                            ' empty one, is listed as OK.
                            If bau.BerechnetOK = "F" Then
                                ' For example, with BerechnetOK "F" the cell reads the MDIALOG(35,
                                ' 4) text followed by " <Error>" and is drawn in red.
                                Statustext = Statustext + " <Error>"
                                PruefungOK = 1
                            Else
                                Statustext = Statustext + " <OK>"
                                PruefungOK = 0
                            End If

                            '###############################################################################################
                            'Zeile der Liste aufbauen
                            '###############################################################################################

                            Dim lvItem As New ListViewItem(Dateiname)
                            ' Without this, the ListView draws every sub-item in the item's own
                            ' colours and font, and the red text given to the status cell further
                            ' down would not show.
                            lvItem.UseItemStyleForSubItems = False

                            ' Cell 0 is the file name and the cells added from here on are columns
                            ' 1 to 121, always in this order. Counted through, ExcelTxt5 lands in
                            ' column 110, Statustext in 111 and the fixed texts "116" to "121" in
                            ' the columns whose index they carry. Any added, removed or moved cell
                            ' shifts every later column, and the width loop after the file loop
                            ' must match.
                            lvItem.SubItems.Add(Zeile155)
                            ' Column 2 is the module name trimmed from bau just above.
                            lvItem.SubItems.Add(Modulbezeichnung)

                            ' For Sortiment 6, column 3 shows type and make and column 4 a fixed
                            ' quantity of 1, while Zeile89 (column 49) and Zeile129 (column 71)
                            ' are blanked. These clears must stay before the SubItems.Add calls
                            ' that use them, because a cell keeps the text it was given at the
                            ' moment of the call.
                            If bau.form1_iSortiment = 6 Then
                                Zeile89 = ""
                                Zeile129 = ""

                                ' bau.form2_QSTypBezeichnung is read only after this call, and
                                ' bau.form2_QSFabrikat likewise after the next one, so each call
                                ' must stay before its read.
                                Call UTILITYUnicode_AufString(bau.form2_QSTypBezeichnungUnicode, bau.form2_QSTypBezeichnung)
                                ' Kunde_Anlage was already copied into Zeile89 above, so reusing
                                ' it for the type name does not change that field.
                                Kunde_Anlage = Trim(bau.form2_QSTypBezeichnung)

                                Call UTILITYUnicode_AufString(bau.form2_QSFabrikatUnicode, bau.form2_QSFabrikat)
                                Kunde_Datum = Trim(bau.form2_QSFabrikat)

                                ' The type and make are joined with " / ". For example, type A and
                                ' make B give "A / B" in column 3.
                                lvItem.SubItems.Add(Kunde_Anlage + " / " + Kunde_Datum)
                                ' VB's implicit conversion turns the Integer into the cell text
                                ' "1".
                                lvItem.SubItems.Add(1)
                            Else
                                ' Alpha and the three area pairs (columns 32, 113, 114 and 115)
                                ' are shown only for Sortiment 6. For every other range they are
                                ' emptied here before the row is built.
                                Zeile156 = ""
                                Zeile157 = ""
                                Zeile158 = ""
                                Zeile159 = ""
                                Zeile160 = ""
                                Zeile161 = ""
                                Zeile162 = ""
                                Zeile163 = ""

                                If spezPosVentileintragen = -1 Then
                                    lvItem.SubItems.Add(bau.SP_VentilBezEndauslegung)
                                Else
                                    lvItem.SubItems.Add(bau.form1_VentilBezEndauslegung)
                                End If
                                ' Column 4 shows bau.form1_VentilMenge here, in the place where
                                ' Sortiment 6 shows the fixed 1.
                                lvItem.SubItems.Add(bau.form1_VentilMenge)
                            End If

                            ' From here on, every row, whatever its range, adds the same sequence
                            ' of cells, starting with the rule set in column 5.
                            lvItem.SubItems.Add(Zeile13) 'Regelwerk
                            lvItem.SubItems.Add(Zeile14) 'Code
                            lvItem.SubItems.Add(Zeile15) 'Anschluss
                            ' Column 8 is the hood or adjusting ring text.
                            lvItem.SubItems.Add(Zeile16)
                            lvItem.SubItems.Add(Zeile17) 'Medium
                            lvItem.SubItems.Add(Zeile18 + " " + Zeile19) 'Aggregatzustand
                            ' Pairs are joined with one space, so a pair with both parts empty
                            ' gives a cell of one space rather than an empty string. Cells built
                            ' as a value plus " " behave the same way.
                            lvItem.SubItems.Add(Zeile20 + " ")
                            lvItem.SubItems.Add(Zeile22 + " " + Zeile23)
                            lvItem.SubItems.Add(Zeile24 + " ")
                            lvItem.SubItems.Add(Zeile26 + " ")
                            lvItem.SubItems.Add(Zeile28 + " " + Zeile29)


                            ' Columns 16 to 18: the density, block density and viscosity pairs.
                            lvItem.SubItems.Add(Zeile30 + " " + Zeile31)
                            lvItem.SubItems.Add(Zeile32 + " " + Zeile33)
                            lvItem.SubItems.Add(Zeile34 + " " + Zeile35)

                            ' The pressure pairs ADE, ATE, ADA and ATA and the temperature fill
                            ' columns 19 to 23.
                            lvItem.SubItems.Add(Zeile36 + " " + Zeile37)
                            lvItem.SubItems.Add(Zeile38 + " " + Zeile39)
                            lvItem.SubItems.Add(Zeile40 + " " + Zeile41)
                            lvItem.SubItems.Add(Zeile42 + " " + Zeile43)
                            lvItem.SubItems.Add(Zeile44 + " " + Zeile45)
                            lvItem.SubItems.Add(Zeile46 + " " + Zeile47)

                            ' Columns 25 to 31 continue with VS, PANSPRECH, COLD, KONDRUCK,
                            ' VARDRUCK, UDRUCK and DRUCKDIFF, each as a pair.
                            lvItem.SubItems.Add(Zeile48 + " " + Zeile49)
                            lvItem.SubItems.Add(Zeile50 + " " + Zeile51)
                            lvItem.SubItems.Add(Zeile52 + " " + Zeile53)
                            lvItem.SubItems.Add(Zeile54 + " " + Zeile55)
                            lvItem.SubItems.Add(Zeile56 + " " + Zeile57)
                            lvItem.SubItems.Add(Zeile58 + " " + Zeile59)
                            lvItem.SubItems.Add(Zeile60 + " " + Zeile61)

                            ' Zeile156 (alpha) sits between the pressure difference and the
                            ' cross-sections, in column 32. It is empty unless Sortiment is 6.
                            lvItem.SubItems.Add(Zeile156 + " ")

                            ' Columns 33 to 35: the EQ and VQ cross-sections, then ZAWX.
                            lvItem.SubItems.Add(Zeile62 + " " + Zeile63)
                            lvItem.SubItems.Add(Zeile64 + " " + Zeile65)
                            lvItem.SubItems.Add(Zeile66 + " ")
                            ' Columns 36 to 39 carry the mass and volume flow pairs. When the
                            ' stored flow equals MDEF, the blanked pair still gives a cell of one
                            ' space.
                            lvItem.SubItems.Add(Zeile68 + " " + Zeile69)
                            lvItem.SubItems.Add(Zeile70 + " " + Zeile71)
                            lvItem.SubItems.Add(Zeile72 + " " + Zeile73)
                            lvItem.SubItems.Add(Zeile74 + " " + Zeile75)
                            ' Column 40 is the water flow. Column 41 is the UDRUCK pair prepared a
                            ' second time into Zeile78 and Zeile79, next to the first one in
                            ' column 30.
                            lvItem.SubItems.Add(Zeile76 + " ")
                            lvItem.SubItems.Add(Zeile78 + " " + Zeile79)
                            lvItem.SubItems.Add(Zeile80 + " ")

                            lvItem.SubItems.Add(Zeile82 + " " + Zeile83)

                            ' Columns 44 to 47 take the construction fields without a separator,
                            ' so an empty field gives a truly empty cell rather than a single
                            ' space.
                            lvItem.SubItems.Add(Zeile84)
                            lvItem.SubItems.Add(Zeile85)
                            lvItem.SubItems.Add(Zeile86)
                            ' Zeile87 is the only construction field trimmed before it goes into
                            ' its cell (column 47).
                            lvItem.SubItems.Add(Trim(Zeile87))
                            lvItem.SubItems.Add(Zeile88) 'Sortiment

                            ' Column 49 holds the series name. It is empty for Sortiment 6 and for
                            ' series not recognised above.
                            lvItem.SubItems.Add(Zeile89)
                            ' Columns 50 to 69 are the detailed pipe section. When the zeta flags
                            ' are not both -1, these fields are empty from the reset and the
                            ' joined cells hold a single space.
                            lvItem.SubItems.Add(Zeile90 + " " + Zeile91)
                            lvItem.SubItems.Add(Zeile92 + " " + Zeile93)
                            lvItem.SubItems.Add(Zeile94 + " ")
                            lvItem.SubItems.Add(Zeile96 + " ")
                            lvItem.SubItems.Add(Zeile98 + " " + Zeile99)
                            ' The inlet connector text is added without a separator, so the cell
                            ' is truly empty when stutzeneintritt is outside 0 to 3.
                            lvItem.SubItems.Add(Zeile100)
                            lvItem.SubItems.Add(Zeile101 + " " + Zeile102)
                            lvItem.SubItems.Add(Zeile103 + " " + Zeile104)
                            lvItem.SubItems.Add(Zeile105 + " " + Zeile106)
                            lvItem.SubItems.Add(Zeile107 + " " + Zeile108)
                            lvItem.SubItems.Add(Zeile109 + " ")
                            lvItem.SubItems.Add(Zeile111 + " " + Zeile112)
                            lvItem.SubItems.Add(Zeile113)
                            lvItem.SubItems.Add(Zeile114 + " " + Zeile115)
                            lvItem.SubItems.Add(Zeile116 + " " + Zeile117)
                            lvItem.SubItems.Add(Zeile118 + " " + Zeile119)
                            lvItem.SubItems.Add(Zeile120 + " " + Zeile121)
                            lvItem.SubItems.Add(Zeile122 + " ")
                            lvItem.SubItems.Add(Zeile124 + " " + Zeile125)
                            ' Column 69 is added without a separator, so it is empty below the
                            ' pressure-loss limit.
                            lvItem.SubItems.Add(Zeile126)
                            ' Columns 70 to 73 hold the summary group. Zeile129 is added without a
                            ' separator, so column 71 is fully empty for Sortiment 6 or when the
                            ' detailed section was chosen.
                            lvItem.SubItems.Add(Zeile127 + " ")
                            lvItem.SubItems.Add(Zeile129)
                            lvItem.SubItems.Add(Zeile130 + " ")
                            lvItem.SubItems.Add(Zeile132 + " " + Zeile133)
                            lvItem.SubItems.Add(Zeile134 + " " + Zeile135)
                            lvItem.SubItems.Add(Zeile136 + " " + Zeile137)
                            lvItem.SubItems.Add(Zeile138 + " " + Zeile139)
                            lvItem.SubItems.Add(Zeile140 + " " + Zeile141)

                            ' The even-numbered connection fields Zeile142 to Zeile150 fill
                            ' columns 78 to 81, and the odd-numbered ones fill columns 82 to 85.
                            ' Zeile150 and Zeile151 are appended to Zeile146 and Zeile147 with a
                            ' space.
                            lvItem.SubItems.Add(Zeile142)
                            lvItem.SubItems.Add(Zeile144)
                            lvItem.SubItems.Add(Zeile146 + " " + Zeile150)
                            lvItem.SubItems.Add(Zeile148)

                            lvItem.SubItems.Add(Zeile143)
                            lvItem.SubItems.Add(Zeile145)
                            lvItem.SubItems.Add(Zeile147 + " " + Zeile151)
                            lvItem.SubItems.Add(Zeile149)

                            lvItem.SubItems.Add(ExcelTxt3)
                            lvItem.SubItems.Add(ExcelTxt4)

                            ' Zeile12 is filled only for VSE. It is appended to Zeile00 without a
                            ' separator in column 88.
                            lvItem.SubItems.Add(Zeile00 + Zeile12)
                            ' Columns 89 to 99 take Zeile01 to Zeile11, one per cell. For SAPI and
                            ' SDIN, which fill only up to Zeile06, columns 95 to 99 are empty.
                            lvItem.SubItems.Add(Zeile01)
                            lvItem.SubItems.Add(Zeile02)
                            lvItem.SubItems.Add(Zeile03)
                            lvItem.SubItems.Add(Zeile04)
                            lvItem.SubItems.Add(Zeile05)
                            lvItem.SubItems.Add(Zeile06)
                            lvItem.SubItems.Add(Zeile07)
                            lvItem.SubItems.Add(Zeile08)
                            lvItem.SubItems.Add(Zeile09)
                            lvItem.SubItems.Add(Zeile10)
                            lvItem.SubItems.Add(Zeile11)

                            ' The dimension fields go into columns 100 to 109 interleaved in
                            ' pairs: z00 with z05, z01 with z06, and so on up to z04 with z09.
                            lvItem.SubItems.Add(z00)
                            lvItem.SubItems.Add(z05)
                            lvItem.SubItems.Add(z01)
                            lvItem.SubItems.Add(z06)
                            lvItem.SubItems.Add(z02)
                            lvItem.SubItems.Add(z07)
                            lvItem.SubItems.Add(z03)
                            lvItem.SubItems.Add(z08)
                            lvItem.SubItems.Add(z04)
                            lvItem.SubItems.Add(z09)

                            ' Column 110 holds the moved z07 value for SM and SDIN. It is empty
                            ' for VSE, SAPI and unrecognised series.
                            lvItem.SubItems.Add(ExcelTxt5)


                            ' PruefungOK is 1 only when BerechnetOK was "F". Both branches use the
                            ' same font and background; only the text colour differs.
                            If PruefungOK = 1 Then 'Fehler
                                ' Each row creates its own Font object for the status cell. The
                                ' background is white in both cases.
                                lvItem.SubItems.Add(Statustext, Color.Red, Color.White, New Font("Courier New", 8.25F))
                            Else
                                lvItem.SubItems.Add(Statustext, Color.Black, Color.White, New Font("Courier New", 8.25F))
                            End If

                            ' Column 112 holds the raw Sortiment number, the value that decided
                            ' above between the type and make text and the valve name.
                            lvItem.SubItems.Add(bau.form1_iSortiment)
                            ' Columns 113 to 115 are the area pairs. They hold values only for
                            ' Sortiment 6 and are a single space otherwise.
                            lvItem.SubItems.Add(Zeile158 + " " + Zeile159)
                            lvItem.SubItems.Add(Zeile160 + " " + Zeile161)
                            lvItem.SubItems.Add(Zeile162 + " " + Zeile163)

                            ' These texts equal their own column index. They fill columns 116 to
                            ' 121, so every row has the 122 cells that the width loop below
                            ' addresses.
                            lvItem.SubItems.Add("116")
                            lvItem.SubItems.Add("117")
                            lvItem.SubItems.Add("118")
                            lvItem.SubItems.Add("119")
                            lvItem.SubItems.Add("120")
                            lvItem.SubItems.Add("121")

                            ' AddRange with a one-element array adds just this item. BeginUpdate
                            ' from the start keeps LV1 from redrawing after each add.
                            LV1.Items.AddRange(New ListViewItem() {lvItem})
                            ' Clearing the local reference does not take the item out of LV1,
                            ' which now holds it.
                            lvItem = Nothing
                        End If
                    End If
                Next
                '###############################################################################################
                PBar1.Value = 0
                ' The label is cleared after the loop so that no file name stays shown. The
                ' progress bar was reset just above.
                InfoLabel2.Text = ""
                InfoLabel2.Refresh()
                '###############################################################################################

                '###############################################################################################
                If LV1.Items.Count > 0 Then
                    ' Width -1 sizes a column to its longest cell text and -2 sizes it to its
                    ' header text. The loop addresses columns 0 to 121, so LV1 needs at least 122
                    ' columns; otherwise Columns(cnt1) throws, the Catch below reports it, and
                    ' bau.Initialize and BauBlank are skipped.
                    For cnt1 = 0 To 121
                        LV1.Columns(cnt1).Width = -1
                    Next
                Else
                    For cnt1 = 0 To 121
                        ' Header sizing is used when no row was added, for example when every
                        ' listed file was rejected or had a bau.Berechnet other than 2.
                        LV1.Columns(cnt1).Width = -2
                    Next
                End If
                '###############################################################################################

                '###############################################################################################
                bau.Initialize()
                '###############################################################################################
                Call BauBlank("EXCELAUSGANG")
                '###############################################################################################

            Catch ex As Exception
                '###############################################################################################
                Try
                    ' EndUpdate is called here so LV1 is redrawn even though the Catch ends the
                    ' loop early. Any error from this call is swallowed.
                    LV1.EndUpdate()
                Catch
                End Try

                ' For any error in the per-file loop, the title carries "03:FormMitWertenBelegen".
                ' It names only the stage; while the message is open, InfoLabel2 still shows the
                ' file being processed.
                Utility_Titel = MDIALOG(35, 3) + " [" + Utility_ErrPos + "]"
                ' The message has the same three-part layout as for the listing error: a general
                ' text, the VB error number with its text, then the exception message.
                Utility_Meldung = MDIALOG(35, 2) + Utility_NL
                Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
                Utility_Meldung = Utility_Meldung + ex.Message
                ' After the message, execution falls through to Verlassen_Sub and performs the
                ' normal cleanup.
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
                '###############################################################################################
            End Try
        End If
' Reached after the loop and by the missing-folder jump. The EndUpdate below closes the
' BeginUpdate from the start, and GroupBox1, disabled while the list was built, becomes usable
' again.
Verlassen_Sub:
        ' Set to "99" so a later error report points at the cleanup stage.
        Utility_ErrPos = "99:FormMitWertenBelegen"

        ' InfoLabel2 is cleared once more, so the label is empty whether the run ended normally,
        ' by an error or through the missing-folder jump.
        InfoLabel2.Text = ""
        InfoLabel2.Refresh()

        LV1.EndUpdate()
        ' The bar is set back to 0 on every path, including the missing-folder path, where the
        ' loop never ran.
        PBar1.Value = 0

        '***********************************************************************************************
        'GroupBox1 aktivieren
        '***********************************************************************************************
        GroupBox1.Enabled = True
        '***********************************************************************************************

        SMakeDatenbelegen(Utility_Sprache)
        ' The four calls with Utility_Sprache run in the same order as the ones before the loop.
        ' The language argument is the only difference between the two rounds.
        SMMakeDatenbelegen(Utility_Sprache)
        SDINMakeDatenbelegen(Utility_Sprache)
        VSEMakeDatenbelegen(Utility_Sprache)

        '###############################################################################################
        ' Cursor auf alten Status zurücksetzen
        '###############################################################################################
        Cursor.Current = SaveCursor
        '###############################################################################################

    End Function
End Class
