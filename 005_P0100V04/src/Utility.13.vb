' Groups three routines that share the Utility globals for paths, info temp files and registration
' fields. UTILITYMaterialKopieren copies files from the directory in Utility_WerkstoffDatenPfad
' into Utility_Lokal_WerkstoffDatenPfad when an INI switch allows it, and logs each copy.
' UTILITYStatistik appends sections to Utility_TEMPDateiAllInfo and mirrors the same entries into
' Utility_Statistik_Datentext. On the Welvenor network these list each program file with its time,
' version and size. Otherwise they list registry flags that match and each EXE version.
' UTILITYModulAbgelaufen rebuilds the registration date and day count, from the registry if
' needed, and reports through its ByRef argument whether that period has ended.
Option Strict Off
Option Explicit On

Partial Module Utility
	
	
















	
	''' <summary>
	''' Copies files one way, from the shared directory into the local one, and never deletes
	''' anything locally. Each new or replaced file gets a line in the MATERIAL section of
	''' Utility_TEMPDateiAllInfoMaterial, keyed by its file name.
	''' </summary>
	Public Sub UTILITYMaterialKopieren()
		
		Dim bstr_P0100VerzeichnisUCS As String
		Dim bstr_LokalerUCSVerzeichnis As String
		Dim bstr_FileNew As String
		Dim bstr_FileOld As String
		Dim bstr_FileNameDir As String
		Dim bstr_UtcModDateiNEU As String
		Dim bstr_UtcModDateiALT As String
		Dim lng_LTDatum As Long
		Dim bstr_Msg As String
		Dim bstr_Reporter As String
		Dim bstr_UserName As String
		Dim bstr_File As String
		
		' With Resume Next, a failed read, copy or time lookup does not stop the loop, so one
		' locked file is skipped while the others are still handled.
		On Error Resume Next
		
		Utility_ErrPos = "01:UTILITYMaterialKopieren"
		bstr_UserName = Utility_NWUserName
		bstr_Reporter = Utility_ProgPfadDaten & "BABSY32.INI"
		' The user name is the INI section. When the MaterialCopy key is missing, the default
		' FALSE applies, so copying happens only when the key is set to another value.
		UTILITYLeseINIT(bstr_Reporter, bstr_UserName, "MaterialCopy", "FALSE", bstr_Msg)
		bstr_Msg = Trim(UCase(bstr_Msg))
		If bstr_Msg = "FALSE" Then Exit Sub
		Utility_ErrPos = "02:UTILITYMaterialKopieren"
		bstr_P0100VerzeichnisUCS = UCase(Utility_WerkstoffDatenPfad)
		bstr_LokalerUCSVerzeichnis = UCase(Utility_Lokal_WerkstoffDatenPfad)
		
		' The run's start time, module and both directories are written before the loop. The log
		' then shows the attempt even when no file is copied.
		UTILITYSchreibeINIT(Utility_TEMPDateiAllInfoMaterial, "MATERIAL", "LetzteAktion", Now)
		UTILITYSchreibeINIT(Utility_TEMPDateiAllInfoMaterial, "MATERIAL", "Modul", Utility_ProgName)
		UTILITYSchreibeINIT(Utility_TEMPDateiAllInfoMaterial, "MATERIAL", "Von", bstr_P0100VerzeichnisUCS)
		UTILITYSchreibeINIT(Utility_TEMPDateiAllInfoMaterial, "MATERIAL", "Nach", bstr_LokalerUCSVerzeichnis)
		For	Each bstr_File In System.IO.Directory.GetFiles(bstr_P0100VerzeichnisUCS, "*.*")
			bstr_FileOld = bstr_File.ToUpper
			bstr_FileNameDir = System.IO.Path.GetFileName(bstr_FileOld)
			' Plain concatenation with no separator, so the local directory value must already end
			' with a path separator.
			bstr_FileNew = bstr_LokalerUCSVerzeichnis & bstr_FileNameDir
			' When UTILITYFindeDatei reports no local file, the copy runs without overwrite. Its
			' log value is marked NEU; replacements further down are marked Austausch.
			If UTILITYFindeDatei(bstr_FileNew, "") = False Then
				System.IO.File.Copy(bstr_FileOld, bstr_FileNew)
				UTILITYSchreibeINIT(Utility_TEMPDateiAllInfoMaterial, "MATERIAL", bstr_FileNameDir, "(NEU) -> " & bstr_FileNameDir)
			Else
				bstr_UtcModDateiALT = System.IO.File.GetLastWriteTime(bstr_FileOld)
				bstr_UtcModDateiNEU = System.IO.File.GetLastWriteTime(bstr_FileNew)
				' DateDiff counts minute boundaries from the local copy's time to the source's
				' time. With local 10:00 and source 10:05 the result is 5; reversed, it is -5. The
				' times pass through strings first, so they are compared at the precision of that
				' text.
				lng_LTDatum = DateDiff("n", bstr_UtcModDateiNEU, bstr_UtcModDateiALT)
				' A negative value (local copy newer) and a positive value (source newer) both
				' overwrite the local file. Only a result of 0, meaning the same minute, leaves it
				' as it is.
				If lng_LTDatum < 0 Then
					System.IO.File.Copy(bstr_FileOld, bstr_FileNew, True)
					UTILITYSchreibeINIT(Utility_TEMPDateiAllInfoMaterial, "MATERIAL", bstr_FileNameDir, "(Austausch) -> " & bstr_FileNameDir)
				End If
				If lng_LTDatum = 0 Then
				End If
				If lng_LTDatum > 0 Then
					System.IO.File.Copy(bstr_FileOld, bstr_FileNew, True)
					UTILITYSchreibeINIT(Utility_TEMPDateiAllInfoMaterial, "MATERIAL", bstr_FileNameDir, "(Austausch) -> " & bstr_FileNameDir)
				End If
			End If
		Next 
		Utility_ErrPos = "99:UTILITYMaterialKopieren"
	End Sub
	
	''' <summary>
	''' The branch depends on Utility_WelvenorNetz. The network branch adds a file listing only when
	''' the user's INI key WelvenorNetzStatistik reads TRUE. The other branch always writes a flag
	''' section and an EXE version section. The file is opened in Append mode, so every call adds
	''' new sections below the ones already there.
	''' </summary>
	Public Sub UTILITYStatistik()
		'--------------------------------------------------------
		'Name: UTILITYStatistik
		'Funktion: Schreibt alle Statistiken in eine Datei für Maintainence Routinen.
		'--------------------------------------------------------

		Dim bstr_Daten As String
		Dim bstr_Inhalt As String
		Dim bstr_Result As String
		Dim bstr_Search As String
		Dim bint_BitSize As Integer
		Dim bint_FileNum As Integer
		Dim bstr_Flag As String
		Dim bstr_DataReadString As Integer
		Dim bint_Zaehler As Integer

		Dim bstr_File As String = ""

		Dim dobj_VersionFile As System.Diagnostics.FileVersionInfo
		Dim bobj_FileSysObj As Object
		Dim dobj_FileVersion As Object


		Utility_ErrPos = "01:UTILITYStatistik"
		If Utility_WelvenorNetz = True Then
			Dim bstr_Found As String
			bstr_Found = "FALSE"
			' A failed INI read is swallowed here, and bstr_Found keeps FALSE, so no statistics
			' are written.
			Try
				bstr_Daten = Utility_ProgPfadDaten & "BABSY32.INI"
				Dim bstr_UserName As String : bstr_UserName = Utility_NWUserName
				UTILITYLeseINIT(bstr_Daten, bstr_UserName, "WelvenorNetzStatistik", "FALSE", bstr_Found)
				bstr_Found = Trim(UCase(bstr_Found))
			Catch
			End Try
			If bstr_Found = "TRUE" Then
				Utility_Statistik_Datentext = ""
				' A late-bound FileSystemObject is used only for each file's size. Version data
				' comes from FileVersionInfo.
				bobj_FileSysObj = CreateObject("Scripting.FileSystemObject")
				bint_FileNum = FreeFile

				FileOpen(bint_FileNum, Utility_TEMPDateiAllInfo, OpenMode.Append, OpenAccess.Write)
				PrintLine((bint_FileNum), "[MODULVORHANDEN]")
				PrintLine((bint_FileNum), "ModulPfad=" & Utility_ProgPfad)

				For Each bstr_File In System.IO.Directory.GetFiles(Utility_ProgPfad, "*.*")
					bstr_Inhalt = bstr_File.ToUpper
					bstr_Result = bstr_Inhalt
					' The upper-cased full name is passed to UTILITYStringReplace with the program
					' path and an empty replacement. The result is the key text before the equals
					' sign.
					UTILITYStringReplace(Utility_ProgPfad, "", bstr_Result)

					bstr_Search = System.IO.File.GetLastWriteTime(bstr_Inhalt)

					' Mid after padding gives fixed-width columns. The name is padded or cut to 40
					' characters and the write time to 19, so the equals sign always sits at
					' column 41.
					bstr_Daten = Mid(bstr_Result & Space(40), 1, 40) & "=" & Mid(bstr_Search & Space(19), 1, 19)

					dobj_VersionFile = System.Diagnostics.FileVersionInfo.GetVersionInfo(bstr_Inhalt)

					bstr_Daten = bstr_Daten & "|" & Mid(dobj_VersionFile.FileVersion & Space(20), 1, 20)

					dobj_FileVersion = bobj_FileSysObj.getfile(bstr_Inhalt)
					' Int rounds down, so a 5000-byte file shows as 4 KB and anything under 1024
					' bytes as 0 KB.
					bstr_Search = Int(dobj_FileVersion.size / 1024)

					bstr_Daten = bstr_Daten & "|" & bstr_Search & " KB"
					PrintLine((bint_FileNum), bstr_Daten)
				Next
				FileClose(bint_FileNum)
				Try
					bobj_FileSysObj = Nothing
					dobj_FileVersion = Nothing
				Catch
				End Try
			End If
		Else
			Utility_ErrPos = "02:UTILITYStatistik"
			' The text starts with a pipe. Each match adds an entry such as [M1]NAME=True|, and
			' another pipe marks the start of the EXE section.
			Utility_Statistik_Datentext = "|"
			bint_FileNum = FreeFile
			FileOpen(bint_FileNum, Utility_TEMPDateiAllInfo, OpenMode.Append, OpenAccess.Write)
			PrintLine((bint_FileNum), "[MODULERLAUBT]")
			'für die Statistik VBReg:  BABSY32 INIT  und
			'                          BABSY32 \SOFTWARE\VB and VBA program settings\BABSY32
			'                          EinstellungenNT
			bstr_Daten = "BABSY32="
			' For the value 9999 the last bracket applies and the width is 4, the digit count of
			' Hex(9999). So four characters from position 77 of the registry value must equal that
			' hex text for the line to be written.
			bstr_DataReadString = 9999
			bint_Zaehler = 77
			If bstr_DataReadString >= 0 And bstr_DataReadString <= WORDGray - 1 Then bint_BitSize = 1
			If bstr_DataReadString >= WORDGray And bstr_DataReadString <= 255 Then bint_BitSize = 2
			If bstr_DataReadString >= 256 And bstr_DataReadString <= 4095 Then bint_BitSize = 3
			If bstr_DataReadString >= 4096 And bstr_DataReadString <= 9999 Then bint_BitSize = 4
			bstr_Search = UCase(Hex(bstr_DataReadString))
			' If the value is shorter than 77 characters, Mid returns an empty string, the
			' comparison fails, and nothing is written for this name.
			UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGXXXX", "", bstr_Inhalt)
			bstr_Result = UCase(Mid(bstr_Inhalt, bint_Zaehler, bint_BitSize))
			If bstr_Result = bstr_Search Then
				bstr_Daten = bstr_Daten & "True"
				PrintLine((bint_FileNum), bstr_Daten)
				Utility_Statistik_Datentext = Utility_Statistik_Datentext & "[M1]" & bstr_Daten & "|"
			End If

			' CSHEET, REPORT and TMODUL all read the value FLAGWWWW and apply the same position
			' and width test, so they either match together or fail together.
			bstr_Daten = "CSHEET="
			bstr_DataReadString = 9999
			bint_Zaehler = 77
			If bstr_DataReadString >= 0 And bstr_DataReadString <= WORDGray - 1 Then bint_BitSize = 1
			If bstr_DataReadString >= WORDGray And bstr_DataReadString <= 255 Then bint_BitSize = 2
			If bstr_DataReadString >= 256 And bstr_DataReadString <= 4095 Then bint_BitSize = 3
			If bstr_DataReadString >= 4096 And bstr_DataReadString <= 9999 Then bint_BitSize = 4
			bstr_Search = UCase(Hex(bstr_DataReadString))
			UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGWWWW", "", bstr_Inhalt)
			bstr_Result = UCase(Mid(bstr_Inhalt, bint_Zaehler, bint_BitSize))
			If bstr_Result = bstr_Search Then
				bstr_Daten = bstr_Daten & "True"
				PrintLine((bint_FileNum), bstr_Daten)
				Utility_Statistik_Datentext = Utility_Statistik_Datentext & "[M1]" & bstr_Daten & "|"
			End If

			bstr_Daten = "REPORT="
			bstr_DataReadString = 9999
			bint_Zaehler = 77
			If bstr_DataReadString >= 0 And bstr_DataReadString <= WORDGray - 1 Then bint_BitSize = 1
			If bstr_DataReadString >= WORDGray And bstr_DataReadString <= 255 Then bint_BitSize = 2
			If bstr_DataReadString >= 256 And bstr_DataReadString <= 4095 Then bint_BitSize = 3
			If bstr_DataReadString >= 4096 And bstr_DataReadString <= 9999 Then bint_BitSize = 4
			bstr_Search = UCase(Hex(bstr_DataReadString))
			UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGWWWW", "", bstr_Inhalt)
			bstr_Result = UCase(Mid(bstr_Inhalt, bint_Zaehler, bint_BitSize))
			If bstr_Result = bstr_Search Then
				bstr_Daten = bstr_Daten & "True"
				PrintLine((bint_FileNum), bstr_Daten)
				Utility_Statistik_Datentext = Utility_Statistik_Datentext & "[M1]" & bstr_Daten & "|"
			End If

			bstr_Daten = "TMODUL="
			bstr_DataReadString = 9999
			bint_Zaehler = 77
			If bstr_DataReadString >= 0 And bstr_DataReadString <= WORDGray - 1 Then bint_BitSize = 1
			If bstr_DataReadString >= WORDGray And bstr_DataReadString <= 255 Then bint_BitSize = 2
			If bstr_DataReadString >= 256 And bstr_DataReadString <= 4095 Then bint_BitSize = 3
			If bstr_DataReadString >= 4096 And bstr_DataReadString <= 9999 Then bint_BitSize = 4
			bstr_Search = UCase(Hex(bstr_DataReadString))
			UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGWWWW", "", bstr_Inhalt)
			bstr_Result = UCase(Mid(bstr_Inhalt, bint_Zaehler, bint_BitSize))
			If bstr_Result = bstr_Search Then
				bstr_Daten = bstr_Daten & "True"
				PrintLine((bint_FileNum), bstr_Daten)
				Utility_Statistik_Datentext = Utility_Statistik_Datentext & "[M1]" & bstr_Daten & "|"
			End If

			Dim bint_Nummer As Integer
			' Each number n reads the value FLAG plus n as four digits and compares Hex(n) at
			' position n. For n = 7 that means FLAG0007, position 7, written as P0007=True on a
			' match. Position 0 is moved to 1 because Mid does not accept a start below 1.
			For bint_Nummer = 0 To 79
				bstr_Daten = "P" & Format(bint_Nummer, "0000") & "="
				bstr_DataReadString = bint_Nummer
				bint_Zaehler = bint_Nummer
				If bint_Nummer = 0 Then bint_Zaehler = 1
				' The width brackets choose how many characters to compare. From 256 up the width
				' equals the number of hex digits in the value.
				If bstr_DataReadString >= 0 And bstr_DataReadString <= WORDGray - 1 Then bint_BitSize = 1
				If bstr_DataReadString >= WORDGray And bstr_DataReadString <= 255 Then bint_BitSize = 2
				If bstr_DataReadString >= 256 And bstr_DataReadString <= 4095 Then bint_BitSize = 3
				If bstr_DataReadString >= 4096 And bstr_DataReadString <= 9999 Then bint_BitSize = 4
				bstr_Search = UCase(Hex(bstr_DataReadString))
				bstr_Flag = "FLAG" & Format(bint_Nummer, "0000")
				UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, bstr_Flag, "", bstr_Inhalt)
				bstr_Result = UCase(Mid(bstr_Inhalt, bint_Zaehler, bint_BitSize))
				If bstr_Result = bstr_Search Then
					bstr_Daten = bstr_Daten & "True"
					PrintLine((bint_FileNum), bstr_Daten)
					Utility_Statistik_Datentext = Utility_Statistik_Datentext & "[M1]" & bstr_Daten & "|"
				End If
			Next 

			' Numbers 80 to 120 restart the position at 1, so 80 is compared at position 1 and 120
			' at position 41, each in its own FLAG value.
			For bint_Nummer = 80 To 120
				bstr_Daten = "P" & Format(bint_Nummer, "0000") & "="
				bstr_DataReadString = bint_Nummer
				bint_Zaehler = bint_Nummer - 79
				If bint_Nummer = 0 Then bint_Zaehler = 1
				If bstr_DataReadString >= 0 And bstr_DataReadString <= WORDGray - 1 Then bint_BitSize = 1
				If bstr_DataReadString >= WORDGray And bstr_DataReadString <= 255 Then bint_BitSize = 2
				If bstr_DataReadString >= 256 And bstr_DataReadString <= 4095 Then bint_BitSize = 3
				If bstr_DataReadString >= 4096 And bstr_DataReadString <= 9999 Then bint_BitSize = 4
				bstr_Search = UCase(Hex(bstr_DataReadString))
				bstr_Flag = "FLAG" & Format(bint_Nummer, "0000")
				UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, bstr_Flag, "", bstr_Inhalt)
				bstr_Result = UCase(Mid(bstr_Inhalt, bint_Zaehler, bint_BitSize))
				If bstr_Result = bstr_Search Then
					bstr_Daten = bstr_Daten & "True"
					PrintLine((bint_FileNum), bstr_Daten)
					Utility_Statistik_Datentext = Utility_Statistik_Datentext & "[M1]" & bstr_Daten & "|"
				End If
			Next 
			PrintLine((bint_FileNum), "")
			FileClose(bint_FileNum)
			'Druck ist nicht dabei

			Utility_Statistik_Datentext = Utility_Statistik_Datentext & "|"
			bint_FileNum = FreeFile
			FileOpen(bint_FileNum, Utility_TEMPDateiAllInfo, OpenMode.Append, OpenAccess.Write)
			PrintLine((bint_FileNum), "[MODULVORHANDEN]")
			PrintLine((bint_FileNum), "ModulPfad=" & Utility_ProgPfad)

			' Only EXE files are listed here. Their key goes through the same UTILITYStringReplace
			' call, and each line is added to the text with a [P1] tag.
			For	Each bstr_File In System.IO.Directory.GetFiles(Utility_ProgPfad, "*.EXE")
				bstr_Inhalt = bstr_File.ToUpper
				dobj_VersionFile = System.Diagnostics.FileVersionInfo.GetVersionInfo(bstr_Inhalt)
				bstr_Daten = bstr_Inhalt & "=" & dobj_VersionFile.FileVersion
				UTILITYStringReplace(Utility_ProgPfad, "", bstr_Daten)
				PrintLine((bint_FileNum), bstr_Daten)
				Utility_Statistik_Datentext = Utility_Statistik_Datentext & "[P1]" & bstr_Daten & "|"
			Next 
			FileClose(bint_FileNum)


		End If
	End Sub
	
	
	''' <summary>
	''' Abgelaufen is set to JA when the registration period has ended or a development switch
	''' forces it, and is otherwise left empty. The global registration date and expiry date are
	''' rewritten as culture-formatted date strings as a side effect.
	''' </summary>
	Public Sub UTILITYModulAbgelaufen(ByVal kontrolle As String, ByVal Spezial As String, ByRef Abgelaufen As String)

		'------------------------------
		'   Analyse des Registry-Keys
		'------------------------------
		On Error Resume Next

		Dim bstr_Tag As String
		Dim bstr_Monat As String
		Dim bstr_Jahr As String
		Dim bdbl_Difference As Long
		Dim bstr_Timer As String
		Dim bstr_Result As String
		Dim bdat_FirstDate As Date
		Dim bdat_SecondDate As Date
		Dim bstr_DateFormat As String
		Dim bstr_Format As String
		Dim bstr_Flag As String
		Dim bstr_Flag1 As String

		Utility_ErrPos = "01:Init[2]"

		Dim dobj_DateTime As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
		bstr_Result = dobj_DateTime.ToString()

		Dim dobj_DateTimeFormat As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo(bstr_Result, False).DateTimeFormat
		bstr_DateFormat = dobj_DateTimeFormat.ShortDatePattern
		dobj_DateTimeFormat = Nothing
		dobj_DateTime = Nothing

		' Reset first, so a caller that reuses the variable never sees a JA left over from an
		' earlier call.
		Abgelaufen = ""
		' The global is read as ddMMyyyy: day in characters 1–2, month in 3–4, year in 5–8. Only
		' days 1–31, months 1–12 and years 2001–2199 count as valid.
		bstr_Tag = Mid(UTILITY_Register_Datum, 1, 2)
		bstr_Monat = Mid(UTILITY_Register_Datum, 3, 2)
		bstr_Jahr = Mid(UTILITY_Register_Datum, 5, 4)

		Dim bfnd_DateFound As Boolean
		bfnd_DateFound = False
		If Val(bstr_Tag) >= 1 And Val(bstr_Tag) <= 31 And Val(bstr_Monat) >= 1 And Val(bstr_Monat) <= 12 And Val(bstr_Jahr) > 2000 And Val(bstr_Jahr) < 2200 Then
			bfnd_DateFound = True
		End If

		If UTILITY_Register_Datum = "" Or bfnd_DateFound = False Then
			Dim bstr_KN As String
			bstr_KN = "KN_PLACEHOLDER"
			' FLAGUSER02 holds the encrypted registration record and LastInstall its plain
			' yyyy-MM-dd start date. On the Welvenor network, when both are empty, today becomes
			' the start date.
			UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGUSER02", "", bstr_Flag)
			UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "LastInstall", "", bstr_Flag1)
			If bstr_Flag1 = "" And bstr_Flag = "" And Utility_WelvenorNetz = True Then

				bstr_Flag1 = Format(Now, "yyyy-MM-dd")
				UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "LastInstall", bstr_Flag1)
			End If
			If bstr_Flag = "" Then
				If bstr_Flag1 <> "" Then
					' A missing record is built from the start date, a 500-day count and bstr_KN,
					' then stored encrypted with key 2. Decrypting with key 2 on the next line
					' reads it back.
					bstr_Flag = bstr_Flag1 & "|500|" & bstr_KN
					bstr_Flag = UTILITYCrypt(bstr_Flag, 2)
					UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGUSER02", bstr_Flag)
				End If
			End If

			bstr_Flag = UTILITYDecrypt(bstr_Flag, 2)

			Dim bvar_Split() As String
			bvar_Split = Split(bstr_Flag, "|")
			' The record is used only if it has at least three fields and its first field equals
			' LastInstall. Then yyyy-MM-dd is reordered into ddMMyyyy, and the second field
			' becomes the day count.
			If UBound(bvar_Split) >= 2 And bvar_Split(0) = bstr_Flag1 Then
				UTILITY_Register_Datum = Mid(bstr_Flag1, 9, 2) & Mid(bstr_Flag1, 6, 2) & Mid(bstr_Flag1, 1, 4)
				UTILITY_Register_AnzahlTage = bvar_Split(1)
			End If
		End If

		bstr_Tag = Mid(UTILITY_Register_Datum, 1, 2)
		bstr_Monat = Mid(UTILITY_Register_Datum, 3, 2)
		bstr_Jahr = Mid(UTILITY_Register_Datum, 5, 4)
		bdat_FirstDate = New DateTime(CInt(bstr_Jahr), CInt(bstr_Monat), CInt(bstr_Tag))
		bdat_SecondDate = bdat_FirstDate.AddDays(Val(UTILITY_Register_AnzahlTage))
		UTILITY_Register_AblaufDatum = CStr(bdat_SecondDate)
		UTILITY_Register_Datum = CStr(bdat_FirstDate)

		'Ablaufdatum ermitteln
		bdbl_Difference = DateDiff("h", Now, bdat_SecondDate)
		' An AblaufMeldung value of 1 under ENTWICKLUNG shows the computed dates, the day count
		' and the current time before the check.
		UTILITYLeseVBREG("", "ENTWICKLUNG", "AblaufMeldung", "", bstr_Timer)
		bstr_Format = Trim(CStr(Utility_Festplattennummer))
		If Trim(bstr_Timer) = "1" Then
			bstr_Timer = "FirstDate : " & bdat_FirstDate & Utility_NL
			bstr_Timer = bstr_Timer & "SecondDate : " & bdat_SecondDate & Utility_NL
			bstr_Timer = bstr_Timer & "Days : " & UTILITY_Register_AnzahlTage & Utility_NL
			bstr_Timer = bstr_Timer & "Now  : " & Now
			MsgBox(bstr_Timer, MsgBoxStyle.Information, "Sub UTILITYModulAbgelaufen")
		End If

		' A Loop value of 1 under ENTWICKLUNG sets the difference to zero, which forces the
		' expired path.
		UTILITYLeseVBREG("", "ENTWICKLUNG", "Loop", "", bstr_Timer)
		If Trim(bstr_Timer) = "1" Then
			bdbl_Difference = 0
		End If

		If bdbl_Difference > 0 Then
			'Ok
		Else
			'Ablauf der Lizenz
			Abgelaufen = "JA"

			' On expiry the title and message come from UDIALOG, and the reply is stored in
			' Utility_Antwort. DoEvents lets the window repaint after the dialog closes.
			Utility_Titel = UDIALOG(0, 1)
			Utility_Meldung = UDIALOG(14, 100)
			Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
			Application.DoEvents()
		End If
	End Sub
End Module
