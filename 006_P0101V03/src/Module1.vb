Option Explicit On

Partial Public Module Module1

    Public MyWait As New WAIT '§§§S01.2
    <STAThread()>
    Public Sub Main()
        ' #################################################################################################################################################
        '
        ' Description: Global Declarations and Subs for Startup and Termination
        '
        ' #################################################################################################################################################

        Dim Wert As String
        Dim DebugDatei As String


        ' Visual styles are switched on before the START form is run; DoEvents then processes any
        ' messages already queued.
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()

        Try

            ' Utility_ErrPos is updated before each startup stage so that the Catch block at the
            ' end can name the failing stage in its title, for example "Fehler [03:MAIN]".
            Utility.Utility_ErrPos = "01:MAIN"

            ' The PopUp value is read with a default of "0". Only "0" (pop-up on) and "1" (pop-up
            ' off) change Utility_PopUp; any other value leaves the flag as it was.
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "PopUp", "0", Wert)
            Wert = Trim(UCase(Wert))
            If Wert = "0" Then Utility.Utility_PopUp = True
            If Wert = "1" Then Utility.Utility_PopUp = False

            Utility.Utility_Arbeitsflaeche = SystemInformation.WorkingArea ' Bildschirmmaße

            ' With pop-ups off, Left = 20000 places the wait window outside any usual screen. With
            ' pop-ups on, it sits at the right edge of the working area with a 4-pixel gap: a 1920
            ' wide area and a 300 wide form give Left = 1920 - 300 - 4 = 1616.
            If Utility.Utility_PopUp = False Then
                MyWait.Left = 20000
            End If
            If Utility.Utility_PopUp = True Then
                MyWait.Left = Utility.Utility_Arbeitsflaeche.Width - MyWait.Width - 4
            End If
            ' Manual start position is needed; otherwise Windows ignores the Left and Top values
            ' set here when the form is shown.
            MyWait.StartPosition = FormStartPosition.Manual
            MyWait.Top = 0

            MyWait.Text = "P0101"
            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."


            '0. Start-of-Program:
            '====================

            Utility.Utility_ErrPos = "02:MAIN"

            Dim r As Integer
            ' A result of 0 from the preset step stops the program. End terminates the process at
            ' once, so nothing after this point runs and no further Finally or Catch code here is
            ' reached.
            r = UTILITYVorbelegung()

            If r = 0 Then
                Utility.UTILITYModulBeenden("")
                End
            End If


            '1. Clearingstelle::
            '===================
            Utility.Utility_ErrPos = "03:MAIN"

            ' When the module is not permitted, the dialog texts come from UDIALOG, a critical
            ' message is shown, and the program ends before any data is prepared.
            If UTILITYModulErlaubt(101, 22, "", "", "") = 0 Then
                Utility.Utility_Titel = UDIALOG(0, 0) & " [PROT]"
                Utility.Utility_Meldung = UDIALOG(0, 83)
                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
                Utility.UTILITYModulBeenden("")
                End
            End If
            Utility.Utility_ErrPos = "03.01:MAIN"

            '2. - nur wenn UPDATE gestartet wurde:
            '=====================================

            Utility.Utility_ErrPos = "04:MAIN"

            ' In update mode, UPDATE.EXE is looked for in the program folder. If it is found, the
            ' wait form is closed, the updater is started with "UPDATE|" plus the init path, and
            ' this program quits whether or not the start succeeded. If it is missing, only a note
            ' is shown and normal startup continues.
            If Utility.UTILITYUpdate(Utility.Utility_Kommandozeile) = True Then
                Dim UpdateFilePath As String
                UpdateFilePath = Utility.Utility_ProgPfad & "UPDATE.EXE"
                If Utility.UTILITYFindeDatei(UpdateFilePath, "") Then

                    MyWait.Close()

                    Try
                        System.Diagnostics.Process.Start(UpdateFilePath, "UPDATE|" & Utility.Utility_VBREGProgInit)
                    Catch
                        Utility.Utility_Titel = UDIALOG(0, 0)
                        Utility.Utility_Meldung = UDIALOG(0, 47)
                        Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
                    End Try

                    Utility.UTILITYModulBeenden("")
                    End
                Else
                    Utility.Utility_Titel = UDIALOG(0, 1)
                    Utility.Utility_Meldung = UDIALOG(0, 47)
                    Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
                End If
            End If


            Utility.Utility_ErrPos = "05:MAIN" '§§§S01.3

            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            MyWait.LabelInfo.Refresh()

            Utility.Utility_ErrPos = "06:MAIN"
            ' The general unit data is loaded first. ModulUnitDatenBelegen then fills
            ' EinheitEingabe and EinheitAusgabe, which BauBlank copies into the buffer, so this
            ' order must stay.
            Call Einheiten.UnitDatenBelegen()
            Call ModulUnitDatenBelegen()


            Utility.Utility_ErrPos = "07:MAIN"
            ' "SOLO" is not "NURBERECHNETEWERTE", so this performs the full reset of the buffer,
            ' inputs included.
            Call BauBlank("SOLO")

            Utility.Utility_ErrPos = "08:MAIN"

            MyWait.LabelInfo.Text = "Vorbereitung (GEO-803alt)... / Preparation (GEO-803old)..."
            MyWait.LabelInfo.Refresh()

            Call Make_Datenbelegen()

            Utility.Utility_ErrPos = "09:MAIN"

            ' The Excel-related data is prepared only when Excel was detected; otherwise this step
            ' is skipped.
            If Utility.Utility_EXCELVorhanden = True Then
                Call Make_EXCEL_Datenbelegen(0)
            End If

            Utility.Utility_ErrPos = "10:MAIN"

            ' When the record step returns False, either of the two flags ends the program here
            ' without opening the START form.
            If Utility.UTILITYBauteilRecordBelegen("MAIN") = False Then 'Info: "Alte Daten" bzw. neue Daten-Datei ist vorhanden:

                If Utility.Utility_WORDDokumentAnlegenVonOben = True Then
                    Utility.UTILITYModulBeenden("")
                    End
                End If

                If Utility.Utility_BauteilBufferAendernVonOben = True Then
                    Utility.UTILITYModulBeenden("")
                    End
                End If

            End If


            Utility.Utility_ErrPos = "11:MAIN"

            ' A failed small-fonts check only shows an information message; startup goes on.
            If Utility.UTILITYCheckForSmallFonts("", 0, 0) = False Then
                Utility.Utility_Titel = UDIALOG(0, 1)
                Utility.Utility_Meldung = UDIALOG(0, 66)
                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
            End If


            Utility.Utility_ErrPos = "12:MAIN"

            Dim _Process As Diagnostics.Process
            Dim _PID As Integer
            Dim _PIDkette As String
            Dim _Pos As Integer
            Dim _DebugPath As String


            ' The debug log name is built from the temp directory, the program name up to its
            ' first dot and the process ID. "P0101.EXE" with PID 4711 gives
            ' "…DEBUG_P0101_4711_Form2_Berechnen.LOG". Any existing file of that name is deleted
            ' first. If the name has no dot, no path is built and Global_Form1_Berechnen is left
            ' unchanged.
            _Process = System.Diagnostics.Process.GetCurrentProcess()
            _PID = _Process.Id
            _PIDkette = _PID.ToString()
            _Pos = InStr(Utility.Utility_ProgName, ".")
            If _Pos > 0 Then
                _DebugPath = Utility.Utility_Lokal_Babsy32TempDir & "DEBUG_" & Mid(Utility.Utility_ProgName, 1, _Pos - 1) & "_" & _PIDkette

                Global_Form1_Berechnen = _DebugPath & "_Form2_Berechnen.LOG"
                DebugDatei = Global_Form1_Berechnen

                If Utility.UTILITYFindeDatei(DebugDatei, "") Then Kill(DebugDatei)

                Call Utility.UTILITYLoescheLogDateien("MAIN", Global_Form1_Berechnen, "", "", "", "", "", "", "", "", "")


            End If

            Utility.Utility_ErrPos = "98:MAIN"

            ' A failure while writing this INIT entry is ignored, so it cannot stop startup.
            Try
                Call Utility.UTILITYSchreibeINIT(Utility.Utility_TEMPDateiAllInfo, "DLL", "BerechnungsDLL", "Es wird keine benötigt")
            Catch ex As Exception
            End Try

            Utility.Utility_ErrPos = "99:MAIN" '§§§S01.3
            ' Application.Run blocks until the START form closes. Main returns only after that.
            Application.Run(New START) '§§§S01.4

        Catch ex As Exception
            ' In a VB Catch block, Err is filled from the caught exception, so its number and text
            ' describe the failure. The message names the stage held in Utility_ErrPos.
            Utility.Utility_Titel = "Fehler [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        End Try


    End Sub
    ''' <summary>
    ''' Every entry from index 1 up is first set to 1, and then selected entries are overwritten.
    ''' Entries 21 to 49 and any above 51 keep 1, and index 0 is never touched. Both arrays need an
    ''' upper bound of at least 51. The input and output tables end up with identical values. New
    ''' units need entries in both lists.
    ''' </summary>
    Public Sub ModulUnitDatenBelegen()

        'Änderung (*** BEI NEUEN EINHEITEN SIND HIER Erweiterungen nötig! ***)

        Dim i As Integer
        For i = 1 To UBound(EinheitEingabe)
            EinheitEingabe(i) = 1
        Next i
        For i = 1 To UBound(EinheitAusgabe)
            EinheitAusgabe(i) = 1
        Next i

        EinheitEingabe(1) = 2
        EinheitEingabe(2) = 1
        EinheitEingabe(3) = 3
        EinheitEingabe(4) = 3
        EinheitEingabe(5) = 1
        EinheitEingabe(6) = 1
        EinheitEingabe(7) = 3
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
        EinheitEingabe(50) = 1
        EinheitEingabe(51) = 2

        EinheitAusgabe(1) = 2
        EinheitAusgabe(2) = 1
        EinheitAusgabe(3) = 3
        EinheitAusgabe(4) = 3
        EinheitAusgabe(5) = 1
        EinheitAusgabe(6) = 1
        EinheitAusgabe(7) = 3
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
        EinheitAusgabe(50) = 1
        EinheitAusgabe(51) = 2

    End Sub
    Public Function EinheitAusFormWaehlen(ByVal C As Label, ByVal EFelderPos As Integer, ByVal Gruppe As Integer, ByVal EinheitAlt As Integer, ByRef Efelder As String, ByRef EinheitNeu As Integer) As Integer
        ' On Error Resume Next makes any failing statement in this function be skipped silently
        ' rather than raised.
        On Error Resume Next

        Utility.Utility_ErrPos = "01:EinheitAusFormWaehlen"

        Dim IntRueckgabe As Integer
        Dim EinheitenLogischerName As String
        Dim Dialog As ModulEinheiten

        IntRueckgabe = 0

        Dialog = New ModulEinheiten

        ' The group and the current unit are passed to the dialog through its labels.
        Dialog.LabelGruppe.Text = Gruppe
        Dialog.LabelEinheit.Text = EinheitAlt

        Utility.Utility_Result = Dialog.ShowDialog()

        ' The dialog hands its choice back through the "NeueEinheit" registry value. The value is
        ' cleared right after reading, so an old choice cannot be picked up by the next call.
        Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", "", EinheitenLogischerName)

        Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", "")

        Call UnitBestimmenIndex(EinheitenLogischerName, EinheitNeu)

        ' Returns -1 only when the unit changed, and 0 otherwise. The new index is written as two
        ' digits into characters 28–29 of Efelder: unit 7 becomes "07". The label is then redrawn
        ' for the new unit.
        If EinheitNeu <> EinheitAlt Then
            IntRueckgabe = -1
            Mid(Efelder, 28, 2) = Format(EinheitNeu, "00")
            Call UnitLabelBelegen(C, Utility.Utility_Sprache, Gruppe, EinheitNeu)
        End If

        ' The dialog is disposed after its result has been read, because ShowDialog does not
        ' dispose the form.
        Dialog.Dispose()

        EinheitAusFormWaehlen = IntRueckgabe

    End Function
    Public Sub DebugAusgabe(ByVal TW As Diagnostics.TextWriterTraceListener, _
ByVal Ausgabe As String, _
ByVal EinzugVorAusgabe As Integer, _
ByVal RueckzugNachAusgabe As Integer, _
ByVal BufferSchreiben As Integer)

        ' Nothing is written, indented or flushed while Utility_DebugLog is 0.
        If Utility.Utility_DebugLog = 0 Then Exit Sub
        Dim Wert As String
        Try
            TW.IndentLevel = EinzugVorAusgabe

            ' The bracketed forms are replaced first because "[°C  " and "[grdC" have the same
            ' length, which keeps padded columns aligned. Only then are bare "°C" and "°F" widened
            ' to "grdC" and "grdF". "°R" is converted only in its bracketed form.
            Call UTILITYStringReplace("[°C  ", "[grdC", Ausgabe)
            Call UTILITYStringReplace("[°F  ", "[grdF", Ausgabe)
            Call UTILITYStringReplace("[°R  ", "[grdR", Ausgabe)
            Call UTILITYStringReplace("²", "2", Ausgabe)
            Call UTILITYStringReplace("°C", "grdC", Ausgabe)
            Call UTILITYStringReplace("°F", "grdF", Ausgabe)

            Wert = Ausgabe

            ' An empty text writes no line, but the indent is still changed to
            ' RueckzugNachAusgabe.
            If Wert <> "" Then
                TW.WriteLine(Wert)
            End If

            TW.IndentLevel = RueckzugNachAusgabe

            ' The listener is flushed only when BufferSchreiben is -1. Any exception inside the
            ' block is swallowed, so logging never interrupts the caller.
            If BufferSchreiben = -1 Then
                TW.Flush()
            End If

        Catch

        End Try

    End Sub
    ''' <summary>
    ''' The result is exactly anz characters long, cut or padded with spaces: MyFormat(12.5, 6)
    ''' gives "12.5  " and MyFormat("ABCDEFG", 3) gives "ABC". The value 3.0E+33 is printed as
    ''' blanks, which is why BauBlank uses it to fill fields that have no value.
    ''' </summary>
    Public Function MyFormat(ByVal wert As Object, ByVal anz As Integer) As String
        If IsNumeric(wert) Then
            If CSng(wert) = 3.0E+33F Then wert = ""
        End If

        Dim _outp As String = ""
        _outp = Mid(CStr(wert) & Space(anz), 1, anz)
        MyFormat = _outp
    End Function
    ''' <summary>
    ''' The global record is reset to its defaults. woher is compared without regard to case. With
    ''' "NURBERECHNETEWERTE", only the block from BlattzahlAusdruck onward (page settings,
    ''' per-load-case results and diagram points) is cleared and the entered data is kept. Every
    ''' other value performs the full reset.
    ''' </summary>
    Public Sub BauBlank(ByVal woher As String)

        ' woher = "MAIN"
        ' woher = "SPEICHERN"
        ' woher = "NURBERECHNETEWERTE"
        ' woher = "BERECHNEN"
        ' woher = "FORMULAR"
        ' woher = "SOLO"

        woher = UCase(woher)

        Dim i As Integer
        Dim j As Integer

        If woher <> "NURBERECHNETEWERTE" Then

            ' Initialize runs before any field is assigned, so the arrays indexed below exist.
            GlobalBufferV3.bau.Initialize() '§§§S01.4
            GlobalBufferV3.bau.ProgName = Utility.Utility_ProgName
            GlobalBufferV3.bau.ModulVersion = Utility.Utility_ModulVersion
            GlobalBufferV3.bau.ModulVersionIntern = Utility.Utility_ModulVersionIntern
            GlobalBufferV3.bau.DatenDateiEndung = Utility.Utility_DatenDateiEndung
            GlobalBufferV3.bau.Benutzer = Utility.Utility_Benutzer(0)
            ' LokalerPC is a "|"-separated string. Only the SN flag differs between the two
            ' branches. The three register values are joined with no separator between them.
            If Utility.Utility_WelvenorNetz Then
                GlobalBufferV3.bau.LokalerPC = "|SN=True|NWUser=" & Utility.Utility_NWUserName & "|User=" & Utility.Utility_UserName & "|Domain=" & Utility.Utility_UserDomainName & "|" & UTILITY_Register_Datum & UTILITY_Register_AnzahlTage & UTILITY_Register_LNr & "|"
            Else
                GlobalBufferV3.bau.LokalerPC = "|SN=False|NWUser=" & Utility.Utility_NWUserName & "|User=" & Utility.Utility_UserName & "|Domain=" & Utility.Utility_UserDomainName & "|" & UTILITY_Register_Datum & UTILITY_Register_AnzahlTage & UTILITY_Register_LNr & "|"
            End If

            GlobalBufferV3.bau.Berechnet = 0
            GlobalBufferV3.bau.BerechnetOK = ""

            GlobalBufferV3.bau.ModulBezeichnung = ""
            GlobalBufferV3.bau.ModulBezeichnungAlle = Space(1600)
            GlobalBufferV3.bau.spez1_MitSpezbz = -1
            Call BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy("BAUBLANK")

            ' The current output unit table is copied into the record, so AusgabeUnit must be at
            ' least as large as EinheitAusgabe.
            For i = 1 To UBound(EinheitAusgabe)
                GlobalBufferV3.bau.AusgabeUnit(i) = EinheitAusgabe(i)
            Next i

            GlobalBufferV3.bau.form1_Anlage = ""
            GlobalBufferV3.bau.form1_TurbinenNummer = ""
            GlobalBufferV3.bau.form1_AngebotNummer = ""
            GlobalBufferV3.bau.form1_AngebotPosition = ""
            GlobalBufferV3.bau.form1_KommissionNummer = ""
            GlobalBufferV3.bau.form1_KommissionPosition = ""
            GlobalBufferV3.bau.form1_BestellNummer = ""

            GlobalBufferV3.bau.form1_Anschlusswerkstoff = ""
            GlobalBufferV3.bau.form1_GehaeuseWerkstoff = ""
            GlobalBufferV3.bau.form1_Schweissende = ""
            GlobalBufferV3.bau.form1_Fugenform = ""
            GlobalBufferV3.bau.form1_Flansch = ""
            GlobalBufferV3.bau.form1_Entwaesserung = ""
            GlobalBufferV3.bau.form1_EntwaesserungWerkstoff = ""

            ' These are the default selections for a new record: first series and types, no drive,
            ' and connection "S".
            GlobalBufferV3.bau.form1_GewaehlteSerie = 1
            GlobalBufferV3.bau.form1_GewaehlterTyp803neu = 1
            GlobalBufferV3.bau.form1_GewaehlterTyp803alt = 1
            GlobalBufferV3.bau.form1_GewaehlterTyp801 = 10
            GlobalBufferV3.bau.form1_GewaehlterTyp802 = 10

            GlobalBufferV3.bau.form1_GewaehlterAntrieb803neu = 0
            GlobalBufferV3.bau.form1_GewaehlterAntrieb803alt = 0
            GlobalBufferV3.bau.form1_GewaehlterAntrieb801 = 0
            GlobalBufferV3.bau.form1_GewaehlterAntrieb802 = 0

            GlobalBufferV3.bau.form1_WSTNRGehaeuse = 1
            GlobalBufferV3.bau.form1_WSTNRAnschluss = 10
            GlobalBufferV3.bau.form1_WSTNREntwaesserung = 0

            GlobalBufferV3.bau.form1_GewaehlterAnschluss803neu = "S"
            GlobalBufferV3.bau.form1_GewaehlterAnschluss803alt = "S"
            GlobalBufferV3.bau.form1_GewaehlterAnschluss801 = "S"
            GlobalBufferV3.bau.form1_GewaehlterAnschluss802 = "S"
            GlobalBufferV3.bau.form1_dnpos = 0
            ' The value 3.0E+33 marks "not entered". MyFormat prints it as blank.
            GlobalBufferV3.bau.form1_dn = 3.0E+33
            GlobalBufferV3.bau.form1_d0 = 3.0E+33

            GlobalBufferV3.bau.form1_GewaehltMitAntrieb803neu = ""
            GlobalBufferV3.bau.form1_GewaehltMitAntrieb803alt = ""
            GlobalBufferV3.bau.form1_GewaehltMitAntrieb801 = ""
            GlobalBufferV3.bau.form1_GewaehltMitAntrieb802 = ""
            GlobalBufferV3.bau.form1_GewaehltMitMessumformer803neu = ""
            GlobalBufferV3.bau.form1_GewaehltMitMessumformer803alt = ""
            GlobalBufferV3.bau.form1_GewaehltMitMessumformer801 = ""
            GlobalBufferV3.bau.form1_GewaehltMitMessumformer802 = ""
            GlobalBufferV3.bau.form1_GewaehlterKlappentyp803neu = ""
            GlobalBufferV3.bau.form1_GewaehlterKlappentyp803alt = ""
            GlobalBufferV3.bau.form1_GewaehlterKlappentyp801 = ""
            GlobalBufferV3.bau.form1_GewaehlterKlappentyp802 = ""

            ' Each input field takes its unit from a fixed entry of EinheitEingabe. With the
            ' current table, slot 1 gets 2 (from entry 51), slot 3 gets 3 (from entry 7), and the
            ' alternating slots get 1 (from entry 2) or 2 (from entry 1).
            GlobalBufferV3.bau.form1_unit(1) = EinheitEingabe(51)
            GlobalBufferV3.bau.form1_unit(2) = EinheitEingabe(2)
            GlobalBufferV3.bau.form1_unit(3) = EinheitEingabe(7)
            GlobalBufferV3.bau.form1_unit(4) = EinheitEingabe(1)
            GlobalBufferV3.bau.form1_unit(5) = EinheitEingabe(2)
            GlobalBufferV3.bau.form1_unit(6) = EinheitEingabe(1)
            GlobalBufferV3.bau.form1_unit(7) = EinheitEingabe(2)
            GlobalBufferV3.bau.form1_unit(8) = EinheitEingabe(1)
            GlobalBufferV3.bau.form1_unit(9) = EinheitEingabe(2)
            GlobalBufferV3.bau.form1_unit(10) = EinheitEingabe(1)
            GlobalBufferV3.bau.form1_unit(11) = EinheitEingabe(2)
            GlobalBufferV3.bau.form1_unit(12) = EinheitEingabe(1)
            GlobalBufferV3.bau.form1_unit(13) = EinheitEingabe(2)
            GlobalBufferV3.bau.form1_unit(14) = EinheitEingabe(1)
            GlobalBufferV3.bau.form1_unit(15) = EinheitEingabe(2)
            For i = 0 To 15
                GlobalBufferV3.bau.form1_werte1(i) = 3.0E+33
            Next i

            ' All load cases 0 to 26 are cleared, and then only load case 1 is switched on.
            For i = 0 To 26
                GlobalBufferV3.bau.form1_Lastfall(i) = 0
                GlobalBufferV3.bau.form1_Lastfall_Bez(i) = ""
                GlobalBufferV3.bau.form1_Lastfall_pb(i) = 3.0E+33
                GlobalBufferV3.bau.form1_Lastfall_tb(i) = 3.0E+33
                GlobalBufferV3.bau.form1_Lastfall_qm(i) = 3.0E+33
            Next i
            GlobalBufferV3.bau.form1_Lastfall(1) = True

            GlobalBufferV3.bau.form1_803neu_KMasseFlag = 0
            GlobalBufferV3.bau.form1_801_KMasseFlag = 0
            GlobalBufferV3.bau.form1_802_KMasseFlag = 0

            For i = 0 To 21
                GlobalBufferV3.bau.form1_werte3(i) = 3.0E+33
                GlobalBufferV3.bau.form1_werte4(i) = 3.0E+33
                GlobalBufferV3.bau.form1_werte5(i) = 3.0E+33
            Next i
            For i = 0 To 20
                GlobalBufferV3.bau.form1_werte6(i) = 3.0E+33
            Next i

            GlobalBufferV3.bau.form1_typbez803neu = ""
            GlobalBufferV3.bau.form1_typbez803alt = ""
            GlobalBufferV3.bau.form1_typbez801 = ""
            GlobalBufferV3.bau.form1_typbez802 = ""
            GlobalBufferV3.bau.form1_Berechnungsmethode = 0

        End If

        ' This part runs for every woher value, including "NURBERECHNETEWERTE", so calculated
        ' results are always cleared.
        GlobalBufferV3.bau.BlattzahlAusdruck = 2
        GlobalBufferV3.bau.BeginnBlattNummerierung = 0
        For i = 0 To 26
            GlobalBufferV3.bau.form1_dichte(i) = 3.0E+33
            GlobalBufferV3.bau.form1_alpha(i) = 3.0E+33
            GlobalBufferV3.bau.form1_v_dn(i) = 3.0E+33
            GlobalBufferV3.bau.form1_v_d0(i) = 3.0E+33
            GlobalBufferV3.bau.form1_pv(i) = 3.0E+33
            GlobalBufferV3.bau.form1_zeta_dn(i) = 3.0E+33
            GlobalBufferV3.bau.form1_zeta_d0(i) = 3.0E+33
            GlobalBufferV3.bau.form1_medium_art(i) = 0
            GlobalBufferV3.bau.form1_m10Grad(i) = 3.0E+33
        Next i

        ' The diagram arrays are filled for curves 1 to 6 and points 0 to 60 using the Single
        ' sentinel. Curve index 0 is not touched.
        For j = 1 To 6
            For i = 0 To 60
                GlobalBufferV3.bau.form1_DXdia1(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DYdia1(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DXdia2(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DYdia2(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DXdia3(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DYdia3(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DXdia4(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DYdia4(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DXdia5(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DYdia5(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DXdia6(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DYdia6(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DXdia7(j, i) = 3.0E+33F
                GlobalBufferV3.bau.form1_DYdia7(j, i) = 3.0E+33F
            Next
        Next

        ' Both diagram-related flags are switched off at every reset.
        GlobalBufferV3.bau.form1_MitDiagramm = 0
        GlobalBufferV3.bau.form1_NachPetkovic = 0


    End Sub

End Module
