' Provides three helpers that share module-wide state. EXCELTexteLesen fills a caller's string
' array with the texts of one language from a sheet of the text workbook, using the shared Excel
' instance GlobalXLS, and reports problems through message boxes. Ausdampfung_PA_TE copies a
' computed pressure or temperature into the caller's variable, but only for CO2 with the
' isothermal or isobaric method. BestimmteWerteAufbereiten converts the stored temperature to the
' group's unit 1 and rounds it. It goes through the global UNIT* fields, so their earlier contents
' are overwritten.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Math
Imports System.Threading.Thread
Imports DBAccess
Imports LocalisationHelper
Imports WinSparkle
Imports System.Globalization.Calendar
Imports System.Globalization.CultureInfo

Partial Public Module Module1

    ''' <summary>
    ''' Returns -1 when the read loop finishes without error and 0 on any failure or early exit.
    ''' Only array slots named by matching rows are written, so the others keep what the caller put
    ''' there.
    ''' </summary>
    Public Function EXCELTexteLesen(ByVal Tabelle As String, ByVal eob As String, ByVal VarKenner As String, ByVal Sprache As Int32, ByRef RueckgabeText() As String) As Int32
        Dim xlSheet, xls As Object
        Dim AKTDatei As String = ""
        Dim sprachspalte As Int32
        Dim spalte As Int32
        Dim zeile As Int32
        Dim kenner As String = ""
        Dim key As String = ""
        Dim text As String = ""
        Dim Range As Int32
        Dim cRc As Int32
        Dim ANDERE As CultureInfo
        '----------------------------------------------------------------------------------------------------------------
        Utility_ErrPos = "00:EXCELTexteLesen"
        Tabelle = UCase(Trim(Tabelle))
        VarKenner = UCase(Trim(VarKenner))
        '----------------------------------------------------------------------------------------------------------------
        cRc = -1
        AKTDatei = UCase(Trim(Utility_ProgPfadSystemVorlagen & Utility_TexteDatei))
        ' Column 1 holds the row marker and column 2 a fallback key, so language n is read from
        ' column n+1. For example, Sprache 3 reads column 4.
        sprachspalte = Sprache + 1
        spalte = 2
        If Trim(eob) = "" Then
            eob = "{EOB}"
        End If
        '----------------------------------------------------------------------------------------------------------------
        Utility_ErrPos = "01:EXCELTexteLesen"
        ' A path beginning with "-/-" means no text file is configured, and the function leaves
        ' quietly with 0.
        If Mid(AKTDatei, 1, 3) = "-/-" Then
            cRc = 0
            Exit Function
        End If
        '----------------------------------------------------------------------------------------------------------------
        Utility_ErrPos = "02:EXCELTexteLesen"
        If Not UTILITYFindeDatei(AKTDatei, "") Then
            cRc = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 92) & Utility_NL
            Utility_Meldung = Utility_Meldung & AKTDatei
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Function
        End If
        '----------------------------------------------------------------------------------------------------------------
        Utility_ErrPos = "03:EXCELTexteLesen"
        ' The shared instance is used only when GlobalXLSstatus is -1. Otherwise an error is shown
        ' and the code jumps to cleanup.
        If GlobalXLSstatus = -1 Then
            xls = GlobalXLS
        Else
            cRc = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 63)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Texte_XLS_ENDE
        End If

        '20.01.2015 für deutsche Excelversion
        Utility_ErrPos = "04:EXCELTexteLesen"
        ' Forces en-US for the Excel calls. The previous culture is saved so it can be restored at
        ' the end.
        Try
            ANDERE = System.Threading.Thread.CurrentThread.CurrentCulture
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Catch
        End Try

        '----------------------------------------------------------------------------------------------------------------
        Try
            Utility_ErrPos = "05:EXCELTexteLesen"
            ' Alerts are switched off while every open workbook is closed and the text file is
            ' opened read-only, so Excel asks no questions. They are switched on again right
            ' after.
            xls.Application.DisplayAlerts = False
            '----------------------------------------------------------------------------------------------------------------
            Utility_ErrPos = "06:EXCELTexteLesen"
            xls.Workbooks.Close()
            '----------------------------------------------------------------------------------------------------------------
            Utility_ErrPos = "07:EXCELTexteLesen"
            xls.Workbooks.Open(FileName:=AKTDatei, ReadOnly:=True)
            '----------------------------------------------------------------------------------------------------------------
            Utility_ErrPos = "08:EXCELTexteLesen"
            xls.Application.DisplayAlerts = True
            '----------------------------------------------------------------------------------------------------------------
            Utility_ErrPos = "09:EXCELTexteLesen"
            xlSheet = xls.Worksheets(Tabelle)
            ' The loop below reads xls.Cells, which means the active sheet, so this sheet must be
            ' activated first.
            xlSheet.Activate()
            '----------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            cRc = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo Texte_XLS_ENDE
        End Try
        '----------------------------------------------------------------------------------------------------------------
        Try
            Utility_ErrPos = "10:EXCELTexteLesen"
            ' Scans at most 1000 rows and stops early at the row whose uppercased marker equals
            ' eob. That is "{EOB}" when the caller passes a blank value.
            For zeile = 1 To 1000
                kenner = xls.Cells(zeile, 1).Value
                key = Trim(xls.Cells(zeile, spalte).Value)
                text = Trim(xls.Cells(zeile, sprachspalte).Value)
                kenner = UCase(Trim(kenner))
                ' An empty text in the language column falls back to the key from column 2.
                If text = "" Then
                    If key <> "" Then
                        text = key
                    End If
                End If
                If kenner = eob Then
                    Exit For
                End If
                ' Rows whose marker starts with VarKenner are stored at the index given by the
                ' marker's numeric suffix. For example, with VarKenner "TXT" and marker "TXT12",
                ' the text goes to RueckgabeText(12). A suffix that is not numeric gives Val = 0,
                ' so index 0. An index outside the array throws, and the Catch below turns that
                ' into 0.
                If Mid(kenner, 1, Len(VarKenner)) = VarKenner Then
                    Range = CInt(Val(Mid(kenner, Len(VarKenner) + 1)))
                    ' Tildes in the text become spaces before storing.
                    UTILITYStringReplace("~", " ", text)
                    RueckgabeText(Range) = text
                End If
            Next zeile
            '----------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            cRc = 0
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 64) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
' Every failure after the file check ends here. The workbook is closed and the saved culture
' restored on each path that reaches this label.
Texte_XLS_ENDE:
        Utility_ErrPos = "99:EXCELTexteLesen"
        Try
            xls.ActiveWorkbook.close()
        Catch
        End Try
        '20.01.2015 für deutsche Excelversion
        '20.02.2015
        Try
            System.Threading.Thread.CurrentThread.CurrentCulture = ANDERE
        Catch
        End Try

        '----------------------------------------------------------------------------------------------------------------
        Return cRc
    End Function

    ''' <summary>
    ''' Does nothing unless the medium is CO2 and the method is not linear, quadratic or nRVS. Then,
    ''' only for aktion 0 with the isothermal or isobaric method, it copies te_berechnet to te when
    ''' the target is over-temperature, or pa_berechnet to pa when it is over-pressure. MDEF becomes
    ''' 0, and the other output is left unchanged.
    ''' </summary>
    Public Sub Ausdampfung_PA_TE(ByVal aktion As Int32, ByVal te_berechnet As Single, ByVal pa_berechnet As Single, ByRef pa As Single, ByRef te As Single)

        Utility_ErrPos = "01:Ausdampfung_PA_TE"
        If Not bau.form2_imedium = Enumerations.EIMEDIUM.CO2 Then Exit Sub
        If bau.form28_bmethode = Enumerations.BMETHODE.CO2linear Or bau.form28_bmethode = Enumerations.BMETHODE.CO2quadratisch Or bau.form28_bmethode = Enumerations.BMETHODE.CO2nRVS Then Exit Sub

        If aktion = 0 Then
            If bau.form28_bmethode = Enumerations.BMETHODE.CO2isotherm Or bau.form28_bmethode = Enumerations.BMETHODE.CO2isobar Then
                If bau.form28_bmethodewas = Enumerations.BMETHODEWAS.UBERTEMPERATUR Then
                    te = te_berechnet
                    If te = MDEF Then
                        te = 0
                    End If
                ElseIf bau.form28_bmethodewas = Enumerations.BMETHODEWAS.UBERDRUCK Then
                    pa = pa_berechnet
                    If pa = MDEF Then
                        pa = 0
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns bau.form2_temp in te, converted to unit 1 of the temperature group and rounded using
    ''' Utility_sdecimal.
    ''' </summary>
    Public Sub BestimmteWerteAufbereiten(ByVal woher As String, ByRef te As Single)

        Utility_ErrPos = "01:BestimmteWerteAufbereiten"

        'Einheiten auf Basis Grundeinheiten umrechnen und den Rundungsanforderungen anpassen
        UNITGruppe = EDIMENSIONEN.TEMPERATUR
        UNITEinheitNeu = 1
        'TEMPERATUR
        UNITEinheit = bau.form2_u_temp
        UNITWert = bau.form2_temp
        ' Converts from the unit stored in bau.form2_u_temp. An undefined result (MDEF) becomes 0
        ' so the rounding step gets a number.
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then
            UNITErgebnis = 0
        End If
        '######################
        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
        ' UnitAufbereiten leaves the rounded value in UNITra, which is converted back to Single
        ' for the caller.
        UNITErgebnis = CSng(UNITra)
        te = UNITErgebnis
    End Sub

End Module
