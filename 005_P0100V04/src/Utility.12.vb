Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.ComponentModel
Imports System.Drawing.Color
Imports System.Drawing.SystemColors
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Module Utility
	
    ''' <summary>
    ''' Decides which program modules this installation may use, from a licence text decrypted out
    ''' of BABSY32.DLL in the program folder and from an encrypted registry value.
    ''' UTILITYModulErlaubt drives the flow. On its first call it has
    ''' UTILITYBabsy32_DLL_Entschluesseln fill the shared Utility_BABSY32_DLL_Datentext, reads user
    ''' details and permission flags from that text into module-level globals, and builds the
    ''' licence number from a PC identity. It then answers each module request from markers in the
    ''' same text. UTILITYBabsy32_DLL_Verschluesseln writes that text back with the same DES key and
    ''' IV, so the two routines must stay in step. The date helpers compare dotted German or
    ''' US-style dates with now or with each other.
    ''' </summary>
    Public NoLicensing As Boolean
	
	''' <summary>
	''' Assigned only inside UTILITYModulErlaubt, according to the [UPDATECOMPLETE] flag, so it
	''' stays empty until the licence text has been evaluated once.
	''' </summary>
	Public DefaultZipFilename As String
    Public Const DefaultZipFilenameKlein As String = "welvenor-valve-sizing-tool-en-5390226.zip"
    Public Const DefaultZipFilenameVollstaendig As String = "welvenor-valve-sizing-tool-en-5390226.zip gross"
	
	''' <summary>
	''' Feeds the PC identity used both by UTILITYModulErlaubt and by UTILITYUserKennung.
	''' </summary>
	Public Utility_Festplattennummer As Integer
	
		
	''' <summary>
	''' Returns -1 when the module is allowed and 0 when it is not. Flag is the module number that
	''' is looked up as a "[M]Pnnnn=1" marker, and a non-zero bCheckFilenameValid adds the
	''' program-name check. LizenzNummer and abgelaufen are outputs, and the listed Spezial names
	''' are always allowed.
	''' </summary>
	Public Function UTILITYModulErlaubt(ByVal Flag As Integer, ByVal bCheckFilenameValid As Integer, Optional ByVal Spezial As String = "", Optional ByRef LizenzNummer As String = "", Optional ByRef abgelaufen As String = "") As Integer
		
		Dim DiesePCKennung As String
		Dim ZuTestendeLizenzNummer As String
		Dim LNummer As String
		Dim ENummer As String
		Dim Nummer As String
		Dim UserName As String
		Dim neuUserName As String
		
		Dim pos As Integer
		Dim neupos As Integer

        Dim LBOHRUNG As String
		Dim LMATERIALDB As String
		Dim LTESTWERKSTOFF As String
		
		Dim DatumString As String
		Dim tempZahlString As String
		Dim bMitSchriftUpdate As Boolean
		Dim FlagString As String = ""
		Dim tempFIRMEN_KENNUNG As String
		
		Dim abc As String
		
		Dim tempFESTPLATTENNUMMER As String
		
		tempFESTPLATTENNUMMER = CStr(Utility_Festplattennummer)
		
		' From here on, every failing statement is skipped silently. A missing registry value or a
		' failed decrypt therefore leaves empty strings behind and does not stop the check.
		On Error Resume Next
		
		'Verschlüsselter Registrerungs-Aufruf
		UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGUSER", "", FlagString)
		tempFIRMEN_KENNUNG = UTILITYDecrypt(FlagString, 0)
		' The slash offset is found in the raw registry string but applied to the decrypted text.
		' The raw string is then cut to the part before the slash, and that part is decrypted
		' again into LNummer.
		pos = FlagString.IndexOf("/")
		If pos >= 0 Then
			tempFIRMEN_KENNUNG = tempFIRMEN_KENNUNG.Substring(pos + 1)
			FlagString = FlagString.Substring(0, pos)
		End If
		
		LNummer = UTILITYDecrypt(FlagString, 0)
		
		ZuTestendeLizenzNummer = Mid(CStr(FlagString & "/s+b3[G9kr8MjStYqI7]D*aLiR6-zgNufX2HpW'h0|TlBdoZvKFcCwQn:4UmOAx1JEyP5Ve"), 1, 80)
		
		tempFESTPLATTENNUMMER = Trim(CStr(Utility_Festplattennummer))
		
		ENummer = Trim(Utility_UserDomainName)
		UserName = Trim(Utility_PCName)
		
		' With disk number 1234, domain CORP and PC WS01 this gives "[1234]-[CORP]-[WS01]".
		DiesePCKennung = "[" & tempFESTPLATTENNUMMER & "]-[" & ENummer & "]-[" & UserName & "]"
		
		' Runs only while the shared licence text is empty, which is normally the first call;
		' later calls go straight to the permission test. If BABSY32.DLL is absent, the text stays
		' empty and this block runs again on every call.
		If Utility_BABSY32_DLL_Datentext = "" Then
			FlagString = Trim(UCase(Utility_ProgPfad & "BABSY32.DLL"))
			
			If UTILITYFindeDatei(FlagString, "") Then
				Call UTILITYBabsy32_DLL_Entschluesseln()
				
				' Puts the current user name, uppercased, into the licence text in place of the
				' placeholder line.
				Call UTILITYStringReplace("[SYSTEM]CODE3=MMUSTERMANN", "[SYSTEM]CODE3=" & UCase(Utility_UserName), Utility_BABSY32_DLL_Datentext)
				FlagString = UTILITYCrypt(Utility_BABSY32_DLL_Datentext, 2)
				
				Dim dummyName As String = ""
				Dim vorString As String
				Dim nachString As String
				Dim kurzString As String
				Dim mailString As String
				Dim pos1 As Integer
				Dim pos2 As Integer
				Dim pos_len As Integer
				
				vorString = "[VORNAME]="
				Utility_UserVorname = "kein Vorname"
				' IndexOf is 0-based but Mid is 1-based, hence the +1. For "X[VORNAME]=Abcd|":
				' pos1=1, pos2=15, the start becomes 1+10+1=12 and the length 15-12+1=4, which
				' yields "Abcd".
				pos1 = Utility_BABSY32_DLL_Datentext.IndexOf(vorString)
				' A key found at index 0 also takes the INI fallback. A key with no "|" after it
				' keeps the "kein ..." default and does not fall back.
				If pos1 > 0 Then
					pos2 = Utility_BABSY32_DLL_Datentext.IndexOf("|", pos1)
					If pos2 > 0 Then
						pos1 = pos1 + vorString.Length + 1
						pos_len = pos2 - pos1 + 1
						Utility_UserVorname = Mid(Utility_BABSY32_DLL_Datentext, pos1, pos_len)
					End If
				Else
					ReadAliasIni(Utility_ENummer, Utility_UserVorname, dummyName, dummyName, dummyName)
				End If
				
				nachString = "[NACHNAME]="
				Utility_UserNachname = "kein Nachname"
				pos1 = Utility_BABSY32_DLL_Datentext.IndexOf(nachString)
				If pos1 > 0 Then
					pos2 = Utility_BABSY32_DLL_Datentext.IndexOf("|", pos1)
					If pos2 > 0 Then
						pos1 = pos1 + nachString.Length + 1
						pos_len = pos2 - pos1 + 1
						Utility_UserNachname = Mid(Utility_BABSY32_DLL_Datentext, pos1, pos_len)
					End If
				Else
					ReadAliasIni(Utility_ENummer, dummyName, Utility_UserNachname, dummyName, dummyName)
				End If
				
				kurzString = "[KURZNAME]="
				Utility_UserKurzname = "kein Kurzname"
				pos1 = Utility_BABSY32_DLL_Datentext.IndexOf(kurzString)
				If pos1 > 0 Then
					pos2 = Utility_BABSY32_DLL_Datentext.IndexOf("|", pos1)
					If pos2 > 0 Then
						pos1 = pos1 + kurzString.Length + 1
						pos_len = pos2 - pos1 + 1
						Utility_UserKurzname = Mid(Utility_BABSY32_DLL_Datentext, pos1, pos_len)
					End If
				Else
					ReadAliasIni(Utility_ENummer, dummyName, dummyName, Utility_UserKurzname, dummyName)
				End If
				
				mailString = "[EMAIL]="
				Utility_UserEMail = "keine EMail"
				pos1 = Utility_BABSY32_DLL_Datentext.IndexOf(mailString)
				If pos1 > 0 Then
					pos2 = Utility_BABSY32_DLL_Datentext.IndexOf("|", pos1)
					If pos2 > 0 Then
						pos1 = pos1 + mailString.Length + 1
						pos_len = pos2 - pos1 + 1
						Utility_UserEMail = Mid(Utility_BABSY32_DLL_Datentext, pos1, pos_len)
					End If
				Else
					ReadAliasIni(Utility_ENummer, dummyName, dummyName, dummyName, Utility_UserEMail)
				End If
				
				' ERSTELLEN, UPDATENETZWERK and UPDATEINTERNET are granted unless the text says
				' "=0". PRUEFEN, TESTWERKSTOFF, MATERIALDB and DIKTATOR are granted only when it
				' says "=1".
				If InStr(Utility_BABSY32_DLL_Datentext, "[ERSTELLEN]=0") > 0 Then
					Utility_UserDarfErstellen = False
				Else
					Utility_UserDarfErstellen = True
				End If
				
				If InStr(Utility_BABSY32_DLL_Datentext, "[PRUEFEN]=1") > 0 Then
					Utility_UserDarfPruefen = True
				Else
					Utility_UserDarfPruefen = False
				End If
				
				' This flag also picks which update archive name DefaultZipFilename will hold.
				If InStr(Utility_BABSY32_DLL_Datentext, "[UPDATECOMPLETE]=1") > 0 Then
                    Utility_UserUpdateVollstaendig = True
                    DefaultZipFilename = DefaultZipFilenameVollstaendig
                Else
					Utility_UserUpdateVollstaendig = False
                    DefaultZipFilename = DefaultZipFilenameKlein
                End If
				
				If InStr(Utility_BABSY32_DLL_Datentext, "[UPDATENETZWERK]=0") > 0 Then
					Utility_UserUpdateViaNetzwerk = False
				Else
					Utility_UserUpdateViaNetzwerk = True
				End If
				
				If InStr(Utility_BABSY32_DLL_Datentext, "[UPDATEINTERNET]=0") > 0 Then
					Utility_UserUpdateViaInternet = False
				Else
					Utility_UserUpdateViaInternet = True
				End If
				
				If InStr(Utility_BABSY32_DLL_Datentext, "[TESTWERKSTOFF]=1") > 0 Then
					Utility_UserDarfTestwerkstoffe = True
				Else
					Utility_UserDarfTestwerkstoffe = False
				End If
				
				If InStr(Utility_BABSY32_DLL_Datentext, "[MATERIALDB]=1") > 0 Then
					Utility_UserDarfMaterialDBBearbeiten = True
				Else
					Utility_UserDarfMaterialDBBearbeiten = False
				End If
				
				' -1 here later lets every module through, because the file-name and marker checks
				' are skipped.
				If InStr(Utility_BABSY32_DLL_Datentext, "[DIKTATOR]=1") > 0 Then
					Utility_Diktator = -1
				Else
					Utility_Diktator = 0
				End If
				
				Call BABSY32_USER_DAT_auswerten()
				
				' Encrypts again after the evaluation call, so the licence number carries the text
				' as it stands at this point.
				FlagString = UTILITYCrypt(Utility_BABSY32_DLL_Datentext, 2)
			Else
				' With no DLL, the decrypted registry part plus a marker is encrypted in place of
				' the licence text.
				FlagString = FlagString & "|NoDLL"
				FlagString = UTILITYCrypt(FlagString, 2)
			End If
			LNummer = UTILITYCrypt(DiesePCKennung, 1)
			' Pads the encrypted PC identity with a fixed filler and cuts it to 80 characters,
			' which gives the licence number a fixed-length prefix before the appended text.
			LNummer = Mid(CStr(LNummer & "/s+b3[G9kr8MjStYqI7]D*aLiR6-zgNufX2HpW'h0|TlBdoZvKFcCwQn:4UmOAx1JEyP5Ve"), 1, 80)
			
			UTILITY_LizenzNummer = LNummer & FlagString
			LizenzNummer = UTILITY_LizenzNummer
			UTILITY_Register_Datum = "00000000"
			UTILITY_Register_AnzahlTage = "0000"
			UTILITY_Register_LNr = "00000"
			UTILITY_Register_AblaufDatum = "00.00.0000"
			
			' Characters 1-8, 9-12 and 13-17 of the decrypted registry part hold date, day count
			' and number. A short or empty value yields short or empty strings, not the zero
			' placeholders; AblaufDatum keeps its placeholder here.
			UTILITY_Register_Datum = Mid(tempFIRMEN_KENNUNG, 1, 8)
			UTILITY_Register_AnzahlTage = Mid(tempFIRMEN_KENNUNG, 9, 4)
			UTILITY_Register_LNr = Mid(tempFIRMEN_KENNUNG, 13, 5)
			
			UTILITY_Register_LNr = Mid(tempFIRMEN_KENNUNG, 13, 5)
			
			' The expiry result reaches the caller only through the ByRef abgelaufen.
			Call UTILITYModulAbgelaufen(DiesePCKennung, Spezial, abgelaufen)
			
			Call UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "SYSTEM", "RegistrierDatum", UTILITY_Register_Datum)
			Call UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "SYSTEM", "AblaufDatum", UTILITY_Register_AblaufDatum)
			Call UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "SYSTEM", "AnzahlTage", UTILITY_Register_AnzahlTage)
			
			If Utility_WelvenorNetz = True Then
				' Die Daten an WelvenorAG schicken
                Dim myNewThreadDWFieber As New System.Threading.Thread(AddressOf BabsyInfoEintraegeThread)
                myNewThreadDWFieber.Name = "BABSY32_AUFRUF_INFO"
                myNewThreadDWFieber.Start()
            End If
		End If
		
		' Kontrollieren ob Modul benutzt werden darf: Herausgabe eines Rückgabewertes
		UTILITYModulErlaubt = 0
		
		' These names are granted before any marker lookup, and the cover-sheet flag is set with
		' them.
		If Spezial = "BABSY32" Or Spezial = "CSHEET" Or Spezial = "FKWelvenorAG" Or Spezial = "REPORT" Or Spezial = "TMODUL" Then
			UTILITYModulErlaubt = -1
			Utility_Deckblatterlaubt = -1 'Deckblatt (und Report) sind immer erlaubt
		Else
			' Utility_Diktator holds 0 or -1, so comparing it with False selects the
			' non-privileged path.
			If Utility_Diktator = False Then
				If bCheckFilenameValid <> 0 Then
					Dim ProgName As String
					Dim Datenendung As String
					Dim neuProgName As String
					
					ProgName = ""
					ProgName = UCase(Utility_DatenDateiEndung)
					
					' For Utility_ProgName "P0100.EXE" the part before the first dot, "P0100",
					' must equal the uppercased data file extension, or the user sees a message
					' and the call returns 0.
					pos = InStr(Utility_ProgName, ".")
					neuProgName = ""
					neuProgName = UCase(Mid(Utility_ProgName, 1, pos - 1))
					If neuProgName <> ProgName Then
						Utility_Titel = UDIALOG(0, 0) & " [PROT]"
						Utility_Meldung = "Illegal" & Utility_NL & Utility_ProgName & " (" & ProgName & ")"
						Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
						UTILITYModulErlaubt = False
						Exit Function
					End If
				End If
			Else
				UTILITYModulErlaubt = -1
			End If
		End If
		
		' Not 0 is -1 in VB, so this lookup runs only when nothing above has granted access.
		If Not UTILITYModulErlaubt Then
			' Flag 51 becomes "[M]P0051=1".
			LBOHRUNG = "[M]P" & Format(Flag, "0000") & "=1"
			
			If InStr(Utility_BABSY32_DLL_Datentext, LBOHRUNG) > 0 Then
				UTILITYModulErlaubt = True
			ElseIf InStr(Utility_BABSY32_DLL_Datentext, "[M]PXXXX=1") > 0 Then
				Select Case Flag
					Case 1, 51, 100, 101, 102, 109
						UTILITYModulErlaubt = True
					Case Else
						UTILITYModulErlaubt = False
				End Select
			End If
		End If
    End Function

	''' <summary>
	''' Always returns -1. The identity built here uses braces and a leading user name, so it
	''' differs from DiesePCKennung in UTILITYModulErlaubt.
	''' </summary>
	Public Function UTILITYUserKennung(ByVal woher As String, ByRef UserKennung As String) As Integer
		' Diese Routine gibt eine User-Kennung zurück
		' für den aktuellen PC. Dafür werden benötigt:
		' UserName, PCName, DomainName& Festplattennummer. Sie werden zu
		' einem String vereint der später codiert wird, um BABSY32 zu benutzen.
		On Error Resume Next
		
		Utility_ErrPos = "01:UTILITYUserKennung"
		
		UTILITYUserKennung = True
		woher = Trim(UCase(woher))
		UserKennung = ""
		Utility_ErrPos = "02:UTILITYUserKennung"
		' User abc on PC ws01 in domain corp with disk 1234 gives "ABC{WS01}-{CORP}-{1234}".
		UserKennung = UCase(Utility_UserName) & "{" & UCase(Utility_PCName) & "}-{" & UCase(Utility_UserDomainName) & "}-{" & UCase(CStr(Utility_Festplattennummer)) & "}"
	End Function
	
	
	''' <summary>
	''' Returns -1 when the date is still valid and 0 with abgelaufen = "JA" when it is not. In
	''' "USB" mode a valid date returns the remaining hours instead.
	''' </summary>
	Public Function UTILITYDatumVergleichMitHeute(ByVal woher As String, ByVal Datum As String, ByRef abgelaufen As String) As Integer
		' woher ="" überprüft Hardware
		' woher ="USB" überprüft USB-Stick
		' woher <>"" überprüft Anzahl der Tage (d)
		Dim DifferenzDatum As Long
		Dim tempabgelaufen As Integer
		Dim dat As Date
		Dim UseCulture As System.Globalization.CultureInfo
		
		On Error Resume Next
		
		Utility_ErrPos = "01:UTILITYDatumVergleichMitHeute"
		
		UTILITYDatumVergleichMitHeute = True
		woher = Trim(UCase(woher))
		
		abgelaufen = ""
		Utility_ErrPos = "02:UTILITYDatumVergleichMitHeute"
		
		UseCulture = System.Threading.Thread.CurrentThread.CurrentCulture
		' The German culture makes CDate read dotted day.month.year text; the caller's culture is
		' restored at the end.
		System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("de-DE")
		
		' If parsing fails, dat keeps its default minimum date, so every mode then reports the
		' date as expired.
		dat = CDate(Datum)
		
		Utility_ErrPos = "03:UTILITYDatumVergleichMitHeute"
		
		If woher = "" Then
			' Hours from now to the date; a negative count means the date has passed, and only
			' this mode shows a message.
			DifferenzDatum = ((DateDiff("h", Now, dat)))
			If DifferenzDatum < 0 Then
				UTILITYDatumVergleichMitHeute = False
				abgelaufen = "JA"
				Utility_Titel = UDIALOG(0, 1) & " [MEE]"
				Utility_Meldung = UDIALOG(14, 100)
				Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
				
				System.Windows.Forms.Application.DoEvents()
				
			End If
		Else
			Utility_ErrPos = "04:UTILITYDatumVergleichMitHeute"
			If woher = "USB" Then
				DifferenzDatum = ((DateDiff("h", Now, dat)))
				UTILITYDatumVergleichMitHeute = CInt(DifferenzDatum)
				If DifferenzDatum < 0 Then
					UTILITYDatumVergleichMitHeute = False
					abgelaufen = "JA"
				End If
			Else
				Utility_ErrPos = "05:UTILITYDatumVergleichMitHeute"
				If woher <> "" Then
					' The limit in woher is compared with hours, not days, and as an absolute
					' value, so a date 800 hours ahead also expires under "720". A non-numeric
					' woher gives a limit of 0, which always expires.
					DifferenzDatum = ((DateDiff("h", Now, dat)))
					tempabgelaufen = CInt(Val(Math.Abs(DifferenzDatum)))
					If tempabgelaufen >= CInt(Val(woher)) Then
						UTILITYDatumVergleichMitHeute = False
						abgelaufen = "JA"
					End If
				Else
                End If
			End If
		End If
		
        Utility_ErrPos = "99:UTILITYDatumVergleichMitHeute"
		
		' Reached even after errors because of Resume Next, so the thread culture is always put
		' back.
		System.Threading.Thread.CurrentThread.CurrentCulture = UseCulture
		
	End Function
	
	
	''' <summary>
	''' Returns 0 only in the "" mode, when Datum2 lies before Datum1; all other woher values return
	''' -1. Both date strings are trimmed and may gain a time part, which the caller sees through
	''' ByRef.
	''' </summary>
	Public Function UTILITYDatumVergleich(ByVal woher As String, ByRef Datum1 As String, ByRef Datum2 As String, Optional ByRef stunden As Long = 0) As Integer
		
		' woher ="" überprüft Hardware
		' woher ="USB" überprüft USB-Stick
		' woher <>"" überprüft Anzahl der Tage (d)
		Dim DifferenzDatum As Long
		Dim tempabgelaufen As Integer
		Dim dat1 As Date
		Dim dat2 As Date
		Dim UseCulture As System.Globalization.CultureInfo
		
		On Error Resume Next
		
		Utility_ErrPos = "01:UTILITYDatumVergleich"
		
		UTILITYDatumVergleich = True
		
		' Angabe des Datum soll stimmen (ohne Uhr)
		
		woher = Trim(UCase(woher))
		Datum1 = Trim(Datum1)
		Datum2 = Trim(Datum2)
		
		Dim pos1 As Integer
		Dim pos2 As Integer
		Dim zeit1 As String
		Dim zeit2 As String
		
		pos1 = InStr(Datum1, " ")
		pos2 = InStr(Datum2, " ")
        
        'Wird bei dat1 keine Uhrzeit mitgeliefert (ein Leerzeichen), dannn wird die uhrzeit von dat2 verwendet
        If pos1 = 0 And pos2 > 0 Then
			' Copying the other value's time keeps a date-only value from counting as midnight
			' against a timed one.
			zeit2 = Trim(Mid(Datum2, pos2 + 1))
			Datum1 = Datum1 & " " & zeit2
		End If
		
		'Wird bei dat2 keine Uhrzeit mitgeliefert (ein Leerzeichen), dann wird die Uhrzeit von dat1 verwendet
		If pos1 > 0 And pos2 = 0 Then
			zeit1 = Trim(Mid(Datum1, pos1 + 1))
			Datum2 = Datum2 & " " & zeit1
		End If

        'Abfangen; da wenn die Funktion "CDATE" mit der deutschen Datumsversion gestartet wird, ein englisches Datum nicht umgewandelt werden kann.
        If InStr(Datum1, ".") Then
            ' A parse failure is skipped by Resume Next and leaves the default minimum date in
            ' place.
            dat1 = DateTime.Parse(Datum1, New System.Globalization.CultureInfo("de-DE"), Globalization.DateTimeStyles.None)
        Else
            dat1 = DateTime.Parse(Datum1, New System.Globalization.CultureInfo("en-US"), Globalization.DateTimeStyles.None)
        End If

        'Abfangen; da wenn die Funktion "CDATE" mit der deutschen Datumsversion gestartet wird, ein englisches Datum nicht umgewandelt werden kann.
        If InStr(Datum2, ".") Then
            dat2 = DateTime.Parse(Datum2, New System.Globalization.CultureInfo("de-DE"), Globalization.DateTimeStyles.None)
        Else
            dat2 = DateTime.Parse(Datum2, New System.Globalization.CultureInfo("en-US"), Globalization.DateTimeStyles.None)
        End If


        Utility_ErrPos = "02:UTILITYDatumVergleich"
		
		UseCulture = System.Threading.Thread.CurrentThread.CurrentCulture
		
		System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("de-DE")
		
		Dim tempdat1 As Date
		Dim tempdat2 As Date
		
		tempdat1 = dat1
		tempdat2 = dat2
		
		Utility_ErrPos = "03:UTILITYDatumVergleich"
		
		If woher = "" Then
			' DateDiff does not depend on the thread culture, so the culture switch above affects
			' only code that runs inside this window.
			DifferenzDatum = ((DateDiff("h", tempdat1, tempdat2)))
			If DifferenzDatum < 0 Then
				UTILITYDatumVergleich = False
			End If
		End If

        Utility_ErrPos = "99:UTILITYDatumVergleich"

		System.Threading.Thread.CurrentThread.CurrentCulture = UseCulture
	End Function
	
	
	''' <summary>
	''' Fills the shared licence text from the first line of BABSY32.DLL, or leaves it empty when
	''' licensing is switched off or reading fails.
	''' </summary>
	Public Sub UTILITYBabsy32_DLL_Entschluesseln()
		Dim DefaultPasswort As String
		Dim tmp As String
		Dim DESProvider As New System.Security.Cryptography.DESCryptoServiceProvider
		Dim fs_Renamed As System.IO.FileStream
		Dim cs_Renamed As System.Security.Cryptography.CryptoStream
		Dim sr_Renamed As System.IO.StreamReader
        Dim tempwert As String = ""

        ' A specific value of this development registry entry turns off all file access below.
        NoLicensing = False
        UTILITYLeseVBREG("", "ENTWICKLUNG", "LizensierungAushebeln", "", tempwert)
        If Trim(tempwert) = "Lindqvist" Then
            NoLicensing = True
        End If

		' Datei BABSY32.DLL entschlüsseln -> DS
		
		Utility_ErrPos = "01:Init[1]"
		DefaultPasswort = "CHANGEME"
		
		' Cleared first, so that any exit without a successful read leaves the text empty.
		Utility_BABSY32_DLL_Datentext = ""
		
		tmp = Trim(UCase((Utility_ProgPfad & "BABSY32.DLL")))
		
		If NoLicensing Then
			UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "SystemDLL", "[" & Now() & "]" & tmp & " <- Licensing deactivated")
			UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "DLL", "SystemDLL", "[" & Now() & "]" & tmp & " <- Licensing deactivated")
		ElseIf UTILITYFindeDatei(tmp, "") Then
			UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "SystemDLL", "[" & Now() & "]" & tmp & " <- SytemDLL ist vorhanden")
			UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "DLL", "SystemDLL", "[" & Now() & "]" & tmp & " <- SytemDLL ist vorhanden")
		Else
			UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "SystemDLL", "[" & Now() & "]" & tmp & " <- SytemDLL ist NICHT vorhanden, wird aber gebraucht")
			UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "DLL", "SystemDLL", "[" & Now() & "]" & tmp & " <- SytemDLL ist NICHT vorhanden, wird aber gebraucht")
		End If
		
		On Error Resume Next
		If NoLicensing = False Then
			' Clears attributes such as read-only; a missing file is ignored because Resume Next
			' is active.
			File.SetAttributes(tmp, IO.FileAttributes.Normal)
		End If
		
		On Error GoTo Init_Error
		Utility_ErrPos = "02:Init[1]"
		With DESProvider
			' Key and IV must match those in UTILITYBabsy32_DLL_Verschluesseln, or the file cannot
			' be read back.
			.Key = System.Text.Encoding.ASCII.GetBytes(DefaultPasswort)
			.IV = System.Text.Encoding.ASCII.GetBytes("12345678")
		End With
		
        If NoLicensing = False Then
            Utility_ErrPos = "03:Init[1]"
            fs_Renamed = New System.IO.FileStream(tmp, FileMode.Open)
            Utility_ErrPos = "04:Init[1]"
            Utility_ErrPos = "05:Init[1]"
            cs_Renamed = New System.Security.Cryptography.CryptoStream(fs_Renamed, DESProvider.CreateDecryptor(), CryptoStreamMode.Read)
            Utility_ErrPos = "06:Init[1]"
            sr_Renamed = New System.IO.StreamReader(cs_Renamed)
            Utility_ErrPos = "07:Init[1]"
            ' Only the first line is read, so the stored licence text must be a single line.
            Utility_BABSY32_DLL_Datentext = sr_Renamed.ReadLine
            Utility_ErrPos = "08:Init[1]"
            sr_Renamed.Close()
        End If
		
		Exit Sub
		
Init_Error: 
		' The error is shown only when the running program is BABSY32.EXE; other programs continue
		' silently with an empty text.
		If UCase(Trim(Utility_ProgName)) = "BABSY32.EXE" Then
			Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
			Utility_Meldung = UDIALOG(0, 9) & Utility_NL
			Utility_Meldung = Utility_Meldung & Err.Description
			Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
		End If
        
    End Sub
	
	
    ''' <summary>
    ''' Replaces BABSY32.DLL with Datentext, encrypted in the form that
    ''' UTILITYBabsy32_DLL_Entschluesseln reads back.
    ''' </summary>
    Public Sub UTILITYBabsy32_DLL_Verschluesseln(ByVal Datentext As String)
        Dim tmp As String = ""
        Dim DefaultPasswort As String
        Dim DESProvider As System.Security.Cryptography.DESCryptoServiceProvider
        Dim fs As System.IO.FileStream
        Dim sw As System.IO.StreamWriter
        Dim cs As System.Security.Cryptography.CryptoStream
        '
        '--- VERSCHLÜSSELN DER DATEI BABSY32.DLL

        DefaultPasswort = "CHANGEME"

        Try
            Utility_ErrPos = "01:Init[4]"
            tmp = Trim(UCase(Utility_ProgPfad & "BABSY32.DLL"))
            If UTILITYFindeDatei(tmp, "") Then
                File.SetAttributes(tmp, FileAttributes.Normal)
                ' A failed delete only shows a message; the write below still runs, and
                ' FileMode.Create would overwrite the file anyway.
                Kill((tmp))
            End If
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Try
            Utility_ErrPos = "02:Init[4]"
            DESProvider = New System.Security.Cryptography.DESCryptoServiceProvider
            With DESProvider
                .Key = System.Text.Encoding.ASCII.GetBytes(DefaultPasswort)
                .IV = System.Text.Encoding.ASCII.GetBytes("12345678")
            End With

            fs = New System.IO.FileStream(tmp, FileMode.Create)
            cs = New System.Security.Cryptography.CryptoStream(fs, DESProvider.CreateEncryptor, System.Security.Cryptography.CryptoStreamMode.Write)

            sw = New StreamWriter(cs)
            sw.Write(Datentext)
            ' Closing the writer also closes the CryptoStream, which writes the final padded
            ' block. Without it, the file could not be decrypted.
            sw.Close()
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub


	''' <summary>
	''' Runs UTILITYMaterialKopieren for every program except BABSY32 itself.
	''' </summary>
	Public Sub UTILITYMaterialKopierenX()
		
		Dim ProgName As String
		
		Utility_ErrPos = "01:UTILITYMaterialKopierenX"
		
		ProgName = Trim(UCase(Utility_ProgName))
		Call UTILITYStringReplace(".EXE", "", ProgName)
		
		' ".EXE" was removed from the name above, so "BABSY32.EXE" matches here in any letter
		' case.
		If ProgName = "BABSY32" Then Exit Sub
		
		Utility_ErrPos = "02:UTILITYMaterialKopierenX"
		
		Utility_ErrPos = "03:UTILITYMaterialKopierenX"
		Call UTILITYMaterialKopieren()
		
	End Sub
	
End Module
