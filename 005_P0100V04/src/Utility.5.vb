' Keeps a shared record file of which data file is in use by which user, and reads a line-based
' program database for keyed default values, per-program status flags and an alternative picture
' name. The two in-use routines open the record file, scan records 1 to LOF/ImZugriffLaenge, and
' clear or write one ImZugriff record under a record lock. A record whose fields all hold "*" is a
' free slot that later registrations reuse. The text routines uppercase each line and stop at the
' first matching line. The in-use routines report failures in a message box built from
' Utility_ErrPos, Utility_Titel, Utility_Meldung and Utility_Antwort, and they restore the
' previous cursor before returning.
Option Strict Off
Option Explicit On

Partial Public Module Utility

	''' <summary>
	''' When -1, UTILITYDefault_Wstnr_Spezbz_Dicbez shows a notice for a key it could not find, just
	''' as it does when Utility_WelvenorNetz is set.
	''' </summary>
	Public Utility_Diktator As Integer

	''' <summary>
	''' Looks up or releases the in-use entry for Datei. With aktion -1, meldung gets the user and
	''' network user of the first record whose trimmed Datei equals the uppercased name. With aktion
	''' 0, that record is overwritten with "*" in every field, which turns it into a free slot. Any
	''' other aktion only opens and closes the file. meldung stays empty when nothing matches or the
	''' file has no records.
	''' </summary>
	Public Sub UTILITYDateiImZugriffUsernamen(ByVal Datei As String, ByVal aktion As Integer, ByRef meldung As String)

		Dim i As Integer
		Dim datnr As Integer
		Dim maxsatz As Integer
		Dim Cursor_Renamed As System.Windows.Forms.Cursor
		Dim rec As ImZugriff

		Cursor_Renamed = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		' Records are compared against the uppercased name, and UTILITYDateiImZugriffDatenbank
		' also stores names uppercased, so both sides agree.
		Datei = Datei.ToUpper()
		meldung = ""
		maxsatz = 0
		rec.Datei = ""
		rec.NWUser = ""
		rec.User = ""
		rec.Datum = ""

		Utility_ErrPos = "01:DateiImZugriffUsernamen"
		datnr = FreeFile()
		FileOpen(datnr, Utility_DatenbankUserImZugriff, OpenMode.Random, , , ImZugriffLaenge)
		' The record count comes from the file length, so an empty file gives 0 and skips both
		' scans. The Double quotient is rounded when assigned to Integer: a length of 2.5 records
		' gives 2, and 2.6 gives 3.
		maxsatz = LOF(datnr) / ImZugriffLaenge

		If maxsatz > 0 Then
			Utility_ErrPos = "02:DateiImZugriffUsernamen"
			If aktion = -1 Then
				Try
					For i = 1 To maxsatz
						'UPGRADE_WARNING: Die Reihenfolge der Argumente der FileGet()-Funktion hat sich von VB 6.0 zu VB .NET geändert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ABEF5FBC-8704-4D0B-B033-15B2FD852922"'
						FileGet(datnr, rec, i)
						If Trim(rec.Datei) = Datei Then
							meldung = "User : " & Trim(rec.User) & " ; "
							meldung = meldung & "NWUser : " & Trim(rec.NWUser)
							' Exit Try ends the scan at the first match, so any later record with
							' the same name is not read.
							Exit Try
						End If
					Next i
				Catch ex As Exception
					' The failure is shown instead of raised, and the title carries Utility_ErrPos
					' so the failing step can be identified.
					Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
					Utility_Meldung = UDIALOG(0, 9) & Utility_NL
					Utility_Meldung = Utility_Meldung & Microsoft.VisualBasic.LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
					Utility_Meldung = Utility_Meldung & ex.Message
					Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
				End Try
			End If

			Utility_ErrPos = "03:DateiImZugriffUsernamen"
			If aktion = 0 Then
				Try
					For i = 1 To maxsatz
						'UPGRADE_WARNING: Die Reihenfolge der Argumente der FileGet()-Funktion hat sich von VB 6.0 zu VB .NET geändert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ABEF5FBC-8704-4D0B-B033-15B2FD852922"'
						FileGet(datnr, rec, i)
						If Trim(rec.Datei) = Datei Then
							rec.Datei = "*"
							rec.User = "*"
							rec.NWUser = "*"
							rec.Datum = "*"
							' Only this one record is locked while it is rewritten, so other
							' records of the shared file stay available.
							Lock(datnr, i)
							'UPGRADE_WARNING: FilePut-Schreibvorgang wird wegen einer spezifischen Architektur für Plattformen möglicherweise beeinflusst. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ACF0110C-B06D-475B-AA08-ED781D8E543C"'
							FilePut(datnr, rec, i)
							Unlock(datnr, i)
							Exit Try
						End If
					Next i
				Catch ex As Exception
					Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
					Utility_Meldung = UDIALOG(0, 9) & Utility_NL
					Utility_Meldung = Utility_Meldung & Microsoft.VisualBasic.LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
					Utility_Meldung = Utility_Meldung & ex.Message
					Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
				End Try
			End If

		End If

		Utility_ErrPos = "04:DateiImZugriffUsernamen"
		Try
			' The close is wrapped so that a close failure cannot keep the cursor from being
			' restored.
			FileClose(datnr)
		Catch
		End Try

		System.Windows.Forms.Cursor.Current = Cursor_Renamed

	End Sub

	''' <summary>
	''' Registers or unregisters Datei as in use. The scan clears an existing entry for Datei and
	''' remembers a slot: the matched record, or else the last "*" record seen. With Aktion 1, that
	''' clearing is the whole effect. Any other Aktion then writes Datei with the current user,
	''' network user and time into the remembered slot, appends it after the last record, or writes
	''' record 1 when the file is empty. Example: with five records, record 2 free and record 4
	''' holding Datei, record 4 is cleared and then rewritten.
	''' </summary>
	Public Sub UTILITYDateiImZugriffDatenbank(ByVal Aktion As Integer, ByVal Datei As String)

		Dim i As Integer
		Dim datnr As Integer
		Dim freisatz As Integer
		Dim maxsatz As Integer
		Dim Cursor_Renamed As System.Windows.Forms.Cursor
		Dim rec As ImZugriff

		' A blank name returns before the file is opened or the cursor is changed.
		If Trim(Datei) = "" Then
			Exit Sub
		End If

		Cursor_Renamed = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		Datei = Datei.ToUpper()
		maxsatz = 0
		freisatz = 0
		rec.Datei = ""
		rec.NWUser = ""
		rec.User = ""
		rec.Datum = ""

		Utility_ErrPos = "01:DateiImZugriffDatenbank"
		datnr = FreeFile()
		FileOpen(datnr, Utility_DatenbankUserImZugriff, OpenMode.Random, , , ImZugriffLaenge)
		maxsatz = LOF(datnr) / ImZugriffLaenge

		Utility_ErrPos = "02:DateiImZugriffDatenbank"
		If maxsatz > 0 Then
			Try
				For i = 1 To maxsatz
					'UPGRADE_WARNING: Die Reihenfolge der Argumente der FileGet()-Funktion hat sich von VB 6.0 zu VB .NET geändert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ABEF5FBC-8704-4D0B-B033-15B2FD852922"'
					FileGet(datnr, rec, i)
					' freisatz keeps the last free record seen so far. With free records 2 and 3
					' and no match, it ends as 3.
					If Trim(rec.Datei) = "*" Then
						freisatz = i
					End If
					If Trim(rec.Datei) = Datei Then
						rec.Datei = "*"
						rec.User = "*"
						rec.NWUser = "*"
						rec.Datum = "*"
						Lock(datnr, i)
						'UPGRADE_WARNING: FilePut-Schreibvorgang wird wegen einer spezifischen Architektur für Plattformen möglicherweise beeinflusst. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ACF0110C-B06D-475B-AA08-ED781D8E543C"'
						FilePut(datnr, rec, i)
						Unlock(datnr, i)
						' The cleared match takes priority over any earlier free record, so
						' re-registering a name reuses its own record.
						freisatz = i
						Exit Try
					End If
				Next i
			Catch ex As Exception
				Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
				Utility_Meldung = UDIALOG(0, 9) & Utility_NL
				Utility_Meldung = Utility_Meldung & Microsoft.VisualBasic.LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
				Utility_Meldung = Utility_Meldung & ex.Message
				Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
			End Try
		End If

		If Aktion = 1 Then
            ' Abmelden
            ' Es muss nichts abgemeldet werden
            ' Die Datei ist schon in Benutzung
        Else

            If maxsatz > 0 Then

                Try

                    If freisatz > 0 Then
                        Utility_ErrPos = "03:DateiImZugriffDatenbank"
                        i = freisatz
                        rec.Datei = Datei
                        rec.User = Utility_UserName
                        rec.NWUser = Utility_NWUserName
                        ' Now is assigned to a string field, so the time is stored as text in the
                        ' current culture's date format.
                        rec.Datum = Now
                        Lock(datnr, i)
                        FilePut(datnr, rec, i)
                        Unlock(datnr, i)
                    Else
                        Utility_ErrPos = "04:DateiImZugriffDatenbank"
                        ' With no free record, the entry is appended: after 5 records it goes to
                        ' record 6, which extends the file.
                        i = maxsatz + 1
                        rec.Datei = Datei
                        rec.User = Utility_UserName
                        rec.NWUser = Utility_NWUserName
                        rec.Datum = Now
                        Lock(datnr, i)
                        FilePut(datnr, rec, i)
                        Unlock(datnr, i)
                    End If

                Catch ex As Exception
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = UDIALOG(0, 9) & Utility_NL
                    Utility_Meldung = Utility_Meldung & Microsoft.VisualBasic.LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                    Utility_Meldung = Utility_Meldung & ex.Message
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                End Try

            Else

                Try
                    ' Anmelden

                    Utility_ErrPos = "05:DateiImZugriffDatenbank"
                    ' When the file is empty, the first entry becomes record 1.
                    i = 1
                    rec.Datei = Datei
                    rec.User = Utility_UserName
                    rec.NWUser = Utility_NWUserName
                    rec.Datum = Now
                    Lock(datnr, i)
                    FilePut(datnr, rec, i)
                    Unlock(datnr, i)
                Catch ex As Exception
                    Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                    Utility_Meldung = UDIALOG(0, 9) & Utility_NL
                    Utility_Meldung = Utility_Meldung & Microsoft.VisualBasic.LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
                    Utility_Meldung = Utility_Meldung & ex.Message
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                End Try

            End If
        End If

        Try
            FileClose(datnr)
        Catch
        End Try

        System.Windows.Forms.Cursor.Current = Cursor_Renamed

    End Sub

    ''' <summary>
    ''' Returns the value stored for key was of this module in the program database. It returns
    ''' vorgabe when the file is missing, the key is absent or reading fails. The key is "[", then
    ''' the part of Utility_ModulVersionIntern before its first "-", then "]", was and "=", all
    ''' uppercased. For example, module "abc-2" and was "wstnr" give "[ABC]WSTNR=".
    ''' </summary>
    Public Function UTILITYDefault_Wstnr_Spezbz_Dicbez(ByVal was As String, ByVal vorgabe As String, Optional ByRef IWert As Integer = Nothing) As String
        Dim vorg As String
        Dim DB_BABSY32_PRG As String
        Dim Datname As String
        Dim Dictionary_Zeile As String
        Dim Suchergebnis As String
        Dim txt As String

        Dim datnr As Integer
        Dim iPosi As Integer
        Dim gefunden As Integer

        gefunden = 0
        DB_BABSY32_PRG = ""
        Dictionary_Zeile = ""
        Suchergebnis = ""

        Utility_ErrPos = "01:UTILITYDefault_Wstnr_Spezbz_Dicbez"
        Try

            was = Trim(was.ToUpper())
            vorg = vorgabe
            DB_BABSY32_PRG = Utility_DatenbankBabsy32Prg
            Datname = Utility_ModulVersionIntern.ToUpper()
            ' Without a "-", IndexOf gives -1 and Substring throws; the Catch then returns
            ' vorgabe.
            iPosi = Datname.IndexOf("-")
            Datname = "[" & Trim(Datname.Substring(0, iPosi)) & "]" & was & "="

            ' A missing file jumps straight to the end, skipping the "|" handling and the notice,
            ' so vorgabe is returned exactly as passed in.
            If UTILITYFindeDatei(DB_BABSY32_PRG, "") = False Then
                GoTo Ende_der_Funktion
            End If

            datnr = FreeFile()
            FileOpen(datnr, DB_BABSY32_PRG, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Do While True

                If EOF(datnr) Then
                    Exit Do
                End If

                ' Lines are uppercased, so keys match regardless of their case in the file, and a
                ' found value comes back in uppercase.
                Dictionary_Zeile = UCase(Trim(LineInput(datnr)))

                iPosi = Dictionary_Zeile.IndexOf(";")
                ' Text from the first ";" on is dropped. A line that begins with ";" becomes
                ' empty and matches nothing.
                If iPosi >= 0 Then
                    Dictionary_Zeile = Trim(Microsoft.VisualBasic.Mid(Dictionary_Zeile, 1, iPosi))
                End If

                ' IndexOf finds the key anywhere in the line, not only at its start.
                iPosi = Dictionary_Zeile.IndexOf(Datname)
                If iPosi < 0 Then
                    GoTo Pruefung_naechste_Zeile
                End If

                ' The result is whatever remains of the line after UTILITYStringReplace is called
                ' with the key and with the "<LEER>" marker.
                UTILITYStringReplace(Datname, "", Dictionary_Zeile)
                UTILITYStringReplace("<LEER>", "", Dictionary_Zeile)
                txt = Dictionary_Zeile

                vorg = txt
                gefunden = -1
                Exit Do

Pruefung_naechste_Zeile:

            Loop
            FileClose(datnr)

        Catch
            ' Any failure while building the key or reading falls back to vorgabe. gefunden stays
            ' 0 unless a line matched before the failure.
            vorg = vorgabe
        End Try

        ' This step runs on the found value and on vorgabe alike, so a default such as "X|2" also
        ' sets IWert.
        Datname = vorg
        If Trim(Datname) <> "" Then
            iPosi = Datname.IndexOf("|")
            If iPosi >= 0 Then
                Try
                    ' Only the single character after the first "|" is used: "X|3" sets IWert to 3
                    ' and leaves "X". If "|" is the last character, Substring throws and both the
                    ' value and IWert stay unchanged.
                    Suchergebnis = Trim(Datname.Substring(iPosi + 1, 1))
                    IWert = Val(Suchergebnis)
                    UTILITYStringReplace("|" & Suchergebnis, "", Datname)
                    vorg = Datname
                Catch

                End Try
            End If
        End If


        ' The notice names the key and the database path, and it appears only when no line
        ' matched, including after a read failure.
        If Utility_WelvenorNetz Or Utility_Diktator = -1 Then
            If gefunden = 0 Then
                Datname = "Schlüssel * nicht in # gefunden."
                UTILITYStringReplace("*", was, Datname)
                UTILITYStringReplace("#", DB_BABSY32_PRG, Datname)
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = Datname
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            End If
        End If

Ende_der_Funktion:

        UTILITYDefault_Wstnr_Spezbz_Dicbez = vorg
    End Function

    ''' <summary>
    ''' Returns -1 when the status named by was applies to this program, otherwise 0, and sets
    ''' Meldungstext only in the -1 case. INFO collects keys 01 to 10 from BABSY32.INI. REVISION and
    ''' VERALTET test one flag column of the first program-database line that names the program.
    ''' When the program database is missing, nothing is checked, INFO included.
    ''' </summary>
    Public Function UTILITYModulStatus(ByVal was As String, ByVal MitMeldung As Integer, ByRef Meldungstext As String) As Integer
        Dim datnr As Integer
        Dim exename As String
        Dim Datname As String
        Dim PRG_PROGRS_Zeile As String
        Dim PRG_PROGRS_suchstring As String
        Dim Suchergebnis As String
        Dim Version As String

        Dim i As Integer
        Dim pos_exename As Integer

        Dim CANR As String
        Dim satz As String

        Dim freifeld As String
        Dim meldung As String

        UTILITYModulStatus = 0

        exename = UCase(Utility_ProgName)
        Datname = Utility_DatenbankBabsy32Prg
        was = UCase(Trim(was))

        PRG_PROGRS_suchstring = Utility_ProgPfadDaten & "BABSY32.INI"


        If UTILITYFindeDatei(Datname, "") = False Then
            Exit Function
        End If

        If was = "INFO" Then

            Try
                meldung = ""
                ' satz is the program name without ".EXE", for example "ABC" for "ABC.EXE". CANR
                ' runs from "01" to "10", and both go to UTILITYLeseINIT together with the INI
                ' path.
                satz = UCase(exename)
                UTILITYStringReplace(".EXE", "", satz)
                i = 0
                While True
                    i = i + 1
                    CANR = Format(i, "00")
                    Call UTILITYLeseINIT(PRG_PROGRS_suchstring, satz, CANR, "", freifeld)
                    If Trim(freifeld) <> "" Then
                        meldung = meldung & Trim(freifeld) & Utility_NL
                    End If
                    ' Exactly ten keys are read, and blank values are skipped.
                    If i >= 10 Then
                        Exit While
                    End If
                End While
                If Trim(meldung) <> "" Then
                    ' Drops one trailing character from the joined text.
                    meldung = Mid(meldung, 1, Len(meldung) - 1)
                End If
                If Trim(meldung) <> "" Then
                    UTILITYModulStatus = -1
                    Meldungstext = meldung
                End If

            Catch

            End Try

        End If

        If was = "REVISION" Then

            Try
                datnr = FreeFile()
                FileOpen(datnr, Datname, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While True

                    If EOF(datnr) Then
                        Exit Do
                    End If

                    PRG_PROGRS_Zeile = UCase(Trim(LineInput(datnr)))
                    ' Columns 92 to 131 hold the program names. They are counted after leading
                    ' spaces are trimmed, and any line whose field merely contains the name
                    ' matches.
                    Version = Trim(Mid(PRG_PROGRS_Zeile, 92, 40))
                    pos_exename = Version.IndexOf(exename)

                    If pos_exename < 0 Then
                        GoTo Pruefung_naechste_Zeile
                    End If

                    ' Suchbegriff gefunden !
                    Suchergebnis = Mid(PRG_PROGRS_Zeile, 89, 1)
                    ' An "R" in column 89 sets the revision status, with its text taken from
                    ' UDIALOG(0, 94).
                    If Suchergebnis = "R" Then
                        UTILITYModulStatus = -1
                        Meldungstext = UDIALOG(0, 94)
                        ' With Option Strict Off, True compares as -1, so only MitMeldung = -1
                        ' shows the box.
                        If MitMeldung = True Then
                            Utility_Titel = UDIALOG(0, 1)
                            Utility_Meldung = Meldungstext
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                        End If
                    End If
                    ' Only the first line naming the program is examined, whatever its flag holds.
                    Exit Do

Pruefung_naechste_Zeile:

                Loop
                FileClose(datnr)

            Catch

            End Try

        End If

        If was = "VERALTET" Then

            Try
                datnr = FreeFile()
                FileOpen(datnr, Datname, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do While True

                    If EOF(datnr) Then
                        Exit Do
                    End If

                    PRG_PROGRS_Zeile = UCase(Trim(LineInput(datnr)))
                    Version = Trim(Mid(PRG_PROGRS_Zeile, 92, 40))
                    pos_exename = Version.IndexOf(exename)

                    If pos_exename < 0 Then
                        GoTo Pruefung_naechste_Zeile2
                    End If

                    ' Suchbegriff gefunden !
                    Suchergebnis = Mid(PRG_PROGRS_Zeile, 90, 1)
                    ' An "A" in column 90 marks the program as outdated, with its text taken from
                    ' UDIALOG(0, 95).
                    If Suchergebnis = "A" Then
                        UTILITYModulStatus = -1
                        Meldungstext = UDIALOG(0, 95)
                        If MitMeldung = True Then
                            Utility_Titel = UDIALOG(0, 1)
                            Utility_Meldung = Meldungstext
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                        End If
                    End If
                    Exit Do

Pruefung_naechste_Zeile2:

                Loop
                FileClose(datnr)

            Catch

            End Try

        End If

    End Function

	''' <summary>
	''' Sets Bild to the picture named in columns 138 to 157 of the first program-database line
	''' whose columns 92 to 131 contain the program name, prefixed by Utility_ProgPfadSystemBilder.
	''' Bild is empty when the file is missing, no line matches, the field is blank or reading
	''' fails. Because lines are uppercased, the name comes back in uppercase.
	''' </summary>
	Public Sub UTILITYAlternativBild(ByRef Bild As String)
		Dim exename As String
		Dim Datname As String
		Dim datnr As Integer
		Dim PRG_PROGRS_Zeile As String
		Dim Version As String
		Dim i As Integer

		exename = UCase(Utility_ProgName)
		Datname = Utility_DatenbankBabsy32Prg

		Bild = ""

		Try

			If UTILITYFindeDatei(Datname, "") = False Then
				Exit Sub
			End If

			datnr = FreeFile()
			FileOpen(datnr, Datname, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
			Do While True

				If EOF(datnr) Then
					Exit Do
				End If

				PRG_PROGRS_Zeile = UCase(Trim(LineInput(datnr)))

				Version = Trim(Mid(PRG_PROGRS_Zeile, 92, 40))
				i = Version.IndexOf(exename)
				If i >= 0 Then

					' Suchbegriff gefunden !
					Bild = Trim(Mid(PRG_PROGRS_Zeile, 138, 20))
					If Bild <> "" Then
						Bild = Utility_ProgPfadSystemBilder & Bild
					End If
					' The first matching line decides, even when its picture field is blank.
					Exit Do

				End If

			Loop
			FileClose(datnr)

		Catch

		End Try

	End Sub

End Module
