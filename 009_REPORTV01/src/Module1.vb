Option Explicit On

Module Module1

    ''' <summary>
    ''' The wait window is created when the module is first used. Main then positions it and sets
    ''' its texts before preparation starts.
    ''' </summary>
    Public MyWait As New WAIT

    ''' <summary>
    ''' Start des Report-Moduls (wie CSHEETV01): Vorbelegung, Modul erlaubt, Update, Datensatz, START.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        Dim Wert As String = ""
        Dim rt As Integer

        Application.EnableVisualStyles()
        Application.DoEvents()

        Try
            Utility_ErrPos = "01:MAIN"

            'PopUp MeldungsInformation
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "PopUp", "0", Wert)
            ' A registry value of "0" turns pop-ups on and "1" turns them off. Any other value
            ' leaves Utility_PopUp as it was.
            Wert = Trim(UCase(Wert))
            If Wert = "0" Then Utility_PopUp = True
            If Wert = "1" Then Utility_PopUp = False
            Utility_Arbeitsflaeche = SystemInformation.WorkingArea

            ' Without pop-ups, the window is moved to x = 20000, off the working area. With
            ' pop-ups, it is right-aligned 4 px from the edge. For example, a working area 1920
            ' wide and a window 300 wide give 1920 - 300 - 4 = 1616.
            If Utility_PopUp = False Then
                MyWait.Left = 20000
            Else
                MyWait.Left = (Utility_Arbeitsflaeche.Width - MyWait.Width) - 4
            End If
            MyWait.StartPosition = FormStartPosition.Manual
            MyWait.Top = 0
            MyWait.Text = "REPORT"
            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            MyWait.LabelInfo.Refresh()

            'Utility Vorbelegen
            Utility_ErrPos = "02:MAIN"
            ' A result of 0 ends the process through End after UTILITYModulBeenden. None of the
            ' later steps run.
            rt = UTILITYVorbelegung()
            If rt = 0 Then
                UTILITYModulBeenden("")
                End
            End If

            ' Modul Erlaubt
            Utility_ErrPos = "03:MAIN"
            ' If the module is not permitted, the message is shown and the process ends.
            rt = UTILITYModulErlaubt(9999, 77, "REPORT", "", "")
            If rt = 0 Then
                Utility_Titel = UDIALOG(0, 0) & " [PROT]"
                Utility_Meldung = UDIALOG(0, 83)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                UTILITYModulBeenden("")
                End
            End If

            ' Update prüfen
            Utility_ErrPos = "04:MAIN"
            ' A result of -1 means an update is due. If UPDATE.EXE exists, it is started with
            ' "UPDATE|" and the init value, and the module then ends even when the start failed.
            ' If UPDATE.EXE is missing, only a notice is shown and startup continues.
            rt = UTILITYUpdate(Utility_Kommandozeile)
            If rt = -1 Then
                Dim MyUpdate As String = Utility_ProgPfad & "UPDATE.EXE"
                If UTILITYFindeDatei(MyUpdate, "") = True Then
                    MyWait.Close()
                    Try
                        Process.Start(MyUpdate, "UPDATE" & "|" & Utility_VBREGProgInit)
                    Catch
                        Utility_Titel = UDIALOG(0, 0)
                        Utility_Meldung = UDIALOG(0, 47)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    End Try
                    UTILITYModulBeenden("")
                    End
                Else
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = UDIALOG(0, 47)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                End If
            End If

            Utility_ErrPos = "06:MAIN"
            ' The unit data is loaded before the record is blanked and filled.
            Call Einheiten.UnitDatenBelegen()

            ' Bauteil-Datendatei initialisieren
            Utility_ErrPos = "07:MAIN"
            ' "SOLO" is not the keep-values case, so the record is fully initialised.
            BauBlank("SOLO")

            ' Bauteil-Record belegen
            Utility_ErrPos = "08:MAIN"
            ' A result of 0 ends the module only when one of the two "von oben" flags is -1.
            ' Otherwise the form still opens.
            rt = UTILITYBauteilRecordBelegen("MAIN")
            If rt = 0 Then
                If Utility_WORDDokumentAnlegenVonOben = -1 Or Utility_BauteilBufferAendernVonOben = -1 Then
                    UTILITYModulBeenden("")
                    End
                End If
            End If

            Utility_ErrPos = "99:MAIN"
            ' Application.Run does not return until the START form closes.
            Application.Run(New START)

        Catch
            ' Every step sets Utility_ErrPos before it runs, so this message names the step in
            ' which the exception arose.
            Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
            Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub

    ''' <summary>
    ''' "NURBERECHNETEWERTE" behält alle Eingaben; sonst wird der Datensatz leer angelegt.
    ''' </summary>
    Public Sub BauBlank(ByVal woher As String)

        ' Upper-casing makes the keyword check case-insensitive.
        woher = UCase(woher)
        If woher = "NURBERECHNETEWERTE" Then
            GoTo ENDE
        End If

        ' Initialize empties the strings and sizes the byte and dummy arrays before the identity
        ' fields are set.
        bau.Initialize()

        bau.ProgName = Utility_ProgName
        bau.ModulVersion = Utility_ModulVersion
        bau.ModulVersionIntern = Utility_ModulVersionIntern
        bau.DatenDateiEndung = Utility_DatenDateiEndung

        bau.Benutzer = Utility_Benutzer(0)
        ' The machine and user data are stored as one pipe-delimited string of key=value parts.
        bau.LokalerPC = "|SN=" & Utility_WelvenorNetz & "|NWUser=" & Utility_NWUserName & "|User=" & Utility_UserName & "|Domain=" & Utility_UserDomainName & "|"

        bau.Berechnet = 0
        bau.BerechnetOK = ""

        bau.ModulBezeichnung = "Report 01"
        bau.ModulBezeichnungAlle = Space(1600)

ENDE:
        ' Both paths reset the sheet count to 1 and the numbering start to 0, including the case
        ' that keeps all inputs.
        bau.BlattzahlAusdruck = 1
        bau.BeginnBlattNummerierung = 0
    End Sub

End Module
