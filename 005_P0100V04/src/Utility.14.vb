#Const TRACE = True

Imports System.Security.Principal


Partial Public Module Utility



#Region "Emailfunktionen"


    ''' <summary>
    ''' Evaluates the user's rights only once per registry flag: FLAGGRAL is read first, and any
    ''' non-empty value stops the run. Failures write "1", "2" or "3" and success writes "8266". The
    ''' eleven keys M0000 to M0010 from the user's section are joined into Wahrer_Wert. Program
    ''' lines from BABSY32.PRG are then matched against that text to build "[M]P&lt;code&gt;=1|"
    ''' tokens in Utility_BABSY32_DLL_Datentext. Name, mail and update tokens are appended next, and
    ''' the text is encrypted before the flag is written.
    ''' </summary>
    Sub BABSY32_USER_DAT_auswerten()
        'Die Datei BABSY32_USER.DAT auswerten
        'Programme: jeweils ab Position 92 in der Zeile lesen
        'vor dem Programmnamen steht ein "#" und eine Nummer (aber leider nicht einheitlich)
        Dim Aktion_Text As String = ""


        'Sonderlocke runtersetzen, die in BABSY32 für einen Einzelplatz den Vergleich sperrt
        Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGGRAL", "", Aktion_Text)
        ' Any stored value blocks the run, including the failure codes below and the final "8266",
        ' so the evaluation runs again only after FLAGGRAL is cleared.
        If Aktion_Text.Length > 0 Then
            'sperren
            Trace.WriteLine("Rechteübernahme gesperrt")
            Exit Sub
        End If


        'Pfad zur Datei BABSY32.DAT im Welvenor-Netz
        Dim BABSY32_USER_DAT_Pfad As String = Utility_WelvenorNetz_ProgPfadSystem & "BABSY32_USER.DAT"

        ' A missing user file is reported as Info #1 and stores "1", which makes every later call
        ' stop at the check above.
        If UTILITYFindeDatei(BABSY32_USER_DAT_Pfad, "") = False Then
            MessageBox.Show(MDIALOG(1, 492) & vbNewLine & "(Info #1)", MDIALOG(1, 493), MessageBoxButtons.OK, MessageBoxIcon.Information)
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGGRAL", "1")
            Exit Sub
        End If

        'Pfad zum aktuellen Babsy32.PRG
        Dim BABSY32_PRG_Pfad As String = Utility_WelvenorNetz_ProgPfadSystem & "BABSY32.PRG"
        ' Same pattern as the user file: the message shows Info #2 and stores "2", so later calls
        ' stop at the flag check.
        If UTILITYFindeDatei(BABSY32_PRG_Pfad, "") = False Then
            MessageBox.Show(MDIALOG(1, 492) & vbNewLine & "(Info #2)", MDIALOG(1, 493), MessageBoxButtons.OK, MessageBoxIcon.Information)
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGGRAL", "2")
            Exit Sub
        End If

        ' Collects the raw right codes. Each of the eleven reads overwrites Aktion_Text, and a
        ' space is appended after each value so codes from neighbouring keys cannot merge into a
        ' false substring match.
        Dim Wahrer_Wert As String = ""

        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0000", "", Aktion_Text)
        Wahrer_Wert = Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0001", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0002", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0003", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0004", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0005", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0006", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0007", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0008", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0009", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "M0010", "", Aktion_Text)
        Wahrer_Wert = Wahrer_Wert & Aktion_Text & Space(1)

        'KÜRZEL - oder nursoooo das KÜRZEL schlechthin
        Wahrer_Wert = UCase(Trim(Wahrer_Wert))


        'Der OBER-OBER-OBER-Diktator darf ABSOLUT ALLES!!!!!
        Dim DiktatorJa As Boolean = False
        ' Plain substring test on the uppercased text, so "ALLE" anywhere inside any of the eleven
        ' values grants every program and later adds the DIKTATOR token.
        If InStr(Wahrer_Wert, "ALLE") > 0 Then
            DiktatorJa = True
        End If


        'setting Testwerkstoff-Usage in Babsy32_Dll_Daten
        UTILITYLeseINIT(BABSY32_USER_DAT_Pfad, Utility_NWUserName, "TW", "", Aktion_Text)
        ' The TW value counts only if it reads "TRUE" after trim and uppercasing, and the token is
        ' added once because its presence is checked first.
        If UCase(Trim(Aktion_Text)) = "TRUE" And InStr(Utility_BABSY32_DLL_Datentext, "[TESTWERKSTOFF]=1") = 0 Then
            Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & "[TESTWERKSTOFF]=1"
        End If

        'Test, ob alles mit rechten Dingen zugeht: Leere KURZEL checken
        If Wahrer_Wert = "" Then
            ' Wahrer_Wert is empty only when all eleven reads gave nothing: eleven empty values
            ' leave eleven spaces, and Trim reduces them to "". The run then stops with code "3"
            ' before any program token is added.
            MessageBox.Show(MDIALOG(1, 492) & vbNewLine & "(Info #3)", MDIALOG(1, 493), MessageBoxButtons.OK, MessageBoxIcon.Information)
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGGRAL", "3")
            Exit Sub
        End If

        'Die Programme auswerten ===>
        Trace.WriteLine(Utility_BABSY32_DLL_Datentext)
        Trace.WriteLine("===== Programme in " & BABSY32_PRG_Pfad & " =====")

        ' FreeFile returns the next unused legacy file number; FileClose after the loop must
        ' release it.
        Dim fileno_prgdefinition As Integer = FreeFile()
        Dim satz As String, Programm As String, Code As String, ok_Prg As String
        Dim Typ As Integer
        FileOpen(fileno_prgdefinition, BABSY32_PRG_Pfad, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do While EOF(fileno_prgdefinition) = False 'Until EOF
            ' Each line is trimmed and uppercased before column parsing, so column positions count
            ' from the first non-blank character.
            satz = UCase(Trim(LineInput(fileno_prgdefinition)))
            ' Columns 2 and 3 hold the record type. Val returns 0 for non-numeric text, so such
            ' lines never match type 1; "#01..." gives Typ 1.
            Typ = CInt(Val(Mid(satz, 2, 2)))
            If Mid(satz, 1, 1) = "#" And Typ = 1 Then
                ' The program name starts at column 92 and is at most 40 characters; a line
                ' shorter than 92 characters yields an empty name.
                Programm = UCase(Trim(Mid(satz, 92, 40)))
                ' Path placeholders are removed so that the prefix comparisons below see the bare
                ' file name.
                UTILITYStringReplace("<PROGPFAD>", "", Programm)
                UTILITYStringReplace("<PROGPFADBABSY16>", "", Programm)
                UTILITYStringReplace("<PROGPFADBABSYX32>", "", Programm)
                ' These programs are skipped and never get a token. All are prefix matches except
                ' BABSY32.EXE, which must match the whole name.
                If Mid(Programm, 1, 9) = "BABSY.EXE" Or Mid(Programm, 1, 5) = "VA04$" Or Mid(Programm, 1, 5) = "VA05$" Or Mid(Programm, 1, 9) = "PDFREPORT" Or Mid(Programm, 1, 17) = "FORMELRECHNER.EXE" Or Mid(Programm, 1, 18) = "DROSSELSTRECKE.EXE" Or Mid(Programm, 1, 8) = "OTTO.EXE" Or Programm = "BABSY32.EXE" Then
                    Continue Do
                ElseIf Mid(Programm, 1, 6) = "REPORT" Or Mid(Programm, 1, 6) = "CSHEET" Or Mid(Programm, 1, 6) = "TMODUL" Then
                    ' The REPORT, CSHEET and TMODUL families share the code XXXX, so one right
                    ' code or ALLE unlocks all three.
                    ok_Prg = "XXXX"
                Else
                    ' Otherwise the code is characters 2 to 5 of the name: "X1234.EXE" gives
                    ' "1234" and later the token "[M]P1234=1|".
                    ok_Prg = Mid(Programm, 2, 4)
                End If
                Code = "[M]P" & ok_Prg & "=1|"
                ' The empty branch skips codes already present, so repeated program lines never
                ' duplicate a token. A new token is added for ALLE, or when the four-character
                ' code occurs anywhere in the collected rights text.
                If InStr(Utility_BABSY32_DLL_Datentext, Code) > 0 Then
                ElseIf DiktatorJa = True Or InStr(Wahrer_Wert, ok_Prg) > 0 Then
                    Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & Code
                End If
            End If
        Loop
        ' Closing here releases the file number; the loop only uses Continue Do, never an early
        ' exit, so this line is always reached unless a read throws.
        FileClose(fileno_prgdefinition)


        'paar essenzielle Sachen noch reinfummeln ===>
        Dim dummy As String = ""

        'Vorname zuweisen
        Call ReadAliasIni(Utility_ENummer, Utility_UserVorname, dummy, dummy, dummy)
        ' Each personal field is appended only when it is non-empty and its tag is absent. The
        ' test looks only for the tag up to "=", so an entry already present with another value is
        ' kept.
        If Utility_UserVorname.Length > 0 And InStr(Utility_BABSY32_DLL_Datentext, "[VORNAME]=") = 0 Then
            Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & "[VORNAME]=" & Trim(Utility_UserVorname) & "|"
        End If
        'Nachname zuweisen
        Call ReadAliasIni(Utility_ENummer, dummy, Utility_UserNachname, dummy, dummy)
        ' Surname follows the same rule as the first name: appended once, trimmed, and ended by
        ' "|".
        If Utility_UserNachname.Length > 0 And InStr(Utility_BABSY32_DLL_Datentext, "[NACHNAME]=") = 0 Then
            Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & "[NACHNAME]=" & Trim(Utility_UserNachname) & "|"
        End If
        'Kurzname zuweisen
        If Utility_NWUserName.Length > 0 And InStr(Utility_BABSY32_DLL_Datentext, "[KURZNAME]=") = 0 Then
            ' The short name comes straight from the network user name used for the INI section
            ' above, not from ReadAliasIni.
            Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & "[KURZNAME]=" & Trim(Utility_NWUserName) & "|"
        End If
        'EMailAdresse zuweisen
        Call ReadAliasIni(Utility_ENummer, dummy, dummy, dummy, Utility_UserEMail)
        ' The mail address follows the same append-once rule as the name fields above.
        If Utility_UserEMail.Length > 0 And InStr(Utility_BABSY32_DLL_Datentext, "[EMAIL]=") = 0 Then
            Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & "[EMAIL]=" & Trim(Utility_UserEMail) & "|"
        End If


        'Diktatorschalter setzen ?
        If DiktatorJa = True Then
            ' Added only for ALLE users, once, with the same separator as the program tokens.
            If InStr(Utility_BABSY32_DLL_Datentext, "[DIKTATOR]=1|") = 0 Then
                Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & "[DIKTATOR]=1|"
            End If
        End If

        '31.10.2016 Man muss doch noch mit alten Programmen ein Update fahren. Deshalb auf jeden Fall setzen
        If InStr(Utility_BABSY32_DLL_Datentext, "[UPDATECOMPLETE]=1|") = 0 Then
            ' These two update tokens are added for every user regardless of rights, and each is
            ' checked first so that a repeated call does not add it twice.
            Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & "[UPDATECOMPLETE]=1|"
        End If

        ' This is the last token appended before the whole text is encrypted in place and FLAGGRAL
        ' is set to "8266".
        If InStr(Utility_BABSY32_DLL_Datentext, "[UPDATENETZWERK]=1|") = 0 Then
            Utility_BABSY32_DLL_Datentext = Utility_BABSY32_DLL_Datentext & "[UPDATENETZWERK]=1|"
        End If

        '30.03.2017 - Die Datengeschichte verschlüsseln
        Call UTILITYBabsy32_DLL_Verschluesseln(Utility_BABSY32_DLL_Datentext)

        'User "gefixt" setzen
        '31.10.2016 True ==> 8266
        Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGGRAL", "8266")

    End Sub


    ''' <summary>
    ''' Ignores all arguments and always answers -1 (allowed); woher is never written.
    ''' </summary>
    Function UTILITYModulImWelvenorNetzErlaubt(Optional Spezial As String = "", Optional Modul As String = "", Optional ByRef woher As String = "") As Integer
        ' -1 = erlaubt
        Return -1
    End Function

#End Region

#Region "Konstanteninitialisierung"


#End Region

#Region "CRYPT/DECRYPT"

    'Aktion = 0: Codeschlüssel1, Normalalphabet1
    'Aktion = 1: Codeschlüssel2, Normalalphabet1
    'Aktion = 2: Codeschlüssel3, Normalalphabet2

    Function UTILITYCrypt(Text As String, aktion As Integer) As String
        ' Substitution with a rotating key: before each character, both the code key and the space
        ' key are rotated left by one. A space becomes the first character of the rotated space
        ' key. A character absent from the rotated code key passes unchanged. Any other
        ' character's position in the plain alphabet selects the character at that position in the
        ' rotated key. Any aktion other than 1 or 2 uses the first key set.
        Dim Codekey As String = ""
        Dim Normal_al As String = ""
        Dim Code_Space As String = ""
        Dim Talk As String = ""
        Dim i As Integer
        Dim Gugg As String = ""
        Dim Work As String = ""

        ' Empty or all-blank input returns "" instead of the encoded spaces.
        If Trim(Text) = "" Then Return ""

        'Schlüssel setzen
        Codekey = cCode
        Normal_al = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890+-[]"
        Code_Space = cSpaceCode
        If aktion = 1 Then
            Codekey = cCode1
            Normal_al = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890+-[]"
            Code_Space = cSpaceCode1
        ElseIf aktion = 2 Then
            Codekey = cCode2
            Normal_al = cNormal2
            Code_Space = cSpaceCode2
        End If

        Talk = ""
        For i = 1 To Len(Text)
            ' Rotation happens before the first character is encoded, so with a key "ABCD"
            ' position 1 uses "BCDA" and position 2 "CDAB"; UTILITYDecrypt repeats the same
            ' rotation per position, which keeps both sides in step.
            Codekey = Right(Codekey, Len(Codekey) - 1) & Left(Codekey, 1)
            Code_Space = Right(Code_Space, Len(Code_Space) - 1) & Left(Code_Space, 1)

            Gugg = Mid(Text, i, 1)
            If Gugg = " " Then
                ' Spaces are encoded through the separate space key rather than the alphabet, so
                ' the output contains no plain blanks.
                Work = Left(Code_Space, 1)
            ElseIf InStr(Codekey, Gugg) = 0 Then
                Work = Gugg
            Else
                'für Gugg den Codeventil rauspicken
                Dim help As Integer = InStr(Normal_al, Gugg)
                ' With the aktion 0 or 1 alphabet, "C" is position 3, so it becomes the third
                ' character of the key as rotated for this position.
                Work = Mid(Codekey, help, 1)
            End If

            Talk = Talk & Work
        Next i

        Return Talk

    End Function

    Function UTILITYDecrypt(Text As String, aktion As Integer) As String
        Dim Codekey As String = ""
        Dim Normal_al As String = ""
        Dim Code_Space As String = ""
        Dim Talk As String = ""
        Dim i As Integer
        Dim Gugg As String = ""
        Dim Work As String = ""


        ' Mirrors UTILITYCrypt: the same key sets, the same blank-input rule and the same
        ' per-character rotation, with the lookup run from key back to alphabet.
        If Trim(Text) = "" Then Return ""

        'Schlüssel setzen
        Codekey = cCode
        Normal_al = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890+-[]"
        Code_Space = cSpaceCode
        If aktion = 1 Then
            Codekey = cCode1
            Normal_al = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890+-[]"
            Code_Space = cSpaceCode1
        ElseIf aktion = 2 Then
            Codekey = cCode2
            Normal_al = cNormal2
            Code_Space = cSpaceCode2
        End If

        Talk = ""
        For i = 1 To Len(Text)
            Codekey = Right(Codekey, Len(Codekey) - 1) & Left(Codekey, 1)
            Code_Space = Right(Code_Space, Len(Code_Space) - 1) & Left(Code_Space, 1)

            Gugg = Mid(Text, i, 1)
            ' The space test comes first and checks the whole rotated space key, so a character
            ' present in both keys always decodes to a space.
            If InStr(Code_Space, Gugg) > 0 Then
                Work = Space(1)
            ElseIf InStr(Codekey, Gugg) = 0 Then
                Work = Gugg
            Else
                'für Gugg den Codeventil rauspicken
                Dim help As Integer = InStr(Codekey, Gugg)
                Work = Mid(Normal_al, help, 1)
            End If

            Talk = Talk & Work
        Next i

        Return Talk

    End Function

#End Region

#Region "Betriebssystemermittlung"

    'Rechte des angemeldeten Users ermitteln
    Public Function User_LogInState() As USER_PRIV
        ' When none of the four roles match, Status keeps the enum's zero value.
        Dim Status As USER_PRIV
        Dim Prinzipal As New WindowsPrincipal(WindowsIdentity.GetCurrent())

        ' Roles are tested from most to least privileged, so a member of both Administrators and
        ' Users gets ADMIN. Under Windows user account control, the Administrator check is true
        ' only for an elevated process.
        If Prinzipal.IsInRole(WindowsBuiltInRole.Administrator) Then
            Status = USER_PRIV.USER_PRIV_ADMIN
        ElseIf Prinzipal.IsInRole(WindowsBuiltInRole.PowerUser) Then
            Status = USER_PRIV.USER_PRIV_POWERUSER
        ElseIf Prinzipal.IsInRole(WindowsBuiltInRole.User) Then
            Status = USER_PRIV.USER_PRIV_USER
        ElseIf Prinzipal.IsInRole(WindowsBuiltInRole.Guest) Then
            Status = USER_PRIV.USER_PRIV_GUEST
        End If

        Return Status
    End Function

    'Alte Betriebssystemermittlung
    Public Function GetOSVersion() As String
        ' Maps only the listed NT and 9x versions; any other value, such as major 6 or 10, returns
        ' "".
        Dim osInfo As OperatingSystem = Environment.OSVersion
        Dim vs As Version = osInfo.Version
        Dim Ergebnis As String = ""

        If osInfo.Platform = PlatformID.Win32NT Then
            Select Case vs.Major
                Case 3
                    Ergebnis = CStr(IIf(vs.Minor = 51, "WinNT3.51", "WinNT3"))
                Case 4
                    Ergebnis = "WinNT4"
                Case 5
                    Ergebnis = CStr(IIf(vs.Minor = 0, "Win2000", "WinXP"))
            End Select
        ElseIf osInfo.Platform = PlatformID.Win32Windows Then
            Select Case vs.Minor
                Case 0
                    Ergebnis = "Win95"
                Case 10
                    Ergebnis = "Win98"
                ' CInt("90") is 90, the minor number reported for Windows ME.
                Case CInt("90")
                    Ergebnis = "WinME"
            End Select
        End If

        Return Ergebnis
    End Function

    'Betriebssystem über My.Computer und die Registry ermitteln
    Public Function GetOSVersionNeu(MitArchitektur As Boolean, ByRef WinVersion As String) As String
        ' Returns the full OS name joined to its version text by a comma, optionally with bitness,
        ' and passes a short name out through WinVersion. It also fills the global message text
        ' and the Utility_OSVersion and Utility_REGOSVersion values. The two Try blocks are
        ' independent: the first failing gives "<Error>", the second failing leaves WinVersion
        ' untouched.
        Dim OSName As String = ""
        Dim OSPlattform As String = ""
        Dim OSVersionText As String = ""
        Dim Speicher As String = ""
        Dim SpeicherMB As Integer
        Dim WinName As String = ""

        Try
            OSName = My.Computer.Info.OSFullName
            OSPlattform = My.Computer.Info.OSPlatform
            OSVersionText = My.Computer.Info.OSVersion
            ' Converts bytes to MB and rounds with CInt; 8,589,934,592 bytes gives 8192.
            SpeicherMB = CInt(My.Computer.Info.TotalPhysicalMemory / 1024.0 / 1024.0)
            Speicher = CStr(SpeicherMB) & " MB"

            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = "Betriebssystem : " & Utility_NL & OSName & Utility_NL & OSPlattform & Utility_NL & OSVersionText & Utility_NL

            OSName = OSName & "," & OSVersionText

            If MitArchitektur Then
                If Not Environment.Is64BitOperatingSystem Then
                    OSName = OSName & " (32 Bit)"
                Else
                    OSName = OSName & " (64 Bit)"
                End If
            End If
        Catch ex As Exception
            OSName = "<Error>"
        End Try

        Try
            Utility_OSVersion_major = Environment.OSVersion.Version.Major
            Utility_OSVersion_minor = Environment.OSVersion.Version.Minor
            Utility_OSVersion_build = Environment.OSVersion.Version.Build

            ' "-/-" remains when no row matches; the registry checks below can still replace it.
            WinName = "-/-"
            ' The rows match Environment.OSVersion exactly by major, minor and, where given,
            ' build, so for example 6.2 with a build other than 9200 stays "-/-".
            If Utility_OSVersion_major = 4 AndAlso Utility_OSVersion_minor = 0 AndAlso Utility_OSVersion_build = 950 Then
                WinName = "Win95 Release 1"
            ElseIf Utility_OSVersion_major = 4 AndAlso Utility_OSVersion_minor = 0 AndAlso Utility_OSVersion_build = 1111 Then
                WinName = "Win95 Release 2"
            ElseIf Utility_OSVersion_major = 4 AndAlso Utility_OSVersion_minor = 3 AndAlso (Utility_OSVersion_build = 1212 OrElse Utility_OSVersion_build = 1213 OrElse Utility_OSVersion_build = 1214) Then
                WinName = "Win95 Release 2.1"
            ElseIf Utility_OSVersion_major = 4 AndAlso Utility_OSVersion_minor = 10 AndAlso Utility_OSVersion_build = 1998 Then
                WinName = "Win98"
            ElseIf Utility_OSVersion_major = 4 AndAlso Utility_OSVersion_minor = 10 AndAlso Utility_OSVersion_build = 2222 Then
                WinName = "Win98 Second Edition"
            ElseIf Utility_OSVersion_major = 4 AndAlso Utility_OSVersion_minor = 90 Then
                WinName = "WinMe"
            ElseIf Utility_OSVersion_major = 5 AndAlso Utility_OSVersion_minor = 0 Then
                WinName = "Win2000"
            ElseIf Utility_OSVersion_major = 5 AndAlso Utility_OSVersion_minor = 1 AndAlso Utility_OSVersion_build = 2600 Then
                WinName = "WinXP"
            ElseIf Utility_OSVersion_major = 6 AndAlso Utility_OSVersion_minor = 0 Then
                WinName = "Vista"
            ElseIf Utility_OSVersion_major = 6 AndAlso Utility_OSVersion_minor = 1 Then
                WinName = "Win7"
            ElseIf Utility_OSVersion_major = 6 AndAlso Utility_OSVersion_minor = 2 AndAlso Utility_OSVersion_build = 9200 Then
                WinName = "Win8"
            ElseIf Utility_OSVersion_major = 6 AndAlso Utility_OSVersion_minor = 3 AndAlso Utility_OSVersion_build = 9600 Then
                WinName = "Win8"
            ElseIf Utility_OSVersion_major = 10 AndAlso Utility_OSVersion_minor = 0 AndAlso Utility_OSVersion_build = 10240 Then
                WinName = "Win10"
            End If

            'Registry auswerten
            Dim Win10Kennung As Integer = 0
            ' "-" is returned for missing values. CStr turns a DWORD such as
            ' CurrentMajorVersionNumber 10 into "10", which the comparison below relies on.
            Dim Standard As Object = "-"
            Dim RegVersion As String = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "CurrentVersion", Standard))
            Dim RegMajor As String = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "CurrentMajorVersionNumber", Standard))
            Dim RegMinor As String = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "CurrentMinorVersionNumber", Standard))
            Dim RegBuild As String = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "CurrentBuild", Standard))
            Dim RegProductName As String = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "ProductName", Standard))

            Utility_REGOSVersion = RegVersion
            Utility_REGOSVersion_major = RegMajor
            Utility_REGOSVersion_minor = RegMinor
            Utility_REGOSVersion_build = RegBuild
            Utility_REGOSVersion_ProductName = RegProductName

            ' Registry results override the table above. CurrentVersion "6.3" with build "9600"
            ' gives "Win8", and CurrentMajorVersionNumber "10" gives "Win10 [R]" over every
            ' earlier result.
            If RegVersion = "6.3" AndAlso RegBuild = "9600" Then WinName = "Win8"
            If RegMajor = "10" Then Win10Kennung = -1
            If Win10Kennung = -1 Then WinName = "Win10 [R]"

            ' Reached only without an exception, otherwise the caller's WinVersion keeps its old
            ' value.
            WinVersion = WinName
        Catch ex As Exception

        End Try

        Return OSName
    End Function

#End Region

#Region "UTILITYBabsy32News"

    '28.08.2009
    Public Function UTILITYBabsy32News(woher As String) As Integer

        'Rückgabe: liest die Datei "BABSY32_News.DAT" aus dem Programmverzeichnis aus
        '       und guggt, ob der User diese NEWS - per NEWS_gelesen - schon gelesen hat.
        '       falls ja = 0: Nix mehr anzeigen
        '       falls nein = -1: die News bitte anzeigen
        'NEU neuer Parameter: woher
        '       "", "ALL","01","02" ==> alle Meldungen


        Dim Datei As String = ""
        ' Returns -1 when at least one news entry is unread and addressed to this user, otherwise
        ' 0. woher is normalised but not used for filtering further on.
        Dim Datei_NEWS As String = ""
        Dim fno As Integer
        Dim Satz As String = ""
        Dim Typ As String = ""
        Dim Order As String = ""
        Dim rc As Integer = 0

        Dim Aktion_Text As String = ""
        Dim User As String = ""

        Utility_ErrPos = "01:UTILITYBabsy32News"

        rc = 0


        woher = Trim(woher.ToUpper())

        ' "-/-" marks a missing network user name; the local user name then selects both the INI
        ' file and the name matched against news targets.
        If Utility_NWUserName = "-/-" Then
            Datei = Utility_ProgPfadDaten & Utility_UserName & ".INI"
            User = UCase(Utility_UserName)
        Else
            Datei = Utility_ProgPfadDaten & Utility_NWUserName & ".INI"
            User = UCase(Utility_NWUserName)
        End If

        Datei_NEWS = Utility_ProgPfadDaten & "BABSY32_NEWS.DAT"

        ' Without a news file the function returns its default value 0.
        If UTILITYFindeDatei(Datei_NEWS, "") = False Then Exit Function


        Try
            Utility_ErrPos = "02:UTILITYBabsy32News"

            fno = FreeFile()
            FileOpen(fno, Datei_NEWS, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

            Do While EOF(fno) = False
                Satz = Trim(LineInput(fno))

                Typ = Mid(Satz, 1, 1)
                ' Skips empty lines and lines starting with ";". The first five characters of
                ' every other line are the id looked up under NEWS_GELESEN, where "1" means read.
                If Typ = "" Or Typ = ";" Then
                    'Leerzeilen oder Kommentarzeilen nicht beachten
                Else
                    'Satz zerlegen:
                    Order = Mid(Satz, 1, 5)

                    'Prüfen, ob Ordernummer schon gelesen wurde
                    Call UTILITYLeseINIT(Datei, "NEWS_GELESEN", Order, "", Aktion_Text)
                    If Trim(Aktion_Text) = "1" Then
                        'gelesen
                        'naix
                    Else
                        'noch nicht gelesen

                        rc = -1

                        Dim posi As Integer
                        posi = InStr(Satz, "~")
                        ' Text after "~" lists target users. Without "~", an unread entry is shown
                        ' to everyone.
                        If posi > 0 Then
                            'Das "Klassefeld" ist gefüllt
                            'Enthält das geziehlte Klassefeld: Diktator, Allesleser, Inserenz, etc.
                            Aktion_Text = UCase(Mid(Satz, posi + 1))

                            ' Requires the user as a whole token: letters, digits, "_", ".", "$"
                            ' and "-" count as part of a name. With user "XYZ", "~ABC,XYZ" matches
                            ' but "~XYZW" does not; an empty user always matches.
                            posi = If(User = "" OrElse System.Text.RegularExpressions.Regex.IsMatch(Aktion_Text, "(^|[^\p{L}\p{Nd}_.$-])" & System.Text.RegularExpressions.Regex.Escape(User) & "($|[^\p{L}\p{Nd}_.$-])"), 1, 0)
                            If posi = 0 Then
                                ' The entry belongs to someone else, so rc is reset and the search
                                ' continues with the next line.
                                rc = 0
                                Continue Do
                            End If
                        End If

                        'Sobald erste Meldung gefunden, dann raus hier
                        Exit Try

                    End If 'If Trim(Aktion_Text) = "1" Then

                End If 'If Typ = "" Or Typ = ";" Then

            Loop 'Do While EOF(fno) = False

            ' Reached only when the loop ends without finding an entry; the Exit Try for a hit
            ' jumps past this close.
            FileClose(fno)

        Catch ex As Exception

        End Try

        Try
            ' Closes the file after the Exit Try for a hit or after an exception, and any error
            ' from closing twice is swallowed.
            FileClose(fno)
        Catch ex As Exception

        End Try

        Return rc


    End Function


#End Region


    Public Sub UtilityCheckWordAndEXCEL()

        'WordTest
        Try
            ' Each check has its own Try, so a failure in the first does not skip the second; when
            ' one throws, its flag keeps the previous value.
            If UTILITYWORDVorhanden(Utility_WORDVersionAusWORD) = -1 Then
                Utility_WORDVorhanden = -1
            Else
                Utility_WORDVorhanden = 0
            End If
        Catch ex As Exception

        End Try

        'ExcelTest
        Try
            If UTILITYEXCELVorhanden(Utility_EXCELVersionAusEXCEL) = -1 Then
                Utility_EXCELVorhanden = -1
            Else
                Utility_EXCELVorhanden = 0
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Sub BabsyInfoEintraegeThread()

#If Not Debug Then

        ' Compiled only when Debug is not defined, so in debug builds this Sub does nothing. It
        ' passes "ENummer first-name surname" and the program name with its full module version.
        BabsyInfoEintraege(Utility_ENummer & Space(1) & Utility_UserVorname & Space(1) & Utility_UserNachname, Utility_ProgName & " Version " & Utility_ModulVersionKomplett)

#End If

    End Sub


End Module
