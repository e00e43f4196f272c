' Picks one language's label out of a fixed-width multilingual string, and loads numbered texts
' from an Excel worksheet into an array. The two label functions cut the string into twenty
' 80-character slots and pick the slot whose 1-based position equals the shared setting
' Utility_DruckSprache; when that slot is blank they keep a fallback value. The Excel reader does
' not start Excel; it reuses the automation object already held in GlobalXLS and calls it
' late-bound, which depends on Option Strict Off. Every function writes its current step into
' Utility_ErrPos so that error dialogs can name the step that failed. Each returns 0 after showing
' an error dialog and -1 on every other path.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Math

Imports ADLabelEx

Partial Public Module Utility




    ''' <summary>
    ''' Bez is both input and output: the value passed in is the fallback, and on return it holds
    ''' the label for the current print language. A blank BezAlle returns -1 at once and leaves Bez
    ''' untouched, so -1 alone does not mean a label was found.
    ''' </summary>
    Public Function UTILITYModulBezAlle(ByRef Bez As String, ByRef BezAlle As String) As Integer

        Dim BezDE As String = ""
        Dim BezEN As String = ""
        Dim BezFR As String = ""
        Dim BezIT As String = ""
        Dim BezES As String = ""
        Dim BezPL As String = ""
        Dim BezRU As String = ""
        Dim BezAE As String = ""
        Dim BezKR As String = ""
        Dim BezTR As String = ""
        Dim BezPT As String = ""
        Dim BezBG As String = ""
        Dim BezCZ As String = ""
        Dim BezNL As String = ""
        Dim BezUS As String = ""
        Dim BezSE As String = ""
        Dim BezHU As String = ""
        Dim BezRO As String = ""
        Dim BezNO As String = ""
        Dim BezDK As String = ""

        Dim BezSave As String = ""

        Dim sqlerror As Integer

        Utility_ErrPos = "01:UTILITYModulBezAlle"

        ' -1 is the normal result; only the Catch blocks lower it to 0.
        UTILITYModulBezAlle = -1

        If Trim$(BezAlle) = "" Then
            Return UTILITYModulBezAlle
        End If

        ' Keeps the caller's value so a blank language slot can fall back to it at the end.
        BezSave = Bez

        Utility_ErrPos = "02:UTILITYModulBezAlle"

        sqlerror = -1

        Try

            ' Slot n starts at character (n-1)*80+1; for example, slot 2 starts at 81, and slot 20
            ' covers 1521 to 1600. Mid$ returns a shorter or empty string when BezAlle ends early,
            ' so a short input gives blank later slots, not an error.
            BezDE = Trim$(Mid$(BezAlle, 1, 80))
            BezEN = Trim$(Mid$(BezAlle, 81, 80))
            BezFR = Trim$(Mid$(BezAlle, 161, 80))
            BezIT = Trim$(Mid$(BezAlle, 241, 80))
            BezES = Trim$(Mid$(BezAlle, 321, 80))

            BezPL = Trim$(Mid$(BezAlle, 401, 80))
            BezRU = Trim$(Mid$(BezAlle, 481, 80))
            BezAE = Trim$(Mid$(BezAlle, 561, 80))
            BezKR = Trim$(Mid$(BezAlle, 641, 80))
            BezTR = Trim$(Mid$(BezAlle, 721, 80))

            BezPT = Trim$(Mid$(BezAlle, 801, 80))
            BezBG = Trim$(Mid$(BezAlle, 881, 80))
            BezCZ = Trim$(Mid$(BezAlle, 961, 80))
            BezNL = Trim$(Mid$(BezAlle, 1041, 80))
            BezUS = Trim$(Mid$(BezAlle, 1121, 80))

            BezSE = Trim$(Mid$(BezAlle, 1201, 80))
            BezHU = Trim$(Mid$(BezAlle, 1281, 80))
            BezRO = Trim$(Mid$(BezAlle, 1361, 80))
            BezNO = Trim$(Mid$(BezAlle, 1441, 80))
            BezDK = Trim$(Mid$(BezAlle, 1521, 80))


        Catch ex As Exception
            UTILITYModulBezAlle = 0

            ' sqlerror = 0 marks the failure so the selection stage below is skipped.
            sqlerror = 0

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

        If sqlerror = 0 Then
            Return UTILITYModulBezAlle
        End If

        Utility_ErrPos = "03:UTILITYModulBezAlle"

        sqlerror = -1

        Try

            ' Values 1 to 20 follow the slot order above; for example, 3 takes characters 161 to
            ' 240. Any other value assigns nothing, so Bez keeps the caller's value.
            If Utility_DruckSprache = 1 Then Bez = BezDE
            If Utility_DruckSprache = 2 Then Bez = BezEN
            If Utility_DruckSprache = 3 Then Bez = BezFR
            If Utility_DruckSprache = 4 Then Bez = BezIT
            If Utility_DruckSprache = 5 Then Bez = BezES

            If Utility_DruckSprache = 6 Then Bez = BezPL
            If Utility_DruckSprache = 7 Then Bez = BezRU
            If Utility_DruckSprache = 8 Then Bez = BezAE
            If Utility_DruckSprache = 9 Then Bez = BezKR
            If Utility_DruckSprache = 10 Then Bez = BezTR

            If Utility_DruckSprache = 11 Then Bez = BezPT
            If Utility_DruckSprache = 12 Then Bez = BezBG
            If Utility_DruckSprache = 13 Then Bez = BezCZ
            If Utility_DruckSprache = 14 Then Bez = BezNL
            If Utility_DruckSprache = 15 Then Bez = BezUS

            If Utility_DruckSprache = 16 Then Bez = BezSE
            If Utility_DruckSprache = 17 Then Bez = BezHU
            If Utility_DruckSprache = 18 Then Bez = BezRO
            If Utility_DruckSprache = 19 Then Bez = BezNO
            If Utility_DruckSprache = 20 Then Bez = BezDK

            ' A slot that is present but blank does not clear the label; the original value comes
            ' back.
            If Trim$(Bez) = "" Then Bez = BezSave

        Catch ex As Exception
            sqlerror = 0

            UTILITYModulBezAlle = 0

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

    End Function

    ''' <summary>
    ''' The caller's ModulBezeichnung is ignored on input and is only an output. The source is the
    ''' shared bau record, not a parameter. The fallback is the trimmed bau.ModulBezeichnung, or
    ''' Vorgabe when it is not blank. On every path that sets a label, including each Catch, the
    ''' result is the selected slot or that fallback.
    ''' </summary>
    Public Function UTILITYWORDModulBezAlle(ByRef ModulBezeichnung As String, Optional ByVal Vorgabe As String = "") As Integer

        Dim BezDE As String = ""
        Dim BezEN As String = ""
        Dim BezFR As String = ""
        Dim BezIT As String = ""
        Dim BezES As String = ""
        Dim BezPL As String = ""
        Dim BezRU As String = ""
        Dim BezAE As String = ""
        Dim BezKR As String = ""
        Dim BezTR As String = ""
        Dim BezPT As String = ""
        Dim BezBG As String = ""
        Dim BezCZ As String = ""
        Dim BezNL As String = ""
        Dim BezUS As String = ""
        Dim BezSE As String = ""
        Dim BezHU As String = ""
        Dim BezRO As String = ""
        Dim BezNO As String = ""
        Dim BezDK As String = ""

        Dim BezSave As String = ""

        Dim sqlerror As Integer


        Utility_ErrPos = "01:UTILITYWORDModulBezAlle"

        UTILITYWORDModulBezAlle = -1

        BezSave = Trim$(bau.ModulBezeichnung)
        ' The output is cleared first, so it never carries the caller's input past this point.
        ModulBezeichnung = ""

        If Trim$(Vorgabe) <> "" Then
            ' Vorgabe wins over the record's own label, and unlike that label it is used
            ' untrimmed.
            BezSave = Vorgabe
        End If

        sqlerror = -1

        Utility_ErrPos = "02:UTILITYWORDModulBezAlle"

        Try

            ' Runs before slicing because the fixed-width field read below is passed here together
            ' with bau.ModulBezeichnungAlleUnicode; a failure here skips the slicing and selection
            ' stages.
            UTILITYUnicode_AufString(bau.ModulBezeichnungAlleUnicode, bau.ModulBezeichnungAlle)

        Catch ex As Exception
            ModulBezeichnung = BezSave
            sqlerror = 0

            UTILITYWORDModulBezAlle = 0

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

        If sqlerror = 0 Then
            ' The Catch has already set the fallback label, so jumping to Ende leaves a usable
            ' output.
            GoTo Ende
        End If

        Utility_ErrPos = "03:UTILITYWORDModulBezAlle"

        sqlerror = -1

        Try

            ' Same 80-character slot layout as UTILITYModulBezAlle, read from
            ' bau.ModulBezeichnungAlle.
            BezDE = Trim$(Mid$(bau.ModulBezeichnungAlle, 1, 80))
            BezEN = Trim$(Mid$(bau.ModulBezeichnungAlle, 81, 80))
            BezFR = Trim$(Mid$(bau.ModulBezeichnungAlle, 161, 80))
            BezIT = Trim$(Mid$(bau.ModulBezeichnungAlle, 241, 80))
            BezES = Trim$(Mid$(bau.ModulBezeichnungAlle, 321, 80))

            BezPL = Trim$(Mid$(bau.ModulBezeichnungAlle, 401, 80))
            BezRU = Trim$(Mid$(bau.ModulBezeichnungAlle, 481, 80))
            BezAE = Trim$(Mid$(bau.ModulBezeichnungAlle, 561, 80))
            BezKR = Trim$(Mid$(bau.ModulBezeichnungAlle, 641, 80))
            BezTR = Trim$(Mid$(bau.ModulBezeichnungAlle, 721, 80))

            BezPT = Trim$(Mid$(bau.ModulBezeichnungAlle, 801, 80))
            BezBG = Trim$(Mid$(bau.ModulBezeichnungAlle, 881, 80))
            BezCZ = Trim$(Mid$(bau.ModulBezeichnungAlle, 961, 80))
            BezNL = Trim$(Mid$(bau.ModulBezeichnungAlle, 1041, 80))
            BezUS = Trim$(Mid$(bau.ModulBezeichnungAlle, 1121, 80))

            BezSE = Trim$(Mid$(bau.ModulBezeichnungAlle, 1201, 80))
            BezHU = Trim$(Mid$(bau.ModulBezeichnungAlle, 1281, 80))
            BezRO = Trim$(Mid$(bau.ModulBezeichnungAlle, 1361, 80))
            BezNO = Trim$(Mid$(bau.ModulBezeichnungAlle, 1441, 80))
            BezDK = Trim$(Mid$(bau.ModulBezeichnungAlle, 1521, 80))

            ' Preset so that a Utility_DruckSprache outside 1 to 20, which matches no line below,
            ' still returns the fallback.
            ModulBezeichnung = BezSave

        Catch ex As Exception
            ModulBezeichnung = BezSave
            sqlerror = 0

            UTILITYWORDModulBezAlle = 0

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

        If sqlerror = 0 Then
            GoTo Ende
        End If

        Utility_ErrPos = "04:UTILITYWORDModulBezAlle"

        sqlerror = -1

        Try

            If Utility_DruckSprache = 1 Then ModulBezeichnung = BezDE
            If Utility_DruckSprache = 2 Then ModulBezeichnung = BezEN
            If Utility_DruckSprache = 3 Then ModulBezeichnung = BezFR
            If Utility_DruckSprache = 4 Then ModulBezeichnung = BezIT
            If Utility_DruckSprache = 5 Then ModulBezeichnung = BezES

            If Utility_DruckSprache = 6 Then ModulBezeichnung = BezPL
            If Utility_DruckSprache = 7 Then ModulBezeichnung = BezRU
            If Utility_DruckSprache = 8 Then ModulBezeichnung = BezAE
            If Utility_DruckSprache = 9 Then ModulBezeichnung = BezKR
            If Utility_DruckSprache = 10 Then ModulBezeichnung = BezTR

            If Utility_DruckSprache = 11 Then ModulBezeichnung = BezPT
            If Utility_DruckSprache = 12 Then ModulBezeichnung = BezBG
            If Utility_DruckSprache = 13 Then ModulBezeichnung = BezCZ
            If Utility_DruckSprache = 14 Then ModulBezeichnung = BezNL
            If Utility_DruckSprache = 15 Then ModulBezeichnung = BezUS

            If Utility_DruckSprache = 16 Then ModulBezeichnung = BezSE
            If Utility_DruckSprache = 17 Then ModulBezeichnung = BezHU
            If Utility_DruckSprache = 18 Then ModulBezeichnung = BezRO
            If Utility_DruckSprache = 19 Then ModulBezeichnung = BezNO
            If Utility_DruckSprache = 20 Then ModulBezeichnung = BezDK

            ' A blank language slot falls back to BezSave, the same as in UTILITYModulBezAlle.
            If Trim$(ModulBezeichnung) = "" Then ModulBezeichnung = BezSave

        Catch ex As Exception
            ModulBezeichnung = BezSave
            sqlerror = 0

            UTILITYWORDModulBezAlle = 0

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

Ende:
        ' Ende only records the final step; the output was already set on every path that reaches
        ' it.
        Utility_ErrPos = "99:UTILITYWORDModulBezAlle"

    End Function


    ''' <summary>
    ''' Sprache picks the worksheet column as Sprache + 1, so Sprache 4 reads column 5; column 1
    ''' holds the key and column 2 the fallback text. Texts are written into the caller's
    ''' RueckgabeText by index, and entries for keys that are not found keep their old values.
    ''' </summary>
    Public Function UTILITYEXCELTexteGlobalLesen(ByVal Tabelle As String, ByVal XLSDateiname As String,
                                        ByVal Sprache As Integer, ByRef RueckgabeText As String()) As Integer

        Dim objVariable As Object = Nothing
        Dim XLSDatei As String = ""

        Dim spr As Integer
        Dim schlequelintern As Integer
        Dim zeile As Integer
        Dim varname As String = ""
        Dim varinfo As String = ""
        Dim varwerte As String = ""
        Dim textid As Integer
        Dim alt As System.Globalization.CultureInfo = Nothing

        Utility_ErrPos = "01:UTILITYEXCELTexteGlobalLesen"

        Tabelle = UCase(Trim(Tabelle))

        UTILITYEXCELTexteGlobalLesen = -1

        XLSDatei = UCase(Trim(XLSDateiname))

        spr = Sprache + 1
        schlequelintern = 2

        Utility_ErrPos = "02:UTILITYEXCELTexteGlobalLesen"

        If UTILITYFindeDatei(XLSDatei, "") = False Then
            ' A missing file is reported before Excel or the thread culture is touched, so no
            ' cleanup is needed on this early return.
            UTILITYEXCELTexteGlobalLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 92) & Utility_NL
            Utility_Meldung = Utility_Meldung & XLSDatei
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Return UTILITYEXCELTexteGlobalLesen
        End If

        Utility_ErrPos = "03:UTILITYEXCELTexteGlobalLesen"

        ' GlobalXLSstatus must be -1, meaning GlobalXLS is ready to use. Otherwise the function
        ' shows a message and jumps to the cleanup at Ende.
        If GlobalXLSstatus = -1 Then
            objVariable = GlobalXLS
        Else
            UTILITYEXCELTexteGlobalLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 63)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Ende
        End If


        Utility_ErrPos = "04:UTILITYEXCELTexteGlobalLesen"

        Try

            ' Saves the thread culture and switches to en-US so the late-bound Excel calls run the
            ' same under any regional setting; Ende restores the saved culture.
            alt = System.Threading.Thread.CurrentThread.CurrentCulture
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")


        Catch ex As Exception

        End Try

        Try

            Utility_ErrPos = "05:UTILITYEXCELTexteGlobalLesen"
            ' Alerts are off while every workbook in the shared instance is closed, so Excel asks
            ' no save questions. They are turned back on once the file is open.
            objVariable.Application.DisplayAlerts = False
            Utility_ErrPos = "06:UTILITYEXCELTexteGlobalLesen"
            objVariable.Workbooks.Close()

            Utility_ErrPos = "07:UTILITYEXCELTexteGlobalLesen"
            objVariable.Workbooks.Open(FileName:=XLSDatei, ReadOnly:=True)

            Utility_ErrPos = "08:UTILITYEXCELTexteGlobalLesen"
            objVariable.Application.DisplayAlerts = True
            Utility_ErrPos = "09:UTILITYEXCELTexteGlobalLesen"
            ' Activating the sheet matters because the unqualified Cells calls below read from the
            ' active sheet.
            objVariable.Worksheets(Tabelle).Activate()

        Catch ex As Exception
            UTILITYEXCELTexteGlobalLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Ende
        End Try


        Try

            Utility_ErrPos = "10:UTILITYEXCELTexteGlobalLesen"

            ' Reads at most 1000 rows and stops early at a row whose key is {EOB}, in any letter
            ' case because the key is upper-cased.
            For zeile = 1 To 1000

                varname = objVariable.Cells(zeile, 1).Value
                varinfo = Trim$(objVariable.Cells(zeile, schlequelintern).Value)
                varwerte = Trim$(objVariable.Cells(zeile, spr).Value)

                varname = UCase(Trim(varname))

                ' A blank cell in the language column falls back to column 2 of the same row.
                If varwerte = "" Then
                    If varinfo <> "" Then
                        varwerte = varinfo
                    End If
                End If

                ' Checked before storing, so the end marker row itself is never written to the
                ' array.
                If varname = "{EOB}" Then
                    Exit For
                End If

                ' Only keys that start with D are stored, and the number after the D is the array
                ' index. For example, "d17" becomes "D17" and fills RueckgabeText(17). Rows with
                ' other keys are skipped.
                If Mid$(varname, 1, 1) = "D" Then
                    textid = Val(Mid$(varname, 2))
                    RueckgabeText(textid) = varwerte
                End If

            Next


        Catch ex As Exception
            ' An index outside the array, or any other cell error, ends the scan here; texts
            ' stored from earlier rows stay in the array.
            UTILITYEXCELTexteGlobalLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

Ende:
        ' Runs on success and after every error from step 03 on, so the workbook is closed and the
        ' culture restored even when loading fails.
        Utility_ErrPos = "99:UTILITYEXCELTexteGlobalLesen"

        Try

            ' Closes the workbook that was opened read-only. The empty Catch lets this step do
            ' nothing when no workbook was opened.
            objVariable.ActiveWorkbook.close()

        Catch ex As Exception

        End Try

        Try

            ' Puts back the culture saved at step 04; errors here are ignored so the function
            ' still returns its status.
            System.Threading.Thread.CurrentThread.CurrentCulture = alt

        Catch ex As Exception

        End Try

    End Function

End Module
