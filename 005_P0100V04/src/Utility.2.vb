' Startup initialisation for a module program. One long routine fills the module's shared globals
' (paths, user and network identity, version strings, languages, registry-backed settings) and
' writes INI-style diagnostic files into the program's TEMP folder; small helpers around it look
' up .NET framework versions, the debug switch, MAC addresses, Word footer fields, the update log
' name, drive lines and case-adjusted paths. Order matters: the program path is split into name
' and folder before any derived file name is built. The drive catalogue is written to the ALLINFO
' file before that file is scanned for the network user, and the network-or-local decision then
' picks the folder set that every later path uses. Utility_ErrPos is overwritten with a step code
' before each stage so error dialogs can say where a failure happened.
Imports System.IO
Imports Microsoft.Office.Interop


Partial Public Module Utility

    ''' <summary>
    ''' Runs once at startup and returns m: -1 on a normal run, 0 when startup is refused because
    ''' the program runs from the network program folder. Settings are read with UTILITYLeseVBREG,
    ''' and missing entries are written back with UTILITYSchreibeVBREG so later starts find them.
    ''' The block from the placeholder reset to the local folder creation sits in one Try. Its Catch
    ''' shows a critical dialog with the step code and exception text and then continues with the
    ''' later stages, so any global not yet reached keeps its "-/-" placeholder.
    ''' </summary>
    Public Function UTILITYVorbelegung() As Integer
        Dim h As Integer = 0
        Dim i As Integer = 0
        Dim m As Integer
        Dim iresult As Integer
        Dim Major As Integer
        Dim Minor As Integer
        Dim n As Integer
        Dim j As Integer
        Dim FoundName As Boolean
        Dim ergebnis As Boolean
        Dim SSD As System.Drawing.Size
        Dim fs1 As Object = Nothing
        Dim w As Object = Nothing
        Dim x As String = ""
        Dim drv As String = ""
        Dim lDrv As String()
        Dim Buffer As String = ""
        Dim IniZeile As String = ""
        Dim ProductName As String = ""
        Dim DefaultPfad As String = ""
        Dim AktPfad As String = ""
        Dim liste() As String
        Dim IniSektion As String
        Dim wertIniFile As String
        Dim VarName As String
        ' DEBUGLog turns on message boxes that show the detected network user and path; it is set
        ' only when ENTWICKLUNG/AblaufMeldung reads "1" after trimming.
        Dim DEBUGLog As Boolean = False

        Dim cCultureString As String
        Dim Buffer2 As String
        Dim Buf0 As String
        Dim VersionTeile() As String
        Dim Dimension As Integer
        Dim DL As System.IO.DriveInfo

        Dim FoundEqual As Boolean
        Dim FoundNWUserName As Boolean
        Dim FoundOnNetzWerk As Boolean

        Dim Sektion As String
        Dim FrameworkVersion As String
        Dim IDText As String
        Dim StartText As String
        Dim UserIniDatei As String
        Dim BlankIniDatei As String
        Dim Schluessel As String
        Dim HomePfad As String
        Dim UNCPfad As String
        Dim FestplattenText As String
        Dim WordThread As System.Threading.Thread
        Dim WordThreadStart As System.Threading.ThreadStart
        Dim Loginteile As String()

        'Zeilennummer im Falle eines Fehlers
        Dim sErrPos_Save As String = Utility_ErrPos
        ' Only the first two step codes keep the caller's earlier Utility_ErrPos as a prefix. From
        ' the splash stage on, the code is overwritten without it.
        Utility_ErrPos = sErrPos_Save & " - 00.001:UtilityVorbelegung"

        UTILITYLeseVBREG("", "ENTWICKLUNG", "AblaufMeldung", "", Buffer)
        If Trim(Buffer) = "1" Then
            DEBUGLog = True
        End If

        Utility_ErrPos = sErrPos_Save & " - 00.002:UtilityVorbelegung"
        'Für DEBUGGING
        Dim loglib As Boolean = False
        UTILITYLeseVBREG("", "ENTWICKLUNG", "AblaufMeldung1", "", Buffer)
        If Trim(Buffer) = "1" Then
            loglib = True
        End If

        'Splashscreen
        Utility_ErrPos = "00.00:UtilityVorbelegung"


        ' bild is fixed to "3", so only the third branch runs: the PB3 image on a splash 290
        ' pixels high. Only the "1" branch would reduce the height to 180.
        Dim bild As String = "3"
        MyWait.LabelInfo.BorderStyle = BorderStyle.None
        MyWait.LabelInfo1.BorderStyle = BorderStyle.None

        MyWait.BackColor = System.Drawing.Color.White
        MyWait.Height = 290
        If bild = "1" Then
            MyWait.Height = 180
            MyWait.BackgroundImage = Logos.PB2.Image
        End If
        If bild = "2" Then
            MyWait.BackgroundImage = Logos.PBLogo1.Image
        End If
        If bild = "3" Then
            MyWait.BackgroundImage = Logos.PB3.Image
        End If


        ' Refresh forces an immediate paint, because the long synchronous work below gives the
        ' form no chance to paint itself. The progress bar on this form is hidden later, once a
        ' network user name is found.
        MyWait.Show()
        MyWait.LabelInfo.Refresh()
        MyWait.Refresh()


        Utility_ErrPos = "00.01:UtilityVorbelegung"


        'Zur Identifikation
        Utility_ErrPos = "00.02:UtilityVorbelegung"
        Dim SIDText1 As String
        Dim IDR1 As System.Security.Principal.IdentityReference
        Dim NT1 As Object 'naja des acces wg. translate

        ' Builds a suffix holding the account name translated from the current user's SID. Any
        ' failure, for example a SID with no account mapping, leaves the suffix empty, so the
        ' hardware id still gets the raw SID.
        Try
            NT1 = System.Security.Principal.WindowsIdentity.GetCurrent().User
            IDR1 = NT1.Translate(GetType(Security.Principal.NTAccount))
            IDR1.Translate(GetType(Security.Principal.NTAccount))

            SIDText1 = " (Translate:" & IDR1.Value.ToString & ")"

        Catch
            SIDText1 = ""
        End Try

        Utility_ErrPos = "01:UtilityVorbelegung"

        ' m is the return value: -1 unless the network-folder check below sets it to 0 and jumps
        ' to the end.
        m = -1
        Try
            ' Utility_HardwareId is the SID string followed by the translated-name suffix. If
            ' reading the identity throws, it becomes "-/-" and Utility_SID keeps whatever value
            ' it had before.
            Utility_HardwareId = System.Security.Principal.WindowsIdentity.GetCurrent().User.Value & SIDText1
            Utility_SID = System.Security.Principal.WindowsIdentity.GetCurrent().Name
        Catch
            Utility_HardwareId = "-/-"
        End Try
        Utility_MussModulGespeichertWerden = False
        Utility_KannModulBerechnetWerden = True
        Utility_ModulAufgerufenDurchBABSY32 = False

        ' Starts an Excel instance through COM interop. GlobalXLSstatus ends at -1 only when
        ' creating it, and the optional Visible switch from ENTWICKLUNG/EXCELVisible, both
        ' succeed; otherwise it is 0.
        GlobalXLSstatus = 0
        Try
            GlobalXLS = New Excel.Application

            'Schalter um die Fehlermeldungen ausgeben zu lassen
            UTILITYLeseVBREG("", "ENTWICKLUNG", "EXCELVisible", "", Buffer)
            If Trim(Buffer) = "1" Then
                GlobalXLS.Visible = True
            End If
            GlobalXLSstatus = -1
        Catch ex As Exception
            GlobalXLSstatus = 0

        End Try

        'Datendatei-Namen und WORD-Datendateinamen ermitteln
        Utility_ErrPos = "02:UtilityVorbelegung"
        Utility_Kommandozeile = ""
        Utility_AktuelleDatendatei = ""
        Utility_AktuelleWORDDatendatei = ""
        Try
            Utility_ErrPos = "03:UtilityVorbelegung"
            Utility_Kommandozeile = (Trim$((Command$))) 'kann vollständigen Pfad enthalten !

            Utility_ErrPos = "04:UtilityVorbelegung"
            ' liste(0) is the executable itself, so the first real argument is the data file, the
            ' second a caller keyword compared in upper case, and the third an instance number.
            liste = System.Environment.GetCommandLineArgs()
            If UBound(liste) > 0 Then 'BABSY32 oderr Benuterdatei als 2. Parameter
                Utility_AktuelleDatendatei = liste(1)
                ' Upper-cased only where the file system ignores case; the suffix check below
                ' compares an upper-cased copy.
                Utility_AktuelleDatendatei = UTILITYPfadUCase(Utility_AktuelleDatendatei)
                Buffer = liste(2)
                Buffer = Buffer.ToUpper
                If Buffer <> "" Then
                    If Buffer = "BABSY32" Then
                        Utility_ModulAufgerufenDurchBABSY32 = True
                    End If
                End If

                Buffer = liste(3) 'Das Wievielte BABSY32
                If Buffer <> "" Then
                    ' Val reads only the leading number, so "2" selects the second-instance
                    ' registry names below and a non-numeric argument gives 0.
                    UTILITY_DasWievielteBABSY32 = Val(Buffer)
                End If
            End If

        Catch ex As Exception

        End Try

        'Die andere INI für das 2te BABSY32
        If UTILITY_DasWievielteBABSY32 = 2 Then
            ' The second instance uses its own default-directory, last-directory and last-file
            ' entries, so two running instances do not overwrite each other's choices.
            UTILITY_VBREG_DefaultDir = "DefaultDirI2"
            UTILITY_VBREG_LastDir = "LastDirI2"
            UTILITY_VBREG_LastFile = "LastFileI2"
        End If

        Try
            Utility_ErrPos = "05:UtilityVorbelegung"
            ' Every path and name global is first set to the "-/-" placeholder (the USB fields to
            ' "" and "NEIN"). Anything an exception skips therefore shows up as unset in the
            ' diagnostic file and in later checks against "-/-".
            Utility_BABSY32VonUSBGestartet_SNr = ""
            Utility_BABSY32VonUSBGestartet_Erlaubt = "NEIN"
            Utility_BABSY32VonUSBGestartet_AblaufDatum = "-/-"
            Utility_BABSY32VonUSBGestartet_Register_LNr = "-/-"

            Utility_Produktunterlagen_Aktuell = ""

            Utility_SourcePfad = "-/-"
            Utility_DatenDateiEndung = "-/-"

            Utility_ProgPfad = "-/-"
            Utility_ProgPfadBabsy16 = "-/-"
            Utility_ProgPfadBabsyX32 = "-/-"
            Utility_HilfeDatei = "-/-"

            Utility_TexteDatei = "-/-"

            Utility_ProgName = "-/-"
            Utility_ProgName_OhneEndung = "-/-"
            Utility_DLLName = "-/-"

            Utility_UserPfadDaten = "-/-"
            Utility_ProgPfadDaten = "-/-"
            Utility_Lokal_ProgPfadDaten = "-/-"

            'für Developper
            Utility_ProgPfadSystem = "-/-"
            Utility_ProgPfadSystemHilfe = "-/-"
            Utility_ProgPfadSystemVorlagen = "-/-"
            Utility_ProgPfadSystemKennwerte = "-/-"
            Utility_ProgPfadSystemAntriebsdaten = "-/-"
            Utility_ProgPfadSystemBilder = "-/-"
            Utility_ProgPfadSystemGrundlagen = "-/-"
            Utility_ProgPfadSystemHistorie = "-/-"
            Utility_Lokal_ProgPfadSystem = "-/-"

            Utility_Lokal_WerkstoffDatenPfad = "/-"
            Utility_DefaultKomPfadDaten = "-/-"
            Utility_KomPfadDaten = "-/-"
            Utility_HomeKomPfadDaten = "-/-"
            Utility_Lokal_KomPfadDaten = "-/-"

            Utility_WinDir = "-/-"
            Utility_WinSystemDir = "-/-"
            Utility_Lokal_UserTempDir = "-/-"

            Utility_PCName = "-/-"
            Utility_UserName = "-/-"
            Utility_NWUserName = "-/-"
            Utility_NWUserPfad = "-/-"
            Utility_UserDomainName = "-/-"

            Utility_WinVersion = "-/-"
            Utility_REGOSVersion_major = "-/-"
            Utility_REGOSVersion_minor = "-/-"
            Utility_REGOSVersion_build = "-/-"
            Utility_OSVersion = "-/-"
            Utility_OSVersion1 = "-/-"
            Utility_OSBitness = "-/-"
            Utility_ProcessBitness = "-/-"

            Utility_ModulTitel = "-/-"
            Utility_ModulTitel1 = "-/-"
            Utility_ModulVersion = "-/-"
            Utility_ModulVersionIntern = "-/-"

            Utility_WelvenorNetz_ProgPfad = "-/-"
            Utility_WelvenorNetz_ProgPfadDaten = "-/-"
            Utility_WelvenorNetz_ProgPfadSystem = "-/-"
            Utility_WelvenorNetz_KomPfadDaten = "-/-"

            Utility_ModulGrundlagen = "-/-"
            Utility_ModulRevisionsHistorie = "-/-"

            Utility_WordVorlage = "-/-"
            Utility_WordBausteine = "-/-"
            Utility_WordLogDatei = "-/-"
            Utility_WordLogDateiGeschrieben = False

            'die Default-Werte, können beim Auslesen angepasst werden:
            Utility_NL = vbLf
            Utility_CR = vbCr


            Utility_WORDFusszeilen = 0

            Utility_WerkstoffDatenPfad = "-/-"
            Utility_WerkstoffDatenQuellenPfad = "-/-"
            Utility_WerkIDX = "-/-"
            Utility_SpezIDX = "-/-"
            Utility_WerkIDX_NeuAnlegen = "-/-"
            Utility_SpezIDX_NeuAnlegen = "-/-"

            Utility_BitFunktionen = "-/-"
            Utility_Gewindedaten = "-/-"

            Utility_DatenbankUserImZugriff = "-/-"
            Utility_DatenbankBabsy32Prg = "-/-"
            Utility_DatenbankBabsy32Xls = "-/-"
            Utility_DatenbankBabsy32UserGrafikDat = "-/-"

            Utility_BABSY32_DLL_Datentext = ""
            Utility_BABSY32_UNC_WelvenorNetz = ""
            Utility_Statistik_Datentext = ""

            Utility_WORDVorhanden = 0
            Utility_EXCELVorhanden = 0


            cCultureString = ""

            ' Two decimal separators are taken. NFISoll comes from a new CultureInfo built with
            ' useUserOverride False, which gives the culture's stock separator. Utility_sdecimal
            ' is what the application culture actually uses, including user changes in the
            ' regional settings. Example: de-DE with the user separator changed to "." gives ","
            ' against ".", and that triggers the warning at the end of the routine.
            cCultureString = System.Globalization.CultureInfo.CurrentCulture.Name
            Utility_sdecimalsoll = "-/-"
            Dim NFISoll As System.Globalization.NumberFormatInfo
            NFISoll = New Globalization.CultureInfo(cCultureString, False).NumberFormat
            Utility_sdecimalsoll = NFISoll.NumberDecimalSeparator
            Utility_sdecimal = "-/-"
            Dim NFI As System.Globalization.NumberFormatInfo = System.Windows.Forms.Application.CurrentCulture.NumberFormat
            Utility_sdecimal = NFI.NumberDecimalSeparator

            Utility_DialogUserInterface = "-/-"
            Utility_DialogUserInterface = System.Globalization.CultureInfo.CurrentUICulture.Name

            Utility_DialogCurrentCulture = "-/-"
            Utility_DialogCurrentCulture = System.Globalization.CultureInfo.CurrentCulture.Name


            Utility_ErrPos = "06:UtilityVorbelegung"
            Utility_ProgPfad = Application.ExecutablePath 'ganzer Pfad einschl.
            Utility_ProgPfad = Trim$(Utility_ProgPfad.ToUpper)
            ' The path was uppercased first, so every name derived from it is uppercase (the folder only where the file system ignores case, UTILITYPfadUCase). Example:
            ' C:\PROG\P0100V04.EXE gives Utility_ProgName P0100V04.EXE and later Utility_ProgPfad
            ' C:\PROG\.
            h = Utility_ProgPfad.LastIndexOfAny("\/".ToCharArray) 'sprich Position des letzten \ (oder /)

            'Modulnamen ermitteln
            Utility_ErrPos = "07:UtilityVorbelegung"
            ' The path was upper-cased first, so the name is upper case and every file name
            ' derived from it contains ".EXE" in the exact form the replacements below look for.
            Utility_ProgName = Trim$(Utility_ProgPfad.Substring(h + 1))

            'Wenn eine Hilfedatei existiert wird diese immer "modulname".CHM genannt
            Utility_HilfeDatei = UCase(Utility_ProgName)
            ' Help and text file names replace ".EXE" in the program name; for example
            ' P0100V04.EXE gives P0100V04.CHM and P0100V04.XLS.
            UTILITYStringReplace(".EXE", ".CHM", Utility_HilfeDatei)

            'Wenn eine Texte- (Dialog-) Datei vorhanden (wg. der Sprachumstellung) ist diese immer "modulname".XLS
            Utility_TexteDatei = UCase(Utility_ProgName)
            UTILITYStringReplace(".EXE", ".XLS", Utility_TexteDatei)

            '------------------------------------------------------------------------------------------------------
            'Dll Namen immer modulname.DLL
            Utility_ErrPos = "08:UtilityVorbelegung"
            Utility_DLLName = Utility_ProgName
            UTILITYStringReplace(".EXE", ".DLL", Utility_DLLName)

            ' The Mid$ statement overwrites the first character in place, so P0100V04.DLL becomes
            ' B0100V04.DLL; the length never changes.
            Mid$(Utility_DLLName, 1, 1) = "B" '"P0100.DLL" = > B0100.DLL

            'Word Vorlage und Bausteine
            Utility_ErrPos = "09:UtilityVorbelegung"
            Utility_WordVorlage = Utility_ProgName
            Utility_WordBausteine = Utility_ProgName


            ' The "?" and "#" characters stay in the stored names unchanged, for example
            ' P0100V04_S?_A#.DOC and P0100V04_S?_Bausteine.DOC; nothing here fills them in.
            UTILITYStringReplace(".EXE", "_S?_A#.DOC", Utility_WordVorlage)
            UTILITYStringReplace(".EXE", "_S?_Bausteine.DOC", Utility_WordBausteine)

            'Modul Grundlagen und Historie
            Utility_ErrPos = "10:UtilityVorbelegung"
            Utility_ModulGrundlagen = Utility_ProgName
            UTILITYStringReplace(".EXE", "_S?_GL.RTF", Utility_ModulGrundlagen)

            Utility_ErrPos = "11:UtilityVorbelegung"
            Utility_ModulRevisionsHistorie = Utility_ProgName
            UTILITYStringReplace(".EXE", "_S?_REV.RTF", Utility_ModulRevisionsHistorie)

            Utility_ErrPos = "12:UtilityVorbelegung"
            ' h still holds the position of the last separator in the upper-cased copy, which has
            ' the same length as the raw path, so Substring cuts the raw path at the same place.
            ' UTILITYPfadUCase then upper-cases the folder only where the file system ignores
            ' case.
            Utility_ProgPfad = Trim$(UTILITYPfadUCase(Trim$(Application.ExecutablePath)).Substring(0, h + 1)) 'Nur den Pfad

            Utility_BitFunktionen = Utility_ProgPfad & "BITFUNKTIONEN.DLL"
            Utility_Gewindedaten = Utility_ProgPfad & "SCHRAUBENGEWINDE.DLL"

            Utility_ErrPos = "13:UtilityVorbelegung"
            ' All local folders hang under the program folder (DATEN, KOMDATEN, SYSTEM and TEMP)
            ' and are created further down.
            Utility_Lokal_ProgPfadDaten = Utility_ProgPfad & "DATEN\"

            Utility_ErrPos = "14:UtilityVorbelegung"
            Utility_Lokal_KomPfadDaten = Utility_ProgPfad & "KOMDATEN\"

            Utility_ErrPos = "15:UtilityVorbelegung"
            ' SYSTEM, TEMP and BILDER end in the platform's separator: pictures are loaded and saved by
            ' libgdiplus, which takes the path as it is written.
            Utility_Lokal_ProgPfadSystem = Utility_ProgPfad & "SYSTEM" & IO.Path.DirectorySeparatorChar

            Utility_ErrPos = "16:UtilityVorbelegung"
            Utility_Lokal_Babsy32TempDir = Utility_ProgPfad & "TEMP" & IO.Path.DirectorySeparatorChar

            'Dies ist eine Datei, in der Programmübergreifende statische Darstellungen abgelegt werden können.
            Utility_ErrPos = "17:UtilityVorbelegung"
            ' The ALLINFO log, for example TEMP\ALLINFO_P0100V04.LOG, collects the diagnostic
            ' sections written later and is also read back to find the network user name.
            Utility_TEMPDateiAllInfo = Utility_Lokal_Babsy32TempDir & "ALLINFO_" & Utility_ProgName
            UTILITYStringReplace(".EXE", ".LOG", Utility_TEMPDateiAllInfo)

            'Dies ist eine Datei, in der Programmübergreifende statische Darstellungen abgelegt werden können Materialübersicht
            Utility_TEMPDateiAllInfoMaterial = Utility_Lokal_Babsy32TempDir & "ALLINFOMaterial_" & Utility_ProgName
            UTILITYStringReplace(".EXE", ".LOG", Utility_TEMPDateiAllInfoMaterial)

            Utility_ErrPos = "18:UtilityVorbelegung"
            Utility_WordLogDatei = Utility_Lokal_Babsy32TempDir & "WORD_" & Utility_ProgName
            UTILITYStringReplace(".EXE", ".LOG", Utility_WordLogDatei)


            ' InStr is 1-based, so for P0100V04.EXE the dot is at 9; Mid$ takes characters 1 to 8
            ' and adds "_", which gives P0100V04_.
            h = InStr(Utility_ProgName, ".")
            Utility_ProgName_OhneEndung = (Mid$(Utility_ProgName, 1, h - 1)) & "_"

            Utility_ErrPos = "19:UtilityVorbelegung"
            Utility_Diverses = ""
            ' Programs whose names start with P0109V use the P0100V texts file and get the "[SEP]"
            ' marker in Utility_Diverses.
            If Mid$(Utility_ProgName_OhneEndung, 1, 6) = "P0109V" Then
                Utility_Diverses = "[SEP]"
                UTILITYStringReplace("P0109V", "P0100V", Utility_TexteDatei)
            End If

            'Default - Pfade
            '-----------------
            Utility_ErrPos = "20:UtilityVorbelegung"

            ' The root of the program path decides the drive type. When the program runs from a
            ' removable drive, a different registry INI name is put into Utility_VBREGProgInit
            ' before any later registry access.
            Dim First1 As String = IO.Path.GetPathRoot(Utility_ProgPfad)
            DL = My.Computer.FileSystem.GetDriveInfo(First1)
            Dim idriveType As Integer = DL.DriveType

            If idriveType = DriveType.Removable Then
                Utility_VBREGProgInit = "WelvenorAG_BABSY32_ReMo.INI"
            End If

            ' The USB-start fields are reset to their placeholders again right before they may be
            ' filled.
            Utility_BABSY32VonUSBGestartet_SNr = ""
            Utility_BABSY32VonUSBGestartet_Erlaubt = "NEIN"
            Utility_BABSY32VonUSBGestartet_AblaufDatum = "-/-"
            Utility_BABSY32VonUSBGestartet_Register_LNr = "-/-"

            Utility_BABSY32VonUSBGestartet_Kommentar = ""
            ' For drive type code 2 the FLAG0999 entry is read. Only a non-empty entry is passed
            ' through decry, and the string it returns becomes the USB serial number unless it
            ' reads <ERROR> after trimming and upper-casing.
            If idriveType = 2 Then
                Dim tzwischenBuffer As String = ""
                UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAG0999", "", tzwischenBuffer)
                If tzwischenBuffer <> "" Then
                    Dim decry As New cCrypt.b
                    decry.Decrypt(256, tzwischenBuffer, CONST_pwd02)
                    tzwischenBuffer = decry.DecryptedString
                    decry = Nothing

                    If Trim(UCase(tzwischenBuffer)) <> "<ERROR>" Then
                        Utility_BABSY32VonUSBGestartet_SNr = tzwischenBuffer
                    End If
                End If
            End If


            Utility_ErrPos = "21:UtilityVorbelegung"
            'Abfangen, wenn Utility_ProgPfad = "P:\BABSY32\" ist
            If Utility_ProgPfad = Default_WelvenorNetz_ProgrammOrdner Then

                x = Utility_ProgPfad & "_QualitaetsManagement\"
                If System.IO.Directory.Exists(x) Then
                    x = Utility_ProgPfad & "BatchMan\"
                    If System.IO.Directory.Exists(x) Then


                        m = 0
                        Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = "Modul darf nicht aus dem WelvenorNetz gestartet werden!"
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

                        GoTo EndeUtilityVorbelegung
                    End If
                End If
            End If

            Utility_ErrPos = "22:UtilityVorbelegung"
            'Windows-Verzeichnis
            Utility_WinDir = New String(Chr(0), 255)
            iresult = GetWindowsDirectory(Utility_WinDir, Len(Utility_WinDir))
            Utility_WinDir = UTILITYNullTrim(Utility_WinDir)
            Utility_WinDir = Trim$(Utility_WinDir.ToUpper)
            If Right$(Utility_WinDir, 1) <> "\" Then Utility_WinDir = Utility_WinDir & "\"

            'Windows-System-Verzeichnis
            Utility_ErrPos = "23:UtilityVorbelegung"
            Utility_WinSystemDir = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
            Utility_WinSystemDir = Trim$(Utility_WinSystemDir.ToUpper)
            If Right$(Utility_WinSystemDir, 1) <> "\" Then Utility_WinSystemDir = Utility_WinSystemDir & "\"

            'User-Temp-Verzeichnis
            Utility_ErrPos = "24:UtilityVorbelegung"
            Utility_Lokal_UserTempDir = New String(Chr(0), 255)
            ' GetTempPath takes the length first and the buffer second, the reverse order of
            ' GetWindowsDirectory. The temp folder is not upper-cased.
            iresult = GetTempPath(Len(Utility_Lokal_UserTempDir), Utility_Lokal_UserTempDir)
            Utility_Lokal_UserTempDir = UTILITYNullTrim(Utility_Lokal_UserTempDir)
            If Right$(Utility_Lokal_UserTempDir, 1) <> "\" Then Utility_Lokal_UserTempDir = Utility_Lokal_UserTempDir & "\"


            Utility_ErrPos = "25:UtilityVorbelegung"
            Utility_PCName = System.Environment.MachineName

            ' Fills the MAC table that the [NETZWERK] section of the ALLINFO file lists later.
            UTILITYMACAdresse()

            '-------------------------------
            Utility_ErrPos = "26:UtilityVorbelegung"
            ' The environment variables take precedence. The Environment properties are used only
            ' when the variable is missing or blank after trimming.
            Utility_UserDomainName = UCase$(Trim(System.Environment.GetEnvironmentVariable("USERDOMAIN")))
            If Utility_UserDomainName = "" Then Utility_UserDomainName = UCase$(Trim(System.Environment.UserDomainName))

            Utility_ErrPos = "27:UtilityVorbelegung"
            Utility_UserName = Trim(System.Environment.GetEnvironmentVariable("USERNAME")) 'Benutzer-Anmeldungsname
            If Utility_UserName = "" Then Utility_UserName = Trim(System.Environment.UserName)

            Utility_ErrPos = "28:UtilityVorbelegung"
            Utility_OSVersion = System.Environment.OSVersion.ToString

            'Windows-Versionsnummer in brauchbarer Form
            Utility_OSVersion1 = GetOSVersionNeu(True, Utility_WinVersion)

            If Environment.Is64BitOperatingSystem = False Then
                Utility_OSBitness = "32Bit"
            Else
                Utility_OSBitness = "64Bit"
            End If

            If Environment.Is64BitProcess = False Then
                Utility_ProcessBitness = "32Bit"
            Else
                Utility_ProcessBitness = "64Bit"
            End If


            Utility_ErrPos = "29:UtilityVorbelegung"

            Utility_ErrPos = "30:UtilityVorbelegung"
            Buffer2 = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).ProductVersion


            VersionTeile = Split(Buffer2, ".")
            Dimension = UBound(VersionTeile)

            Buf0 = ""
            Dim Buff1 As String = ""
            For j = 0 To Dimension
                If j = 0 Then
                    Buf0 = Format(Val(UCase$(Trim$(VersionTeile(j)))), "00")
                End If
                If j = 1 Then
                    Buf0 = Format(Val(UCase$(Trim$(VersionTeile(j)))), "00")
                End If
                If j = 2 Then
                    Buf0 = Format(Val(UCase$(Trim$(VersionTeile(j)))), "000")
                End If
                If j = 3 Then
                    Buf0 = Format(Val(UCase$(Trim$(VersionTeile(j)))), "0000")
                End If
                Buff1 = Buff1 & Buf0 & "."
            Next
            ' Drops the trailing dot that the loop leaves behind.
            Buff1 = Mid$(Buff1, 1, Len(Buff1) - 1)
            Utility_ModulVersionKomplett = Buff1


            'ProductName       'Modulname
            Dim vi As FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
            ProductName = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).ProductName
            Major = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMajorPart       'Versionsnummer
            Minor = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMinorPart       'VersionsUnternummer

            ' This short version uses the file version parts instead: major 4, minor 1 and build 7
            ' give V04.01.07.
            Utility_ModulVersion = "V" & Format(Major, "00") & "." & Format(Minor, "00") & "." & Format(vi.FileBuildPart, "00")


            ' The data-file suffix is the product name plus "V" plus the two-digit major number,
            ' for example P0100 and 4 give P0100V04. It must be upper case because the
            ' command-line check below searches for it in an upper-cased file name.
            Utility_DatenDateiEndung = ProductName & "V" & Format(Major, "00")
            Utility_DatenDateiEndung = Utility_DatenDateiEndung.ToUpper 'Ganz wichtig, sonst kriegen wir es NIE! mit dem Datentransfer hin
            '-------------------------------
            Utility_ModulVersionIntern = Utility_ProgName & "-V" & Format(Major, "00") & "." & Format(Minor, "00") & "." & Format(vi.FileBuildPart, "00")
            UTILITYStringReplace(".EXE", "", Utility_ModulVersionIntern)

            ' The printable form is the program name up to and including its first "V", followed
            ' by the full version: P0100V plus 04.01.007.0123. A name without "V" gives, for
            ' example, P0100.EXE- plus the version, which becomes P0100-04.01.007.0123 after
            ' ".EXE" is stripped.
            h = InStr(Utility_ProgName, "V")
            If h = 0 Then
                Buffer2 = Utility_ProgName & "-"
            Else
                Buffer2 = Mid$(Utility_ProgName, 1, h)
            End If
            Utility_ModulVersionKomplettAusdruck = Buffer2 & Utility_ModulVersionKomplett
            UTILITYStringReplace(".EXE", "", Utility_ModulVersionKomplettAusdruck)

            'Flag-File lesen
            Utility_ErrPos = "31:UtilityVorbelegung"
            UTILITYSchreibeFlags()

            Utility_ErrPos = "32:UtilityVorbelegung"
            ' The dialog language is read from the registry, and the current UI culture is stored
            ' beside it on every start. An empty entry becomes 1 for de-DE and 2 for any other UI
            ' culture and is written back. Val of unreadable text gives 0, which is mapped to 1.
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "Sprache", "", Buffer)
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "SpracheUI", Utility_DialogUserInterface)

            If Buffer = "" Then
                Buffer = "1"
                If Utility_DialogUserInterface <> "de-DE" Then
                    Buffer = 2
                End If
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "Sprache", Buffer)
            End If
            Utility_Sprache = Val(Buffer)
            If Utility_Sprache = 0 Then Utility_Sprache = 1

            'Dialoge belegen
            Utility_ErrPos = "33:UtilityVorbelegung"
            ' Dialog texts are loaded here, once the language is known and before any
            ' UDIALOG-based message further down.
            UTILITYDialogBelegen(Utility_Sprache)
            DiaText.Dialogbelegen()

            'Jetzt die aktuelle Sprache für den DruckSprache indizieren
            Utility_ErrPos = "34:UtilityVorbelegung"
            ' The print language is handled the same way but independently, so printouts can use a
            ' different language from the dialogs.
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", "", Buffer)
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSpracheUI", Utility_DialogUserInterface)

            If Buffer = "" Then
                Buffer = "1"
                If Utility_DialogUserInterface <> "de-DE" Then
                    Buffer = 2
                End If
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "DruckSprache", Buffer)
            End If
            Utility_DruckSprache = Val(Buffer)
            If Utility_DruckSprache = 0 Then Utility_DruckSprache = 1

            'WORD-FusszeileZeilen indizeren
            Utility_ErrPos = "35:UtilityVorbelegung"
            ' The number of Word footer lines defaults to 0 and is stored when the entry is
            ' missing.
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "WORDFusszeilen", "", Buffer)
            If Buffer = "" Then
                Buffer = "0"
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "WORDFusszeilen", Buffer)
            End If
            Utility_WORDFusszeilen = Val(Buffer)

            'Anzahl Tage zum Aufrufen des Archiv.Programm
            Utility_ErrPos = "36:UtilityVorbelegung"
            ' An empty or "0" archive interval becomes 150 days, and an empty or "0" action
            ' becomes 1; both are written back. CInt throws on non-numeric text, and the outer
            ' handler catches that.
            UTILITYLeseVBREG("", "ARCHIV", "AnzahlTage", "", Buffer)
            If Buffer = "" Or Buffer = CStr(0) Then
                Buffer = CStr(150)
                UTILITYSchreibeVBREG("", "ARCHIV", "AnzahlTage", Buffer)
            End If
            UTILITY_AnzahlTageFuerArchivierung = CInt(Buffer)

            UTILITYLeseVBREG("", "ARCHIV", "Aktion", "", Buffer)
            If Buffer = "" Or Buffer = CStr(0) Then
                Buffer = CStr(1)
                UTILITYSchreibeVBREG("", "ARCHIV", "Aktion", Buffer)
            End If
            UTILITY_AnzahlTageAktion = CInt(Buffer)


            'Firmendaten
            Utility_ErrPos = "37:UtilityVorbelegung"
            Utility_Firma = "Welvenor GmbH"

            Utility_Adress(0) = "Welvenor GmbH"
            Utility_Adress(1) = "Musterstrasse 1"
            Utility_Adress(2) = "12345 Musterstadt"
            Utility_Adress(3) = "Internet:WWW.FIRMA.EXAMPLE"
            Utility_Adress(4) = "E-Mail:INFO@FIRMA.EXAMPLE"

            'Benutzer
            Utility_ErrPos = "38:UtilityVorbelegung"
            Utility_Benutzer(0) = ""
            Utility_Benutzer(1) = "-"
            Utility_Benutzer(2) = "-"
            Utility_Benutzer(3) = "-"

            ' User field 0 defaults to the login name and is persisted. Fields 1 to 3 fall back to
            ' "-" without writing anything. In network mode field 0 is overwritten later with the
            ' network user name.
            UTILITYLeseVBREG("", "USER", "00", "", Buffer)  'Benutzer-Anmeldungsname
            If Buffer = "" Then
                Buffer = Utility_UserName
                UTILITYSchreibeVBREG("", "USER", "00", Buffer)
            End If

            Utility_Benutzer(0) = Buffer

            UTILITYLeseVBREG("", "USER", "01", "-", Buffer)
            Utility_Benutzer(1) = Buffer
            UTILITYLeseVBREG("", "USER", "02", "-", Buffer)
            Utility_Benutzer(2) = Buffer
            UTILITYLeseVBREG("", "USER", "03", "-", Buffer)
            Utility_Benutzer(3) = Buffer

            'WORD-Fussfeld
            Utility_ErrPos = "39:UtilityVorbelegung"
            ' These "" and "-" values act as defaults for UTILITYLeseWORDFussFeld, which replaces
            ' each field that has a registry entry.
            Utility_WORDFussFeld(0) = ""
            Utility_WORDFussFeld(1) = "-"
            Utility_WORDFussFeld(2) = "-"
            Utility_WORDFussFeld(3) = "-"

            'Erstellungsdatum
            Utility_WORDFussFeldDatumErstellt = Format(Now, "dd.MM.yy")

            UTILITYLeseWORDFussFeld("Vorbelegung")

            'Checken, ob Datendatendatei auch gefunden werden kann und auch Muster stimmt
            Utility_ErrPos = "40:UtilityVorbelegung"
            ' A data file given on the command line must exist and its upper-cased name must
            ' contain the data suffix. Otherwise a message names the file, and both the data file
            ' and the Word file globals are cleared.
            If Utility_AktuelleDatendatei <> "" Then
                If UTILITYFindeDatei(Utility_AktuelleDatendatei, "") Then 'Datei gefunden, Muster checken
                    h = UCase(Utility_AktuelleDatendatei).LastIndexOf(Utility_DatenDateiEndung)
                    If h = -1 Then
                        Utility_Titel = UDIALOG(0, 1)
                        Utility_Meldung = UDIALOG(0, 12) & Utility_NL '"Die Datei: "
                        Utility_Meldung = Utility_Meldung & Utility_AktuelleDatendatei

                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

                        Utility_AktuelleDatendatei = ""
                        Utility_AktuelleWORDDatendatei = ""
                    Else
                        ' The companion Word file replaces the last dot with "_" and appends .DOC,
                        ' so C:\D\X.P0100V04 gives C:\D\X_P0100V04.DOC. The name is kept only if
                        ' that file exists.
                        Utility_AktuelleWORDDatendatei = Trim$(UTILITYPfadUCase(Utility_AktuelleDatendatei))
                        i = InStrRev(Utility_AktuelleWORDDatendatei, ".")
                        Mid$(Utility_AktuelleWORDDatendatei, i, 1) = "_"
                        Utility_AktuelleWORDDatendatei = Utility_AktuelleWORDDatendatei & ".DOC"

                        If Not UTILITYFindeDatei(Utility_AktuelleWORDDatendatei, "") Then
                            Utility_AktuelleWORDDatendatei = ""
                        End If
                    End If
                Else

                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = UDIALOG(0, 13) & Utility_NL '"Die Datei: "
                    Utility_Meldung = Utility_Meldung & Utility_AktuelleDatendatei
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

                    Utility_AktuelleDatendatei = ""
                    Utility_AktuelleWORDDatendatei = ""
                End If
            End If


            'Verzeichnisse lokal anlegen
            Utility_ErrPos = "41:UtilityVorbelegung"
            ' CreateDirectory does nothing for folders that already exist, so the local tree is
            ' completed on every start without touching its contents. The working directory is
            ' then set to the program folder so that relative paths resolve there.
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadDaten)

            Utility_ErrPos = "42:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem)
            Utility_ErrPos = "43:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem & "MATERIAL")
            Utility_ErrPos = "44:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem & "VORLAGEN")
            Utility_ErrPos = "45:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem & "BILDER")
            Utility_ErrPos = "46:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem & "GRUNDLAGEN")
            Utility_ErrPos = "47:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem & "HISTORIE")
            Utility_ErrPos = "48:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem & "HILFE")
            Utility_ErrPos = "49:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem & "KENNWERTE")
            Utility_ErrPos = "50:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_ProgPfadSystem & "ANTRIEBSDATEN")

            Utility_ErrPos = "51:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_KomPfadDaten)
            Utility_ErrPos = "52:UtilityVorbelegung"
            System.IO.Directory.CreateDirectory(Utility_Lokal_Babsy32TempDir)
            Utility_ErrPos = "53:UtilityVorbelegung"
            System.IO.Directory.SetCurrentDirectory(Utility_ProgPfad)

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 3) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

        Utility_ErrPos = "54:UtilityVorbelegung"

        ' Output mode truncates the material info file, so it starts each run with only this
        ' header.
        n = FreeFile()
        FileOpen(n, Utility_TEMPDateiAllInfoMaterial, OpenMode.Output, OpenAccess.Write, OpenShare.Default)
        PrintLine(n, ";--")
        PrintLine(n, ";-- Start : " & Now)
        PrintLine(n, ";--")
        PrintLine(n, "")

        FileClose(n)

        '----------------------------------------------------------------
        ' Welvenor-Netzlaufwerk suchen
        Utility_ErrPos = "55:UtilityVorbelegung"
        Try

            ' Looks for drive P: with the program folder on it. Each network path global is set
            ' only for a subfolder that exists, so a missing one keeps "-/-".
            lDrv = System.IO.Directory.GetLogicalDrives

            For Each drv In lDrv
                If Trim(drv.ToUpper) = "P:\" Then

                    x = Trim(drv.ToUpper) & "BABSY32\"
                    If System.IO.Directory.Exists(x) Then
                        Utility_WelvenorNetz_ProgPfad = x
                        x = Trim(drv.ToUpper) & "BABSY32\DATEN\"
                        If System.IO.Directory.Exists(x) Then
                            Utility_WelvenorNetz_ProgPfadDaten = x
                        End If

                        x = Trim(drv.ToUpper) & "BABSY32\KOMDATEN\"
                        If System.IO.Directory.Exists(x) Then
                            Utility_WelvenorNetz_KomPfadDaten = x
                        End If

                        x = Trim(drv.ToUpper) & "BABSY32\SYSTEM\"
                        If System.IO.Directory.Exists(x) Then
                            Utility_WelvenorNetz_ProgPfadSystem = x
                        End If

                    End If 'B-Ordner
                End If
            Next drv

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 4) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try


        'Katalog von Laufwerken anlegen
        Utility_ErrPos = "56:UtilityVorbelegung"
        Try
            n = FreeFile()
            ' The ALLINFO file is recreated from scratch with a header, an empty [MELDUNG]
            ' section, [LAUFWERKE] and [SERIENNUMMER]. Later stages patch [MELDUNG] and append the
            ' remaining sections.
            FileOpen(n, Utility_TEMPDateiAllInfo, OpenMode.Output, OpenAccess.Write, OpenShare.Default)

            PrintLine(n, ";--")
            PrintLine(n, ";-- Start : " & Now)
            PrintLine(n, ";--")

            'Weiter geht es mit dem MELDUNGsteil
            PrintLine(n, "[MELDUNG]")
            PrintLine(n, "")

            ' Scripting.FileSystemObject is used through late binding to get each drive's letter,
            ' share name and serial number.
            fs1 = CreateObject("Scripting.FileSystemObject")


            lDrv = System.IO.Directory.GetLogicalDrives
            PrintLine(n, "[LAUFWERKE]")
            For Each drv In lDrv
                Try
                    ergebnis = True
                    ' Any drive string containing A or B is skipped, which leaves out the roots
                    ' A:\ and B:\.
                    If drv.ToUpper.IndexOf("A") >= 0 Then
                        ergebnis = False
                    End If
                    If drv.ToUpper.IndexOf("B") >= 0 Then
                        ergebnis = False
                    End If
                    If ergebnis Then
                        w = fs1.GetDrive(fs1.GetDriveName(fs1.GetAbsolutePathName(drv)))
                        ' Each line reads like H=Network|\\SRV\HOME\E1234567. The share part of
                        ' such lines is what the network-user scan below reads.
                        UTILITYDriveInfo(n, w.DriveLetter, w.ShareName)
                    End If
                Catch ex As Exception
                    ' A drive that throws gets a FEHLER line, and the listing continues with the
                    ' next drive.
                    PrintLine(n, w.DriveLetter & "=FEHLER")
                End Try
            Next

            'Zuerst alle INTERN FESTPLATTENNUMMERN
            PrintLine(n, "")
            PrintLine(n, "[SERIENNUMMER]")
            'für Archivierungszwecke soll immer die FestplattenNummer von C: genommen werden
            Utility_Festplattennummer = -1


            For Each drv In lDrv
                Try
                    ergebnis = True
                    If drv.ToUpper.IndexOf("A") >= 0 Then
                        ergebnis = False
                    End If
                    If drv.ToUpper.IndexOf("B") >= 0 Then
                        ergebnis = False
                    End If
                    If ergebnis Then
                        w = fs1.GetDrive(fs1.GetDriveName(fs1.GetAbsolutePathName(drv)))

                        DL = My.Computer.FileSystem.GetDriveInfo(drv)

                        ' A drive that is not ready, such as a disconnected share or an empty
                        ' reader, is listed as "n.v." instead of a serial number.
                        If DL.IsReady Then
                            PrintLine(n, w.DriveLetter & "=" & w.SerialNumber)
                            If UCase(w.DriveLetter) = "C" Then
                                Utility_Festplattennummer = w.SerialNumber
                            End If
                        Else
                            PrintLine(n, w.DriveLetter & "=n.v.")
                        End If
                    End If
                Catch ex As Exception
                    PrintLine(n, w.DriveLetter & "=FEHLER")
                End Try
            Next


            FileClose(n)

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 5)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try


        Try
            fs1 = Nothing
        Catch
        End Try

        '-----------------------------------------------------
        'Jetzt als Erstes die Netzwerkuser-Zuordnung aufbauen
        '-----------------------------------------------------
        FoundName = False
        FoundEqual = False
        FoundNWUserName = False
        FoundOnNetzWerk = False

        Utility_ErrPos = "57.01:UtilityVorbelegung"
        ' The first pass reads the ALLINFO file upper-cased. The first line that contains the
        ' network comparison folder and a backslash supplies the user name (the text after the
        ' last backslash) and the user path (the line's first character plus ":\"). For the line
        ' H=NETWORK|\\SRV\HOME\E1234567 that gives E1234567 and H:\, provided it contains the
        ' comparison folder.
        If UTILITYFindeDatei(Utility_TEMPDateiAllInfo, "") Then
            n = FreeFile()
            FileOpen(n, Utility_TEMPDateiAllInfo, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do While Not EOF(n)
                IniZeile = LineInput(n)
                IniZeile = Trim(IniZeile.ToUpper)
                h = IniZeile.IndexOf(Default_WelvenorNetz_Vergleichsordner)
                If h >= 0 Then
                    h = IniZeile.LastIndexOf("\")
                    ' For the login name "devuser", compared exactly and case-sensitively, the
                    ' network user is forced to E0000000.
                    If h >= 0 Or Utility_UserName = "devuser" Then
                        If Utility_UserName = "devuser" Then
                            Utility_NWUserName = "E0000000"
                        Else
                            Utility_NWUserName = Trim(IniZeile.Substring(h + 1))
                        End If
                        ' Utility_ENummer and the Update_ globals receive copies of the result;
                        ' Update_NWUserPfad keeps the whole matching line, not just the drive.
                        Utility_ENummer = Utility_NWUserName
                        Utility_NWUserPfad = Trim(IniZeile.Substring(0, 1)) & ":\"
                        Update_NWUserPfad = IniZeile
                        FoundNWUserName = True
                        Update_NWUserName = Utility_NWUserName
                        MyWait.PBar1.Visible = False
                        MyWait.Refresh()
                        If DEBUGLog Then
                            Buffer = "NWUserName:" & Utility_NWUserName & Utility_NL
                            Buffer = Buffer & "NWUserPfad:" & Utility_NWUserPfad & Utility_NL
                            Buffer = Buffer & "Update_NWUserName:" & Update_NWUserName & Utility_NL
                            Buffer = Buffer & "Update_NWUserPfad:" & Update_NWUserPfad
                            MsgBox(Buffer, MsgBoxStyle.Information, Utility_ErrPos)
                        End If
                        Exit Do
                    End If
                End If
            Loop
            FileClose(n)
        End If

        Utility_ErrPos = "57:UtilityVorbelegung"
        ' The second pass uses the same match rule but leaves the user name alone. It resets the
        ' user path and the Update_ globals from the first matching line, and Update_NWUserName is
        ' copied from the name found before.
        If UTILITYFindeDatei(Utility_TEMPDateiAllInfo, "") Then
            n = FreeFile()
            FileOpen(n, Utility_TEMPDateiAllInfo, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do While Not EOF(n)
                IniZeile = LineInput(n)
                IniZeile = Trim(IniZeile.ToUpper)
                h = IniZeile.IndexOf(Default_WelvenorNetz_Vergleichsordner)
                If h >= 0 Then
                    h = IniZeile.LastIndexOf("\")
                    If h >= 0 Then
                        Utility_NWUserPfad = Trim(IniZeile.Substring(0, 1)) & ":\"
                        FoundNWUserName = True
                        Update_NWUserName = Utility_NWUserName
                        Update_NWUserPfad = IniZeile
                        MyWait.PBar1.Visible = False
                        MyWait.Refresh()
                        If DEBUGLog Then
                            Buffer = "NWUserName:" & Utility_NWUserName & Utility_NL
                            Buffer = Buffer & "NWUserPfad:" & Utility_NWUserPfad & Utility_NL
                            Buffer = Buffer & "Update_NWUserName:" & Update_NWUserName & Utility_NL
                            Buffer = Buffer & "Update_NWUserPfad:" & Update_NWUserPfad
                            MsgBox(Buffer, MsgBoxStyle.Information, Utility_ErrPos)
                        End If
                        Exit Do
                    End If
                End If
            Loop
            FileClose(n)
        End If

        Utility_ErrPos = "58:UtilityVorbelegung"
        ' FoundOnNetzWerk needs the network program folder to exist. FoundEqual is always True
        ' here, so the alias lookup depends only on a detected network user and that folder.
        x = Default_WelvenorNetz_ProgrammOrdner
        If System.IO.Directory.Exists(x) Then
            FoundOnNetzWerk = True
            If DEBUGLog Then MsgBox("Default_WelvenorNetz_ProgrammOrdner gefunden [1] : " & x, MsgBoxStyle.Information, Utility_ErrPos)
        End If
        FoundEqual = True
        Sektion = ""
        FrameworkVersion = ""
        IDText = ""
        StartText = ""

        Utility_ErrPos = "59:UtilityVorbelegung"
        If FoundNWUserName And FoundOnNetzWerk And FoundEqual Then
            ' The alias INI maps the detected network user, used as the key, to a pipe-separated
            ' entry. Field 0 becomes the network user name and field 4 the e-mail address. Only a
            ' non-empty entry sets FoundName, and FoundName alone switches on network mode below.
            wertIniFile = Utility_WelvenorNetz_ProgPfadSystem & "BABSY32_Alias.INI"
            UTILITYLeseINIT(wertIniFile, "ENummerVelviria", Utility_NWUserName, "", Buffer)
            If Trim(Buffer) <> "" Then
                Loginteile = Split(Buffer, "|")
                Utility_NWUserName = UCase(Trim(Loginteile(0)))
                Update_NWUserName = Utility_NWUserName
                Utility_UserEMail = Trim(Loginteile(4))
                FoundName = True
            End If
        End If

        If DEBUGLog Then MsgBox("Welvenornetz[1] : " & Utility_WelvenorNetz & Utility_NL & Buffer, MsgBoxStyle.Information, Utility_ErrPos)

        Utility_ErrPos = "60:UtilityVorbelegung"
        Utility_WelvenorNetz = False
        ' A stamp of time, login name, network user, domain and PC name is stored under NetzWerk1
        ' in network mode and under NetzWerk2 otherwise.
        Buffer = "[" & Now & "][UN:" & Utility_UserName & "][NWUN:" & Utility_NWUserName & "][UDN:" & Utility_UserDomainName & "][PCN:" & Utility_PCName & "]"
        If FoundName Then
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NetzWerk1", "<WelvenorNetz>" & Buffer)
            Utility_WelvenorNetz = True
            If DEBUGLog Then MsgBox("Welvenornetz[2] : " & Utility_WelvenorNetz & Utility_NL & Buffer, MsgBoxStyle.Information, Utility_ErrPos)
        Else
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NetzWerk2", "<NetzUnbekannt>" & Buffer)
        End If

        ' Start is written only when it is empty, so it keeps the time of the very first start.
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "Start", "", Buffer)
        If Trim(Buffer) = "" Then UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "Start", CStr(Now))

        ' For example the key P0100V04_INTERN receives 04.01.007.0123 followed by the current time
        ' in brackets.
        VarName = Utility_ProgName_OhneEndung & "INTERN"
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Version, VarName.ToUpper, Utility_ModulVersionKomplett.ToUpper & "[" & Now & "]")

        ' In network mode the data, communication and system folders point into the network
        ' program folder. The material index files that are read are the local copies, while the
        ' _NeuAnlegen names point to the network material folder.
        If Utility_WelvenorNetz Then
            Utility_ErrPos = "61:UtilityVorbelegung"
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "ProgPfad", UTILITYPfadUCase(Utility_WelvenorNetz_ProgPfad))
            Utility_ProgPfadDaten = Utility_WelvenorNetz_ProgPfadDaten
            Utility_DefaultKomPfadDaten = Utility_WelvenorNetz_KomPfadDaten
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_DefaultDir, Utility_DefaultKomPfadDaten)
            Utility_UserPfadDaten = Utility_WelvenorNetz_ProgPfad & "USERDATEN\"
            Utility_ProgPfadBabsy16 = "P:\WBABSY\"
            Utility_ProgPfadBabsyX32 = "P:\WBABSYX\"
            Utility_DatenbankUserImZugriff = Utility_ProgPfadDaten & "BABSY32_IMZUGRIFF.IDX"
            Utility_ProgPfadSystem = Utility_WelvenorNetz_ProgPfadSystem
            Utility_ProgPfadSystemHilfe = Utility_ProgPfadSystem & "HILFE\"
            Utility_ProgPfadSystemVorlagen = Utility_ProgPfadSystem & "VORLAGEN\"
            Utility_ProgPfadSystemKennwerte = Utility_ProgPfadSystem & "KENNWERTE\"
            Utility_ProgPfadSystemAntriebsdaten = Utility_ProgPfadSystem & "ANTRIEBSDATEN\"
            Utility_ProgPfadSystemBilder = Utility_ProgPfadSystem & "BILDER" & IO.Path.DirectorySeparatorChar
            Utility_ProgPfadSystemGrundlagen = Utility_ProgPfadSystem & "GRUNDLAGEN\"
            Utility_ProgPfadSystemHistorie = Utility_ProgPfadSystem & "HISTORIE\"
            Utility_WerkstoffDatenPfad = Utility_ProgPfadSystem & "MATERIAL\"
            Utility_Lokal_WerkstoffDatenPfad = Utility_Lokal_ProgPfadSystem & "MATERIAL\"
            Utility_WerkstoffDatenQuellenPfad = Utility_ProgPfadSystem & "MATERIAL\"
            Utility_WerkIDX = Utility_Lokal_WerkstoffDatenPfad & "ALLE_WERK.IDX"
            Utility_SpezIDX = Utility_Lokal_WerkstoffDatenPfad & "ALLE_SPEZ.IDX"
            Utility_WerkIDX_NeuAnlegen = Utility_WerkstoffDatenPfad & "ALLE_WERK.IDX"
            Utility_SpezIDX_NeuAnlegen = Utility_WerkstoffDatenPfad & "ALLE_SPEZ.IDX"
            Utility_DatenbankBabsy32Prg = Utility_ProgPfadSystem & "BABSY32.PRG"
            Utility_DatenbankBabsy32Xls = Utility_ProgPfadSystem & "BABSY32.XLS"
            Utility_DatenbankBabsy32UserGrafikDat = Utility_ProgPfadSystem & "BABSY32_USERGRAFIK.DAT"
            ' When the program runs from the development folder, the program folder segment in the
            ' network program and system paths is replaced by EntwicklungsOrdner, and the system
            ' file names are rebuilt from the changed system path.
            If InStr(Utility_ProgPfad, EntwicklungsOrdner) > 0 Then
                UTILITYStringReplace("\BABSY32\", EntwicklungsOrdner, Utility_WelvenorNetz_ProgPfad)
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "ProgPfad", UTILITYPfadUCase(Utility_WelvenorNetz_ProgPfad))
                UTILITYStringReplace("\BABSY32\", EntwicklungsOrdner, Utility_ProgPfadSystem)
                Utility_ProgPfadSystemVorlagen = Utility_ProgPfadSystem & "VORLAGEN\"
                Utility_DatenbankBabsy32Prg = Utility_ProgPfadSystem & "BABSY32.PRG"
                Utility_DatenbankBabsy32Xls = Utility_ProgPfadSystem & "BABSY32.XLS"
                Utility_DatenbankBabsy32UserGrafikDat = Utility_ProgPfadSystem & "BABSY32_USERGRAFIK.DAT"
            End If
            ' The shared INI in the data folder has one section per network user, with spaces
            ' removed. ID is refreshed on every start, Start is set only once, OS, hardware id and
            ' SID are overwritten, and the "BS" section keeps one OS line per user.
            wertIniFile = Utility_ProgPfadDaten & "BABSY32.INI"
            IniSektion = Utility_NWUserName
            UTILITYStringReplace(" ", "", IniSektion)
            IDText = "<WelvenorNetz>[" & Now & "][UN:" & Utility_UserName & "][NWUN:" & Utility_NWUserName & "][UDN:" & Utility_UserDomainName & "][PCN:" & Utility_PCName & "][FNR:" & Trim(CStr(Utility_Festplattennummer)) & "]"
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "ID", IDText)
            UTILITYLeseINIT(wertIniFile, IniSektion, "Start", "", StartText)
            If Trim(StartText) = "" Then
                StartText = CStr(Now)
                UTILITYSchreibeINIT(wertIniFile, IniSektion, "Start", StartText)
            End If
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "OS", Utility_OSVersion)
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "OS1", Utility_OSVersion1)
            UTILITYSchreibeINIT(wertIniFile, "BS", IniSektion, Utility_OSVersion1)
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "HID", Utility_HardwareId)
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "SID", Utility_SID)
            ' An optional MaterialQuellenPfad entry overrides the material source folder and gets
            ' a trailing backslash.
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "MaterialQuellenPfad", "", Buffer)
            If Trim(Buffer) <> "" Then
                Buffer = Trim(Buffer)
                If Right(Buffer, 1) <> "\" Then Buffer = Buffer & "\"
                Utility_WerkstoffDatenQuellenPfad = Buffer
            End If
            ' USER/00 and user field 0 are forced to the network name. UTILITYAuswertenNWUsername
            ' rewrites Buffer, and that result goes to WORD/00, into footer field 0 after the
            ' creation date, and into the name of the Home_ folder that is created.
            Buffer = Utility_NWUserName
            UTILITYSchreibeVBREG("", "USER", "00", Buffer)
            Utility_Benutzer(0) = Buffer
            Buffer = Utility_NWUserName
            UTILITYAuswertenNWUsername(Buffer)
            UTILITYSchreibeVBREG("", "WORD", "00", Buffer)
            Utility_WORDFussFeld(0) = Utility_WORDFussFeldDatumErstellt & " " & Buffer
            Buffer = Utility_DefaultKomPfadDaten & "Home_" & Buffer
            System.IO.Directory.CreateDirectory(Buffer)
            ' VorhandeneDatenSort is only ever switched on here. A missing entry reads as FALSE
            ' and leaves the global unchanged.
            UTILITYLeseINIT(wertIniFile, IniSektion, "VorhandeneDatenSort", "FALSE", Buffer)
            If Trim(UCase(Buffer)) = "TRUE" Then Utility_VorhandeneDatenSort = True
        Else
            Utility_ErrPos = "62:UtilityVorbelegung"
            ' In local mode the data folder is local. The default communication folder is taken
            ' from this instance's default-directory registry entry, upper-cased only where paths
            ' ignore case and given a trailing backslash, or else the local KOMDATEN.
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "ProgPfad", UTILITYPfadUCase(Utility_ProgPfad))
            Utility_ProgPfadDaten = Utility_Lokal_ProgPfadDaten
            Utility_DefaultKomPfadDaten = Utility_Lokal_KomPfadDaten
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_DefaultDir, "", Buffer)
            If Trim(Buffer) <> "" Then
                Utility_DefaultKomPfadDaten = UTILITYPfadUCase(Buffer)
                If Right(Utility_DefaultKomPfadDaten, 1) <> "\" Then Utility_DefaultKomPfadDaten = Utility_DefaultKomPfadDaten & "\"
            End If
            ' When the stored default folder does not exist, a message shows it with "#" replaced
            ' by that path and "X" by the local path. The routine then falls back to the local
            ' folder and writes the choice back, so the same missing folder is not reported again.
            If Not System.IO.Directory.Exists(Utility_DefaultKomPfadDaten) Then
                Buffer = UDIALOG(0, 89)
                DefaultPfad = Trim(UCase(Utility_DefaultKomPfadDaten))
                AktPfad = Trim(UCase(Utility_Lokal_KomPfadDaten))
                UTILITYStringReplace("#", DefaultPfad, Buffer)
                UTILITYStringReplace("X", AktPfad, Buffer)
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = Buffer
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Utility_DefaultKomPfadDaten = Utility_Lokal_KomPfadDaten
            End If
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_DefaultDir, Utility_DefaultKomPfadDaten)
            ' Unlike network mode, the material index files here point at the system material
            ' folder itself, not at a separate local copy.
            Utility_ProgPfadBabsy16 = "C:\WBABSY\"
            Utility_ProgPfadBabsyX32 = "C:\WBABSYX\"
            Utility_DatenbankUserImZugriff = Utility_ProgPfadDaten & "BABSY32_IMZUGRIFF.IDX"
            Utility_ProgPfadSystem = Utility_Lokal_ProgPfadSystem
            Utility_ProgPfadSystemHilfe = Utility_ProgPfadSystem & "HILFE\"
            Utility_ProgPfadSystemVorlagen = Utility_ProgPfadSystem & "VORLAGEN\"
            Utility_ProgPfadSystemKennwerte = Utility_ProgPfadSystem & "KENNWERTE\"
            Utility_ProgPfadSystemAntriebsdaten = Utility_ProgPfadSystem & "ANTRIEBSDATEN\"
            Utility_ProgPfadSystemBilder = Utility_ProgPfadSystem & "BILDER" & IO.Path.DirectorySeparatorChar
            Utility_ProgPfadSystemGrundlagen = Utility_ProgPfadSystem & "GRUNDLAGEN\"
            Utility_ProgPfadSystemHistorie = Utility_ProgPfadSystem & "HISTORIE\"
            Utility_WerkstoffDatenPfad = Utility_ProgPfadSystem & "MATERIAL\"
            Utility_Lokal_WerkstoffDatenPfad = Utility_Lokal_ProgPfadSystem & "MATERIAL\"
            Utility_WerkstoffDatenQuellenPfad = Utility_ProgPfadSystem & "MATERIAL\"
            Utility_WerkIDX = Utility_WerkstoffDatenPfad & "ALLE_WERK.IDX"
            Utility_SpezIDX = Utility_WerkstoffDatenPfad & "ALLE_SPEZ.IDX"
            Utility_WerkIDX_NeuAnlegen = Utility_WerkstoffDatenPfad & "ALLE_WERK.IDX"
            Utility_SpezIDX_NeuAnlegen = Utility_WerkstoffDatenPfad & "ALLE_SPEZ.IDX"
            Utility_DatenbankBabsy32Prg = Utility_ProgPfadSystem & "BABSY32.PRG"
            Utility_DatenbankBabsy32Xls = Utility_ProgPfadSystem & "BABSY32.XLS"
            Utility_DatenbankBabsy32UserGrafikDat = Utility_ProgPfadSystem & "BABSY32_USERGRAFIK.DAT"
            wertIniFile = Utility_ProgPfadDaten & "BABSY32.INI"
            ' The section is the login name when no network name was found, because the name still
            ' holds its "-/-" placeholder. Local mode also writes WMIGetInfo=TRUE.
            If Utility_NWUserName = "-/-" Then
                IniSektion = Utility_UserName
            Else
                IniSektion = Utility_NWUserName
            End If
            UTILITYStringReplace(" ", "", IniSektion)
            IDText = "<NetzUnbekannt>[" & Now & "][UN:" & Utility_UserName & "][NWUN:" & Utility_NWUserName & "][UDN:" & Utility_UserDomainName & "][PCN:" & Utility_PCName & "][FNR:" & Trim(CStr(Utility_Festplattennummer)) & "]"
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "ID", IDText)
            UTILITYLeseINIT(wertIniFile, IniSektion, "Start", "", StartText)
            If Trim(StartText) = "" Then
                StartText = CStr(Now)
                UTILITYSchreibeINIT(wertIniFile, IniSektion, "Start", StartText)
            End If
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "OS", Utility_OSVersion)
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "OS1", Utility_OSVersion1)
            UTILITYSchreibeINIT(wertIniFile, "BS", IniSektion, Utility_OSVersion1)
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "HID", Utility_HardwareId)
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "SID", Utility_SID)
            UTILITYSchreibeINIT(wertIniFile, IniSektion, "WMIGetInfo", "TRUE")
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "MaterialQuellenPfad", "", Buffer)
            If Trim(Buffer) <> "" Then
                Buffer = Trim(UTILITYPfadUCase(Buffer))
                If Right(Buffer, 1) <> "\" Then Buffer = Buffer & "\"
                Utility_WerkstoffDatenQuellenPfad = Buffer
            End If
            UTILITYLeseINIT(wertIniFile, IniSektion, "VorhandeneDatenSort", "FALSE", Buffer)
            If Trim(UCase(Buffer)) = "TRUE" Then Utility_VorhandeneDatenSort = True
        End If

        Utility_ErrPos = "63:UtilityVorbelegung"
        Utility_ErrPos = "64:UtilityVorbelegung"
        ' A tab in the network user name stops the program. Application.Exit only asks the message
        ' loops to end and then returns, so the rest of this routine still runs.
        If InStr(Utility_NWUserName, vbTab) > 0 Then
            MsgBox("Der Netzwerk-Benutzername '" & Utility_NWUserName & "'enthält Tab-Zeichen" & vbCrLf & vbCrLf & "Bitte überprüfen Sie den entsprechenden Eintrag in BABSY_Alias.INI" & vbCrLf & vbCrLf & "Das Programm beendet sich nun.", MsgBoxStyle.Exclamation, "Überprüfung des Netzwerk-Benutzernamen")
            Application.Exit()
        End If

        UserIniDatei = ""
        BlankIniDatei = ""
        Schluessel = ""
        ' The user INI is named after the network user, or after the login name when none was
        ' found. A missing file is first copied from the blank template, if that exists.
        If Utility_NWUserName = "-/-" Then
            UserIniDatei = Utility_ProgPfadDaten & Utility_UserName & ".INI"
        Else
            UserIniDatei = Utility_ProgPfadDaten & Utility_NWUserName & ".INI"
        End If
        BlankIniDatei = Utility_ProgPfadDaten & "BABSY32_NEWS_BLANK_USER.INI"
        If Not UTILITYFindeDatei(UserIniDatei, "") Then
            If UTILITYFindeDatei(BlankIniDatei, "") Then FileCopy(BlankIniDatei, UserIniDatei)
        End If
        UTILITYINITErstellen(UserIniDatei)
        Sektion = "PROG_STATISTIK"
        ' The key is "_" plus the program name without ".EXE", for example _P0100V04; AKTIV_PROG
        ' gets the current time under it.
        Schluessel = UCase("_" & Utility_ProgName)
        UTILITYStringReplace(".EXE", "", Schluessel)
        UTILITYINITAuffuellen(UserIniDatei, Sektion, Schluessel)
        Sektion = "AKTIV_PROG"
        Schluessel = UCase("_" & Utility_ProgName)
        UTILITYStringReplace(".EXE", "", Schluessel)
        UTILITYSchreibeINIT(UserIniDatei, Sektion, Schluessel, CStr(Now))

        Utility_ErrPos = "65:UtilityVorbelegung"
        Sektion = "PROG_STATISTIK"
        UTILITYSchreibeINIT(UserIniDatei, Sektion, "ID", IDText)
        UTILITYSchreibeINIT(UserIniDatei, Sektion, "Start", StartText)
        ' The start counter sits between braces. An entry like "<time>{3}" gives 3 and is stored
        ' back as the current time with {4}. An entry that is missing or has no braces counts from
        ' 1.
        UTILITYLeseINIT(UserIniDatei, Sektion, Schluessel, "", Buffer)
        i = 0
        h = InStr(Buffer, "{")
        If h > 0 Then
            Buffer = Mid(Buffer, h + 1)
            h = InStr(Buffer, "}")
            If h > 0 Then
                Buffer = Mid(Buffer, 1, h - 1)
                i = CInt(Val(Buffer))
            End If
        End If
        i = i + 1
        Buffer = CStr(Now) & "{" & CStr(i) & "}"
        UTILITYSchreibeINIT(UserIniDatei, Sektion, Schluessel, Buffer)

        Utility_ErrPos = "66:UtilityVorbelegung"
        ' Print texts are loaded after the print language and the paths are set.
        DiaText.Druckbelegen()

        Utility_ErrPos = "67:UtilityVorbelegung"
        UTILITYVorbelegungLokal("")

        Utility_ErrPos = "68:UtilityVorbelegung"
        ' The current communication folder is the last-used directory from this instance's
        ' registry entry, if there is one, and otherwise the default folder.
        Utility_KomPfadDaten = Utility_DefaultKomPfadDaten
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, "", Buffer)
        If Trim(Buffer) <> "" Then
            Utility_KomPfadDaten = UTILITYPfadUCase(Buffer)
            If Right(Utility_KomPfadDaten, 1) <> "\" Then Utility_KomPfadDaten = Utility_KomPfadDaten & "\"
        End If

        Utility_ErrPos = "69:UtilityVorbelegung"
        HomePfad = ""
        ' The home folder is Home_<user> under the default folder. In network mode a current
        ' folder equal to the default is redirected to the home folder.
        If Utility_WelvenorNetz Then
            HomePfad = UTILITYPfadUCase(Trim(Utility_DefaultKomPfadDaten & "Home_" & Utility_NWUserName))
            If Right(HomePfad, 1) <> "\" Then HomePfad = HomePfad & "\"
            Utility_HomeKomPfadDaten = HomePfad
            If UCase(Utility_KomPfadDaten) = UCase(Utility_DefaultKomPfadDaten) Then Utility_KomPfadDaten = HomePfad
        End If
        If Not Utility_WelvenorNetz Then
            HomePfad = UTILITYPfadUCase(Trim(Utility_DefaultKomPfadDaten & "Home_" & Utility_UserName))
            If Right(HomePfad, 1) <> "\" Then HomePfad = HomePfad & "\"
            Utility_HomeKomPfadDaten = HomePfad
        End If

        Utility_ErrPos = "70:UtilityVorbelegung"
        Try
            ' The current folder must lie inside the default folder, checked with IndexOf on
            ' upper-cased copies. For example, default C:\P\KOMDATEN\ with current D:\X\ fails:
            ' three beeps, and the message text goes into [MELDUNG] of the ALLINFO file, with no
            ' dialog. The current folder becomes the home folder, LastDir is saved and LastFile is
            ' cleared. Errors in this block are swallowed.
            DefaultPfad = Trim(UCase(Utility_DefaultKomPfadDaten))
            AktPfad = Trim(UCase(Utility_KomPfadDaten))
            h = AktPfad.IndexOf(DefaultPfad)
            If h < 0 Then
                Buffer = UDIALOG(0, 88)
                UTILITYStringReplace("#", AktPfad, Buffer)
                UTILITYStringReplace("X", DefaultPfad, Buffer)
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = Buffer
                Beep()
                System.Threading.Thread.Sleep(500)
                Beep()
                System.Threading.Thread.Sleep(500)
                Beep()
                System.Threading.Thread.Sleep(1000)
                UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "MELDUNG", "Zeit", CStr(Now))
                UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "MELDUNG", "Text", Buffer)
                Utility_KomPfadDaten = Utility_DefaultKomPfadDaten
                If Utility_WelvenorNetz Then Utility_KomPfadDaten = HomePfad
                If Not Utility_WelvenorNetz Then Utility_KomPfadDaten = HomePfad
                UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "MELDUNG", "KomPfadDaten", Utility_KomPfadDaten)
                FileClose(n)
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastDir, Utility_KomPfadDaten)
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, UTILITY_VBREG_LastFile, "")
            End If
        Catch
        End Try

        Utility_ErrPos = "71:UtilityVorbelegung"
        ' The update source is UPDATE\ under the program folder locally, or the network program
        ' folder in network mode (adjusted for the development folder), and it is created if
        ' missing.
        Utility_SourcePfad = Utility_ProgPfad & "UPDATE\"
        If Utility_WelvenorNetz Then Utility_SourcePfad = Utility_WelvenorNetz_ProgPfad
        If Right(Utility_SourcePfad, 1) <> "\" Then Utility_SourcePfad = Utility_SourcePfad & "\"

        Utility_ErrPos = "72:UtilityVorbelegung"
        If Utility_WelvenorNetz Then
            If InStr(Utility_ProgPfad, EntwicklungsOrdner) > 0 Then UTILITYStringReplace("\BABSY32\", EntwicklungsOrdner, Utility_SourcePfad)
        End If

        Utility_ErrPos = "73:UtilityVorbelegung"
        System.IO.Directory.CreateDirectory(Utility_SourcePfad)
        If loglib Then
            Buffer = "Utility_SourcePfad : " & Utility_SourcePfad & Utility_NL
            Buffer = Buffer & "Utility_WelvenorNetz_ProgPfad : " & Utility_WelvenorNetz_ProgPfad
            MsgBox(Buffer, MsgBoxStyle.Information, Utility_ErrPos)
        End If

        Utility_ErrPos = "74:UtilityVorbelegung"
        ' A reachable UNC program folder is remembered. A non-empty value triggers the update-log
        ' naming at the very end.
        UNCPfad = Default_WelvenorNetz_UNC_ProgrammOrdner
        If System.IO.Directory.Exists(UNCPfad) Then
            Utility_BABSY32_UNC_WelvenorNetz = UNCPfad
        Else
            Utility_BABSY32_UNC_WelvenorNetz = ""
        End If
        FestplattenText = Trim(CStr(Utility_Festplattennummer))

        Utility_ErrPos = "75:UtilityVorbelegung"
        wertIniFile = Utility_ProgPfadDaten & "BABSY32.INI"
        Utility_Produktunterlagen_Aktuell = ""
        ' The product documents folder comes from the SYSTEM section of the shared INI,
        ' upper-cased and given a trailing backslash. It stays empty when not set.
        UTILITYLeseINIT(wertIniFile, "SYSTEM", "PRODUKTUNTERLAGEN_AKTUELL", "", Buffer)
        Utility_Produktunterlagen_Aktuell = Trim(UCase(Buffer))
        If Utility_Produktunterlagen_Aktuell <> "" Then
            If Right(Utility_Produktunterlagen_Aktuell, 1) <> "\" Then Utility_Produktunterlagen_Aktuell = Utility_Produktunterlagen_Aktuell & "\"
        End If

        Utility_ErrPos = "76:UtilityVorbelegung"
        Utility_ErrPos = "77:UtilityVorbelegung"
        ' Material data is copied only in network mode.
        If Utility_WelvenorNetz Then UTILITYMaterialKopierenX()

        Utility_ErrPos = "78:UtilityVorbelegung"
        ' Word and Excel detection runs on a separate thread and nothing here waits for it, so the
        ' Office version lines written below show whatever it has set by then.
        WordThreadStart = New System.Threading.ThreadStart(AddressOf UtilityCheckWordAndEXCEL)
        WordThread = New System.Threading.Thread(WordThreadStart)
        WordThread.Name = "BABSY32WORDVorehanden"
        WordThread.Start()

        Utility_ErrPos = "79:UtilityVorbelegung"
        ' The primary monitor size and the working area are stored and logged in the [MONITOR]
        ' section.
        SSD = SystemInformation.PrimaryMonitorSize
        Utility_BildschirmHoehe = SSD.Height
        Utility_BildschirmBreite = SSD.Width

        Utility_ErrPos = "80:UtilityVorbelegung"
        Utility_Arbeitsflaeche = SystemInformation.WorkingArea

        Try
            Utility_ErrPos = "81:UtilityVorbelegung"
            ' These one-shot flags work the same way: a "1" under WORD/AnlegenVonOben or
            ' Modul/AendernVonOben sets the global to -1 and resets the entry to "0", so each
            ' request is used by exactly one start.
            Utility_WORDDokumentAnlegenVonOben = 0
            UTILITYLeseVBREG("", "WORD", "AnlegenVonOben", "", Buffer)
            If Trim(Buffer) = "1" Then
                Utility_WORDDokumentAnlegenVonOben = -1
                UTILITYSchreibeVBREG("", "WORD", "AnlegenVonOben", "0")
            End If
        Catch
        End Try

        Try
            Utility_ErrPos = "82:UtilityVorbelegung"
            Utility_BauteilBufferAendernVonOben = 0
            UTILITYLeseVBREG("", "Modul", "AendernVonOben", "", Buffer)
            If Trim(Buffer) = "1" Then
                Utility_BauteilBufferAendernVonOben = -1
                UTILITYSchreibeVBREG("", "Modul", "AendernVonOben", "0")
            End If
        Catch
        End Try

        Try
            Utility_ErrPos = "83:UtilityVorbelegung"
            n = FreeFile()
            ' Append adds the remaining sections after [SERIENNUMMER] and any [MELDUNG] patch. An
            ' exception anywhere in this block drops the rest of the sections silently.
            FileOpen(n, Utility_TEMPDateiAllInfo, OpenMode.Append, OpenAccess.Write, OpenShare.Default)
            PrintLine(n, "")
            PrintLine(n, "[MODUL]")
            PrintLine(n, "ModulName=" & Utility_ProgName)
            PrintLine(n, "HilfeDatei=" & Utility_HilfeDatei)
            PrintLine(n, "TexteDatei=" & Utility_TexteDatei)
            PrintLine(n, "WORDVorlage=" & Utility_WordVorlage)
            PrintLine(n, "WORDBausteine=" & Utility_WordBausteine)
            PrintLine(n, "ModulTitel=" & Utility_ModulTitel)
            PrintLine(n, "ModulTitel1=" & Utility_ModulTitel1)
            PrintLine(n, "ModulVersion=" & Utility_ModulVersion)
            PrintLine(n, "ModulVersionIntern=" & Utility_ModulVersionIntern)
            PrintLine(n, "DatenDateiEndung=" & Utility_DatenDateiEndung)
            PrintLine(n, "ModulGrundlagen=" & Utility_ModulGrundlagen)
            PrintLine(n, "Modulhistorie=" & Utility_ModulRevisionsHistorie)
            PrintLine(n, "")
            PrintLine(n, "[LOGDATEIEN]")
            PrintLine(n, "WordLogDatei=" & Utility_WordLogDatei)
            PrintLine(n, "TEMPDateiInfo=" & Utility_TEMPDateiAllInfo)
            PrintLine(n, "")
            PrintLine(n, "[MICROSOFTOFFICE]")
            PrintLine(n, "WordVersionAusWORD=" & Utility_WORDVersionAusWORD)
            PrintLine(n, "ExcelVersionAusEXCEL=" & Utility_EXCELVersionAusEXCEL)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.Office95)
            PrintLine(n, "Office95=" & Buffer)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.Office97)
            PrintLine(n, "Office97=" & Buffer)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.Office2000)
            PrintLine(n, "Office2000=" & Buffer)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.OfficeXP)
            PrintLine(n, "OfficeXP=" & Buffer)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.Office2003)
            PrintLine(n, "Office2003=" & Buffer)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.Office2007)
            PrintLine(n, "Office2007=" & Buffer)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.Office2010)
            PrintLine(n, "Office2010=" & Buffer)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.Office2013)
            PrintLine(n, "Office2013=" & Buffer)
            Buffer = UTILITYOfficeInstallPath(MSOfficeVersion.Office2016)
            PrintLine(n, "Office2016=" & Buffer)
            Buffer = ""
            ' Each Office application line gets "Ist Installiert" plus a timestamp only when the
            ' check succeeds, and stays empty otherwise.
            If UTILITYOfficeAppInstalled(MSOfficeComponent.MSWord) Then Buffer = "Ist Installiert " & Now
            PrintLine(n, "WORD=" & Buffer)
            Buffer = ""
            If UTILITYOfficeAppInstalled(MSOfficeComponent.MSExcel) Then Buffer = "Ist Installiert " & Now
            PrintLine(n, "EXCEL=" & Buffer)
            Buffer = ""
            If UTILITYOfficeAppInstalled(MSOfficeComponent.MSPowerPoint) Then Buffer = "Ist Installiert " & Now
            PrintLine(n, "POWERPOINT=" & Buffer)
            Buffer = ""
            If UTILITYOfficeAppInstalled(MSOfficeComponent.MSAccess) Then Buffer = "Ist Installiert " & Now
            PrintLine(n, "ACCESS=" & Buffer)
            Buffer = ""
            If UTILITYOfficeAppInstalled(MSOfficeComponent.MSOutlook) Then Buffer = "Ist Installiert " & Now
            PrintLine(n, "OUTLOOK=" & Buffer)
            PrintLine(n, "")
            PrintLine(n, "[SYSTEM]")
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "Start", "", Buffer)
            PrintLine(n, "ErsterStart=" & Buffer)
            PrintLine(n, "RegistrierDatum=")
            PrintLine(n, "AblaufDatum=")
            PrintLine(n, "AnzahlTage=")
            PrintLine(n, "OSVersion=" & Utility_OSVersion)
            PrintLine(n, "OSVersion1=" & Utility_OSVersion1)
            ' User_LogInState is called again for each comparison, up to four times; a state
            ' matching none of the four values is logged as undetermined.
            If User_LogInState() = USER_PRIV.USER_PRIV_ADMIN Then
                PrintLine(n, "LoginStatus=Administrator")
            ElseIf User_LogInState() = USER_PRIV.USER_PRIV_POWERUSER Then
                PrintLine(n, "LoginStatus=PowerUser")
            ElseIf User_LogInState() = USER_PRIV.USER_PRIV_USER Then
                PrintLine(n, "LoginStatus=User")
            ElseIf User_LogInState() = USER_PRIV.USER_PRIV_GUEST Then
                PrintLine(n, "LoginStatus=Gast")
            Else
                PrintLine(n, "LoginStatus=Konnte nicht ermittelt werden")
            End If
            PrintLine(n, "CurrentUICulture=" & Utility_DialogUserInterface)
            PrintLine(n, "CurrentCulture=" & Utility_DialogCurrentCulture)
            PrintLine(n, "")
            PrintLine(n, "[PFADE]")
            PrintLine(n, "UpdatePfad(Netz)=" & Utility_BABSY32_UNC_WelvenorNetz)
            PrintLine(n, "UpdatePfad=" & Utility_SourcePfad)
            PrintLine(n, "ProgPfad=" & Utility_ProgPfad)
            PrintLine(n, "Lokal_ProgPfadDaten=" & Utility_Lokal_ProgPfadDaten)
            PrintLine(n, "Lokal_ProgPfadSystem=" & Utility_Lokal_ProgPfadSystem)
            PrintLine(n, "Lokal_DefaultKomPfadDaten=" & Utility_Lokal_KomPfadDaten)
            PrintLine(n, "Lokal_WerkstoffDatenPfad=" & Utility_Lokal_WerkstoffDatenPfad)
            PrintLine(n, "WinDir=" & Utility_WinDir)
            PrintLine(n, "WinSystemDir=" & Utility_WinSystemDir)
            PrintLine(n, "Lokal_UserTempDir=" & Utility_Lokal_UserTempDir)
            PrintLine(n, "Lokal_Babsy32TempDir=" & Utility_Lokal_Babsy32TempDir)
            PrintLine(n, "WelvenorNetz_ProgPfad=" & Utility_WelvenorNetz_ProgPfad)
            PrintLine(n, "WelvenorNetz_ProgPfadDaten=" & Utility_WelvenorNetz_ProgPfadDaten)
            PrintLine(n, "WelvenorNetz_DefaultKomPfadDaten=" & Utility_WelvenorNetz_KomPfadDaten)
            PrintLine(n, "WelvenorNetz_ProgPfadSystem=" & Utility_WelvenorNetz_ProgPfadSystem)
            PrintLine(n, "WelvenorNetz_WerkstoffDatenPfad=" & Utility_WerkstoffDatenPfad)
            PrintLine(n, "ISTDatenOrdner=" & Utility_ProgPfadDaten)
            PrintLine(n, "ISTKOMDatenOrdner=" & Utility_DefaultKomPfadDaten)
            PrintLine(n, "ISTUserDatenOrdner=" & Utility_UserPfadDaten)
            PrintLine(n, "ISTSystemOrdner=" & Utility_ProgPfadSystem)
            PrintLine(n, "ISTSystemOrdnerHilfe=" & Utility_ProgPfadSystemHilfe)
            PrintLine(n, "ISTSystemOrdnerVorlagen=" & Utility_ProgPfadSystemVorlagen)
            PrintLine(n, "ISTSystemOrdnerKennwerte=" & Utility_ProgPfadSystemKennwerte)
            PrintLine(n, "ISTSystemOrdnerAntriebsdaten=" & Utility_ProgPfadSystemAntriebsdaten)
            PrintLine(n, "ISTSystemOrdnerBilder=" & Utility_ProgPfadSystemBilder)
            PrintLine(n, "ISTSystemOrdnerGrundlagen=" & Utility_ProgPfadSystemGrundlagen)
            PrintLine(n, "ISTSystemOrdnerHistorie=" & Utility_ProgPfadSystemHistorie)
            PrintLine(n, "WerkstoffDatenQuellenPfad=" & Utility_WerkstoffDatenQuellenPfad)
            PrintLine(n, "")
            PrintLine(n, "[DATENBANK]")
            PrintLine(n, "WerkIDX=" & Utility_WerkIDX)
            PrintLine(n, "SpezIDX=" & Utility_SpezIDX)
            PrintLine(n, "UserImZugriff=" & Utility_DatenbankUserImZugriff)
            PrintLine(n, "SystemDatei1=" & Utility_DatenbankBabsy32Prg)
            PrintLine(n, "SystemDatei2=" & Utility_DatenbankBabsy32Xls)
            PrintLine(n, "SystemDatei4=" & Utility_DatenbankBabsy32UserGrafikDat)
            PrintLine(n, "")
            PrintLine(n, "[DLL]")
            PrintLine(n, "")
            PrintLine(n, "[NETZWERK]")
            If Utility_WelvenorNetz Then
                PrintLine(n, "WelvenorNetz=TRUE")
            Else
                PrintLine(n, "WelvenorNetz=FALSE")
            End If
            PrintLine(n, "PCName=" & Utility_PCName)
            PrintLine(n, "UserName=" & Utility_UserName)
            PrintLine(n, "NWUserName=" & Utility_NWUserName)
            PrintLine(n, "NWUserPfad=" & Utility_NWUserPfad)
            PrintLine(n, "Domaene=" & Utility_UserDomainName)
            ' Only filled MAC slots are written, as MAC01, MAC02 and so on, in the order the
            ' interfaces were found.
            For j = 1 To UBound(Utility_MACAdresse)
                If Trim(Utility_MACAdresse(j)) <> "" Then PrintLine(n, "MAC" & Format(j, "00") & "=" & Utility_MACAdresse(j))
            Next
            PrintLine(n, "")
            PrintLine(n, "[MONITOR]")
            PrintLine(n, "BildschirmBreite=" & Utility_BildschirmBreite)
            PrintLine(n, "BildschirmHoehe=" & Utility_BildschirmHoehe)
            PrintLine(n, "ArbeitsflaecheHoehe=" & Utility_Arbeitsflaeche.Height)
            PrintLine(n, "ArbeitsflaecheBreite=" & Utility_Arbeitsflaeche.Width)
            PrintLine(n, "ArbeitsflaecheX=" & Utility_Arbeitsflaeche.X)
            PrintLine(n, "ArbeitsflaecheY=" & Utility_Arbeitsflaeche.Y)
            PrintLine(n, "")
            PrintLine(n, "[KOMMAMDOZEILE]")
            PrintLine(n, "DatendateiName=" & Utility_AktuelleDatendatei)
            PrintLine(n, ";-- Wurde ein DatendateiName übergeben kann auch schon ein WORD-Dokument vorhanden sein")
            PrintLine(n, "WORDDatendateiName=" & Utility_AktuelleWORDDatendatei)
            If Utility_ModulAufgerufenDurchBABSY32 Then
                PrintLine(n, "AufgerufenDurch=BABSY32")
            Else
                PrintLine(n, "AufgerufenDurch=")
            End If
            PrintLine(n, "")
            PrintLine(n, "[FRAMEWORK]")
            PrintLine(n, "WelchesFrameworkMussVorhandenSein=v4.5")
            PrintLine(n, "GeladenesFramework=" & System.Environment.Version.ToString)
            UTILITYLeseFrameworkVersion("v1.1", FrameworkVersion)
            PrintLine(n, "v1.1=" & FrameworkVersion)
            UTILITYLeseFrameworkVersion("v2.0", FrameworkVersion)
            PrintLine(n, "v2.0=" & FrameworkVersion)
            UTILITYLeseFrameworkVersion("v3.0", FrameworkVersion)
            PrintLine(n, "v3.0=" & FrameworkVersion)
            UTILITYLeseFrameworkVersion("v3.5", FrameworkVersion)
            PrintLine(n, "v3.5=" & FrameworkVersion)
            UTILITYLeseFrameworkVersion("v4.0", FrameworkVersion)
            PrintLine(n, "v4.0=" & FrameworkVersion)
            ' The line is always labelled v4.5, but the lookup uses
            ' Utility_WelchesFrameworkMussVorhandenSein.
            UTILITYLeseFrameworkVersion(Utility_WelchesFrameworkMussVorhandenSein, FrameworkVersion)
            PrintLine(n, "v4.5=" & FrameworkVersion)
            PrintLine(n, "")
            FileClose(n)
        Catch
        End Try

        Utility_ErrPos = "84:UtilityVorbelegung"
        ' Sets Utility_DebugLog from ENTWICKLUNG/DebugLog, with 0 when the entry is missing.
        UtilityDebugLogAndErweiterterlaubt("DebugLog", 0, "")

        Utility_ErrPos = "85:UtilityVorbelegung"
        UTILITYPopupHelptextBufferLesen()

        Utility_ErrPos = "86:UtilityVorbelegung"
        Utility_ErrPos = "87:UtilityVorbelegung"
        ' The separator warning appears at most once a day: today's date in dd.MM.yyyy form is
        ' compared with INIT/LastDecimalTrennzeichen and stored after the message. In the text,
        ' "#" becomes the separator in use and "*" the expected one.
        If Utility_sdecimal <> Utility_sdecimalsoll Then
            Utility_Titel = UDIALOG(0, 1)
            Buffer = UDIALOG(0, 112)
            UTILITYStringReplace("#", Utility_sdecimal, Buffer)
            UTILITYStringReplace("*", Utility_sdecimalsoll, Buffer)
            Utility_Meldung = Buffer
            Dim HeuteDatum As String = Format(Now, "dd.MM.yyyy")
            UTILITYLeseVBREG("", "INIT", "LastDecimalTrennzeichen", "", Buffer)
            Buffer = Trim(UCase(Buffer))
            If Buffer <> HeuteDatum Then
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                Buffer = HeuteDatum
                UTILITYSchreibeVBREG("", "INIT", "LastDecimalTrennzeichen", Buffer)
            End If
        End If

        Utility_ErrPos = "88:UtilityVorbelegung"
        ' The update log file is named only when the UNC program folder was found.
        If Trim(Utility_BABSY32_UNC_WelvenorNetz) <> "" Then UTILITYErweitertesUpdateNetzwerkBABSY32("")

' The refused-start path jumps here directly, so it returns 0 without any of the files, registry
' entries or paths above being set up.
EndeUtilityVorbelegung:
        Utility_ErrPos = "99:UtilityVorbelegung"
        Return m
    End Function

    '----------------------------------------------------------------------------------------------------
    ' Installierte Version eines .NET-Frameworks (z.B. "v2.0", "v4.5") aus der Registry;
    ' "-/-", wenn es nicht eingetragen ist. Ab v4.5 steht die Version unter v4\Full.
    '----------------------------------------------------------------------------------------------------
    Public Sub UTILITYLeseFrameworkVersion(ByVal Version As String, ByRef Gefunden As String)
        ' Each version has its own subkey under NDP, except later 4.x versions, which all read
        ' v4\Full. For example v1.1 reads NDP\v1.1, v4.0 reads NDP\v4.0, and v4.5 or v4.8 read
        ' v4\Full. A missing key, a missing Version value or any exception leaves "-/-".
        Dim Schluessel As String = "SOFTWARE\Microsoft\NET Framework Setup\NDP\" & Version
        If Version.StartsWith("v4.") And Version <> "v4.0" Then Schluessel = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full"
        Gefunden = "-/-"
        Try
            Using rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Schluessel)
                If rk IsNot Nothing Then Gefunden = CStr(rk.GetValue("Version", "-/-"))
            End Using
        Catch
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' Schalter für die Debug-Ausgabe (UTILITYDebugAusgabe) aus VBREG ENTWICKLUNG/<Schluessel> lesen
    '----------------------------------------------------------------------------------------------------
    Public Sub UtilityDebugLogAndErweiterterlaubt(ByVal Schluessel As String, ByVal Vorgabe As Integer, ByVal progname As String)
        ' The default is passed to the registry reader as text. Val turns unreadable text into 0,
        ' and CInt rounds, so "1.6" gives 2.
        Dim Buffer As String = ""
        UTILITYLeseVBREG(progname, "ENTWICKLUNG", Schluessel, CStr(Vorgabe), Buffer)
        Utility_DebugLog = CInt(Val(Buffer))
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' MAC-Adressen der Netzwerkkarten in Utility_MACAdresse(1..10)
    '----------------------------------------------------------------------------------------------------
    Public Sub UTILITYMACAdresse()
        ' j counts the filled slots and starts at slot 1; slot 0 is never used. Interfaces that
        ' report no address bytes are skipped. Filling stops once the highest slot is reached,
        ' slots not reached keep their earlier contents, and an exception stops the scan with the
        ' slots filled so far kept.
        Dim j As Integer = 0
        Try
            For Each nic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                Dim mac As Byte() = nic.GetPhysicalAddress().GetAddressBytes()
                If mac.Length = 0 Or j >= UBound(Utility_MACAdresse) Then Continue For
                j = j + 1
                ' BitConverter writes the bytes as hyphen-separated hex pairs, for example
                ' 00-11-22-33-44-55.
                Utility_MACAdresse(j) = BitConverter.ToString(mac)
            Next
        Catch
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' WORD-Fussfeld (erstellt, geprüft, Kommission, Dokument-Nr.) aus VBREG WORD/00..03 lesen;
    ' ohne Eintrag bleibt der bisherige Wert
    '----------------------------------------------------------------------------------------------------
    Public Sub UTILITYLeseWORDFussFeld(ByVal woher As String)
        ' The keys are the two-digit indexes 00 to 03. The current array value is passed as the
        ' default, so the caller must set the fields first. woher only labels the step code.
        Dim i As Integer
        Dim Buffer As String = ""
        Utility_ErrPos = "01:UTILITYLeseWORDFussFeld " & woher
        For i = 0 To 3
            UTILITYLeseVBREG("", "WORD", Format(i, "00"), Utility_WORDFussFeld(i), Buffer)
            Utility_WORDFussFeld(i) = Buffer
        Next i
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' Erweitertes Update über das WelvenorNetz: freien Namen der Logdatei
    ' <UNC>DATEN\<User>_<PC>_UPENetzX_nnnnn.LOG in Utility_LogDateiWelvenorNetz ermitteln
    '----------------------------------------------------------------------------------------------------
    Public Sub UTILITYErweitertesUpdateNetzwerkBABSY32(Optional ByVal woher As String = "")
        Dim LeseDatei As String = ""
        Dim SuchDatei As String = ""

        ' Does nothing when a network-mode run starts from the development folder;
        ' Utility_LogDateiWelvenorNetz then keeps its earlier value.
        If Utility_WelvenorNetz = True Then
            If InStr(Utility_ProgPfad, EntwicklungsOrdner) > 0 Then Exit Sub
        End If

        Utility_ErrPos = "01:UTILITYErweitertesUpdateNetzwerkBABSY32"
        LeseDatei = UCase(Utility_BABSY32_UNC_WelvenorNetz & "DATEN\" & Utility_UserName & "_" & Utility_PCName & "_UPENetzX_?????.LOG")
        ' Takes the first free number in ascending order. For example, with _00000 and _00001
        ' present the name ends in _00002. If all 100000 names exist, the name keeps its "?????"
        ' placeholder.
        For i As Integer = 0 To 99999
            SuchDatei = LeseDatei
            UTILITYStringReplace("?????", Format(i, "00000"), SuchDatei)
            If UTILITYFindeDatei(SuchDatei) = False Then
                LeseDatei = SuchDatei
                Exit For
            End If
        Next

        Utility_ErrPos = "99:UTILITYErweitertesUpdateNetzwerkBABSY32"
        Utility_LogDateiWelvenorNetz = LeseDatei
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' Eine Zeile [LAUFWERKE] der ALLINFO-Datei n: Laufwerk=Typ|Freigabe (Laufwerk: Buchstabe oder Wurzelpfad)
    '----------------------------------------------------------------------------------------------------
    Public Sub UTILITYDriveInfo(ByVal n As Integer, ByVal Laufwerk As String, ByVal Freigabe As String)
        ' DriveInfo accepts a drive letter such as "C". The line reads like C=Fixed| with an empty
        ' share for a local disk. An invalid name throws, and the caller catches that and writes
        ' FEHLER instead.
        Dim DL As New System.IO.DriveInfo(Laufwerk)
        PrintLine(n, Laufwerk & "=" & DL.DriveType.ToString & "|" & Freigabe)
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' Pfad in Großbuchstaben, wo das Dateisystem die Schreibweise nicht unterscheidet (Windows);
    ' unter Mono/Linux bleibt er, wie er ist, sonst fände ihn das Dateisystem nicht mehr
    '----------------------------------------------------------------------------------------------------
    Public Function UTILITYPfadUCase(ByVal Pfad As String) As String
        ' For example, "c:\Prog\x.dat" becomes "C:\PROG\X.DAT" under Windows, while
        ' "/home/u/x.dat" keeps its case elsewhere.
        If IO.Path.DirectorySeparatorChar = "\"c Then Return UCase(Pfad)
        Return Pfad
    End Function

End Module
