' Starts the P0102 module and runs its main window. Main sets up a shared wait window, reads a
' pop-up preference, stops early if initialisation, module permission or an update launch says so,
' then loads unit settings and pressure-rating tables, clears old debug logs, checks for the two
' DLLs it needs and finally runs the START form. Stages share state through Utility globals and
' this module's fields. Before each stage Utility_ErrPos is set to a code, so the outer error
' handler can say which stage failed.
Option Strict Off
Option Explicit On

Imports System.Math
Partial Module Module1
    ''' <summary>
    ''' Wait window created when the module loads and shared by all of Main: it is positioned,
    ''' relabelled at each stage, and closed before the updater is launched.
    ''' </summary>
    Public MyWait As New WAIT
    Public Global_FormOben As Integer = 0
    Public Global_FormLinks As Integer = 0
    Public Global_FormBreite As Integer = 0
    Public Global_FormHoehe As Integer = 0
    '
    Sub Main()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()
        Dim dateipfadUpdate As String
        Dim FileNr As Integer
        Dim BlattPfad As String
        ' Any exception not caught by an inner block ends up here and is reported with the last
        ' Utility_ErrPos code, for example "[06:MAIN]".
        Try
            Utility.Utility_ErrPos = "01:MAIN"
            Dim PopUpStr As String
            ' The condition is constant, so the registry read always runs.
            If (1 = 1) Then
                ' Reads "PopUp" with default "0". After trimming and upper-casing, "0" turns
                ' pop-up mode on and "1" turns it off; any other value leaves Utility_PopUp as it
                ' already was.
                Call Utility.UTILITYLeseVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "PopUp", "0", PopUpStr)
                PopUpStr = Trim(UCase(PopUpStr))
                If (PopUpStr = "0") Then
                    Utility.Utility_PopUp = True
                End If
                If (PopUpStr = "1") Then
                    Utility.Utility_PopUp = False
                End If
            End If
            Utility.Utility_Arbeitsflaeche = System.Windows.Forms.SystemInformation.WorkingArea
            ' Without pop-up mode the window is moved to X = 20000, far to the right of a normal
            ' desktop.
            If (Utility.Utility_PopUp = False) Then
                MyWait.Left = 20000
            End If
            If (Utility.Utility_PopUp = True) Then
                ' In pop-up mode the window's right edge sits 4 pixels inside the working area: a
                ' working width of 1920 and a window width of 300 give Left = 1616.
                MyWait.Left = Utility.Utility_Arbeitsflaeche.Width - MyWait.Width - 4
            End If
            ' Manual start position makes the form keep the Left and Top set here when it is
            ' shown.
            MyWait.StartPosition = FormStartPosition.Manual
            MyWait.Top = 0
            MyWait.Text = "P0102"
            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            '
            Utility.Utility_ErrPos = "02:MAIN"
            ' A return of 0 means initialisation failed; the module is shut down and End stops the
            ' process at once, so nothing below runs.
            If (Utility.UTILITYVorbelegung() = 0) Then
                Call Utility.UTILITYModulBeenden("")
                End
            End If
            '
            Call VenDat.OriVendat_DatenbankNamen()
            '
            Utility.Utility_ErrPos = "03:MAIN"
            Dim ModulNummer As Integer = 102
            Dim UnterNummer As Integer = 23
            Dim UnterNummerName As String = ""
            ' Checks permission for module 102, sub-number 23. A return of 0 shows a critical
            ' message and ends the process.
            If (Utility.UTILITYModulErlaubt(ModulNummer, UnterNummer, UnterNummerName, "", "") = 0) Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " " & "[PROT]"
                Utility.Utility_Meldung = Utility.UDIALOG(0, 83)
                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung,
                                                 MsgBoxStyle.Critical + MsgBoxStyle.OkOnly,
                                                 Utility.Utility_Titel)
                Call Utility.UTILITYModulBeenden("")
                End
            End If
            Utility.Utility_ErrPos = "03.01:MAIN"
            '
            Utility.Utility_ErrPos = "04:MAIN"
            ' When an update is due, UPDATE.EXE is looked for in the program folder. If it exists,
            ' the wait window closes and the updater starts with "UPDATE|" plus the registry init
            ' value. This program then ends whether or not the start succeeded. If UPDATE.EXE is
            ' missing, only an information message is shown and startup continues.
            If (Utility.UTILITYUpdate(Utility.Utility_Kommandozeile) = True) Then
                dateipfadUpdate = Utility.Utility_ProgPfad & "UPDATE.EXE"
                If (Utility.UTILITYFindeDatei(dateipfadUpdate, "") = True) Then
                    Call MyWait.Close()
                    Try
                        Call Process.Start(dateipfadUpdate,
                                            "UPDATE" & "|" & Utility.Utility_VBREGProgInit)
                    Catch ex As Exception
                        Utility.Utility_Titel = Utility.UDIALOG(0, 0)
                        Utility.Utility_Meldung = Utility.UDIALOG(0, 47)
                        Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical +
                                                                                  MsgBoxStyle.OkOnly, Utility.Utility_Titel)
                    End Try
                    Call Utility.UTILITYModulBeenden("")
                    End
                Else
                    Utility.Utility_Titel = Utility.UDIALOG(0, 1)
                    Utility.Utility_Meldung = Utility.UDIALOG(0, 47)
                    Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information +
                                                                              MsgBoxStyle.OkOnly, Utility.Utility_Titel)
                End If
            End If
            '
            Utility.Utility_ErrPos = "05:MAIN"
            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            MyWait.LabelInfo.Refresh()
            '
            Utility.Utility_ErrPos = "06:MAIN"
            ' Unit data comes first, then the module's own hook, then UnitLesen(2) sets the input
            ' and output unit choices.
            Call Einheiten.UnitDatenBelegen()
            Call ModulUnitDatenBelegen()
            Call UnitLesen(2)
            '
            Utility.Utility_ErrPos = "07:MAIN"
            Call BauBlank("SOLO")
            '
            Utility.Utility_ErrPos = "08:MAIN"
            ' A failed record fill ends the module only when it was opened from above to create a
            ' Word document or to change the part buffer; otherwise startup goes on.
            If (Utility.UTILITYBauteilRecordBelegen("MAIN") = False) Then
                If (Utility.Utility_WORDDokumentAnlegenVonOben = True) Then
                    Call Utility.UTILITYModulBeenden("")
                    End
                End If
                If (Utility.Utility_BauteilBufferAendernVonOben = True) Then
                    Call Utility.UTILITYModulBeenden("")
                    End
                End If
            End If
            '
            Utility.Utility_ErrPos = "09:MAIN"
            Dim Path9109 As String
            Dim AnzahlEB9109 As Integer
            Dim Anzahl9109 As Integer
            Path9109 = ""
            AnzahlEB9109 = 0
            Anzahl9109 = 0
            ' A failed font check only shows an information message; startup continues either way.
            If (Utility.UTILITYCheckForSmallFonts(Path9109, AnzahlEB9109, Anzahl9109) = False) Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 1)
                Utility.Utility_Meldung = Utility.UDIALOG(0, 66)
                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information +
                                                                          MsgBoxStyle.OkOnly, Utility.Utility_Titel)
            End If
            '
            Utility.Utility_ErrPos = "10:MAIN"
            MyWait.LabelInfo.Text = "Vorbereitung (Daten[1])... / Preparation (Data[1])..."
            MyWait.LabelInfo.Refresh()
            ' The current cursor is saved and put back after the tables load. Each table load has
            ' its own empty Catch, so one failing table does not stop the others or the startup.
            Dim aktCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
            Try
                Call UtilityENDruckstufen.ENDruckstufenDaten_EN1092_1_2008_09()
            Catch ex As Exception
            End Try
            Try
                Call UtilityASMEDruckstufen.ASMEDruckstufenDaten_B1634_2013()
            Catch ex As Exception
            End Try
            Try
                Call UtilityASMEDruckstufen.ANSISE_MSchweissendenDaten()
            Catch ex As Exception
            End Try
            Try
                Call UtilityDINDruckstufen.DINDruckstufenDaten()
            Catch ex As Exception
            End Try
            Try
                Call UtilityDINDruckstufen.DINSESchweissendenDaten()
            Catch ex As Exception
            End Try
            System.Windows.Forms.Cursor.Current = aktCursor
            '
            Utility.Utility_ErrPos = "11:MAIN"
            '
            Utility.Utility_ErrPos = "12:MAIN"
            Dim aktProzess As Process
            Dim aktProzessID As Int32
            Dim aktProzessIDstr As String
            Dim PosAnf As Integer
            aktProzess = Process.GetCurrentProcess
            aktProzessID = aktProzess.Id
            aktProzessIDstr = aktProzessID.ToString
            ' The log names use the program name up to its first dot and the process ID:
            ' "P0102.EXE" with process 4711 gives "DEBUG_P0102_4711" in the local temp folder.
            ' With no dot in the name, no paths are built and no logs are deleted.
            PosAnf = InStr(Utility.Utility_ProgName, ".", CompareMethod.Binary)
            If (PosAnf > 0) Then
                BlattPfad = Utility.Utility_Lokal_Babsy32TempDir & "DEBUG_" & Mid(Utility.Utility_ProgName, 1, PosAnf - 1) & "_" & aktProzessIDstr
                Global_Form2_Berechnen = BlattPfad & "_Form2_Berechnen.LOG"
                dateipfadUpdate = Global_Form2_Berechnen
                ' An existing log with the same name is removed, so each run starts with empty
                ' calculation logs.
                If (Utility.UTILITYFindeDatei(dateipfadUpdate, "") = True) Then
                    Kill(dateipfadUpdate)
                End If
                Global_Form3_Berechnen = BlattPfad & "_Form3_Berechnen.LOG"
                dateipfadUpdate = Global_Form3_Berechnen
                If (Utility.UTILITYFindeDatei(dateipfadUpdate, "") = True) Then
                    Kill(dateipfadUpdate)
                End If
                Call Utility.UTILITYLoescheLogDateien("MAIN",
                     Global_Form2_Berechnen, Global_Form3_Berechnen,
                     "", "", "", "", "", "",
                     "", "")
            End If
            '
            Utility.Utility_ErrPos = "97:MAIN"
            ' DAMPFTAFEL.DLL
            Try
                ' UPDATE.LOG is opened in append mode and its file number is passed to the extra
                ' update step for DAMPFTAFEL.DLL.
                dateipfadUpdate = Utility.UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "UPDATE.LOG")
                FileNr = FreeFile()
                FileOpen(FileNr, dateipfadUpdate, OpenMode.Append, OpenAccess.Write)
                Call Utility.UTILITYUpdateZusaetzlich("DAMPFTAFEL.DLL", FileNr, "")
                BlattPfad = Utility.Utility_ProgPfad & "DAMPFTAFEL.DLL"
                ' A missing steam-table DLL clears Utility_KannModulBerechnetWerden, writes a
                ' warning entry to the info INI file and shows a critical message with the path.
                ' The module still starts.
                If (Utility.UTILITYFindeDatei(BlattPfad, "") = False) Then
                    Utility.Utility_KannModulBerechnetWerden = False
                    ' The INI text is German for "WARNING: file missing but needed for the
                    ' calculation".
                    Call Utility.UTILITYSchreibeINIT(Utility.Utility_TEMPDateiAllInfo,
                                       "DLL", "DampftafelDLL", BlattPfad & " <-ACHTUNG Datei fehlt wird aber zur Berechnung gebraucht")
                    Utility.Utility_Titel = Utility.UDIALOG(0, 0)
                    Utility.Utility_Meldung = Utility.UDIALOG(0, 67) & Utility.Utility_NL
                    Utility.Utility_Meldung = Utility.Utility_Meldung & BlattPfad
                    Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility.Utility_Titel)
                Else
                    Call Utility.UTILITYSchreibeINIT(Utility.Utility_TEMPDateiAllInfo,
                                                     "DLL", "DampftafelDLL", BlattPfad & " <-OK")
                End If
                FileClose(FileNr)
            Catch ex As Exception
            End Try
            ' DATENLIBRARY.DLL
            Try
                dateipfadUpdate = Utility.UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "UPDATE.LOG")
                FileNr = FreeFile()
                FileOpen(FileNr, dateipfadUpdate, OpenMode.Append, OpenAccess.Write)
                BlattPfad = Utility.Utility_ProgPfad & "DATENLIBRARY.DLL"
                ' A missing DATENLIBRARY.DLL gets the same INI entry and message, but
                ' Utility_KannModulBerechnetWerden is left unchanged.
                If (Utility.UTILITYFindeDatei(BlattPfad, "") = False) Then
                    Call Utility.UTILITYSchreibeINIT(Utility.Utility_TEMPDateiAllInfo,
                                       "DLL", "DatenLibrary", BlattPfad & " <-ACHTUNG Datei fehlt wird aber zur Berechnung gebraucht")
                    Utility.Utility_Titel = Utility.UDIALOG(0, 0)
                    Utility.Utility_Meldung = Utility.UDIALOG(0, 67) & Utility.Utility_NL
                    Utility.Utility_Meldung = Utility.Utility_Meldung & BlattPfad
                    Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility.Utility_Titel)
                Else
                    Call Utility.UTILITYSchreibeINIT(Utility.Utility_TEMPDateiAllInfo,
                                                     "DLL", "DatenLibrary", BlattPfad & " <-OK")
                    '
                    ' ---------------------------------------
                    ' Datenbankanbindung
                    ' ---------------------------------------
                    Try
                        MyWait.LabelInfo.Text = "Vorbereitung(Daten[2])... / Preparation(Data[2])..."
                        MyWait.LabelInfo.Refresh()
                        ' The database link is loaded only when DATENLIBRARY.DLL exists, and its
                        ' errors are ignored.
                        Call VenDat.OriVendat_P0102()
                    Catch ex As Exception
                    End Try
                End If
                FileClose(FileNr)
            Catch ex As Exception
            End Try
            '
            Utility.Utility_ErrPos = "98:MAIN"
            Call VDATENKontrolle()
            Call VDATENNeubelegen()
            '
            Utility.Utility_ErrPos = "99:MAIN"
            ' Application.Run blocks until the START form closes; Main then returns.
            System.Windows.Forms.Application.Run(New START())
            Exit Sub
        Catch ex As Exception
            ' The title carries the stage code. The text shows Err.Number, which VB fills from the
            ' caught exception, and its standard message.
            Utility.Utility_Titel = "Fehler" & " " & "[" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility.Utility_Titel)
        End Try
    End Sub
    '
    Public Sub ModulUnitDatenBelegen()
    End Sub
    '
    Public Sub UnitLesen(ByVal aktion As Integer)
        ' Action 1 does nothing. Action 2 sets every entry from index 1 up to the upper bound of
        ' both arrays to 1, then overrides indices 1 to 20. This needs both arrays to have an
        ' upper bound of at least 20. Index 0 is never set.
        Dim i As Integer
        Utility.Utility_ErrPos = "01:UnitLesen"
        ' 1=schreiben ; 2=lesen
        If (aktion = 1) Then
        End If
        If (aktion = 2) Then
            For i = 1 To UBound(EinheitEingabe, 1)
                EinheitEingabe(i) = 1 ' 1=metrisch ; 2=englisch direkt ; 3=englisch indirekt
            Next
            For i = 1 To UBound(EinheitAusgabe, 1)
                EinheitAusgabe(i) = 1 ' 1=metrisch ; 2=englisch direkt ; 3=englisch indirekt
            Next
            ' Input and output use the same pattern: indices 3, 4, 8 and 12 get 3, index 10 gets
            ' 2, and all others stay 1.
            EinheitEingabe(1) = 1
            EinheitEingabe(2) = 1
            EinheitEingabe(3) = 3
            EinheitEingabe(4) = 3
            EinheitEingabe(5) = 1
            EinheitEingabe(6) = 1
            EinheitEingabe(7) = 1
            EinheitEingabe(8) = 3
            EinheitEingabe(9) = 1
            EinheitEingabe(10) = 2
            EinheitEingabe(11) = 1
            EinheitEingabe(12) = 3
            EinheitEingabe(13) = 1
            EinheitEingabe(14) = 1
            EinheitEingabe(15) = 1
            EinheitEingabe(16) = 1
            EinheitEingabe(17) = 1
            EinheitEingabe(18) = 1
            EinheitEingabe(19) = 1
            EinheitEingabe(20) = 1
            EinheitAusgabe(1) = 1
            EinheitAusgabe(2) = 1
            EinheitAusgabe(3) = 3
            EinheitAusgabe(4) = 3
            EinheitAusgabe(5) = 1
            EinheitAusgabe(6) = 1
            EinheitAusgabe(7) = 1
            EinheitAusgabe(8) = 3
            EinheitAusgabe(9) = 1
            EinheitAusgabe(10) = 2
            EinheitAusgabe(11) = 1
            EinheitAusgabe(12) = 3
            EinheitAusgabe(13) = 1
            EinheitAusgabe(14) = 1
            EinheitAusgabe(15) = 1
            EinheitAusgabe(16) = 1
            EinheitAusgabe(17) = 1
            EinheitAusgabe(18) = 1
            EinheitAusgabe(19) = 1
            EinheitAusgabe(20) = 1
        End If
    End Sub
End Module
