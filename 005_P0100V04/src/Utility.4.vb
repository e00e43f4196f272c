' Helpers for folder checks, INI-file and registry settings, float sanity checks, fixed-width
' number text and file-lock tests. INI access goes through GetPrivateProfileString and
' WritePrivateProfileString, while UTILITYINITErstellen and UTILITYINITAuffuellen edit the file as
' plain text lines. Registry values go through GetSetting, SaveSetting and DeleteSetting under
' Utility_VBREGProgInit when no program name is given. Error dialogs are built in the shared
' module fields Utility_Titel, Utility_Meldung and Utility_Antwort from UDIALOG texts.
' Utility_ErrPos records the current step so the dialog title shows where a failure happened.
Imports System.IO

Partial Public Module Utility

	'**************************************************************************************************************
	'Utility

	'Dialoge

	' ERROR

	'####################################################################################################################################################
	'####################################################################################################################################################
	'UTILITY Sammleung von Subroutinen

	'UTILITYFindeOrdner
	'####################################################################################################################################################
	Public Function UTILITYFindeOrdner(ByVal ordner As String, Optional ByVal aktion As String = "") As Boolean
		'Suchpfad bereits aufbereitet
		Dim MyOK As Boolean = True
		Try

			' Directory.Exists reports a missing, empty or invalid path as False, so the result is
			' False both here and when the Catch below runs.
			If Directory.Exists(ordner) = False Then MyOK = False

		Catch ex As Exception
			MyOK = False
			' The error dialog also names the folder that was checked, between the UDIALOG text
			' and the error number.
			Utility_Titel = UDIALOG(0, 0) & " [FindeOrdner]"
			Utility_Meldung = UDIALOG(0, 9) & Utility_NL
			Utility_Meldung = Utility_Meldung & ordner & Utility_NL
			Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
			Utility_Meldung = Utility_Meldung & ex.Message
			Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
		End Try
		If aktion <> "" Then
		End If
		Return MyOK

	End Function

	'UTILITYNullTrim
	'####################################################################################################################################################
	Function UTILITYNullTrim(ByVal strTemp As String) As String
		'Sucht den ersten Chr$(0) und gibt nur den Wert in Front zurück
		On Error Resume Next
		' The text before the first Chr(0) is returned, trimmed: "abc " & Chr(0) & "xx" gives
		' "abc". Without any Chr(0), Left gets length -1 and raises an error; Resume Next skips
		' the assignment, so the function returns Nothing.
		UTILITYNullTrim = Trim(Left$(strTemp, InStr(strTemp, Chr(0)) - 1))

	End Function

	'UTILITYLeseINIT
	'####################################################################################################################################################
	Public Sub UTILITYLeseINIT(ByVal Datei As String, ByVal gruppe As String, ByVal Schluessel As String, _
							   ByVal Vorgabe As String, ByRef Gelesen As String)
		Dim rckwert As Integer
		Dim SpeicherWert As String = ""
		On Error Resume Next
		Gelesen = ""
		' A 255-character buffer of Chr(0) is passed, and its length tells the API how much room
		' it has to write the value.
		SpeicherWert = New String(Chr(0), 255)
		rckwert = GetPrivateProfileString(gruppe, Schluessel, Vorgabe, SpeicherWert, Len(SpeicherWert), Datei)
		' A return of 0 means no characters were copied. Vorgabe is handed back only if it is not
		' blank; otherwise Gelesen stays "".
		If rckwert = 0 Then
			Gelesen = ""
			If Trim(Vorgabe) <> "" Then
				Gelesen = Vorgabe
			End If
		Else
			' Cutting at the first Chr(0) drops the unused rest of the buffer.
			Gelesen = UTILITYNullTrim(SpeicherWert)
			Gelesen = RTrim(Gelesen)
		End If
	End Sub

	'UTILITYSchreibeINIT
	'####################################################################################################################################################
	Public Sub UTILITYSchreibeINIT(ByVal Datei As String, ByVal gruppe As String, ByVal Schluessel As String, ByVal Schreiben As String)
		Dim rckwert As Integer
		Dim SpeicherWert As String = ""
		On Error Resume Next
		SpeicherWert = New String(Chr(0), 255)
		SpeicherWert = Schreiben
		' The return value is not checked, and any error is swallowed by On Error Resume Next, so
		' a failed write goes unnoticed.
		rckwert = WritePrivateProfileString(gruppe, Schluessel, SpeicherWert, Datei)
	End Sub

	'UTILITYINITErstellen
	'####################################################################################################################################################
	Public Sub UTILITYINITErstellen(ByVal Datei As String)
		Dim MyOK As Boolean = False
		Dim MyHandle As Integer
		Dim MyChara As String = ""
		Try
			Utility_ErrPos = "00:UTILITYINITErstellen"

			' When the registry value ENTWICKLUNG/AblaufMeldung1 is "1", MyOK turns on trace
			' message boxes for this routine.
			UTILITYLeseVBREG("", "ENTWICKLUNG", "AblaufMeldung1", "", MyChara)
			If Trim(MyChara) = "1" Then MyOK = True

			Utility_ErrPos = "01:UTILITYINITErstellen"
			' Wrapping the name in quotes and then removing every quote strips any quotes the
			' caller passed, e.g. "C:\a.ini" in quotes becomes C:\a.ini.
			Datei = Chr(34) & Datei & Chr(34)
			UTILITYStringReplace(Chr(34), "", Datei)
			If MyOK = True Then MsgBox("Datei : " & Datei, MsgBoxStyle.Information, Utility_ErrPos)
			'Falls vorhanden
			Try
				' When UTILITYFindeDatei returns True, nothing is written. An exception from that
				' check is swallowed, and creation then goes ahead.
				If UTILITYFindeDatei(Datei, "") = True Then GoTo Endexit
			Catch ex As Exception
			End Try
			Utility_ErrPos = "02:UTILITYINITErstellen"
			' FreeFile supplies an unused file number, which stays open until the FileClose at
			' Endexit.
			MyHandle = FreeFile()
			' OpenMode.Output creates the file or truncates an existing one before the empty
			' section headers are written.
			FileOpen(MyHandle, Datei, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
			PrintLine(MyHandle, "[INIT]")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, "[ALLGEMEIN]")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, "[VERSCHIEDENES]")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, "[NEWS_GELESEN]")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, "[AKTIV_PROG]")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, "[PROG_STATISTIK]")
			PrintLine(MyHandle, "")
			' Lines that start with a semicolon are comments in INI syntax and only separate the
			' section groups.
			PrintLine(MyHandle, ";------------------------------------------------------------------------------------------------------------------------------------")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, "[FREEPDFXP]")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, "[DROSSELSTRECKE]")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, "[INIT_P107]")
			PrintLine(MyHandle, "")
			PrintLine(MyHandle, ";------------------------------------------------------------------------------------------------------------------------------------")
			PrintLine(MyHandle, "")
		Catch ex As Exception

			' The title carries Utility_ErrPos, so the dialog shows which numbered step failed.
			Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
			Utility_Meldung = UDIALOG(0, 9) & Utility_NL
			Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
			Utility_Meldung = Utility_Meldung & ex.Message
			Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
		End Try
Endexit:
		Try
			' This runs on both the early jump and the normal path, so the file written above is
			' closed here. Errors from closing are ignored.
			FileClose(MyHandle)
			Utility_ErrPos = "99:UTILITYINITErstellen"
		Catch ex As Exception
		End Try

	End Sub

	'UTILITYINITAuffuellen
	'####################################################################################################################################################
	Public Sub UTILITYINITAuffuellen(ByVal Datei As String, ByVal gruppe As String, ByVal Schluessel As String)
		Dim MyChara As String = ""
		Dim MyHandle As Integer
		Dim MyPos1 As Integer
		Dim MyOut As String = ""
		Dim MyWert As String = ""
		Dim MyW As String = ""
		Dim MyWI As Integer
		' Lines are stored from index 1 on, and index 0 is not used.
		Dim MyA0(5000) As String
		Try
			Utility_ErrPos = "00:UTILITYINITAuffuellen"
			Dim MyTest As Boolean = False
			Dim MyZZ As Integer
			Dim mygefunden As Integer
			UTILITYLeseVBREG("", "ENTWICKLUNG", "AblaufMeldung1", "", MyOut)
			If Trim(MyOut) = "1" Then MyTest = True

			If MyTest = True Then MsgBox("Gesuchter Schlüssel : " & Schluessel, MsgBoxStyle.Information, Utility_ErrPos)
			Utility_ErrPos = "01:UTILITYINITAuffuellen"
			Datei = Chr(34) & Datei & Chr(34)
			UTILITYStringReplace(Chr(34), "", Datei)
			If MyTest = True Then MsgBox("Datei : " & Datei, MsgBoxStyle.Information, Utility_ErrPos)
			Utility_ErrPos = "02:UTILITYINITAuffuellen"
			MyHandle = FreeFile()

			' First pass: only checks whether any line, trimmed and upper-cased, begins with
			' Schluessel. A key that is a prefix of a longer key also counts, e.g. ENG:TC24V0
			' matches ENG:TC24V05=.
			FileOpen(MyHandle, Datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
			mygefunden = 0
			Do While Not EOF(MyHandle)
				MyChara = UCase(Trim(LineInput(MyHandle)))
				MyPos1 = InStr(MyChara, Schluessel)
				If MyPos1 = 1 Then
					mygefunden = -1

					If MyTest = True Then MsgBox("Schlüssel gefunden Subroutine verlassen : " & Schluessel, MsgBoxStyle.Information, Utility_ErrPos)
					' The jump leaves the file open and skips the rewrite; the FileClose at
					' Endexit closes it.
					GoTo Endexit
				End If
			Loop
			FileClose(MyHandle)

			If MyTest = True Then MsgBox("Schlüssel NICHT gefunden : " & Schluessel, MsgBoxStyle.Information, Utility_ErrPos)
			'Aufbau des Schlüssels ENG:TC24V00 z.B. um die Nr im Schlüsselbegriff zu halten
			Utility_ErrPos = "03:UTILITYINITAuffuellen"
			' The predecessor key is built from the two digits after the first "V". For
			' ENG:TC24V05, "V" is at position 9, so "05" becomes 4, then "04", giving MyW =
			' ENG:TC24V04.
			If mygefunden = 0 Then
				MyWert = Schluessel
				MyPos1 = InStr(Schluessel, "V")
				MyWI = CInt(Val(Mid(Schluessel, MyPos1 + 1, 2)))
				MyWI = MyWI - 1
				MyWert = Format(MyWI, "00")
				MyW = Mid(Schluessel, 1, MyPos1) & MyWert
				If MyTest = True Then MsgBox("Jetzt nach Schlüssel suchen : " & MyW, MsgBoxStyle.Information, Utility_ErrPos)
				Utility_ErrPos = "04:UTILITYINITAuffuellen"
				Dim MyA As Integer
				MyZZ = 0
				MyHandle = FreeFile()

				FileOpen(MyHandle, Datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
				' Second pass: every line is copied to MyA0, and after each line that begins with
				' MyW the new key is added. If MyW is never found, the file is rewritten unchanged
				' and the key is not added.
				Do While Not EOF(MyHandle)
					MyChara = LineInput(MyHandle)
					MyZZ = MyZZ + 1
					' Lines are stored as read, so when the file is rewritten every line, including
					' values and comments, keeps its case and indentation.
					MyA0(MyZZ) = MyChara
					MyChara = UCase(Trim(MyChara))
					MyPos1 = InStr(MyChara, MyW)
					If MyPos1 = 1 Then
						'Schlüssel gefunden
						'Gleich dahinter neuen Schlüssel einfügen
						If MyTest = True Then MsgBox("Schlüssel " & MyW & " gefunden und direkt dahinter neuen Schlüssel " & Schluessel & " einfügen", MsgBoxStyle.Information, Utility_ErrPos)
						MyZZ = MyZZ + 1
						' The inserted key gets an empty value.
						MyA0(MyZZ) = Schluessel & "="
						If MyTest = True Then MsgBox("Schlüssel : " & MyA0(MyZZ), MsgBoxStyle.Information, Utility_ErrPos)
					End If
				Loop
				FileClose(MyHandle)
				Utility_ErrPos = "05:UTILITYINITAuffuellen"
				MyHandle = FreeFile()

				' Output mode truncates the file, which is then rewritten from the collected
				' lines.
				FileOpen(MyHandle, Datei, OpenMode.Output, OpenAccess.Write, OpenShare.Default)
				For MyA = 1 To MyZZ
					PrintLine(MyHandle, MyA0(MyA))
				Next
				FileClose(MyHandle)
			End If
		Catch ex As Exception

			Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
			Utility_Meldung = UDIALOG(0, 9) & Utility_NL
			Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
			Utility_Meldung = Utility_Meldung & ex.Message

			Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
		End Try
Endexit:
		Try
			' This closes the file left open by the early jump. Erase releases the line buffer.
			FileClose(MyHandle)
			Erase MyA0
			Utility_ErrPos = "99:UTILITYINITAuffuellen"
		Catch ex As Exception
		End Try

	End Sub

	'UTILITYLeseVBREG
	'####################################################################################################################################################
	Public Sub UTILITYLeseVBREG(ByVal progname As String, ByVal gruppe As String, ByVal Schluessel As String, ByVal Vorgabe As String, ByRef Gelesen As String)
		' Errors are swallowed, so a failed read leaves Gelesen as "".
		On Error Resume Next
		If Trim(progname) = "" Then
			progname = Utility_VBREGProgInit
		End If
		Gelesen = ""
		' GetSetting reads from the Visual Basic program-settings area of the current user's
		' registry and returns Vorgabe when the key is missing. The result is trimmed.
		Gelesen = GetSetting(progname, gruppe, Schluessel, Vorgabe)
		Gelesen = Trim(Gelesen)
	End Sub

	'UTILITYSchreibeVBREG
	'####################################################################################################################################################
	Public Sub UTILITYSchreibeVBREG(ByVal progname As String, ByVal gruppe As String, ByVal Schluessel As String, ByVal Schreiben As String)
		On Error Resume Next
		If Trim(progname) = "" Then
			progname = Utility_VBREGProgInit
		End If
		' SaveSetting creates the section and key if needed. Errors are swallowed by On Error
		' Resume Next.
		SaveSetting(progname, gruppe, Schluessel, Schreiben)

	End Sub

	'UTILITYLoescheVBREG
	'####################################################################################################################################################
	Public Sub UTILITYLoescheVBREG(ByVal progname As String, ByVal gruppe As String, ByVal Schluessel As String)
		On Error Resume Next
		If Trim(progname) = "" Then
			progname = Utility_VBREGProgInit
		End If
		' DeleteSetting removes this single key. Errors, such as a key that does not exist, are
		' swallowed.
		DeleteSetting(progname, gruppe, Schluessel)

	End Sub

	'UTILITYStringReplace
	'####################################################################################################################################################
	Public Sub UTILITYStringReplace(ByVal was As String, ByVal durch As String, ByRef instring As String)
		On Error Resume Next
		' Every occurrence of was is replaced. If Replace fails, instring keeps its old value.
		instring = Replace(instring, was, durch)
	End Sub

	'UTILITYSingleWertAufErrorKontrolle
	'####################################################################################################################################################
	Public Sub UTILITYSingleWertAufErrorKontrolle(ByRef wert As Single)
		' The exact value 3.0E+33, both infinities and NaN all become 99999; any other value is
		' left unchanged. NaN needs its own test because it never compares equal.
		If wert = 3.0E+33F Then
			wert = 99999
		Else
			If Single.IsPositiveInfinity(wert) Then
				wert = 99999
			Else
				If Single.IsNegativeInfinity(wert) Then
					wert = 99999
				Else
					If Single.IsNaN(wert) Then
						wert = 99999
					End If
				End If
			End If
		End If
	End Sub

	'UTILITYSingleErrorKontrolle
	'####################################################################################################################################################
	Public Function UTILITYSingleErrorKontrolle(ByRef wert As Single) As Integer
		' Result codes: 0 for a finite value, 1 for positive infinity, 2 for negative infinity, 3
		' for NaN. The value itself is not changed.
		Dim myAntwort As Integer = 0
		If Single.IsPositiveInfinity(wert) Then
			myAntwort = 1
		Else
			If Single.IsNegativeInfinity(wert) Then
				myAntwort = 2
			Else
				If Single.IsNaN(wert) Then
					myAntwort = 3
				End If
			End If
		End If
		Return myAntwort
	End Function

	'UTILITYFestFormat
	'####################################################################################################################################################
	Public Sub UTILITYFestFormat(ByVal was As String, ByRef wert As String)
		Dim MyF, MyN, MyI, myI2 As Integer
		Dim myWert1 As String = ""
		Dim myWert2 As String = ""
		Dim myAntwort As String = ""
		On Error Resume Next
		was = Trim(was.ToUpper)
		' The separator comes from Utility_sdecimal, both for splitting the input and for building
		' the output.
		myAntwort = Utility_sdecimal
		If Mid(was, 1, 1) = "F" Then
			' For format "Fww.nn", the integer part gets width ww-1-nn. For "F08.2": MyF = 8-1-2 =
			' 5, and "3,5" becomes "    3,50", 8 characters. A part longer than its width makes
			' Space fail, and Resume Next leaves that part unpadded.
			MyF = CInt(Val(Mid(was, 2, 2)) - 1)
			MyN = CInt(Val(Mid(was, 5, 2)))
			MyF = MyF - MyN
			MyI = InStr(wert, myAntwort)
			If MyI > 0 Then
				myWert1 = Trim(Mid(wert, 1, MyI - 1))
				myWert2 = Trim(Mid(wert, MyI + 1))
				myWert1 = Space(MyF - Len(myWert1)) & myWert1
				myWert2 = myWert2 & New String("0"c, MyN - Len(myWert2))
				wert = myWert1 & myAntwort & myWert2
			Else
				' With no separator, nn zeros are added: "12" with "F08.2" becomes "   12,00".
				myWert1 = Trim(wert)
				myWert2 = New String("0"c, MyN)
				myWert1 = Space(MyF - Len(myWert1)) & myWert1
				myWert2 = myWert2 & Space(MyN - Len(myWert2))
				wert = myWert1 & myAntwort & myWert2
				'wenn Komma am elnde
				If Right(Trim(wert), 1) = Utility_sdecimal Then
					wert = wert & "0"
					'und Mehrfachnullen wegmachen
					If Trim(wert) = Utility_sdecimal & "0" Then
						UTILITYStringReplace(" " & Utility_sdecimal, "0" & Utility_sdecimal, wert)
					End If
				End If
			End If
		End If
		If Mid(was, 1, 1) = "I" Then
			' Format "Iww.n": right-aligned to ww. When n is 1 and there is a leading blank, the
			' result shifts one column left, so "I05.1" turns "42" into "  42 ".
			MyF = CInt(Val(Mid(was, 2, 2)))
			myI2 = CInt(Val(Mid(was, 5, 2)))
			myWert1 = Trim(wert)
			If myWert1 = "" Then
				myWert1 = "0"
			End If
			myWert1 = Space(MyF - Len(myWert1)) & myWert1
			wert = myWert1
			' Only myI2 = 1 triggers the shift.
			If myI2 = 1 And Left(wert, 1) = " " Then
				myWert1 = Mid(wert, 2)
				wert = myWert1 & " "
			End If
		End If
	End Sub

	'UTILITYFixWert
	'####################################################################################################################################################
	Public Sub UTILITYFixWert(ByVal vor As Integer, ByVal nach As Integer, ByRef wert As String, Optional ByVal trenner As String = "")
		Dim MyTrenner As String = ""
		Dim MyI As Integer
		On Error GoTo L1
		' When nach is 0, wert is returned untouched.
		If nach = 0 Then Exit Sub
		MyTrenner = Utility_sdecimal
		If Trim(trenner) <> "" Then MyTrenner = trenner
		MyI = InStr(wert, MyTrenner)
		' With no separator, one is added with a "0" decimal, so "12" is handled as "12,0".
		If MyI = 0 Then
			wert = wert & MyTrenner & "0"
			MyI = InStr(wert, MyTrenner)
		End If
		Dim myWert1 As String = ""
		Dim myWert2 As String = ""
		myWert1 = RTrim(Mid(wert, 1, MyI - 1))
		myWert2 = RTrim(Mid(wert, MyI + 1))
		' The integer part is right-aligned to vor characters and the decimal part padded with
		' spaces to nach. With vor 4 and nach 3, "12" becomes "  12,0  ". If a part is longer than
		' its width, Space raises an error and L1 replaces wert.
		myWert1 = Space(vor - Len(myWert1)) & myWert1
		myWert2 = myWert2 & Space(nach - Len(myWert2))
		wert = myWert1 & MyTrenner & myWert2
L0:
		On Error GoTo 0
		Exit Sub
L1:
		wert = "<Format.Error>"
		' Resume L0 clears the error state and leaves through On Error GoTo 0.
		Resume L0

	End Sub

	'UTILITYDateiImZugriff
	'####################################################################################################################################################
	Public Function UTILITYDateiImZugriff(ByVal Datei As String, Optional ByVal aktion As String = "") As Boolean
		Dim MyHandle As Integer
		Dim MyUsernamen As String = ""
		UTILITYDateiImZugriff = False
		' aktion is upper-cased, so the matches below ignore case. Any other value gets no dialog.
		aktion = Trim(aktion.ToUpper)
		Try
			MyHandle = FreeFile()
			' If the file opens for reading and closes again, the function returns False. Any
			' exception on open or close makes it return True.
			FileOpen(MyHandle, Datei, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
			FileClose(MyHandle)
			' UTILITYDateiImZugriffUsernamen is called with 0 on success and with -1 on failure.
			' MyUsernamen is added to the dialog only when it is not blank.
			UTILITYDateiImZugriffUsernamen(Datei, 0, MyUsernamen)
		Catch ex As Exception
			UTILITYDateiImZugriff = True
			UTILITYDateiImZugriffUsernamen(Datei, -1, MyUsernamen)
			If aktion = "WORDKILL" Then
				Utility_Titel = UDIALOG(0, 0) & " [01:DateiImZugriff]"
				Utility_Meldung = UDIALOG(0, 10) & Utility_NL
				Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
				Utility_Meldung = Utility_Meldung & ex.Message
				If Trim(MyUsernamen) <> "" Then Utility_Meldung = Utility_Meldung & Utility_NL & MyUsernamen
				Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
			End If
			If aktion = "ÜBERSCHREIBEN" Then
				Utility_Titel = UDIALOG(0, 0) & " [02:DateiImZugriff]"
				Utility_Meldung = UDIALOG(0, 11) & Utility_NL
				Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
				Utility_Meldung = Utility_Meldung & ex.Message
				If Trim(MyUsernamen) <> "" Then Utility_Meldung = Utility_Meldung & Utility_NL & MyUsernamen
				Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
			End If
			If aktion = "BAUBELEGEN" Then
				Utility_Titel = UDIALOG(0, 0) & " [03:DateiImZugriff]"
				Utility_Meldung = UDIALOG(0, 14) & Utility_NL
				Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
				Utility_Meldung = Utility_Meldung & ex.Message
				If Trim(MyUsernamen) <> "" Then Utility_Meldung = Utility_Meldung & Utility_NL & MyUsernamen
				Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
			End If
			' LESEN uses the same UDIALOG text (0, 14) as BAUBELEGEN; only the step number in the
			' title differs.
			If aktion = "LESEN" Then
				Utility_Titel = UDIALOG(0, 0) & " [04:DateiImZugriff]"
				Utility_Meldung = UDIALOG(0, 14) & Utility_NL
				Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
				Utility_Meldung = Utility_Meldung & ex.Message
				If Trim(MyUsernamen) <> "" Then Utility_Meldung = Utility_Meldung & Utility_NL & MyUsernamen
				Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
			End If
		End Try
	End Function

End Module
