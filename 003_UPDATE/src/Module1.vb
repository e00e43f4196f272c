' Replaces an installed program module with a newer copy, then starts a follow-up program. Main
' accepts only UPDATE as the first command-line argument, optionally followed by "|" and a
' settings application name. It reads the language, network flag, log path and copy instructions
' from the per-user Visual Basic settings store through LeseVBREG, clearing each entry so a later
' start does not see it again. KopiereModul checks versions, waits for running instances, then
' deletes and copies the module; only after it succeeds does Main call KopiereRuntime for up to 30
' further file pairs and start the restart program. Module-level fields carry the error position,
' message texts, log path and the MyWait window between these routines, and progress and failures
' are appended to the log file.
Imports System.IO
Module Module1
    '12.09.2016 1.2.2.0 - Erweitertes_Update Dialoge nach allgemeines Update ausgelagert
    ' 28.07.2022 1.3 - -VBUPDATE-
    ' 05.11.2023 1.3.2 - UTILITY.VB-DIALOGE.VB

    '----- VBREG Utility
    Public Utility_NL As String
    ''' <summary>
    ''' Application name for GetSetting and SaveSetting whenever a caller passes an empty progname;
    ''' Main sets a default and replaces it with the text after "|" in the first argument.
    ''' </summary>
    Public Utility_VBREGProgInit As String

    '----- Dialog
    Public Utility_Sprache As Integer
    ''' <summary>
    ''' Message table indexed 0 to 1 by 0 to 500; Dialogbelegen fills only row 0, entries 0 to 9,
    ''' and these feed the wait-window labels and the error boxes.
    ''' </summary>
    Public MDIALOG As String(,) = New String(1, 500) {}

    ''' <summary>
    ''' Short version, "V" plus two-digit major and minor, e.g. 1.3 gives "V01.03"; appended to the
    ''' wait-window title.
    ''' </summary>
    Public Utility_ModulVersion As String '-- VWP
    Public Utility_ModulVersionIntern As String '-- VWP-INT

    '----- Dialog
    Public MyWait As WAIT = New WAIT

    '----- allgemeines Update
    Public Utility_WelvenorNetz As Boolean

    '----- mehrsprachige DIALOGE
    Public UDIALOG As String(,) = New String(26, 500) {}

    '----- Error Handling
    Public Utility_ErrPos As String
    ''' <summary>
    ''' Title, text and answer of the latest message box; every routine shares them, so each one
    ''' rebuilds title and text before calling MsgBox.
    ''' </summary>
    Public Utility_Titel As String
    Public Utility_Meldung As String
    Public Utility_Antwort As MsgBoxResult
    Public Utility_Result As DialogResult

    '----- erweitertes Update Netzwerk übers Welvenor-Netz
    Public Utility_ProgName As String = ""
    ''' <summary>
    ''' Folder of the running executable, upper case with a trailing backslash; Main sets it, and
    ''' ErweitertesUpdateNetzwerk searches it for the development folder text.
    ''' </summary>
    Public Utility_ProgPfad As String = ""
    ''' <summary>
    ''' Log file path taken from the settings entry LogDatei; every later write opens it in Append
    ''' mode and closes it again.
    ''' </summary>
    Public Utility_LogDatei As String = ""
    ''' <summary>
    ''' Set by ErweitertesUpdateNetzwerk to the first numbered log name for which no file exists
    ''' yet.
    ''' </summary>
    Public Utility_LogDateiWelvenorNetz As String = ""
    ''' <summary>
    ''' User and machine names both become part of the numbered log file name built in
    ''' ErweitertesUpdateNetzwerk.
    ''' </summary>
    Public Utility_UserName As String = ""
    Public Utility_PCName As String = ""

    '-- 1.3 - Entwichlung
    Public EntwicklungsAlarm As Boolean = False

    '-- 1.2.2.0 - alte haben gemault - müssen wohl erst Netzw.Lfwk konfigurieren.
    Public Const Default_WelvenorNetz_UNC_ProgrammOrdner As String = "P:\BABSY32\"
    ''' <summary>
    ''' Replaces the network program folder only when EntwicklungsAlarm is True and this folder
    ''' exists.
    ''' </summary>
    Public Const TestOrdnerUpdateFunktionUeberNetzlaufwerk As String = "D:\BABSY32_TEST\"
    ''' <summary>
    ''' When the network flag is set and the program path contains this text,
    ''' ErweitertesUpdateNetzwerk returns without choosing a log name.
    ''' </summary>
    Public Const EntwicklungsOrdner As String = "__Ali Senfgurken sind lecker \BABSY32_ENTWICKLUNG\"
    ''' <summary>
    ''' Network program folder chosen in Main: the default folder if it exists, else empty; it is
    ''' prefixed to the numbered log name.
    ''' </summary>
    Public Utility_BABSY32_UNC_WelvenorNetz As String = ""
    '----------------------------------------------------------------
    Public Sub Main()
        ' Receives every setting read; each LeseVBREG call overwrites it, so each value is copied
        ' out before the next read.
        Dim ArbeitsString As String = ""
        Dim Para() As String
        Dim StartStatus As String

        ' Visual styles have to be enabled before the first window is shown, which happens a few
        ' lines below with MyWait.
        Application.EnableVisualStyles()
        Application.DoEvents()

        '---- eindeutige Kennzeichnungen
        Utility_PCName = Environment.MachineName                                                            '-- BAPC
        ' The USERNAME variable comes first; Environment.UserName is used only when that variable
        ' is empty or missing, since Trim turns a missing value into "".
        Utility_UserName = Trim(Environment.GetEnvironmentVariable("USERNAME"))                             '-- POWER User
        If Utility_UserName = "" Then Utility_UserName = Trim(Environment.UserName)                         '-- alternativ

        '---------------------------------------------------------------- 
        '----------------------------------------------------------------
        Try
            '-- Init
            Utility_ErrPos = "01:MAIN"
            ' No message loop runs in this process, so Refresh and DoEvents are what let the wait
            ' window paint before the slow steps.
            MyWait.Show()
            MyWait.Refresh()
            Application.DoEvents()

            Utility_ErrPos = "02:MAIN"
            Utility_NL = Chr(10)
            Utility_VBREGProgInit = "WelvenorAG_BABSY32.INI"

            Utility_ErrPos = "03:MAIN"
            '----------------------------------------IstProzessStart= UPDATE
            '---------------------------------------------------------------- aus Kennung ableiten ob d. Neustart erfolgt oder nicht um Init erweitern
            '-- UPDATE + INI
            '---------------------------------------------------------------- VWP
            StartStatus = ""
            ' Only the first argument after the program path counts, and upper-casing makes
            ' "update" match as well; any failure leaves StartStatus empty.
            Try
                Para = System.Environment.GetCommandLineArgs()
                If Para.Length > 1 Then
                    StartStatus = Para(1)
                    StartStatus = StartStatus.ToUpper
                End If
            Catch
            End Try
            '----------------------------------------
            Utility_ErrPos = "03.01:MAIN"
            Try
                Dim P1 As Integer
                ' Example: "update|abc.ini" becomes "UPDATE|ABC.INI" at this point, so StartStatus
                ' is UPDATE and the settings name is ABC.INI, already in upper case.
                P1 = InStr(StartStatus, "|")
                If P1 > 0 Then
                    Utility_VBREGProgInit = Mid(StartStatus, P1 + 1)        '-- wird an VWP weiter geben ----
                    StartStatus = Trim(Mid(StartStatus, 1, P1 - 1))
                End If
            Catch
            End Try

            '----------------------------------------StartProgramm
            Utility_ErrPos = "04:MAIN"
            Dim geht As Integer

            geht = 0
            ' geht becomes -1 only for exactly UPDATE; anything else, including an empty argument,
            ' shows the bilingual message and End stops the process at once.
            If StartStatus = "UPDATE" Then geht = -1

            If StartStatus = "" Or geht = 0 Then
                Utility_Titel = "Fehler/Error [" & Utility_ErrPos & "]"
                Utility_Meldung = "StartModus unbekannt." & Utility_NL
                Utility_Meldung = Utility_Meldung & "StartModus unkown."
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                MyWait.Close()
                End
            End If
            '---------------------------------------------------------------- UPDATE


            Utility_ErrPos = "05:MAIN"
            ' The language has to be known before Dialogbelegen runs; an empty or non-numeric
            ' value (Val gives 0) falls back to 1.
            Call LeseVBREG("", "UPDATE", "Sprache", "", ArbeitsString)
            If ArbeitsString = "" Then ArbeitsString = "1"
            Utility_Sprache = Val(ArbeitsString)
            If Utility_Sprache = 0 Then Utility_Sprache = 1
            '-- init - nur Dialoge
            Call Dialogbelegen()
            ' The labels take the texts Dialogbelegen has just set.
            MyWait.Label1.Text = MDIALOG(0, 6)
            MyWait.Label2.Text = MDIALOG(0, 7)
            MyWait.Label3.Text = MDIALOG(0, 8)
            MyWait.Label1.Refresh()
            MyWait.Label2.Refresh()
            MyWait.Label3.Refresh()

            '----------------------------------------
            '---------------------------------------- INI + VWP
            '---------------------------------------- UPDATE  + "TEST"
            '---------------------------------------- UPDATE - "TEST"
            Utility_ErrPos = "06:MAIN"
            ' Only TRUE or FALSE change the flag, so any other value leaves it False; the entry is
            ' then cleared, so it applies to this run only.
            LeseVBREG("", "UPDATE", "WelvenorNetz", "", ArbeitsString)
            ArbeitsString = ArbeitsString.ToUpper
            If ArbeitsString = "TRUE" Then Utility_WelvenorNetz = True
            If ArbeitsString = "FALSE" Then Utility_WelvenorNetz = False
            SchreibeVBREG("", "UPDATE", "WelvenorNetz", "")


            '----------------------------------------
            '---------------------------------------- INI + VWP
            '---------------------------------------- UPDATE  + "TEST"
            '---------------------------------------- UPDATE - "TEST"
            Utility_ErrPos = "07:MAIN"
            ' The log path has to be read here, before the first log write below; its settings
            ' entry is cleared like the others.
            LeseVBREG("", "UPDATE", "LogDatei", "", ArbeitsString)
            Utility_LogDatei = ArbeitsString
            SchreibeVBREG("", "UPDATE", "LogDatei", "")

            '----------------------------------------
            '---------------------------------------- erweitertes Update Netzwerk (01.02.2016)
            Utility_ErrPos = "08:MAIN"

            '------------------------
            '------------------------ Utility_ProgName = .EXE | Utility_ProgPfad = Resultat
            Dim p As Integer
            ' Upper-casing the path lets the case-sensitive ".EXE" replacement below match,
            ' whatever case the file name has on disk.
            Utility_ProgPfad = Application.ExecutablePath
            Utility_ProgPfad = Trim(Utility_ProgPfad.ToUpper)
            ' The path is split after the last backslash (or slash), and the folder part keeps its trailing
            ' backslash. C:\APP\UPDATE.EXE gives ProgPfad C:\APP\ and ProgName UPDATE.EXE.
            p = Utility_ProgPfad.LastIndexOfAny("\/".ToCharArray)
            Utility_ProgName = Trim(Utility_ProgPfad.Substring(p + 1))
            Utility_ProgPfad = Trim(Utility_ProgPfad.Substring(0, p + 1))
            '------------------------ Versionsermittlung

            Utility_ErrPos = "09:MAIN"
            Dim iMajor, iMinor, iBuildNumber, iPrivate As Integer

            ' All four parts come from the file version resource of the running assembly.
            iMajor = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
            iMinor = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
            iBuildNumber = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart
            iPrivate = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FilePrivatePart

            Utility_ModulVersion = "V" & Format$(iMajor, "00") & "." & Format$(iMinor, "00")
            Utility_ModulVersionIntern = Utility_ProgName & "-V" _
                                        & Format$(iMajor, "00") & "." & Format$(iMinor, "00") _
                                        & "." & Format$(iBuildNumber, "000") _
                                        & "." & Format$(iPrivate, "0000")

            ' Removes ".EXE" from the internal version text, which leaves the program name and the
            ' version joined by "-V".
            StringReplace(".EXE", "", Utility_ModulVersionIntern)
            MyWait.Text = MyWait.Text & " - " & Utility_ModulVersion


            '----------------------------------------
            '---------------------------------------- erweitertes Update Netzwerk (01.02.2016)
            Dim FF2 As Integer
            Dim Kux As Integer '-- Sicherheitszähler gehen max. 2 min.
            Try
                Utility_ErrPos = "10:MAIN"
                ' The log is created with a header only when it does not exist yet; a failure here
                ' is shown, but the run continues.
                If FindeDatei(Utility_LogDatei) = False Then
                    FF2 = FreeFile()
                    FileOpen(FF2, Utility_LogDatei, OpenMode.Output, OpenAccess.Write)
                    PrintLine(FF2, ";--")
                    PrintLine(FF2, ";-- Update BABSY32-Programmpaket (Utility:UPDATE.EXE)")
                    PrintLine(FF2, ";-- Start : " & Now)
                    PrintLine(FF2, ";--")
                    FileClose(FF2)
                End If
            Catch ex As Exception
                Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
                Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility_NL
                Utility_Meldung = Utility_Meldung & ex.Message
                '--------------------------------------------------------------------------------------------
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
            End Try

            ' Up to 10 attempts, one second apart (9 waits), to append the start marker, covering
            ' a log still held open by another process; after the tenth failure the error is shown
            ' and the run goes on.
            Kux = 0
            Do
                Try
                    Utility_ErrPos = "11:MAIN"
                    FF2 = FreeFile()
                    FileOpen(FF2, Utility_LogDatei, OpenMode.Append, OpenAccess.Write)
                    PrintLine(FF2, "##### BEGINN AKTIONEN UPDATE.EXE [Main]")
                    FileClose(FF2)
                    Exit Do
                Catch ex As Exception
                    Kux = Kux + 1
                    If Kux = 10 Then
                        Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
                        Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility_NL
                        Utility_Meldung = Utility_Meldung & ex.Message
                        '--------------------------------------------------------------------------------------------
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                        Exit Do
                    Else
                        Threading.Thread.Sleep(1000)
                    End If
                End Try
            Loop

            '-- Netzwerk
            Utility_ErrPos = "01:MAIN"
            ' The default network folder is taken only if it exists; in development mode the test
            ' folder overrides it, again only if it exists.
            Utility_BABSY32_UNC_WelvenorNetz = ""
            If System.IO.Directory.Exists(Default_WelvenorNetz_UNC_ProgrammOrdner) Then
                Utility_BABSY32_UNC_WelvenorNetz = Default_WelvenorNetz_UNC_ProgrammOrdner
            End If

            '-- 1.3 - Entwicklung od. Test
            If EntwicklungsAlarm = True Then
                If System.IO.Directory.Exists(TestOrdnerUpdateFunktionUeberNetzlaufwerk) Then
                    Utility_BABSY32_UNC_WelvenorNetz = TestOrdnerUpdateFunktionUeberNetzlaufwerk
                End If
            End If

            ' Needs the network folder chosen just above, because it builds the numbered log name
            ' from it.
            Call ErweitertesUpdateNetzwerk("")

            '------------------------ Update durchführen
            Utility_ErrPos = "12:MAIN"
            ' Any other start mode has already ended the process above, so this block always runs
            ' when control reaches it.
            If StartStatus = "UPDATE" Then
                '------------------------ Informationen sammeln
                Utility_ErrPos = "13:MAIN"
                ' All copy instructions are read into locals and then cleared before any copying
                ' starts, so the entries are gone even when the copy fails.
                Call LeseVBREG("", "UPDATE", "NeuStart", "", ArbeitsString)
                Dim KopiereNeuStart As String = ArbeitsString
                Call LeseVBREG("", "UPDATE", "Parameter", "", ArbeitsString)
                Dim KopiereParameter As String = Trim(ArbeitsString)
                Call LeseVBREG("", "UPDATE", "ProgNeu", "", ArbeitsString)
                Dim KopiereNeu As String = ArbeitsString
                Call LeseVBREG("", "UPDATE", "ProgAlt", "", ArbeitsString)
                Dim KopiereAlt As String = ArbeitsString
                Call LeseVBREG("", "UPDATE", "Datei", "", ArbeitsString)
                Dim KopiereDatei As String = ArbeitsString
                '------------------------ Informationen löschen
                Utility_ErrPos = "14:MAIN"
                Call SchreibeVBREG("", "UPDATE", "NeuStart", "")
                Call SchreibeVBREG("", "UPDATE", "Parameter", "")
                Call SchreibeVBREG("", "UPDATE", "ProgNeu", "")
                Call SchreibeVBREG("", "UPDATE", "ProgAlt", "")
                Call SchreibeVBREG("", "UPDATE", "Sprache", "")
                Call SchreibeVBREG("", "UPDATE", "Datei", "")
                '------------------------
                '------------------------ Kopieren - UPDATE-EXE
                Utility_ErrPos = "15:MAIN"
                ' On failure, the message with source and target is logged and shown, the end
                ' marker is written and End stops the process, so runtime copying and the restart
                ' are skipped.
                If KopiereModul(KopiereNeu, KopiereAlt, KopiereParameter) = False Then
                    Utility_Titel = MDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = MDIALOG(0, 2) & Utility_NL
                    Utility_Meldung = Utility_Meldung & MDIALOG(0, 3) & KopiereNeu & Utility_NL
                    Utility_Meldung = Utility_Meldung & MDIALOG(0, 4) & KopiereAlt
                    '-----------------------------------------------
                    Try
                        FF2 = FreeFile()
                        FileOpen(FF2, Utility_LogDatei, OpenMode.Append, OpenAccess.Write)
                        PrintLine(FF2, Utility_Meldung)
                        FileClose(FF2)
                    Catch
                    End Try
                    '-----------------------------------------------
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                    FF2 = FreeFile()
                    FileOpen(FF2, Utility_LogDatei, OpenMode.Append, OpenAccess.Write)
                    PrintLine(FF2, "##### ENDE AKTIONEN UPDATE.EXE [Main]")
                    FileClose(FF2)
                    End '--- Modul beenden
                End If
                '------------------------
                '------------------------ Kopieren - Runtime
                Utility_ErrPos = "16:MAIN"
                ' Runtime pairs are copied only after the module copy has succeeded; the return
                ' value is not checked.
                KopiereRuntime()
                '------------------------
                Utility_ErrPos = "17:MAIN"
                FF2 = FreeFile()
                FileOpen(FF2, Utility_LogDatei, OpenMode.Append, OpenAccess.Write)
                PrintLine(FF2, "##### ENDE AKTIONEN UPDATE.EXE [Main]")
                FileClose(FF2)
                '------------------------ Initprogramm starten
                Utility_ErrPos = "18:MAIN"
                ' The wait window closes before the follow-up program starts.
                MyWait.Close()
                Try '--- TRY 1
                    Utility_ErrPos = "19:MAIN"
                    ' An empty restart path makes Process.Start throw, which lands in the handler below.
                    ' Mono splits the arguments like a shell, where "\" escapes the next character:
                    ' doubled, it arrives.
                    If IO.Path.DirectorySeparatorChar <> "\"c Then KopiereParameter = KopiereParameter.Replace("\", "\\")
                    ' When the start succeeds, End stops this process immediately, so nothing
                    ' after this call runs.
                    Process.Start(KopiereNeuStart, KopiereParameter)
                    End
                    '--- End Programmausf nur wenn Shell erfolgreich
                Catch ex As Exception
                    ' The failure message names the restart path that could not be started.
                    Utility_Titel = MDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = MDIALOG(0, 5) & Utility_NL
                    Utility_Meldung = Utility_Meldung & KopiereNeuStart
                    '-----------------------------------------------
                    Try
                        FF2 = FreeFile()
                        FileOpen(FF2, Utility_LogDatei, OpenMode.Append, OpenAccess.Write)
                        PrintLine(FF2, Utility_Meldung)
                        FileClose(FF2)
                    Catch
                    End Try
                    '-----------------------------------------------
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                    End
                End Try
                '------------------------ Initprogramm starten
                '------------------------ Update durchführen
            End If

        Catch ex As Exception
            '-- gehört eigentlich ins Err-Teil.
            Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
            ' Outer handler for any exception not caught inside: the message shows Err.Number with
            ' its text and the last ErrPos, is logged together with the end marker, is shown, and
            ' then Main returns.
            Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim$(Str$(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Utility"
            '--------------------------------------------------------------------------------------------
            Try
                Dim FF2 As Integer
                FF2 = FreeFile()
                FileOpen(FF2, Utility_LogDatei, OpenMode.Append, OpenAccess.Write)
                PrintLine(FF2, Utility_Meldung)
                PrintLine(FF2, "##### ENDE AKTIONEN UPDATE.EXE [Main]")
                FileClose(FF2)
            Catch
            End Try
            '--------------------------------------------------------------------------------------------
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
        End Try
    End Sub

    '---------------------------------------------------------------- Aktion VBREG
    Public Sub LeseVBREG(ByVal progname As String, _
                         ByVal gruppe As String, _
                         ByVal Schluessel As String, _
                         ByVal Vorgabe As String, _
                         ByRef Gelesen As String)

        ' Errors are ignored, so any failure leaves Gelesen as the "" set below; the result is
        ' trimmed, which makes a value of spaces count as empty.
        On Error Resume Next
        '----- Welvenor Props
        If Trim(progname) = "" Then
            ' An empty progname selects the settings application name Main took from the start
            ' argument or its default.
            progname = Utility_VBREGProgInit
        End If
        Gelesen = ""
        Gelesen = GetSetting(progname, gruppe, Schluessel, Vorgabe)
        Gelesen = Trim(Gelesen)

    End Sub
    '----------------------------------------------------------------
    Public Sub SchreibeVBREG(ByVal progname As String, _
                             ByVal gruppe As String, _
                             ByVal Schluessel As String, _
                             ByVal Schreiben As String)

        ' Errors are ignored; writing "" keeps the key with an empty value, and LeseVBREG then
        ' returns "" exactly as it does for a missing key.
        On Error Resume Next
        '----- Welvenor Props
        If Trim(progname) = "" Then
            progname = Utility_VBREGProgInit
        End If
        Call SaveSetting(progname, gruppe, Schluessel, Schreiben)

    End Sub
    '---------------------------------------------------------------- Strings
    Public Sub StringReplace(ByVal was As String, _
                             ByVal durch As String, _
                             ByRef instring As String)

        On Error Resume Next
        ' Case-sensitive replacement of every occurrence; if it fails, instring is left as it was.
        instring = Replace(instring, was, durch, , , vbBinaryCompare)

    End Sub
    '---------------------------------------------------------------- Dateien 
    Public Function FindeDatei(ByVal datei As String, _
                               Optional ByVal aktion As String = "") As Boolean

        ' True only when File.Exists finds the file; an empty or invalid path and any exception
        ' give False.
        FindeDatei = True
        Try
            If File.Exists(datei) = False Then FindeDatei = False
        Catch ex As Exception
            FindeDatei = False
        End Try
        If aktion <> "" Then
            '-----------------------------------------------------------
            '-----------------------------------------------------------
            '-----------------------------------------------------------
        End If

    End Function
    '----------------------------------------------------------------
    Function KopiereRuntime() As Integer
        '----------------------------------------
        Dim hand As Integer
        Dim KopierStatus As String = ""
        Dim runAlt As String = ""
        Dim runNeu As String = ""
        ' Returns -1 after all 30 slots have been handled, or 0 when an exception escapes the
        ' loop.
        KopiereRuntime = 0
        '----------------------------------------
        Try
            Utility_ErrPos = "01:KopiereRuntime"
            ' The log handle stays open across the whole loop and is closed at the end or in the
            ' handler.
            hand = FreeFile()
            FileOpen(hand, Utility_LogDatei, OpenMode.Append, OpenAccess.Write)
            PrintLine(hand, "----- Beginn Kontrolle RUNTIME (" & Now & ")")

            '----------------------------------------
            '----------------------------------------
            Dim ANZ As Integer
            ' Slot n maps to the keys RTnnnAlt (target) and RTnnnNeu (source), e.g. ANZ 7 gives
            ' RT007Alt and RT007Neu.
            For ANZ = 1 To 30
                Utility_ErrPos = "02:KopiereRuntime"
                If ANZ = 01 Then KopierStatus = "RT001"
                If ANZ = 02 Then KopierStatus = "RT002"
                If ANZ = 03 Then KopierStatus = "RT003"
                If ANZ = 04 Then KopierStatus = "RT004"
                If ANZ = 05 Then KopierStatus = "RT005"
                '
                If ANZ = 06 Then KopierStatus = "RT006"
                If ANZ = 07 Then KopierStatus = "RT007"
                If ANZ = 08 Then KopierStatus = "RT008"
                If ANZ = 09 Then KopierStatus = "RT009"
                If ANZ = 10 Then KopierStatus = "RT010"
                '
                If ANZ = 11 Then KopierStatus = "RT011"
                If ANZ = 12 Then KopierStatus = "RT012"
                If ANZ = 13 Then KopierStatus = "RT013"
                If ANZ = 14 Then KopierStatus = "RT014"
                If ANZ = 15 Then KopierStatus = "RT015"
                '
                If ANZ = 16 Then KopierStatus = "RT016"
                If ANZ = 17 Then KopierStatus = "RT017"
                If ANZ = 18 Then KopierStatus = "RT018"
                If ANZ = 19 Then KopierStatus = "RT019"
                If ANZ = 20 Then KopierStatus = "RT020"
                '
                If ANZ = 21 Then KopierStatus = "RT021"
                If ANZ = 22 Then KopierStatus = "RT022"
                If ANZ = 23 Then KopierStatus = "RT023"
                If ANZ = 24 Then KopierStatus = "RT024"
                If ANZ = 25 Then KopierStatus = "RT025"
                '
                If ANZ = 26 Then KopierStatus = "RT026"
                If ANZ = 27 Then KopierStatus = "RT027"
                If ANZ = 28 Then KopierStatus = "RT028"
                If ANZ = 29 Then KopierStatus = "RT029"
                If ANZ = 30 Then KopierStatus = "RT030"

                ' Both keys are cleared right after reading, so each pair is used once even when
                ' its copy fails.
                Call LeseVBREG("", "UPDATE", KopierStatus & "Alt", "", runAlt)
                Call LeseVBREG("", "UPDATE", KopierStatus & "Neu", "", runNeu)
                Call SchreibeVBREG("", "UPDATE", KopierStatus & "Alt", "")
                Call SchreibeVBREG("", "UPDATE", KopierStatus & "Neu", "")
                runAlt = Trim(runAlt)
                runNeu = Trim(runNeu)

                ' A slot is skipped unless both paths are set and the source file exists.
                If runAlt <> "" And runNeu <> "" Then
                    '-----------------------------------------------------------
                    If FindeDatei(runNeu) = True Then
                        '-----------------------------------------------------------
                        Utility_ErrPos = "03:KopiereRuntime"
                        Try
                            ' The old file is deleted first because File.Copy without overwrite
                            ' throws when the target exists; delete and copy failures are only
                            ' logged, and the loop moves on to the next slot.
                            If FindeDatei(runAlt) = True Then
                                Kill(runAlt)
                                PrintLine(hand, "RUNTIMEKill=" & runAlt & " (" & Now & ")")
                            End If
                        Catch ex As Exception
                            PrintLine(hand, ">>> RUNTIMEKill=" & runAlt & "|" & ex.ToString & " (" & Now & ")")
                        End Try
                        '-----------------------------------------------------------
                        Utility_ErrPos = "04:KopiereRuntime"
                        Try
                            PrintLine(hand, "RUNTIMEVon=" & runNeu & "|RUNTIMENach=" & runAlt & " (" & Now & ")")
                            File.Copy(runNeu, runAlt)
                        Catch ex As Exception
                            PrintLine(hand, ">>> RUNTIMECopy=" & ex.ToString & " (" & Now & ")")
                        End Try
                        '-----------------------------------------------------------
                    End If
                End If

            Next
            '----------------------------------------
            '----------------------------------------
            Utility_ErrPos = "05:KopiereRuntime"
            PrintLine(hand, "----- Ende Kontrolle RUNTIME (" & Now & ")")
            KopiereRuntime = -1
            FileClose(hand)
            '----------------------------------------
        Catch ex As Exception
            Utility_Titel = MDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
            '------------------------
            KopierStatus = ">>> KopierStatus=SCHWERER FEHLER [" & Utility_ErrPos & "] " & ex.ToString
            PrintLine(hand, KopierStatus)
            FileClose(hand)
            KopiereRuntime = 0
        End Try

    End Function
    '----------------------------------------------------------------
    Function KopiereModul(ByVal von As String, ByVal nach As String, ByVal Parameter As String) As Boolean

        Dim hand As Integer
        Dim KopierStatus As String
        Dim Params As FileVersionInfo
        Dim KopVon_iMajor, KopVon_iMinor, KopVon_iBuildNumber, KopVon_iPrivate As Integer
        Dim KopNach_iMajor, KopNach_iMinor, KopNach_iBuildNumber, KopNach_iPrivate As Integer

        ' True is set only at step 14; every early exit jumps to KopierModulPBAbbruch and leaves
        ' False.
        KopiereModul = False
        '----------------------------------------
        Try
            '----------------------------------------
            '--- Steuerung
            Utility_ErrPos = "01:KopiereModul"
            hand = FreeFile()
            FileOpen(hand, Utility_LogDatei, OpenMode.Append, OpenAccess.Write)

            '----------------------------------------
            '--- Kopierstatus initialisieren und Fehlermeldung vorbereiten
            Utility_ErrPos = "02:KopiereModul"
            ' One status line for the log; the placeholder "|X" is replaced by the outcome before
            ' it is written, e.g. "|KopierStatus=ERFOLGREICH".
            KopierStatus = "KopiereVon=" & von & "|KopiereNach=" & nach & "|X" & "|Utility=" & Utility_ModulVersionIntern & "|AktionErfolgt=" & Now

            '----------------------------------------
            '--- Datei existiert nicht
            Utility_ErrPos = "03:KopiereModul"
            ' Both files must already exist, so only an installed module can be replaced, never
            ' newly installed.
            If FindeDatei(von) = False Then
                StringReplace("|X", "|Kopiestatus=KopierVon Datei nicht vorhanden ", KopierStatus)
                PrintLine(hand, KopierStatus)
                FileClose(hand)
                GoTo KopierModulPBAbbruch
            End If
            '--- Datei existiert nicht
            Utility_ErrPos = "04:KopiereModul"
            If FindeDatei(nach) = False Then
                StringReplace("|X", "|Kopiestatus=KopierNach Datei nicht vorhanden ", KopierStatus)
                PrintLine(hand, KopierStatus)
                FileClose(hand)
                GoTo KopierModulPBAbbruch
            End If
            '----------------------------------------
            Utility_ErrPos = "05:KopiereModul"
            '--- 1.2.2.0 - Dialog befüllen (? Absturz ?)
            If Trim(Parameter) <> "" Then
                ' The wait window shows the parameters, source and target while the copy runs.
                MyWait.LabelParameter.Text = Parameter
                MyWait.LabelParameter.Refresh()
            End If
            '-------------------------
            MyWait.LabelVon.Text = von
            MyWait.LabelVon.Refresh()
            '-------------------------
            MyWait.LabelNach.Text = nach
            MyWait.LabelNach.Refresh()
            '----------------------------------------
            '--- Versionsgegenüberstellen und entscheiden ob kopieren oder nicht
            Utility_ErrPos = "06:KopiereModul"
            ' Versions are read from the file version resources of both files.
            Params = FileVersionInfo.GetVersionInfo(von)
            KopVon_iMajor = Params.FileMajorPart
            KopVon_iMinor = Params.FileMinorPart
            KopVon_iBuildNumber = Params.FileBuildPart
            KopVon_iPrivate = Params.FilePrivatePart
            '----------------------------------------
            Utility_ErrPos = "07:KopiereModul"
            Params = FileVersionInfo.GetVersionInfo(nach)
            KopNach_iMajor = Params.FileMajorPart
            KopNach_iMinor = Params.FileMinorPart
            KopNach_iBuildNumber = Params.FileBuildPart
            KopNach_iPrivate = Params.FilePrivatePart
            '----------------------------------------
            '----------------------------------------
            '-- für Testzwecke muss also die alte EXE auf eine höhere Versionsnr. gestellt werden.
            '-- oder der Vergleich herausgenommen werden.
            Utility_ErrPos = "08:KopiereModul"
            ' Rule: major parts must be equal and the source minor must be at least the target
            ' minor; build and private parts do not affect the decision. Example: 1.3 over 1.2 or
            ' 1.3 over 1.3 copies, 2.0 over 1.9 gives FEHLER[1], 1.2 over 1.3 gives FEHLER[2].
            If KopVon_iMajor = KopNach_iMajor Then
            Else
                StringReplace("|X", "|KopierStatus=VersionVergleich=FEHLER[1]", KopierStatus)
                PrintLine(hand, KopierStatus)
                FileClose(hand)
                GoTo KopierModulPBAbbruch
            End If
            '----------------
            If KopVon_iMinor >= KopNach_iMinor Then
            Else
                StringReplace("|X", "|KopierStatus=VersionVergleich=FEHLER[2]", KopierStatus)
                PrintLine(hand, KopierStatus)
                FileClose(hand)
                GoTo KopierModulPBAbbruch
            End If

            '----------------------------------------
            '--- Ist Programm von Dritten noch aktiv
            Utility_ErrPos = "09:KopiereModul"
            Dim FileNach As String
            Dim ArbeitsString As String
            ' The module name is the target file name in upper case without ".EXE", e.g.
            ' C:\APP\BUCH.EXE gives BUCH.
            Dim x As Integer = nach.LastIndexOfAny("\/".ToCharArray)
            FileNach = UCase(Trim(nach.Substring(x + 1)))
            StringReplace(".EXE", "", FileNach)
            ' 1.2.2.0: Sicherheitschleife
            Dim ruhe As Integer = 0
Checken:    '-- Utility (Netzwerk) öfters mal immer nach ca. 40 sek autom. weile
            Dim p As Process
            Dim processlist As Process() = Process.GetProcesses()
            For Each p In processlist
                ArbeitsString = Trim(p.ProcessName)
                ArbeitsString = ArbeitsString.ToUpper()
                ' The whole process name is compared with the module name without ".EXE". The
                ' process list is taken again after every wait.
                If ArbeitsString = FileNach Then
                    ruhe = ruhe + 1
                    If ruhe < 10 Then
                        Threading.Thread.Sleep(1000)
                        GoTo Checken
                    End If
                    ' The X in the text is replaced by the module name, e.g. "Zuerst alle noch
                    ' laufenden Module von BUCH beenden."; the copy is then abandoned.
                    ArbeitsString = MDIALOG(0, 9)
                    StringReplace("X", FileNach, ArbeitsString)
                    Utility_Titel = MDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = ArbeitsString
                    PrintLine(hand, Utility_Meldung)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                    '-----------------------------------------------
                    KopiereModul = False
                    FileClose(hand)
                    GoTo KopierModulPBAbbruch
                End If
            Next p

            '----------------------------------------
            '--- Datei löschen ohne Prüfung
            Utility_ErrPos = "10:KopiereModul"
            Try
                ' Attributes are set to Normal to drop read-only, so Kill can delete the file; a
                ' failure is shown and logged, but the run continues.
                IO.File.SetAttributes(nach, IO.FileAttributes.Normal)
            Catch ex As Exception
                Utility_Titel = MDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = "FEHLER -> Alle Attribute des alten Moduls löschen, vor allem READONLY : " & nach & Utility_NL
                Utility_Meldung = Utility_Meldung & ex.ToString
                PrintLine(hand, Utility_Meldung)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
            End Try

            Utility_ErrPos = "11:KopiereModul"
            Try
                ' If the delete fails, the File.Copy below throws because the target still exists,
                ' which ends in the outer handler.
                Kill(nach)
            Catch ex As Exception
                Utility_Titel = MDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = "FEHLER -> Altes Modul löschen : " & nach & Utility_NL
                Utility_Meldung = Utility_Meldung & ex.ToString
                PrintLine(hand, Utility_Meldung)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
            End Try

            '----------------------------------------
            '--- Datei kopieren
            Dim ANZ As Integer
            ANZ = 0
NeueSuche:  '-- manchmal braucht es zwischen dem "Kill" und dem "Copy" etwas Zeit - bei schnellen Rechnern.
            Utility_ErrPos = "12:KopiereModul"
            ' If the target is not found after copying, the code waits a second and repeats from
            ' the copy; after the 19th wait FEHLER is logged.
            File.Copy(von, nach)
            '----------------------------------------
            If FindeDatei(nach) = False Then
                Utility_ErrPos = "13:KopiereModul"
                Threading.Thread.Sleep(1000)
                ANZ = ANZ + 1
                If ANZ < 19 Then GoTo NeueSuche '-- max. 20 sek.
                StringReplace("|X", "|KopierStatus=FEHLER", KopierStatus)
                PrintLine(hand, KopierStatus)
                FileClose(hand)
                GoTo KopierModulPBAbbruch
            End If

            '----------------------------------------
            '--- Zielprogramm ist unter Umständen nicht freigegeben 
            Utility_ErrPos = "14:KopiereModul"
            ' The only place that reports success; the status line is logged and the handle
            ' closed.
            KopiereModul = True
            StringReplace("|X", "|KopierStatus=ERFOLGREICH", KopierStatus)
            PrintLine(hand, KopierStatus)
            FileClose(hand)

        Catch ex As Exception
            ' Any exception gives False and is shown; the log writes sit in their own Try because
            ' the handle may not be open when FileOpen itself failed.
            KopiereModul = False
            Utility_Titel = MDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
            '------------------------
            '------------------------ Cancel
            '------------------------
            Try
                KopierStatus = ">>> KopierStatus=SCHWERER FEHLER [" & Utility_ErrPos & "]"
                PrintLine(hand, KopierStatus)
                PrintLine(hand, Utility_Meldung)
                PrintLine(hand, ex.ToString)
                FileClose(hand)
            Catch
            End Try
            '------------------------
            '------------------------
        End Try

' Common exit for every abort; the function returns whatever value KopiereModul holds at that
' point.
KopierModulPBAbbruch:

    End Function
    '----------------------------------------------------------------
    Public Sub Dialogbelegen()
        ' Fills row 0 of both tables; the MDIALOG texts stay German whatever the language, while
        ' UDIALOG entries 0, 1, 2 and 9 switch to English for language 2.
        On Error Resume Next
        '----- Deutsch
        MDIALOG(0, 0) = "Fehler"
        MDIALOG(0, 1) = "Info"
        MDIALOG(0, 2) = "Modul konnte nicht upgedatet werden."
        MDIALOG(0, 3) = "Von : "
        MDIALOG(0, 4) = "Nach : "
        MDIALOG(0, 5) = "Modul konnte nicht neu gestartet werden."
        MDIALOG(0, 6) = "BABSY32-Programmpaket"
        MDIALOG(0, 7) = "Von"
        MDIALOG(0, 8) = "Nach"
        ' The X in this text is a placeholder that KopiereModul replaces with the module name.
        MDIALOG(0, 9) = "Zuerst alle noch laufenden Module von X beenden."
        '-------------------------------
        UDIALOG(0, 0) = "Fehler"
        UDIALOG(0, 1) = "Info"
        UDIALOG(0, 2) = "Gesuchtes Dokument ist schon vorhanden."
        UDIALOG(0, 9) = "Es ist folgender Fehler aufgetreten:"
        '-------------------------------
        If Utility_Sprache = 2 Then
            UDIALOG(0, 0) = "Error"
            UDIALOG(0, 1) = "Info"
            UDIALOG(0, 2) = "The document you search for already exists."
            UDIALOG(0, 9) = "The following error occurred:"
        End If
    End Sub
    '----------------------------------------------------------------
    Public Sub ErweitertesUpdateNetzwerk(Optional ByVal woher As String = "")
        '-- "BABSY32 - Blattform-Programm" Entwicklerversion
        If Utility_WelvenorNetz = True Then
            ' With the network flag set, a program running from the development folder gets no
            ' numbered log name, and the previous value stays unchanged.
            If InStr(Utility_ProgPfad, EntwicklungsOrdner) > 0 Then
                '-- "BABSY32 - Fehlermeldung" Entwicklerversion nicht in Log melden
                Exit Sub
            End If
        End If

        '------------------------------
        '------------------------------ Nummer herausbringen
        Dim LeseDatei As String = ""
        Dim SuchDatei As String = ""
        Dim Ziffer As String = ""

        Utility_ErrPos = "01:ErweitertesUpdateNetzwerk"
        ' Pattern <folder>DATEN\<USER>_<PC>_UPENETZX_?????.LOG in upper case; an empty network
        ' folder makes it a path relative to the current directory.
        LeseDatei = UCase(Utility_BABSY32_UNC_WelvenorNetz & "DATEN\" & Utility_UserName & "_" & Utility_PCName & "_UPENetzX_?????.LOG")
        ' Tries 00000 upward and takes the first name with no file, e.g. if _00000 and _00001
        ' exist the result ends in _00002.LOG; if all 100000 names exist, the pattern with "?????"
        ' is kept.
        For i As Integer = 0 To 99999
            Ziffer = Format(i, "00000")
            SuchDatei = LeseDatei
            UTILITYStringReplace("?????", Ziffer, SuchDatei)
            If UTILITYFindeDatei(SuchDatei) = False Then
                LeseDatei = SuchDatei
                Exit For
            End If
        Next
        '------------------------------
        '------------------------------ Resultat
        Utility_ErrPos = "99:ErweitertesUpdateNetzwerk"
        ' Only stored here; nothing in this module writes to that file.
        Utility_LogDateiWelvenorNetz = LeseDatei


    End Sub
    '---------------------------------------------------------------- Strings
    Public Sub UTILITYStringReplace(ByVal was As String, _
                                    ByVal durch As String, _
                                    ByRef instring As String)
        On Error Resume Next
        ' Same as StringReplace, with the start position 1 and the count -1 (all occurrences)
        ' written out.
        instring = Replace(instring, was, durch, 1, -1, vbBinaryCompare)

    End Sub
    '---------------------------------------------------------------- Dateien 
    Public Function UTILITYFindeDatei(ByVal datei As String, _
                               Optional ByVal aktion As String = "") As Boolean
        ' Like FindeDatei, but an exception is also shown in a message box built from the UDIALOG
        ' texts.
        UTILITYFindeDatei = True
        Try
            If File.Exists(datei) = False Then UTILITYFindeDatei = False
        Catch ex As Exception
            UTILITYFindeDatei = False
            Utility_Titel = UDIALOG(0, 0) & " [FindeDatei]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & datei & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim$(Str$(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            '--------------------------------------------------------------------------------------------
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
        End Try
        '---------------------------------------
        If aktion <> "" Then
            ' FEHLER_WENN_VORHANDEN, in any case, adds a message when the file exists; the return
            ' value is not changed by it.
            If aktion.ToUpper = "FEHLER_WENN_VORHANDEN" And UTILITYFindeDatei = True Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = UDIALOG(0, 2) & Utility_NL
                Utility_Meldung = Utility_Meldung & " Datei : " & datei
                '--------------------------------------------------------------------------------------------
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
            End If
        End If
    End Function
End Module
