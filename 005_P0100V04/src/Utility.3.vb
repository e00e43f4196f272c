Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic
Partial Public Module Utility

#Region "SHFileOperation"

	''' <summary>
	''' Late-bound; Option Strict Off lets quit() compile without a type reference.
	''' </summary>
	Public GlobalXLS As Object

	Public Utility_myWriter As System.Diagnostics.TextWriterTraceListener
	Public Utility_myWriter_SDIN As System.Diagnostics.TextWriterTraceListener

	Public Const WORDGray As Integer = 16

#End Region

	''' <summary>
	''' Prozedur zur Kapselung einer Programmbeendigung
	''' </summary>
	''' <param name="woher">aufrufendes Programm (Klassifikation zum eigentlichen Ziel)</param>
	Public Sub UTILITYModulBeenden(Optional ByVal woher As String = "")

		Dim strINISection As String = ""    ' Sektionseintrag innerhalb der INI-Datei
		Dim strINIItem As String = ""       ' Eintrag innerhalb der INI-Datei
		Dim strKey As String = ""           ' Key innerhalb der INI-Datei         
		'
		Utility_ErrPos = "01:UTILITYModulBeenden"
		woher = UCase(Trim(woher))
		'
		'
		Utility_ErrPos = "02:UTILITYModulBeenden (EXCEL)"
		' Each cleanup step has its own empty Try so a failing step never stops the later ones.
		' Utility_ErrPos shows how far it got.
		Try
			Utility_ErrPos = "02.01:UTILITYModulBeenden (EXCEL)"
			If (GlobalXLS IsNot Nothing) Then
				GlobalXLS.quit()
			End If
			Utility_ErrPos = "02.02:UTILITYModulBeenden (EXCEL)"
			GlobalXLS = Nothing
		Catch ex As Exception
		End Try
		'
		Utility_ErrPos = "03:UTILITYModulBeenden"
		Try
			' "-/-" marks a missing network user name, so the local user name selects the INI
			' file, e.g. "C:\DATA\" & "USER1" gives "C:\DATA\USER1.INI".
			If (Utility_NWUserName = "-/-") Then
				strKey = Utility_ProgPfadDaten & Utility_UserName & ".INI"
			Else
				strKey = Utility_ProgPfadDaten & Utility_NWUserName & ".INI"
			End If
			strINISection = "AKTIV_PROG"
			' "p0107.exe" gives "_P0107.EXE" here.
			strINIItem = UCase("_" & Utility_ProgName)
			UTILITYStringReplace(".EXE", "", strINIItem)
			UTILITYSchreibeINIT(strKey, strINISection, strINIItem, Nothing)
		Catch ex As Exception
		End Try
		'
		Utility_ErrPos = "04:UTILITYModulBeenden (Speicher)"
		Try
			Utility_ErrPos = "04.01:UTILITYModulBeenden (Speicher)"
			' Collect runs after the Excel reference is dropped, so its finalizer is queued.
			' Waiting lets it run before the program ends.
			GC.Collect()
			Utility_ErrPos = "04.02:UTILITYModulBeenden (Speicher)"
			GC.WaitForPendingFinalizers()
		Catch ex As Exception
		End Try
		'
		Utility_ErrPos = "05:UTILITYModulBeenden (LOGDatei)"
		Try
			' Flush before Remove and Close so buffered lines reach the file. Removing the
			' listener first keeps later Debug output away from a closed writer.
			Utility_myWriter.Flush()
			Debug.Listeners.Remove(Utility_myWriter)
			Utility_myWriter.Close()
		Catch ex As Exception
		End Try
		'
		Utility_ErrPos = "06:UTILITYModulBeenden (LOGDatei)"
		Try
			Utility_myWriter_SDIN.Flush()
			Debug.Listeners.Remove(Utility_myWriter_SDIN)
			Utility_myWriter_SDIN.Close()
		Catch ex As Exception
		End Try
		'
		Utility_ErrPos = "07:UTILITYModulBeenden (LOGDatei)"
		' The log files can only be deleted after their writers are closed above, otherwise they
		' are still open.
		If (UTILITYFindeDatei(Utility_GlobaleLogDatei)) Then
			'das Löschen kann krachen, kann gesperrt oder evt. nicht löschbar sein
			Try
				Kill(Utility_GlobaleLogDatei)
			Catch ex As Exception
			End Try
		End If
		'
		Utility_ErrPos = "08:UTILITYModulBeenden (LOGDatei)"
		If (UTILITYFindeDatei(Utility_GlobaleLogDatei_SDIN)) Then
			'das Löschen kann krachen, kann gesperrt oder evt. nicht löschbar sein
			Try
				Kill(Utility_GlobaleLogDatei_SDIN)
			Catch ex As Exception
			End Try
		End If
		'
		Utility_ErrPos = "09:UTILITYModulBeenden (LOGDatei)"
		'
	End Sub

	''' <summary>
	''' Prozedur zur Kapselung des Programmaufrufes
	''' </summary>
	''' <param name="woher">Aktion: leer=Programm suchen, STARTEN=Programm starten</param>
	''' <param name="AufrufendesProgramm">Kurzname des aufrufenden Programmes</param>
	''' <param name="GesuchtesProgramm">Kurzname des aufzurufenden Programmes</param>
	''' <param name="ProgTextRueckgabe">in Abhängigkeit der internationalen Sprache sich ergebender Programm Text</param>
	''' <param name="ProgNameRueckgabe">Dateiname des zu startenden Programmes (optional mit Pfad)</param>
	''' <returns>0...OK
	''' sonst...Fehler
	''' </returns>
	Public Function UTILITYModulStarten(ByVal woher As String, ByVal AufrufendesProgramm As String, ByVal GesuchtesProgramm As String, ByRef ProgTextRueckgabe As String, ByRef ProgNameRueckgabe As String) As Int32
		Dim myFile As Int32
		Dim rc As Int32
		Dim programmdatei As String = ""
		Dim zeile As String = ""
		Dim einePositionString As String = ""
		Dim einProg As String = ""
		Dim einName As String = ""
		Dim einSprache As Int32
		Dim einSichtbarkeit As String = ""
		Dim programmparameter As String = ""
		Dim programmausführung As String = ""
		'
		Utility_ErrPos = "01:UTILITYModulStarten"
		rc = 0
		woher = UCase(Trim(woher))
		AufrufendesProgramm = UCase(Trim(AufrufendesProgramm))
		GesuchtesProgramm = UCase(Trim(GesuchtesProgramm))
		programmdatei = Utility_DatenbankBabsy32Prg
		' Both outputs are cleared first so every failing path returns empty strings. Return
		' codes: 1 no program file, 2 open failed, 3 listed file missing, 4 no usable line, 5
		' start failed. Any woher other than "" or STARTEN returns 0 and does nothing.
		ProgTextRueckgabe = ""
		ProgNameRueckgabe = ""
		'
		If (woher = "") Then
			'das eigentliche Programm suchen
			Utility_ErrPos = "02:UTILITYModulStarten"
			If (Not (UTILITYFindeDatei(programmdatei))) Then
				rc = 1
				GoTo EndOfSub
			End If
			Utility_ErrPos = "03:UTILITYModulStarten"
			myFile = FreeFile()
			Try
				FileOpen(myFile, programmdatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
			Catch ex As Exception
				rc = 2
				GoTo EndOfSub
			End Try
			Utility_ErrPos = "04:UTILITYModulStarten"
			Do Until EOF(myFile)
				zeile = LineInput(myFile)
				einePositionString = Mid(zeile, 1, 1)
				' Fixed columns: 1 position, 2-3 language number, 5-84 program text, 89
				' visibility, 92-131 file name. For a short line Mid returns "" and Val("") gives
				' 0, so such a line never matches a language other than 0.
				einSprache = Val(Mid(zeile, 2, 2))
				einProg = Trim(Mid(zeile, 5, 80))
				einSichtbarkeit = UCase(Trim(Mid(zeile, 89, 1)))
				' A line matches when its name contains the search name anywhere (binary compare),
				' so a shorter search name can hit a longer entry. The first line in file order
				' that also passes the visibility and language checks wins.
				einName = UCase(Trim(Mid(zeile, 92, 40)))
				'
				If (InStr(einName, GesuchtesProgramm, CompareMethod.Binary) > 0) Then
					' gefunden
					If (einSichtbarkeit <> "R") Then
						' der Aufrufer hat eine Zugriffsberechtigung
						If (einSprache = Utility_Sprache) Then
							ProgTextRueckgabe = einProg
							UTILITYStringReplace("<PROGPFAD>", Utility_ProgPfad, einName)
							ProgNameRueckgabe = einName
							' The existence check runs on the name as built here. On rc 3 the
							' program text stays set while the name is cleared.
							If (Not (UTILITYFindeDatei(ProgNameRueckgabe))) Then
								rc = 3
								ProgNameRueckgabe = ""
								GoTo EndOfSub
							End If
							GoTo EndOfSub
						End If
					End If
				End If
				'
			Loop
			' Reached only when the loop ends without a usable match.
			rc = 4
		End If
		'
		If (woher = "STARTEN") Then
			'das eigentliche Programm mit den vorgegebenen Parametern starten
			Utility_ErrPos = "05:UTILITYModulStarten"
			programmausführung = GesuchtesProgramm
			Try
				programmparameter = ControlChars.Quote & programmparameter & ControlChars.Quote
				programmparameter = programmparameter & " " & "BABSY32"
				' With UTILITY_DasWievielteBABSY32 = 2 the argument string reads "" BABSY32 2.
				programmparameter = programmparameter & " " & UTILITY_DasWievielteBABSY32
				' Process.Start does not wait for the program. rc 5 only covers a failing start.
				Process.Start(programmausführung, programmparameter)
			Catch ex As Exception
				rc = 5
			End Try
			'
		End If
EndOfSub:
		Try
			' Closing sits in a Try because several paths reach here with no file opened by this
			' call.
			FileClose(myFile)
		Catch ex As Exception

		End Try
		UTILITYModulStarten = rc
	End Function

	''' <summary>
	''' Prozedur zur NetzwerkOptimierung
	''' </summary>
	''' <param name="woher">aufrufendes Programm/Sub</param>
	Public Sub UTILITYVorbelegungLokal(ByVal woher As String)
		Dim strDateiname As String = ""
		Dim myFile As Int32
		'
		On Error Resume Next
		'
		If (Utility_WelvenorNetz = True) Then
			'im Welvenor Netz
			'dort sollen diese Änderungen nicht greifen
			Exit Sub
		End If
		'
		'in normalen Netz
		woher = UCase(Trim(woher))
		'
		strDateiname = Utility_ProgPfadDaten & "BABSY32.INI"
		If (UTILITYFindeDatei(strDateiname)) Then
			' Attributes are reset to Normal so a read-only copy can still be written later.
			IO.File.SetAttributes(strDateiname, System.IO.FileAttributes.Normal)
		End If
		'
		strDateiname = Utility_DatenbankUserImZugriff
		If (UTILITYFindeDatei(strDateiname)) Then
			IO.File.SetAttributes(strDateiname, System.IO.FileAttributes.Normal)
		End If
		'
		strDateiname = Utility_ProgPfadDaten & "BABSY32_NEWS.DAT"
		If (UTILITYFindeDatei(strDateiname)) Then
			IO.File.SetAttributes(strDateiname, System.IO.FileAttributes.Normal)
		End If
		'
		strDateiname = Utility_DatenbankBabsy32UserGrafikDat
		If (UTILITYFindeDatei(strDateiname)) Then
			IO.File.SetAttributes(strDateiname, System.IO.FileAttributes.Normal)
		End If
		'
		strDateiname = Utility_DatenbankBabsy32Prg
		If (UTILITYFindeDatei(strDateiname)) Then
			IO.File.SetAttributes(strDateiname, System.IO.FileAttributes.Normal)
		End If
		'
		strDateiname = Utility_ProgPfad & "BABSY32.DLL"
		If (UTILITYFindeDatei(strDateiname)) Then
			IO.File.SetAttributes(strDateiname, System.IO.FileAttributes.Normal)
		End If

		' Only "NEWSERLAUBT" (after trim and upper-case) creates the news file; any other value
		' creates the user graphics file instead.
		If (woher = "NEWSERLAUBT") Then
			strDateiname = Utility_ProgPfadDaten & "BABSY32_NEWS.DAT"
			If (Not (UTILITYFindeDatei(strDateiname))) Then
				'eine neue News-Datei anlegen
				myFile = FreeFile()
				FileOpen(myFile, strDateiname, OpenMode.Output)
				PrintLine(myFile, ";--")
				PrintLine(myFile, ";-- Neu/Create : " & Now())
				PrintLine(myFile, ";--")
				PrintLine(myFile, ";-- LNr.|Datum|Betreff|Dateiname")
				PrintLine(myFile, ";-- Das Zeichen | ist das Trennzeichen zwischen den einzelnen Werten")
				PrintLine(myFile, ";-- Der Eintrag 'LNr.' muss vorhanden und fünfstellig sein, er darf nur aus Zahlen bestehen (00001)")
				PrintLine(myFile, ";-- Der Eintrag 'Datum' muss vorhanden und zehnsteliig sein (02.22.2004)")
				PrintLine(myFile, ";-- Der Eintrag 'Betreff' muss vorhanden sein und kann belibig lang sein")
				PrintLine(myFile, ";--")
				PrintLine(myFile, ";-- Der Eintrag 'Dateiname' für zusätzliche Information muss nicht abgegeben werden.")
				PrintLine(myFile, ";-- Wenn er nicht vorhanden ist wird er durch einen Defaulteintrag ersetzt")
				PrintLine(myFile, ";-- Das Dateiformat muss *.RTF sein")
				PrintLine(myFile, ";-- Beispiel : 00001|02.11.2004|Dies ist ein Test|ErsteNews.rtf")
				PrintLine(myFile, ";--")
				PrintLine(myFile, ";-- Wenn die News nur für bestimmte User sein soll, kann hinter dem Dateinamen")
				PrintLine(myFile, ";-- noch ein String beginnent mit dem Zeichen ~ angehäängt werden.")
				PrintLine(myFile, ";-- Beispiel : 00001|02.11.2004|Dies ist ein Test|ErsteNews.rtf~MMustermann,EMusterfrau")
				PrintLine(myFile, ";--")
				' The ruler line shows the fixed widths: five digits for LNr., ten for Datum.
				PrintLine(myFile, ";2345|1234567890|Beliebig lang")
				FileClose(myFile)
			End If
			'
			IO.File.SetAttributes(strDateiname, System.IO.FileAttributes.Normal)
		Else
			'Instanz für die Datei USRGRAFIK.DAT
			strDateiname = Utility_DatenbankBabsy32UserGrafikDat
			If (Not (UTILITYFindeDatei(strDateiname))) Then
				'eine neue USRGRAPH-Datei anlegen
				myFile = FreeFile()
				FileOpen(myFile, strDateiname, OpenMode.Output)
				FileOpen(myFile, strDateiname, OpenMode.Output)
				PrintLine(myFile, ";--")
				PrintLine(myFile, ";-- Neu/Create : " & Now())
				PrintLine(myFile, ";--")
				PrintLine(myFile, "[USERGRAFIK]")
				PrintLine(myFile, ";-- dieser Schlüssel muss an erster Stelle stehen")
				' The file header requires this entry to stay the first key in the section.
				PrintLine(myFile, "Mr.Nobody=NOBODY.BMP")
				FileClose(myFile)
			End If
			'
			IO.File.SetAttributes(strDateiname, System.IO.FileAttributes.Normal)
		End If

	End Sub

	''' <summary>
	''' Prozedur zum Ermitteln des Usernamen (netzwerkspezifisch)
	''' </summary>
	Public Sub UTILITYAuswertenNWUsername(ByRef vergleich As String)
		Dim datei As String = ""
		Dim myFile As Int32
		Dim ersterEintrag As String = ""
		Dim zeile As String = ""
		Dim einPosition As Int32
		'
		Utility_ErrPos = "01:LeseErlaubtePruefer"
		datei = ""
		If (Not (UTILITYFindeDatei(datei))) Then
			Exit Sub
		End If
		Dim imAbschnitt As Int32 = 0
		Try
			myFile = FreeFile()
			FileOpen(myFile, datei, OpenMode.Input, OpenAccess.Read)
			Do While Not EOF(myFile)
				zeile = LineInput(myFile)
				If imAbschnitt = True Then
					If (Trim(zeile) <> "" And Mid(zeile, 1, 1) <> ";") Then
						If (Mid(zeile, 1, 1) = "[") Then
							Exit Do
						Else
							einPosition = zeile.IndexOf("=")
							If einPosition > 0 Then
								ersterEintrag = Trim(zeile.Substring(0, einPosition))
								If ersterEintrag.ToUpper = vergleich Then
									vergleich = ersterEintrag
									Exit Do
								End If
							End If
						End If
					End If
				End If
				If zeile.ToUpper = "[ERSTELLER]" Then imAbschnitt = True
			Loop
			FileClose(myFile)
		Catch ex As Exception
		End Try
		'
	End Sub

	''' <summary>
	''' Funktion zum Überprüfen us die Schriftart SMALLFONT
	''' </summary>
	''' <param name="Woher">aufrufendes Programm - nur bei den bekannten Programmen wird die Überprüfung durchgeführt</param>
	''' <param name="logProzent">mit angeben wird der Prozentwert zurück gegeben</param>
	''' <param name="logPix">mit angeben wird der Pixelwert zurück gegeben</param>
	''' <returns>TRUE wenn die Schriftart gesetzt ist, sonst FALSE</returns>
	''' <remarks>wird über die Windows-API ermittelt</remarks>
	Public Function UTILITYCheckForSmallFonts(Optional ByVal Woher As String = "", Optional ByRef logProzent As Int32 = 0, Optional ByRef logPix As Int32 = 0) As Boolean
		Dim hDesktop As Int32
		Dim hdc As Int32
		Dim rChecked As Boolean = False     ' Default-Fall - keine Überprüfung
		Dim rc As Boolean
		'
		If (UCase(Trim(Woher)) = "BABSY32") Then rChecked = True
		If (UCase(Trim(Woher)) = "P0100") Then rChecked = True
		If (UCase(Trim(Woher)) = "P0107") Then rChecked = True
		If (UCase(Trim(Woher)) = "P0109") Then rChecked = True
		If (UCase(Trim(Woher)) = "OPTIONEN") Then rChecked = True
		'
		If (rChecked = True) Then
			Try
				hDesktop = GetDesktopWindow()
				hdc = GetDC(hDesktop)
				logPix = GetDeviceCaps(hdc, 88)
				' The DC is released right after the one value is read.
				ReleaseDC(hDesktop, hdc)
				' Only exactly 96 counts as the expected setting. If the API calls throw, rc stays
				' False.
				rc = (logPix = 96)
				' Integer result of a Double division: 120 dpi gives 125, 144 gives 150, 110 gives
				' 114.58 rounded to 115.
				logProzent = logPix * 100 / 96
			Catch ex As Exception
				' irgendein Fehler ist aufgetreten
			End Try
		Else
			rc = True
		End If
		'
		UTILITYCheckForSmallFonts = rc
	End Function

	''' <summary>
	''' Prozedur zum Löschen einer Datei
	''' </summary>
	''' <param name="Datei">zu löschende Datei (inkl. Pfad)</param>
	''' <returns># True=erfolgreich gelöscht
	''' # False=nicht gelöscht</returns>
	''' <remarks>
	''' wird eine Untersuchung gewünscht, so ist im Feld "Datei" nur ein Eintrag der Form "{Name}.{Extension}" möglich
	''' der entsprechende Parameter im Funktionsaufruf MUSS dann lauten "woher:=''SUCHEN''"
	''' 
	''' der zurück gegebene Eintrag 'Datei" hat dann das Format {Laufwerk}:\....\{Name}.{Extension}"
	''' </remarks>
	Public Function UTILITYLoescheDatei(ByVal Datei As String, Optional ByVal AllowUndo As Boolean = False, Optional ByVal Confirmation As Boolean = False, Optional ByVal woher As String = "") As Boolean
		Dim fo As SHFILEOPSTRUCT
		Dim rc As Boolean
		'
		fo = Nothing
		woher = UCase(Trim(woher))
		' A file that does not exist counts as deleted and returns True.
		rc = True    ' Default - erfolgreich gelöscht
		'
		If (UTILITYFindeDatei(Datei)) Then
			Try
				' Read-only is cleared first so the delete is not refused. A failure here is
				' ignored and deletion is still tried.
				IO.File.SetAttributes(Datei, IO.FileAttributes.Normal)
			Catch ex As Exception
			End Try
			Try
				fo.pFrom = Datei
				'
				' Check for null-terminated SHFILEOPSTR.pFrom
				If Right(fo.pFrom, 1) <> vbNullChar Then fo.pFrom = fo.pFrom & vbNullChar
				' SHFileOperation expects pFrom as a list ended by two null characters, so these
				' two checks make sure the last two characters are both null, e.g. "C:\a.txt"
				' becomes "C:\a.txt" & vbNullChar & vbNullChar.
				If Mid(fo.pFrom, Len(fo.pFrom) - 1, 1) <> vbNullChar Then fo.pFrom = fo.pFrom & vbNullChar
				'
				If AllowUndo Then fo.fFlags = FILEOPERATIONFLAGS.FOF_ALLOWUNDO
				' This ORs onto the flags, so an undo flag set above is kept.
				If Not Confirmation Then fo.fFlags = fo.fFlags Or FILEOPERATIONFLAGS.FOF_NOCONFIRMATION
				'
				'
				fo.wFunc = FILEOPERATIONS.FO_DELETE
				fo.hWnd = 0
				'
				If SHFileOperation(fo) Then
					' Error deleting the file!
					rc = False
				End If
				'
				If UTILITYFindeDatei(Datei) Then rc = False
			Catch ex As Exception
				rc = False
				' Messages are shown only when woher is empty; any other value deletes silently.
				If (woher = "") Then
					Utility_Titel = UDIALOG(0, 0) & " [LoescheDatei]"
					Utility_Meldung = UDIALOG(0, 9) & Utility_NL
					Utility_Meldung = Utility_Meldung & Datei & Utility_NL
					Utility_Meldung = Utility_Meldung & ex.Message
					Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
				End If
			End Try
		End If
		'
		UTILITYLoescheDatei = rc
	End Function

	'
	'Löschen einer Datei mit der internen Kill-Funktion
	Public Function UTILITYKillDatei(ByVal Datei As String, ByVal woher As String) As Boolean
		Dim rc As Boolean
		'
		woher = UCase(Trim(woher))
		rc = True
		If (UTILITYFindeDatei(Datei)) Then
			Try
				IO.File.SetAttributes(Datei, IO.FileAttributes.Normal)
			Catch ex As Exception
			End Try
			Try
				' Kill deletes directly, without the recycle bin or shell flags used by
				' UTILITYLoescheDatei.
				Kill(Datei)
			Catch ex As Exception
				rc = False
				' As above, an empty woher is the only case that shows a message.
				If (woher = "") Then
					Utility_Titel = UDIALOG(0, 0) & " [KillDatei]"
					Utility_Meldung = UDIALOG(0, 9) & Utility_NL
					Utility_Meldung = Utility_Meldung & Datei & Utility_NL
					Utility_Meldung = Utility_Meldung & ex.Message
					Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
				End If
			End Try
		End If
		UTILITYKillDatei = rc
	End Function

	''' <summary>
	''' Prozedur zum Umbenennen einer Datei
	''' </summary>
	''' <param name="Von">Quelle - der alte Name</param>
	''' <param name="Nach">Ziel - der neue Name (inkl. Pfad)</param>
	''' <param name="aktion">SPACE=Fehlermeldung des evt. aufrufenden Programmes wird unterdrückt</param>
	Public Function UTILITYUmbenennenDatei(ByVal Von As String, ByVal Nach As String, Optional ByVal aktion As String = "") As Boolean
		Dim rc As Boolean
		'
		' Fehlermeldungen werden invers zu den anderen Dateigeschichten ausgegeben
		' "positive" Abfrage für Fehler wird nicht ausgewertet (deswegen kein Übername in der UDIALOG)
		Utility_ErrPos = "01:UTILITYUmbenennenDatei"
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		rc = True    ' Default - erfolgreich umbenannt
		Try
			If UTILITYFindeDatei(Von) Then
				Utility_ErrPos = "02:UTILITYUmbenennenDatei"
				' The source loses its read-only state even when the rename is then refused
				' because the target exists.
				IO.File.SetAttributes(Von, IO.FileAttributes.Normal)
			Else
				Utility_ErrPos = "03:UTILITYUmbenennenDatei"
				rc = False
				Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
				Utility_Meldung = UDIALOG(0, 85) & Utility_NL  ' Datei wurde nicht gefunden
				Utility_Meldung = Utility_Meldung & Von
				Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
				GoTo EndOfSub
			End If
			Utility_ErrPos = "04:UTILITYUmbenennenDatei"
			' An existing target is never overwritten; this returns False with a message.
			If UTILITYFindeDatei(Nach) Then
				rc = False
				Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
				Utility_Meldung = UDIALOG(0, 86) & Utility_NL ' Datei ist bereits vorhanden
				Utility_Meldung = Utility_Meldung & Nach
				Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
				GoTo EndOfSub
			End If
			Utility_ErrPos = "05:UTILITYUmbenennenDatei"
			IO.File.Move(Von, Nach)
		Catch ex As Exception
			rc = False
			Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
			Utility_Meldung = UDIALOG(0, 9) & Utility_NL
			Utility_Meldung = Utility_Meldung & Von & Utility_NL
			Utility_Meldung = Utility_Meldung & Nach & Utility_NL & Utility_NL
			Utility_Meldung = Utility_Meldung & ex.Message
			Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
		End Try
' Every path, the Catch included, ends here, so the wait cursor is always reset.
EndOfSub:
		Utility_ErrPos = "99:UTILITYUmbenennenDatei"
		System.Windows.Forms.Cursor.Current = Cursors.Default
		UTILITYUmbenennenDatei = rc
	End Function

	''' <summary>
	''' Prozedur zum Finden einer Datei
	''' </summary>
	''' <param name="datei">im witeren Sinne vollständig bezeichnete Datei (inkl. Pfad)</param>
	''' <param name="aktion">nur beim Schreiben diesen Parameter angeben : FEHLER_WENN_VORHANDEN</param>
	''' <returns>TRUE wenn vorhanden
	''' FALSE wenn nicht oder ein Fehler aufgetreten ist</returns>
	''' <remarks>sendet bei einem Fehler eine Messagebox</remarks>
	Public Function UTILITYFindeDatei(ByVal datei As String, Optional ByVal aktion As String = "") As Boolean
		'
		Dim rc As Boolean
		'
		rc = True
		'
		Try
			' File.Exists returns False instead of throwing for an empty, invalid or inaccessible
			' path, so those cases give False without a message.
			If Not IO.File.Exists(datei) Then
				rc = False
			End If
		Catch ex As Exception
			rc = False
			Utility_Titel = UDIALOG(0, 0) & " [FindeDatei]"
			Utility_Meldung = UDIALOG(0, 9) & Utility_NL
			Utility_Meldung = Utility_Meldung & datei & Utility_NL
			Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
			Utility_Meldung = Utility_Meldung & ex.Message
			Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
		End Try
		'
		If aktion <> "" Then
			' The message appears when the file exists, but the result stays True; the caller
			' still has to act on it.
			If aktion.ToUpper = "FEHLER_WENN_VORHANDEN" And rc = True Then
				Utility_Titel = UDIALOG(0, 0)
				Utility_Meldung = UDIALOG(0, 2) & Utility_NL            ' Fehler Schreiben der Datei
				Utility_Meldung = Utility_Meldung & " Datei : " & datei
				Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
			End If
		End If
		'
		UTILITYFindeDatei = rc
		'
	End Function


End Module
