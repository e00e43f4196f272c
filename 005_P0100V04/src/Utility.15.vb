' Checks whether Word and Excel can be started, caching each answer and version for the current
' day in registry entries under "MSO". It logs which number ran which program into a shared,
' password-protected Excel workbook. It also checks that Word templates exist, falling back to the
' language-01 variant of a missing template's path. The logging sub takes the shared workbook for
' itself by renaming it to a per-call name, edits it, then renames it back, so other callers retry
' the rename until the shared name reappears. Results and messages pass through shared module
' state such as Utility_ErrPos, Utility_Titel, Utility_Meldung and the print-language fields
' below.
Option Explicit On
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Data.OleDb
Imports Microsoft.Win32



Partial Public Module Utility
    ''' <summary>
    ''' Print language number, written as the two-digit "_Sxx_" marker that the template checks look
    ''' for in paths.
    ''' </summary>
    Public Utility_DruckSprache As Integer
    ''' <summary>
    ''' Language the last UTILITYWORDVorlagenKontrolle call settled on: Utility_DruckSprache, or 1
    ''' after the fallback.
    ''' </summary>
    Public Utility_DruckSpracheVorlageGewaehlt As Integer

    ''' <summary>
    ''' Records in the sheet "Aufrufinfo" that sENummer ran sProgramm, with a timestamp in column C,
    ''' then restores the shared file name. Every failure path is logged via Trace. Only workbook
    ''' errors also show a message box, and the rename back is attempted even after such an error.
    ''' </summary>
    Private Sub BabsyInfoEintraege(ByVal sENummer As String, ByVal sProgramm As String)
        Const BabsyDoc_EXCEL As String = "P:\BABSY32\Doc"
        Const wkbBABSYExcelPwd As String = "PASSWORT_PLATZHALTER"
        Dim sBABSYINF As String
        Dim wkbBABSYExcel As Object
        Dim ExcelApp As Object
        Dim rngBabsy As Excel.Range
        Dim Index As Integer
        Dim i As Integer
        Dim IndexFreeze1 As Integer
        Dim obj(,) As Object
        Dim wksAufrufinfo As Object
        Dim fehlermeldung As String
        Dim boRenameErfolgreich As Boolean = False
        Dim iSchleifenEndLimit As Integer
        Dim dtBeginnSchleife As DateTime

        Trace.WriteLine("BabsyInfoEintraege(" & sENummer & ", " & sProgramm & ")...")

        ' Without the share the sub returns before Excel is started, so nothing needs cleanup.
        If Not System.IO.Directory.Exists(BabsyDoc_EXCEL) Then
            Trace.WriteLine("BabsyInfoEintraege(" & sENummer & ", " & sProgramm & ")...Verzeichnis '" & BabsyDoc_EXCEL & "' existiert nicht")
            Exit Sub
        End If

        Try
            ExcelApp = New Excel.Application()
            ExcelApp.Visible = False
        Catch ex As Exception
            Trace.WriteLine("*** BabsyInfoEintraege(" & sENummer & ", " & sProgramm & "): Fehler beim Starten von EXCEL: " & ex.Message)
            Exit Sub
        End Try

        'ist die Datei schon offen, kann sie nicht umbenannt werden, es erfolgt ein Fehler 
        sBABSYINF = BabsyDoc_EXCEL & "\BABSY_AUFRUFE_" & sENummer & "_" & sProgramm & ".xlsx"

        dtBeginnSchleife = Date.Now

        ' Renaming the shared workbook acts as a lock. While one caller holds it under its own
        ' name, others find no BABSY_AUFRUFE.xlsx, or fail the rename while it is open, and retry.
        ' There are up to 101 attempts with a 100 ms pause, about ten seconds. i ends at 101 when
        ' every attempt failed, or holds the zero-based attempt that succeeded; the trace lines
        ' report this value.
        For i = 0 To 100
            If IO.File.Exists(BabsyDoc_EXCEL & "\BABSY_AUFRUFE.xlsx") Then
                Try
                    Rename(BabsyDoc_EXCEL & "\BABSY_AUFRUFE.xlsx", sBABSYINF)
                    boRenameErfolgreich = True
                    Exit For
                Catch ex As Exception
                    Trace.WriteLine("Auf Datei '" & BabsyDoc_EXCEL & "\BABSY_AUFRUFE.xlsx'konnte nicht zugegriffen werden: " & ex.Message)
                End Try
            End If
            System.Threading.Thread.Sleep(100)
        Next

        ' Excel was already started, so it is quit here before returning; otherwise the hidden
        ' instance would keep running.
        If Not boRenameErfolgreich Then
            Trace.WriteLine("*** BabsyInfoEintraege(" & sENummer & ", " & sProgramm & "): Kein Zugriff auf '" & BabsyDoc_EXCEL & "\BABSY_AUFRUFE.xlsx'' nach " & Str(i) & " Versuchen: " & Str((DateTime.Now - dtBeginnSchleife).TotalMilliseconds) & " ms")
            Try
                ExcelApp.Quit()
                ExcelApp = Nothing
            Catch ex As Exception
                Trace.WriteLine(ex.Message)
            End Try
            Exit Sub
        Else
            Trace.WriteLine("BabsyInfoEintraege(" & sENummer & ", " & sProgramm & "): Zugriff auf ' " & BabsyDoc_EXCEL & "\BABSY_AUFRUFE.xlsx' nach " & Str(i) & " Versuchen: " & Str((DateTime.Now - dtBeginnSchleife).TotalMilliseconds) & " ms")
        End If

        Index = 0
        iSchleifenEndLimit = 0

        Try
            ' The workbook is opened under the per-call name, with the workbook password passed
            ' along.
            wkbBABSYExcel = ExcelApp.Workbooks.open(sBABSYINF, Password:=wkbBABSYExcelPwd)
            wksAufrufinfo = wkbBABSYExcel.Worksheets("Aufrufinfo")

            rngBabsy = wksAufrufinfo.Range("A:B")
            ' Whole columns A and B are read in one call into a 1-based two-dimensional array
            ' covering every row of the sheet. The loop below is therefore bounded by the sheet,
            ' not by the used rows.
            obj = rngBabsy.Value()

            IndexFreeze1 = obj.GetUpperBound(0)

            ' Scanning starts at row 10, so rows 1 to 9 are never matched or overwritten. The
            ' first row where both cells read as Nothing ends the scan as a free row. A row with
            ' the same number and program gets its timestamp refreshed instead. A match below the
            ' first free row is never reached. If neither case occurs, Index stays 0 and nothing
            ' is written, though the workbook is still saved.
            For iSchleifenEndLimit = 10 To IndexFreeze1
                If obj(iSchleifenEndLimit, 1) = Nothing And obj(iSchleifenEndLimit, 2) = Nothing Then
                    Index = iSchleifenEndLimit
                    Exit For
                ElseIf obj(iSchleifenEndLimit, 1) = sENummer And obj(iSchleifenEndLimit, 2) = sProgramm Then
                    wksAufrufinfo.Cells(iSchleifenEndLimit, 3).Value = Now.ToString
                    Trace.WriteLine("BabsyInfoEintraege(" & sENummer & ", " & sProgramm & "): Update Eintrag in Zeile " & Str(iSchleifenEndLimit))
                    Exit For
                End If
            Next

            ' Index is only set on a free row, and at that point the loop variable equals it, so
            ' the new entry lands in that row. For example, rows 10 to 14 filled and row 15 empty
            ' gives a new entry in row 15.
            If Index > 0 Then
                wksAufrufinfo.Cells(iSchleifenEndLimit, 1).Value = sENummer
                wksAufrufinfo.Cells(iSchleifenEndLimit, 2).Value = sProgramm
                wksAufrufinfo.Cells(iSchleifenEndLimit, 3).Value = Now.ToString()

                Trace.WriteLine("BabsyInfoEintraege(" & sENummer & ", " & sProgramm & "): Neuer Eintrag in Zeile " & Str(iSchleifenEndLimit))
            End If

            ' Workbooks.Close closes every workbook of this Excel instance, which was created
            ' above and holds only this one.
            wkbBABSYExcel.Save()
            ExcelApp.Workbooks.Close()

        Catch ex As Exception
            fehlermeldung = "Speichern der Aufrufinformation: " & vbNewLine & "User: " & sENummer & vbNewLine & vbNewLine & "Programm: " & sProgramm & vbNewLine & vbNewLine & "Exception:" & vbNewLine & ex.Message
            Trace.WriteLine(fehlermeldung)
            MessageBox.Show(fehlermeldung, "Interner Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' On error the workbook is closed without saving, so the open file does not block the
            ' rename back below.
            Try
                If Not IsNothing(wkbBABSYExcel) Then wkbBABSYExcel.Close(SaveChanges:=False)
            Catch exClose As Exception
                Trace.WriteLine(exClose.Message)
            End Try
        End Try

        ' This runs on success and failure alike, returning the file to the shared name other
        ' callers wait for. If it fails, the file stays under the per-call name and later callers
        ' run out of attempts in the loop above.
        Try
            Rename(sBABSYINF, BabsyDoc_EXCEL & "\BABSY_AUFRUFE.xlsx")
        Catch ex As Exception
            Trace.WriteLine("*** BabsyInfoEintraege(" & sENummer & ", " & sProgramm & "): " & ex.Message)
        End Try

        If Not IsNothing(ExcelApp) Then
            Try
                ExcelApp.Quit()
                ExcelApp = Nothing
            Catch ex As Exception
                fehlermeldung = "Speichern der Aufrufinformation, Schließen von EXCEL: " & vbNewLine & "User: " & sENummer & vbNewLine & vbNewLine & "Programm: " & sProgramm & vbNewLine & vbNewLine & "Exception:" & vbNewLine & ex.Message
                Trace.WriteLine(fehlermeldung)
                MessageBox.Show(fehlermeldung, "Interner Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub


    '------------------------PROC-F--------08.10.2010----------------------
    '    ermittelt ob ein Update der Info notwendig ist
    '--------------------------------------------------------------------------------
    Public Function UTILITYWORDVorhanden(ByRef WORDVersion As String) As Integer

        Dim Inhalt As String
        Dim Vergleich As Integer
        Dim Werte As String
        Dim WertDavor As String
        Dim Datum As String

        Dim Erg As Integer
        Dim iPosGleich As Integer
        Dim iPosKlammerAuf As Integer

        Dim objWORD_APP As Object

        Utility_ErrPos = "00:UTILITYWORDVorhanden"

        Inhalt = ""
        Werte = ""
        ' The registry entry holds today's date as dd.MM.yyyy, then "=", then TRUE or FALSE, then
        ' the Word version in brackets. Only an entry dated today is used, so a repeat call on the
        ' same day returns the stored result without starting Word.
        Datum = Format(Now, "dd.MM.yyyy")

        '## WORD Version aus Registry
        UTILITYLeseVBREG("", "MSO", "WORDVorhanden", "", Inhalt)
        Inhalt = UCase(Inhalt)

        ' Both Do loops run at most once because each ends with Exit Do, so they act as If blocks.
        ' Vergleich takes -1 for TRUE and 0 for FALSE, or stays 0 if neither word appears, and Erg
        ' returns it as is. Example: an entry of today's date followed by "=FALSE[??.?]" returns 0
        ' and sets WORDVersion to "??.?" without starting Word.
        Do While Trim(Inhalt) <> ""

            If InStr(Inhalt, "TRUE") <> 0 Then
                Vergleich = True
            End If
            If InStr(Inhalt, "FALSE") <> 0 Then
                Vergleich = False
            End If

            iPosGleich = InStr(Inhalt, "=")
            iPosKlammerAuf = InStr(Inhalt, "[")

            ' Werte keeps the text from the first "[" on, brackets included; the brackets are
            ' removed only when the date matches.
            Werte = Trim(Mid(Inhalt, iPosKlammerAuf))

            Do While iPosGleich > 0

                WertDavor = Mid(Inhalt, 1, iPosGleich - 1)

                'Muss geprüft werden?
                If WertDavor = Datum Then
                    Erg = Vergleich
                    UTILITYStringReplace("[", "", Werte)
                    UTILITYStringReplace("]", "", Werte)
                    WORDVersion = Trim(Werte)


                    '## bei bereits geprüften Tag Rückkehr zur aufrufenden Stelle
                    Return Erg
                End If
                Exit Do
            Loop
            Exit Do
        Loop

        Utility_ErrPos = "01:UTILITYWORDVorhanden"
        ' Erg is set True (-1 as Integer) before the attempt, so it stays -1 unless a later step
        ' clears it.
        Try
            Erg = True
            objWORD_APP = New Word.Application
        Catch ex As Exception
            ' A failed start is stored as FALSE with the version placeholder "??.?", so later
            ' calls on the same day skip the attempt and return 0 from the entry.
            Erg = False
            Inhalt = Datum & "=" & "FALSE" & "[" & "??.?" & "]"

            '## neue Info eintragen
            UTILITYSchreibeVBREG("", "MSO", "WORDVorhanden", Inhalt)

            Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 90) & Utility_NL
            Utility_Meldung = Utility_Meldung & UDIALOG(0, 91)

            '## Ende
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            Return Erg
        End Try

        Utility_ErrPos = "02:UTILITYWORDVorhanden"
        Try
            ' Failure here is shown but does not clear Erg; only failures reading the version or
            ' quitting Word mark Word as unavailable.
            objWORD_APP.Application.DisplayAlerts = 0
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            '## Ende
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try

        Utility_ErrPos = "03:UTILITYWORDVorhanden"
        Try
            ' The version is cleared first, so a failed read leaves an empty version rather than a
            ' stale one, and that empty version is what gets stored below.
            WORDVersion = ""
            WORDVersion = objWORD_APP.Application.Version
        Catch ex As Exception
            Erg = False

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            '## Ende
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try
        Utility_ErrPos = "04:UTILITYWORDVorhanden"
        Try
            objWORD_APP.Quit()
            objWORD_APP = Nothing
        Catch ex As Exception
            Erg = False

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            '## Ende
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try
        Utility_ErrPos = "05:UTILITYWORDVorhanden"

        ' Today's entry is overwritten with the outcome. A stored FALSE is reused for the rest of
        ' that day even if only Quit failed.
        Inhalt = Datum & "="
        If Erg = True Then
            Inhalt = Inhalt & "TRUE" & "[" & WORDVersion & "]"
        Else
            Inhalt = Inhalt & "FALSE" & "[" & WORDVersion & "]"
        End If
        '##	neue Info eintragen
        UTILITYSchreibeVBREG("", "MSO", "WORDVorhanden", Inhalt)
        System.Diagnostics.Trace.WriteLine(Now.ToString + " UTILITYWORDVorhanden...Infos: " & Inhalt)
        Return Erg
    End Function


    '------------------------PROC-F--------08.10.2010----------------------
    '    ermittelt ob ein Update der Info notwendig ist
    '--------------------------------------------------------------------------------
    Public Function UTILITYEXCELVorhanden(ByRef EXCELVersion As String) As Integer

        Dim Inhalt As String
        Dim Vergleich As Integer
        Dim Werte As String
        Dim WertDavor As String
        Dim Datum As String

        Dim Erg As Integer
        Dim iPosGleich As Integer
        Dim iPosKlammerAuf As Integer

        Dim objEXCEL_APP As Object

        Utility_ErrPos = "00:UTILITYEXCELVorhanden"

        Inhalt = ""
        Werte = ""
        ' Same per-day registry cache as the Word check, under the value name EXCELVorhanden, with
        ' its own message numbers for a failed start.
        Datum = Format(Now, "dd.MM.yyyy")

        '## EXCEL Version aus Registry
        UTILITYLeseVBREG("", "MSO", "EXCELVorhanden", "", Inhalt)
        Inhalt = UCase(Inhalt)

        Do While Trim(Inhalt) <> ""

            If InStr(Inhalt, "TRUE") <> 0 Then
                Vergleich = True
            End If
            If InStr(Inhalt, "FALSE") <> 0 Then
                Vergleich = False
            End If

            iPosGleich = InStr(Inhalt, "=")
            iPosKlammerAuf = InStr(Inhalt, "[")

            Werte = Trim(Mid(Inhalt, iPosKlammerAuf))


            Do While iPosGleich > 0
                WertDavor = Mid(Inhalt, 1, iPosGleich - 1)

                'Muss geprüft werden?
                If WertDavor = Datum Then
                    Erg = Vergleich
                    UTILITYStringReplace("[", "", Werte)
                    UTILITYStringReplace("]", "", Werte)
                    EXCELVersion = Trim(Werte)

                    '## bei bereits geprüften Tag Rückkehr zur aufrufenden Stelle
                    Return Erg
                End If
                Exit Do
            Loop
            Exit Do
        Loop

        Utility_ErrPos = "01:UTILITYEXCELVorhanden"
        Try
            Erg = True
            ' The instance is held through Object, so DisplayAlerts, Version and Quit are resolved
            ' late, at run time.
            objEXCEL_APP = New Excel.Application
        Catch ex As Exception
            Erg = False
            Inhalt = Datum & "=" & "FALSE" & "[" & "??.?" & "]"

            '## neue Info eintragen
            UTILITYSchreibeVBREG("", "MSO", "EXCELVorhanden", Inhalt)

            Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 107) & Utility_NL
            Utility_Meldung = Utility_Meldung & UDIALOG(0, 108)

            '## Ende
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            Return Erg
        End Try

        Utility_ErrPos = "02:UTILITYEXCELVorhanden"
        Try
            objEXCEL_APP.Application.DisplayAlerts = 0
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            '## Ende
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try

        Utility_ErrPos = "03:UTILITYEXCELVorhanden"
        Try
            EXCELVersion = ""
            EXCELVersion = objEXCEL_APP.Application.Version
        Catch ex As Exception
            Erg = False

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            '## Ende
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try
        Utility_ErrPos = "04:UTILITYEXCELVorhanden"
        Try
            objEXCEL_APP.Quit()
            objEXCEL_APP = Nothing
        Catch ex As Exception
            Erg = False

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            '## Ende
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End Try
        Utility_ErrPos = "05:UTILITYEXCELVorhanden"

        ' The bracketed version written here is Utility_EXCELVersionAusEXCEL, which this function
        ' does not assign, not the EXCELVersion just read. A cached call later that day returns
        ' whatever that value held.
        Inhalt = Datum & "="
        If Erg = True Then
            Inhalt = Inhalt & "TRUE" & "[" & Utility_EXCELVersionAusEXCEL & "]"
        Else
            Inhalt = Inhalt & "FALSE" & "[" & Utility_EXCELVersionAusEXCEL & "]"
        End If
        '##	neue Info eintragen
        UTILITYSchreibeVBREG("", "MSO", "EXCELVorhanden", Inhalt)
        Trace.WriteLine(Now.ToString + " UTILITYEXCELVorhanden...Infos: " & Inhalt)
        Return Erg

    End Function


    ''' <summary>
    ''' Returns True (-1) only when the named template is missing and its path has been rewritten.
    ''' An empty or existing path returns False and leaves Vorlage unchanged. Example: with
    ''' Utility_DruckSprache 3 the marker is "_S03_", so a missing path containing "_S03_" becomes
    ''' the same path with "_S01_", and the chosen language becomes 1. The rewritten path is not
    ''' checked again here. A path without the marker comes back without the substitution.
    ''' </summary>
    Public Function UTILITYWORDVorlagenKontrolle(ByRef Vorlage As String) As Integer
        Dim Erg As Integer
        Dim Dummy As String
        Dim DummyErsatz As String

        Utility_ErrPos = "01:UTILITYWORDVorlagenKontrolle"
        Erg = False
        ' Starts as the requested language, so callers see it unchanged unless the fallback below
        ' is taken.
        Utility_DruckSpracheVorlageGewaehlt = Utility_DruckSprache
        ' Format with "00" pads to two digits: 3 gives "_S03_", 12 gives "_S12_".
        Dummy = "_" & "S" & Format(Utility_DruckSprache, "00") & "_"
        DummyErsatz = "_" & "S" & "01" & "_"  'Vorgabe Deutsch

        If Trim(Vorlage) <> "" Then
            If UTILITYFindeDatei(Vorlage, "") = False Then

                '## eng. oder frz. Vorlage grundsätzlich bei Serienbriefen nicht gesetzt

                Utility_DruckSpracheVorlageGewaehlt = 1
                Erg = True
                ' Upper-cased (where the file system ignores case) so the upper-case "_S" marker
                ' matches however the path was written.
                Vorlage = UTILITYPfadUCase(Vorlage)
                UTILITYStringReplace(Dummy, DummyErsatz, Vorlage)

                '## Datei fehlt
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = UDIALOG(0, 93) & Utility_NL
                Utility_Meldung = Utility_Meldung & Vorlage
                '## Ende
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same check for text-block templates, using message 110. It neither changes
    ''' Utility_DruckSpracheVorlageGewaehlt nor sets Utility_ErrPos, so a fallback here does not
    ''' report a language switch.
    ''' </summary>
    Public Function UTILITYWORDBausteinVorlagenKontrolle(ByRef BausteinVorlage As String) As Integer
        Dim Erg As Integer
        Dim Dummy As String
        Dim DummyErsatz As String

        Erg = False
        Dummy = "_" & "S" & Format(Utility_DruckSprache, "00") & "_"
        DummyErsatz = "_" & "S" & "01" & "_"

        If Trim(BausteinVorlage) <> "" Then
            If UTILITYFindeDatei(BausteinVorlage, "") = False Then
                Erg = True
                BausteinVorlage = UTILITYPfadUCase(BausteinVorlage)
                UTILITYStringReplace(Dummy, DummyErsatz, BausteinVorlage)

                '## Datei fehlt
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = UDIALOG(0, 110) & Utility_NL
                Utility_Meldung = Utility_Meldung & BausteinVorlage
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            End If
        End If
        Return Erg
    End Function


End Module
