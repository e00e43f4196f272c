' Reads substance data from the "STOFF_G" worksheet of a template workbook through the shared
' Excel automation object and stores it, one entry per data row, in the module-level Stoffdaten
' arrays. The function first checks that the workbook file exists and that the shared Excel
' instance is ready. It then switches the thread culture to en-US, opens the workbook read-only
' and scans it row by row until an "{EOB}" marker or row 1000, skipping rows that start with ";".
' Every path after the file check ends at the label ps, which closes the active workbook and
' restores the earlier culture.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Threading
Imports System.Globalization

Partial Public Module Module1

    ''' <summary>
    ''' Returns -1 on success and 0 on any failure (missing file, Excel not ready, open error, read
    ''' error). Each failure also shows a critical message box whose title carries the current
    ''' Utility_ErrPos step.
    ''' </summary>
    Public Function EXCELStoffdatenGelesen() As Integer

        Dim GlobalXLS As Object = Nothing
        Dim Blatt As String = ""
        Dim PDatei As String = ""
        Dim Eoback As String = ""
        Dim LastUsedCellsneuZeile As Integer
        Dim NTBezeichnung As String = ""
        Dim LastUsedRow, DSB, DSBen, DSBru, DSBsw, DSBbulg, DSBfr, DSBsp As Integer
        Dim STOFF_SYMBOL As String = ""
        Dim STOFF_BEZ_E As String = ""
        Dim STOFF_BEZ_R As String = ""
        Dim STOFF_BEZ_SE As String = ""
        Dim STOFF_BEZ_BU As String = ""
        Dim STOFF_BEZ_F As String = ""
        Dim STOFF_BEZ_S As String = ""
        Dim STOFF_FORM As String = ""
        Dim STOFF_G As String = ""
        Dim STOFF_KAPPA As String = ""
        Dim STOFF_KRITVZ As String = ""
        Dim STOFF_NORM As String = ""
        Dim DSBFO, DSBG, DSBKA, DSBKR, DSBNE As Integer
        Dim CultOld As CultureInfo = Nothing
        Utility_ErrPos = "01:EXCELStoffdatenGelesen"
        Blatt = "STOFF_G"
        ' Only the failure branches set 0, so reaching the end unchanged means success.
        EXCELStoffdatenGelesen = -1
        PDatei = UCase(Trim(Utility_ProgPfadSystemVorlagen & Utility_TexteDatei))
        Eoback = "{EOB}"
        ' These are worksheet column numbers. Column 1 holds the row marker, 2 the symbol, 3 to 7
        ' formula, G, kappa, KRITVZ and norm, and 8 to 13 the six per-language names.
        DSB = 2
        DSBen = 8
        DSBru = 9
        DSBsw = 10
        DSBbulg = 11
        DSBfr = 12
        DSBsp = 13
        DSBFO = 3
        DSBG = 4
        DSBKA = 5
        DSBKR = 6
        DSBNE = 7
        Utility_ErrPos = "02:EXCELStoffdatenGelesen"
        ' A missing file exits directly rather than jumping to ps, because nothing has been opened
        ' and the culture is still unchanged.
        If Not (UTILITYFindeDatei(PDatei, "")) Then
            EXCELStoffdatenGelesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 92) & Utility_NL
            Utility_Meldung = Utility_Meldung & PDatei
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Exit Function
        End If
        Utility_ErrPos = "03:EXCELStoffdatenGelesen"
        ' Any GlobalXLSstatus other than -1 jumps to ps. The Try blocks there absorb any exception
        ' raised while cleaning up.
        If GlobalXLSstatus = -1 Then
            GlobalXLS = Utility.GlobalXLS
        Else
            EXCELStoffdatenGelesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 63)
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            GoTo ps
        End If
        Utility_ErrPos = "04:EXCELStoffdatenGelesen"
        ' Trim converts numeric cell values to strings, so en-US makes values such as molar mass
        ' use a period as the decimal separator whatever the user's locale is. A failure to switch
        ' is ignored.
        Try
            CultOld = Thread.CurrentThread.CurrentCulture
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Catch
        End Try
        Try
            Utility_ErrPos = "05:EXCELStoffdatenGelesen"
            ' With alerts off, closing all open workbooks discards unsaved changes without asking.
            ' Alerts are turned back on once the file has been opened.
            GlobalXLS.Application.DisplayAlerts = False
            Utility_ErrPos = "06:EXCELStoffdatenGelesen"
            GlobalXLS.Workbooks.Close()

            Utility_ErrPos = "07:EXCELEXCELStoffdatenGelesen"
            GlobalXLS.Workbooks.Open(FileName:=PDatei, ReadOnly:=True)
            Utility_ErrPos = "08:EXCELStoffdatenGelesen"
            GlobalXLS.Application.DisplayAlerts = True
            Utility_ErrPos = "09:EXCELStoffdatenGelesen"
            ' The unqualified Cells reads below refer to the active sheet, so this sheet must be
            ' activated first.
            GlobalXLS.Worksheets(Blatt).Activate()
        Catch ex As Exception
            EXCELStoffdatenGelesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            GoTo ps
        End Try

        Try
            LastUsedRow = 0
            Utility_ErrPos = "10:EXCELStoffdatenGelesen"
            LastUsedCellsneuZeile = 1

            ' LastUsedCellsneuZeile walks the sheet rows, while LastUsedRow counts only data rows
            ' and is the 1-based array index. For example, with ";head" in row 1, data in rows 2
            ' and 3 and "{EOB}" in row 4, entries 1 and 2 are filled and the loop stops at row 4.
            ' A blank column-1 cell is not a ";" comment, so that row still counts as data.
            Do
                NTBezeichnung = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, 1).Value)
                If NTBezeichnung = Eoback Then Exit Do
                If Mid(NTBezeichnung, 1, 1) <> ";" Then
                    LastUsedRow = LastUsedRow + 1

                    STOFF_SYMBOL = ""
                    STOFF_BEZ_E = ""
                    STOFF_BEZ_R = ""
                    STOFF_BEZ_SE = ""
                    STOFF_BEZ_BU = ""
                    STOFF_BEZ_F = ""
                    STOFF_BEZ_S = ""
                    STOFF_FORM = ""
                    STOFF_NORM = ""
                    STOFF_G = ""
                    STOFF_KAPPA = ""
                    STOFF_KRITVZ = ""

                    STOFF_SYMBOL = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSB).Value)
                    STOFF_BEZ_E = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBen).Value)
                    STOFF_BEZ_R = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBru).Value)
                    STOFF_BEZ_SE = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBsw).Value)
                    STOFF_BEZ_BU = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBbulg).Value)
                    STOFF_BEZ_F = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBfr).Value)
                    STOFF_BEZ_S = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBsp).Value)
                    STOFF_FORM = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBFO).Value)
                    STOFF_NORM = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBNE).Value)
                    STOFF_G = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBG).Value)
                    STOFF_KAPPA = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBKA).Value)
                    STOFF_KRITVZ = Trim(GlobalXLS.Cells(LastUsedCellsneuZeile, DSBKR).Value)

                    'Blatt STOFF_G
                    If STOFF_BEZ_E = "" Then STOFF_BEZ_E = STOFF_SYMBOL
                    ' A blank name in any language falls back to the symbol from column 2.
                    If STOFF_BEZ_R = "" Then STOFF_BEZ_R = STOFF_SYMBOL
                    If STOFF_BEZ_SE = "" Then STOFF_BEZ_SE = STOFF_SYMBOL
                    If STOFF_BEZ_BU = "" Then STOFF_BEZ_BU = STOFF_SYMBOL
                    If STOFF_BEZ_F = "" Then STOFF_BEZ_F = STOFF_SYMBOL
                    If STOFF_BEZ_S = "" Then STOFF_BEZ_S = STOFF_SYMBOL

                    ' The arrays are written from index 1. A row beyond an array's bounds throws,
                    ' and the Catch below then ends reading.
                    Stoffdaten_Deutsch(LastUsedRow) = STOFF_SYMBOL
                    Stoffdaten_Englisch(LastUsedRow) = STOFF_BEZ_E
                    Stoffdaten_Russisch(LastUsedRow) = STOFF_BEZ_R
                    Stoffdaten_Schwedisch(LastUsedRow) = STOFF_BEZ_SE
                    Stoffdaten_Bulgarisch(LastUsedRow) = STOFF_BEZ_BU
                    Stoffdaten_Franzoesisch(LastUsedRow) = STOFF_BEZ_F
                    Stoffdaten_Spanisch(LastUsedRow) = STOFF_BEZ_S
                    Stoffdaten_Formel(LastUsedRow) = STOFF_FORM
                    Stoffdaten_Norm(LastUsedRow) = STOFF_NORM
                    Stoffdaten_MolareMasse(LastUsedRow) = STOFF_G
                    Stoffdaten_Isentropenexponent(LastUsedRow) = STOFF_KAPPA
                    Stoffdaten_Realgasfaktor(LastUsedRow) = STOFF_KRITVZ
                End If
                LastUsedCellsneuZeile = LastUsedCellsneuZeile + 1

            Loop Until LastUsedCellsneuZeile > 1000

        Catch ex As Exception
            ' Rows stored before the error stay in the arrays even though 0 is returned.
            EXCELStoffdatenGelesen = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)

        End Try

' The shared cleanup path for success and for every failure after the file check.
ps:
        Utility_ErrPos = "99:EXCELStoffdatenGelesen"

        Try
            ' Closes the workbook opened above; the Excel instance itself stays open for other
            ' callers.
            GlobalXLS.ActiveWorkbook.close()
        Catch
        End Try

        Try
            ' Puts back the culture saved before reading. If that save never happened, the error
            ' here is swallowed.
            Thread.CurrentThread.CurrentCulture = CultOld
        Catch
        End Try

    End Function

End Module
