' Reads localized print-dialog texts from a spreadsheet through the shared Excel automation
' object, and finds the program associated with a document through Windows API calls.
' UTILITYEXCELTexteLesen checks that the file exists and needs GlobalXLS to be open already. It
' switches the thread culture to en-US while it opens the workbook read-only and reads up to 1000
' rows, then closes the active workbook and restores the culture. UTILITYFindeAnwendung cuts the
' FindExecutable buffer and may pass the result to GetShortName. Errors are reported through the
' shared Utility_* fields and MsgBox, not thrown to the caller.
Imports System.Threading          'Bei EXCEL
Partial Public Module Utility
#Region "Deklarationen"

    ''' <summary>
    ''' Returns -1 on success and 0 when the file is missing, Excel is not open, or opening or
    ''' reading fails. If the template path is "-/-", it exits before any check and the result is
    ''' still -1.
    ''' </summary>
    Public Function UTILITYEXCELTexteLesen(Optional ByVal Aktion As String = "", _
                                           Optional ByVal XLSDateiname As String = "", _
                                           Optional ByRef Titel As String = "", _
                                           Optional ByRef Titel1 As String = "", _
                                           Optional ByRef AufDeutschGeaendert As Integer = 0, _
                                           Optional ByRef Titel2 As String = "") As Integer


        'TEXTE AUS DER EXCEL-TABELLE "DRUCKDIALOG" LESEN!
        ' Spalte 1 = Schlüssel, Spalte 2 = deutscher Text, Spalte (Drucksprache + 1) = Text in der Drucksprache.
        ' #MODUL#, #MODUL1#, #MODUL2# = Titel, D<Nr> = DRUCKDIALOG(Nr), {EOB} = Ende der Liste.
        ' Fehlt der Text in der Drucksprache, wird der deutsche Text genommen.


        Dim tmp As Integer 'Platzhalter tmp

        'Für EXCEL!
        Dim xlsWND As Object = Nothing
        Dim tmpstr As String = ""

        Dim tmpAuflösung As String = ""
        Dim tmpText As String = ""
        Dim tmpText2 As String = ""
        Dim tmpTabelle As String = ""

        Dim tmpNrSrc As Integer
        Dim tmpNrDst As Integer
        Dim tmpzeile As Integer
        Dim tmpSpalte As Integer

        Dim ALTCultureInfo As System.Globalization.CultureInfo = Nothing

        Utility_ErrPos = "01:UTILITYEXCELTexteLesen"
        ' An empty Aktion fills DRUCKDIALOG and the module titles, and "REPORT" fills the ByRef
        ' titles. Any other value reads the rows but stores nothing.
        Aktion = Trim(UCase(Aktion))

        UTILITYEXCELTexteLesen = -1

        tmpstr = Utility_ProgPfadSystemVorlagen & Utility_TexteDatei
        ' The language column is the print language plus one, so language 2 reads column 3.
        ' Language 1 reads column 2, the German text itself.
        tmpNrDst = Utility_DruckSprache + 1
        tmpSpalte = 2

        If Trim(Utility_ProgPfadSystemVorlagen) = "-/-" Then Exit Function

        tmpTabelle = "DRUCKDIALOG"

        If Aktion = "REPORT" Then
            ' For a report named ABC, the file read is the template path followed by ABC.XLS.
            If Trim(XLSDateiname) <> "" Then tmpstr = Utility_ProgPfadSystemVorlagen & XLSDateiname & ".XLS"
        End If

        Utility_ErrPos = "02:UTILITYEXCELTexteLesen"

        'Prüfen, ob die Textdatei da ist!
        If Not UTILITYFindeDatei(tmpstr, "") Then
            UTILITYEXCELTexteLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 92) & Utility_NL
            Utility_Meldung = Utility_Meldung & tmpstr
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Function
        End If

        'Ist EXCEL nicht global geöffnet, dann geht es nicht weiter!
        Utility_ErrPos = "03:UTILITYEXCELTexteLesen"
        ' Only a shared instance with status -1 is used. Otherwise the result is 0, and the
        ' message is shown only if the registry value contains TRUE and not FALSE, because FALSE
        ' is tested last.
        If GlobalXLSstatus = -1 Then
            xlsWND = GlobalXLS
        Else

            UTILITYEXCELTexteLesen = 0
            UTILITYLeseVBREG("", "MSO", "EXCELVorhanden", "", tmpText)
            tmpText = UCase(tmpText)
            If Trim(tmpText) <> "" Then
                If InStr(tmpText, "TRUE") <> 0 Then tmp = -1
                If InStr(tmpText, "FALSE") <> 0 Then tmp = 0
            End If

            If tmp = -1 Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 63)
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            End If
            ' Cleanup still runs here with xlsWND and the saved culture set to Nothing, so each
            ' cleanup step is wrapped in its own Try.
            GoTo Rueckabwicklung
        End If

        Utility_ErrPos = "04:UTILITYEXCELTexteLesen"

        Try
            ' The old culture is saved before the switch, so that Rueckabwicklung can put it back.
            ALTCultureInfo = Thread.CurrentThread.CurrentCulture
            Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Catch
        End Try

        Try

            Utility_ErrPos = "05:UTILITYEXCELTexteLesen"
            ' With alerts off, closing every workbook in the shared instance discards unsaved
            ' changes without a prompt. Alerts are turned on again after the open.
            xlsWND.Application.DisplayAlerts = False

            Utility_ErrPos = "06:UTILITYEXCELTexteLesen"
            xlsWND.Workbooks.Close()

            Utility_ErrPos = "07:UTILITYEXCELTexteLesen"
            xlsWND.Workbooks.Open(FileName:=tmpstr, ReadOnly:=True)

            Utility_ErrPos = "08:UTILITYEXCELTexteLesen"
            xlsWND.Application.DisplayAlerts = True

            Utility_ErrPos = "09:UTILITYEXCELTexteLesen"
            ' If the sheet is missing, this throws, and the catch shows "09" in the title.
            xlsWND.Worksheets(tmpTabelle).Activate()

        Catch exp As Exception

            UTILITYEXCELTexteLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & exp.Message
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)


            GoTo Rueckabwicklung
        End Try

        Try
            Utility_ErrPos = "10:UTILITYEXCELTexteLesen"
            tmpzeile = 1

            Do
                tmpText = xlsWND.Cells(tmpzeile, 1).Value

                'Deutscher Text:
                tmpText2 = Trim(xlsWND.Cells(tmpzeile, tmpSpalte).Value)

                'Text in der Drucksprache:
                tmpAuflösung = Trim(xlsWND.Cells(tmpzeile, tmpNrDst).Value)

                ' "<NV>" in either text column counts as empty.
                If UCase(Trim(tmpText2)) = "<NV>" Then tmpText2 = ""
                If UCase(Trim(tmpAuflösung)) = "<NV>" Then tmpAuflösung = ""

                'Was nun:
                tmpText = UCase(Trim(tmpText))

                ' Example: column 2 holds "Seite" and the language column is empty, so "Seite" is
                ' used and the flag becomes -1. The function never sets the flag back to 0.
                If tmpAuflösung = "" Then
                    If tmpText2 <> "" Then
                        AufDeutschGeaendert = -1
                        tmpAuflösung = tmpText2
                    End If
                End If

                'Letzer Text, das wars dann auch:
                If tmpText = "{EOB}" Then Exit Do

                ' The end marker is checked before anything is stored. Without {EOB}, reading
                ' stops after row 1000.
                If Trim(Aktion) = "" Then
                    If tmpText = "#MODUL#" Then Utility_ModulTitel_Ausdruck = tmpAuflösung
                    If tmpText = "#MODUL1#" Then Utility_ModulTitel_Ausdruck1 = tmpAuflösung

                    ' Any key starting with D is a dialog entry: "D12" goes to DRUCKDIALOG(12). A
                    ' non-numeric tail gives Val 0. An index outside the array throws into the
                    ' catch below, which skips all remaining rows.
                    If Mid(tmpText, 1, 1) = "D" Then
                        tmpNrSrc = Val(Mid(tmpText, 2))
                        DRUCKDIALOG(tmpNrSrc) = tmpAuflösung
                    End If
                End If


                ' #MODUL# and #MODUL1# overwrite the titles even with empty text. #MODUL2# changes
                ' Titel2 only when the text is non-empty, so otherwise the caller's value is kept.
                If Aktion = "REPORT" Then
                    If tmpText = "#MODUL#" Then Titel = tmpAuflösung
                    If tmpText = "#MODUL1#" Then Titel1 = tmpAuflösung

                    If tmpText = "#MODUL2#" Then
                        If Trim(tmpAuflösung) <> "" And UCase(Trim(tmpAuflösung)) <> "<NV>" Then
                            Titel2 = tmpAuflösung
                        End If
                    End If

                End If

                tmpzeile = tmpzeile + 1
            Loop Until tmpzeile > 1000

        Catch exp As Exception

            UTILITYEXCELTexteLesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            ' The VB Err number and its text are added next to the exception message.
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & exp.Message
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)


        End Try

' Reached after success, after a read error and through both GoTo jumps. It closes the workbook
' opened above.
Rueckabwicklung:
        Utility_ErrPos = "99:UTILITYEXCELTexteLesen"
        Try
            xlsWND.ActiveWorkbook.close()
        Catch
        End Try

        Try
            Thread.CurrentThread.CurrentCulture = ALTCultureInfo
        Catch
        End Try

    End Function

    ''' <summary>
    ''' FindExecutable returns values above 32 on success; any other value gives "???". The output
    ''' buffer is 255 characters.
    ''' </summary>
    Public Function UTILITYFindeAnwendung(ByVal Dateiname As String, ByVal Ordner As String, ByVal aktion As String) As String
        Dim RtnValue As Integer
        Dim OutPutFileName As String = ""
        Dim rtnAnwendung As String = ""
        Dim kname As String = ""
        OutPutFileName = Space(255)

        RtnValue = FindExecutable(Dateiname, Ordner, OutPutFileName)

        If RtnValue > 32 Then
            Dim i As Integer
            Dim tmplen As Integer

            tmplen = Len(OutPutFileName)
            ' Trailing Chr(0) characters are cut from the end of the buffer, and Trim then removes
            ' spaces.
            For i = tmplen To 1 Step -1
                If Mid(OutPutFileName, i, 1) <> Chr(0) Then
                    rtnAnwendung = Mid(OutPutFileName, 1, i)
                    Exit For
                End If
            Next

            rtnAnwendung = Trim(rtnAnwendung)

            ' "K" asks for the short path and "L" keeps the long one. Any other aktion leaves
            ' kname empty, which becomes "???".
            If aktion = "K" Then
                kname = GetShortName(rtnAnwendung)  'Bekomme den kurzen Dateinamen zurück!
            ElseIf aktion = "L" Then
                kname = rtnAnwendung
            End If

            If IsNothing(kname) Then kname = "???"
            If Trim(kname) = "" Then kname = "???"

            Return Trim(kname)
        Else
            kname = "???"
            Return Trim(kname)
        End If

    End Function

    ''' <summary>
    ''' GetShortPathName returns the number of characters written, and Left keeps that many. A
    ''' return of 0 gives an empty string, which UTILITYFindeAnwendung turns into "???".
    ''' </summary>
    Public Function GetShortName(ByVal langername As String) As String
        Dim RtnValue As Integer
        Dim OutPutShortName As String = ""
        Dim cBuffer As Integer
        OutPutShortName = Space(255)
        cBuffer = Len(OutPutShortName)
        RtnValue = GetShortPathName(langername, OutPutShortName, cBuffer)
        GetShortName = Left(OutPutShortName, RtnValue)
    End Function

#End Region
End Module
