' Exports four header labels and the checked rows of the LV1 list view into one worksheet of an
' existing workbook, through the late-bound Excel object held in the shared GlobalXLS. Before the
' call, GlobalXLSstatus must be -1 and GlobalXLS must be live; UDIALOG supplies message texts and
' DRUCKDIALOG one cell text. Control goes from the connection check, through a switch of the
' thread culture, closing other workbooks, opening the file and activating its sheet, to the
' header and row writes. Every error branch shown jumps or falls through to label 490, where one
' shared exit block saves, closes, restores the culture and re-enables GroupBox1. Errors are
' reported through the shared Utility_ErrPos, Utility_Titel and Utility_Meldung fields.
Partial Public Class FormExcelAusgang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the header labels and every checked LV1 row into sheet "T1" of TempDatei, then saves
    ''' and closes the workbook. Returns -1 when connecting, opening, the header, the rows and the
    ''' save all succeed, and 0 after any of those fails; a failed close leaves the result unchanged.
    ''' </summary>
    Private Function EXCEL_ListenBelegung_Starten(ByVal TempDatei As String) As Integer
        ' Declared without a type, so every Excel call below is late bound and resolved only at
        ' run time; it stays Nothing if the connection check fails.
        Dim ExcelAppXL_T = Nothing
        ' Sheet name that must exist in TempDatei; if it is missing, the Activate call at step 08
        ' raises and the header and row writes are skipped.
        Dim TempTab As String = "T1"
        ' Result flag: starts at -1 and is set to 0 by any failing step, so a single earlier
        ' failure decides the return value even if later steps succeed.
        Dim rtc As Integer
        Dim SPALTE As Integer
        Dim ZEILE As Integer

        Dim i As Integer
        Dim Notizen As String
        ' Holds the caller's culture so the exit block can put it back after the en-US switch.
        Dim ExcelKultur As System.Globalization.CultureInfo = Nothing

        ' Each step stores its own position tag before it runs, and every message title appends it
        ' in brackets. For example, a failure while opening the file shows
        ' "[06:EXCEL_ListenBelegung_Starten]".
        Utility_ErrPos = "01:EXCEL_ListenBelegung_Starten"
        ' Locks the form's controls while the export runs; the exit block re-enables them.
        GroupBox1.Enabled = False
        rtc = -1

        Notizen = ""   ' Wert zuweisen sonst Fehlermeldung 
        '--------------------------------------------------------------Verbindung Aufnehmen----------------------------------
        Utility_ErrPos = "02:EXCEL_ListenBelegung_Starten"
        ' Only a status of -1 counts as a usable shared Excel connection; any other value skips
        ' all sheet work.
        If GlobalXLSstatus = -1 Then
            ExcelAppXL_T = GlobalXLS
        Else
            ' The jump skips the culture switch and every Excel call, but still runs the exit
            ' block with ExcelAppXL_T as Nothing.
            rtc = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 63)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo 490
        End If

        Utility_ErrPos = "03:EXCEL_ListenBelegung_Starten"
        Try
            ' Swallowing failures here means ExcelKultur can stay Nothing, which the restore step
            ' later has to tolerate.
            ExcelKultur = Threading.Thread.CurrentThread.CurrentCulture
            ' All later Excel calls and cell writes run under en-US instead of the user's culture,
            ' so the result does not depend on the regional settings of the machine.
            Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Catch
        End Try


        Try
#Disable Warning BC42016 ' Konvertierung von "Long" in "Worksheet".
            Utility_ErrPos = "04:EXCEL_ListenBelegung_Starten"
            ' Alerts are turned off so that closing the open workbooks does not stop with a prompt
            ' about unsaved changes.
            ExcelAppXL_T.Application.DisplayAlerts = False
            Utility_ErrPos = "05:EXCEL_ListenBelegung_Starten"
            ' Closes every workbook in this Excel instance, which leaves TempDatei as the only
            ' open one. That is what later lets ActiveWorkbook stand for it during save and close.
            ExcelAppXL_T.Workbooks.Close()

            Utility_ErrPos = "06:EXCEL_ListenBelegung_Starten"
            ' Opened writable because the exit block saves back into this same file.
            ExcelAppXL_T.Workbooks.Open(FileName:=TempDatei, ReadOnly:=False)

            Utility_ErrPos = "07:EXCEL_ListenBelegung_Starten"
            ' Alerts come back on once the silent close is done, so prompts from later steps are
            ' shown again.
            ExcelAppXL_T.Application.DisplayAlerts = True
            Utility_ErrPos = "08:EXCEL_ListenBelegung_Starten"
            ' Application-level Worksheets and Cells act on the active workbook and sheet, so this
            ' activation is what directs every later Cells write to T1.
            ExcelAppXL_T.Worksheets(TempTab).Activate
#Enable Warning BC42016 ' Konvertierung von "Long" in "Worksheet".
        Catch ex As Exception
            ' Any failure from step 04 to 08 lands here, and the message shows the failing step's
            ' tag and the exception text.
            rtc = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo 490
        End Try


        '------------------------------------------------------------------------------------------------------
        '
        '    Kopfdaten
        '
        '------------------------------------------------------------------------------------------------------

        Try
            Utility_ErrPos = "09:EXCEL_ListenBelegung_Starten"
            ' Header values go to column C (3), rows 2 to 5, one label per row.
            ZEILE = 2
            SPALTE = 3
            Notizen = LabelKunde.Text
            ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

            ZEILE = 3
            SPALTE = 3
            Notizen = LabelAnlageProjekt.Text
            ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

            ZEILE = 4
            SPALTE = 3
            Notizen = LabelAngebotKommission.Text
            ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

            ZEILE = 5
            SPALTE = 3
            Notizen = LabelAnfrageBestellNr.Text
            ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen
        Catch ex As Exception
            rtc = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo 490
        End Try

        '------------------------------------------------------------------------------------------------------
        '
        '    einzelne Stücke
        '
        '------------------------------------------------------------------------------------------------------
        ZEILE = 8
        ' Data rows start below row 8: ZEILE is raised before each write, so the first checked
        ' item lands in row 9.
        SPALTE = 0

        Try
            Utility_ErrPos = "10:EXCEL_ListenBelegung_Starten"

            PBar1.Minimum = 0
            ' Maximum is the last index, so PBar1.Value = i stays in range. For an empty list Max
            ' keeps it at 0 and the loop body never runs.
            PBar1.Maximum = Math.Max(0, LV1.Items.Count - 1)

            ' Every checked item reads subitems up to index 115, so it must have at least 116
            ' subitems. A shorter item raises at the first missing index, the catch ends the loop,
            ' and rows already written are still saved.
            For i = 0 To LV1.Items.Count - 1
                PBar1.Value = i
                ' Unchecked items take no row, so the sheet has no gaps. For example, with items 1
                ' and 3 checked in a list of four, they go to rows 9 and 10 while the bar runs 0
                ' to 3.
                If LV1.Items.Item(i).Checked = True Then
                    ' Leaves each exported item selected in the list as a visible trace of what
                    ' was written.
                    LV1.Items(i).Selected = True
                    ZEILE = ZEILE + 1
                    Notizen = LV1.Items(i).Text

                    ' Target columns are fixed literals and do not follow the list order: subitem
                    ' 1 goes to column 10, 2 to 9, and 3 to 5. Adding or moving a list column
                    ' means checking every index and column pair below.
                    Notizen = LV1.Items(i).SubItems.Item(1).Text
                    SPALTE = 10
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(2).Text
                    SPALTE = 9
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(3).Text
                    SPALTE = 5
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(4).Text
                    ' Columns 54 and 55 are written as a pair. Column 55 gets the same
                    ' DRUCKDIALOG(52) text in every row, not a value from the list.
                    SPALTE = 54
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen


                    SPALTE = 55
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = DRUCKDIALOG(52)


                    Notizen = LV1.Items(i).SubItems.Item(5).Text
                    SPALTE = 13
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(6).Text
                    SPALTE = 14
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(7).Text
                    SPALTE = 15
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(8).Text
                    SPALTE = 17
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(9).Text
                    SPALTE = 18
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(10).Text
                    SPALTE = 19
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen


                    Notizen = LV1.Items(i).SubItems.Item(11).Text
                    ' From here on, subitems 11 to 18 are handed to Aufbereiten_EXCELAusgabe with
                    ' start columns 20, 22 … 34, always two apart. The helper gets the column, the
                    ' current row, the text and the same Excel object whose active sheet is T1.
                    Aufbereiten_EXCELAusgabe(20, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(12).Text
                    Aufbereiten_EXCELAusgabe(22, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(13).Text
                    Aufbereiten_EXCELAusgabe(24, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(14).Text
                    Aufbereiten_EXCELAusgabe(26, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(15).Text
                    Aufbereiten_EXCELAusgabe(28, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(16).Text
                    Aufbereiten_EXCELAusgabe(30, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(17).Text
                    Aufbereiten_EXCELAusgabe(32, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(18).Text
                    Aufbereiten_EXCELAusgabe(34, ZEILE, Notizen, ExcelAppXL_T)

                    ' ueberspanntes Feld

                    Notizen = LV1.Items(i).SubItems.Item(19).Text
                    Notizen = LV1.Items(i).SubItems.Item(20).Text
                    Notizen = LV1.Items(i).SubItems.Item(21).Text
                    Notizen = LV1.Items(i).SubItems.Item(22).Text
                    Notizen = LV1.Items(i).SubItems.Item(23).Text
                    Aufbereiten_EXCELAusgabe(36, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(24).Text
                    Aufbereiten_EXCELAusgabe(38, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(25).Text
                    Aufbereiten_EXCELAusgabe(40, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(26).Text
                    Aufbereiten_EXCELAusgabe(42, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(27).Text
                    Aufbereiten_EXCELAusgabe(44, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(28).Text
                    Aufbereiten_EXCELAusgabe(46, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(29).Text
                    Aufbereiten_EXCELAusgabe(48, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(30).Text
                    Aufbereiten_EXCELAusgabe(50, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(31).Text
                    Aufbereiten_EXCELAusgabe(52, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(32).Text
                    ' Subitem 32 jumps to column 58, and the next group continues at 87, so the
                    ' columns between are not written by this loop.
                    Aufbereiten_EXCELAusgabe(58, ZEILE, Notizen, ExcelAppXL_T)


                    Notizen = LV1.Items(i).SubItems.Item(33).Text
                    Aufbereiten_EXCELAusgabe(87, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(34).Text
                    Aufbereiten_EXCELAusgabe(89, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(35).Text
                    Aufbereiten_EXCELAusgabe(91, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(36).Text
                    Aufbereiten_EXCELAusgabe(93, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(37).Text
                    ' The order is crossed here: subitem 37 goes to column 97 and 38 to 95, so
                    ' keep each pair together when editing.
                    Aufbereiten_EXCELAusgabe(97, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(38).Text
                    Aufbereiten_EXCELAusgabe(95, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(39).Text
                    Aufbereiten_EXCELAusgabe(99, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(40).Text
                    Aufbereiten_EXCELAusgabe(101, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(41).Text
                    Aufbereiten_EXCELAusgabe(103, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(42).Text
                    Aufbereiten_EXCELAusgabe(105, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(43).Text
                    Aufbereiten_EXCELAusgabe(107, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(44).Text

                    SPALTE = 60
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(45).Text
                    SPALTE = 16
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(46).Text
                    SPALTE = 61
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen        ' Teilenummer Dependant auf Komponentenliste (k.L)

                    Notizen = LV1.Items(i).SubItems.Item(47).Text
                    SPALTE = 79
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(48).Text
                    SPALTE = 4
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(49).Text
                    SPALTE = 2
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(50).Text
                    Aufbereiten_EXCELAusgabe(109, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(51).Text
                    Aufbereiten_EXCELAusgabe(124, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(52).Text
                    Aufbereiten_EXCELAusgabe(139, ZEILE, Notizen, ExcelAppXL_T)

                    ' Subitems 68 and 69 are placed between 52 and 53 in the code, at columns 142
                    ' and 144, so list index and sheet column do not rise together here.
                    Notizen = LV1.Items(i).SubItems.Item(68).Text
                    Aufbereiten_EXCELAusgabe(142, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(69).Text
                    SPALTE = 144
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    ' Subitem 53 goes to column 145, right after 144. Subitems 54 to 60 then go
                    ' back to columns 111 to 122.
                    Notizen = LV1.Items(i).SubItems.Item(53).Text
                    Aufbereiten_EXCELAusgabe(145, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(54).Text
                    Aufbereiten_EXCELAusgabe(111, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(55).Text
                    SPALTE = 123
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(56).Text
                    Aufbereiten_EXCELAusgabe(114, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(57).Text
                    Aufbereiten_EXCELAusgabe(116, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(58).Text
                    Aufbereiten_EXCELAusgabe(118, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(59).Text
                    Aufbereiten_EXCELAusgabe(120, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(60).Text
                    Aufbereiten_EXCELAusgabe(122, ZEILE, Notizen, ExcelAppXL_T)

                    ' ueberspanntes Feld

                    Notizen = LV1.Items(i).SubItems.Item(61).Text
                    Aufbereiten_EXCELAusgabe(126, ZEILE, Notizen, ExcelAppXL_T)

                    ' ueberspanntes Feld

                    Notizen = LV1.Items(i).SubItems.Item(63).Text
                    Aufbereiten_EXCELAusgabe(129, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(64).Text
                    Aufbereiten_EXCELAusgabe(131, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(65).Text
                    Aufbereiten_EXCELAusgabe(133, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(66).Text
                    Aufbereiten_EXCELAusgabe(135, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(67).Text
                    Aufbereiten_EXCELAusgabe(137, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(70).Text
                    Aufbereiten_EXCELAusgabe(148, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(71).Text
                    SPALTE = 150
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(72).Text
                    Aufbereiten_EXCELAusgabe(151, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(73).Text
                    Aufbereiten_EXCELAusgabe(154, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(74).Text
                    Aufbereiten_EXCELAusgabe(157, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(75).Text
                    Aufbereiten_EXCELAusgabe(160, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(76).Text
                    Aufbereiten_EXCELAusgabe(163, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(77).Text
                    Aufbereiten_EXCELAusgabe(166, ZEILE, Notizen, ExcelAppXL_T)

                    ' Subitems 78 and 82 are not read. Subitems 79 to 81 fill columns 62 to 64,
                    ' and 83 to 86 fill 65 to 68.
                    Notizen = LV1.Items(i).SubItems.Item(79).Text

                    SPALTE = 62
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(80).Text
                    SPALTE = 63
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(81).Text
                    SPALTE = 64
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(83).Text
                    SPALTE = 65
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(84).Text
                    SPALTE = 66
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(85).Text
                    SPALTE = 67
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(86).Text
                    SPALTE = 68
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(87).Text
                    SPALTE = 71
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(88).Text
                    SPALTE = 74
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(89).Text
                    SPALTE = 75
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(90).Text
                    SPALTE = 76
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(91).Text
                    SPALTE = 77
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(92).Text
                    SPALTE = 78
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(93).Text
                    SPALTE = 80
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(94).Text
                    SPALTE = 81
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(95).Text
                    SPALTE = 82
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(96).Text
                    SPALTE = 83
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(97).Text
                    SPALTE = 84
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(98).Text
                    SPALTE = 85
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(99).Text
                    SPALTE = 86
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(100).Text
                    ' Subitems 100 to 107 fill the contiguous columns 183 to 190. Subitems 108 and
                    ' 109 skip to 193 and 194, leaving 191 and 192 for the writes below.
                    SPALTE = 183
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(101).Text
                    SPALTE = 184
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(102).Text
                    SPALTE = 185
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(103).Text
                    SPALTE = 186
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(104).Text
                    SPALTE = 187
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(105).Text
                    SPALTE = 188
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(106).Text
                    SPALTE = 189
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(107).Text
                    SPALTE = 190
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(108).Text
                    SPALTE = 193
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(109).Text
                    SPALTE = 194
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    SPALTE = 191
                    ' Column 191 is blanked in every written row, so a value already in the file
                    ' at that cell does not survive the export.
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = ""

                    Notizen = LV1.Items(i).SubItems.Item(110).Text   ' Abrufnummer Dependant auf Komponentenliste (k.L)
                    SPALTE = 192
                    ExcelAppXL_T.Cells(ZEILE, SPALTE).Value = Notizen

                    Notizen = LV1.Items(i).SubItems.Item(111).Text   ' Abrufnummer Dependant auf Komponentenliste (k.L)

                    Notizen = LV1.Items(i).SubItems.Item(112).Text   ' Abrufnummer Dependant auf Komponentenliste (k.L)

                    Notizen = LV1.Items(i).SubItems.Item(113).Text   ' Abrufnummer Dependant auf Komponentenliste (k.L)
                    ' The last three fields go through the helper at columns 239, 242 and 245,
                    ' three apart.
                    Aufbereiten_EXCELAusgabe(239, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(114).Text   ' Abrufnummer Dependant auf Komponentenliste (k.L)
                    Aufbereiten_EXCELAusgabe(242, ZEILE, Notizen, ExcelAppXL_T)

                    Notizen = LV1.Items(i).SubItems.Item(115).Text   ' Abrufnummer Dependant auf Komponentenliste (k.L)
                    Aufbereiten_EXCELAusgabe(245, ZEILE, Notizen, ExcelAppXL_T)

                End If
            Next
            ' The bar is reset after a full pass; the exit block also resets it for runs that
            ' leave the loop early.
            PBar1.Value = 0
        Catch ex As Exception
            ' This catch has no jump, because the exit block follows directly. The message adds
            ' the legacy Err number and text, which VB fills from the caught exception.
            rtc = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

490:    ' raus aus der Routine
        '------------------------------------------------------------------------------------------------------
        '
        '    Datei speichern und schliessen
        '
        '------------------------------------------------------------------------------------------------------

        Utility_ErrPos = "99:EXCEL_ListenBelegung_Starten"
        Try
            ' ActiveWorkbook is TempDatei because the other workbooks were closed before the open.
            ' After a failed connection check ExcelAppXL_T is Nothing, so this call fails and, as
            ' rtc is already 0, stays silent.
            ExcelAppXL_T.ActiveWorkbook.save()

        Catch ex As Exception
            ' A failed save is shown and returns 0; after an earlier error, which has already
            ' shown its message, no second message follows.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            If rtc <> 0 Then Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            rtc = 0
        End Try

        Utility_ErrPos = "99.01:EXCEL_ListenBelegung_Starten"
        Try
            ' A failed close only fills the shared message fields; no message box is shown here.
            ExcelAppXL_T.ActiveWorkbook.close
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
        End Try

        Utility_ErrPos = "99.02:EXCEL_ListenBelegung_Starten"
        Try
            ' After a failed connection check the culture switch never ran and ExcelKultur is
            ' Nothing. The assignment then raises, and this catch absorbs it without a message.
            Threading.Thread.CurrentThread.CurrentCulture = ExcelKultur
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
        End Try

        ' Repeated here so the bar is also cleared on paths that left the row loop through an
        ' error.
        PBar1.Value = 0
        ' Every shown path reaches this line, so the controls locked at the start are enabled
        ' again.
        GroupBox1.Enabled = True
        ' -1 means every step from the connection to the save succeeded; 0 means at least one of
        ' them failed and its message, if any, was already shown.
        Return rtc

    End Function


End Class
