' Copies the text of the valve labels on this form into the fields of the shared `bau` object, and
' turns a three-letter T/F pattern into a display result for each valve family. `Auslesen` reads
' the labels in a fixed order: it trims and uppercases most text fields, converts the numeric ones
' with `CInt`, and for some internal series takes the diameters from the inch labels. The five
' `AuswertenMarker` methods share one truth table. The `woher` context string decides whether they
' fill an image index or an error text with a bitmap name, and `bau.form2_AusErrorWirdWarnung` =
' -1 turns two error patterns into a warning. `ZusatzDaten` returns the normalized key with a
' trailing bar, and every method records its name in `Utility_ErrPos`.
Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites the `form1_Ventil` fields of `bau` from the label texts, so the labels must
    ''' already be filled when it is called. `VentilSerieIntern` is set before the SM and SDIN
    ''' prefix tests below, and those tests read it back from `bau`. Moving them above its
    ''' assignment would make them use a value left from an earlier call.
    ''' </summary>
    Sub Auslesen(Optional ByVal woher As String = "")
        ' Every failing statement is skipped and the method carries on. A CInt on an empty or
        ' non-numeric label therefore leaves that bau field at 0, as set just before it, rather
        ' than stopping the copy.
        On Error Resume Next
        ' Set only once here, so while `On Error Resume Next` skips failures below, the position
        ' still names just the method, not the statement that failed.
        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper

        bau.form1_VentilBez = Trim(LabelVentilBez.Text)
        ' A blank position becomes 0. Non-blank text that is not a number makes CInt fail, and the
        ' position stays 0.
        If Trim(LabelVentilPos.Text) = "" Then
            bau.form1_VentilPos = 0
        Else
            bau.form1_VentilPos = 0
            bau.form1_VentilPos = CInt(LabelVentilPos.Text)
        End If
        ' `VentilBez` above is only trimmed, while these series and status fields are also
        ' uppercased. As a result, the prefix tests on `VentilSerieIntern` match label text in any
        ' letter case.
        bau.form1_VentilSerieIntern = Trim(UCase(LabelVentilSerieIntern.Text))
        bau.form1_VentilSerie = Trim(UCase(LabelVentilSerie.Text))
        bau.form1_VentilHaube = Trim(UCase(LabelVentilHaube.Text))
        bau.form1_VentilAusfuehrung = Trim(UCase(LabelVentilAusfuehrung.Text))
        ' These two tests cut the execution value at a bar. "|X" becomes empty, and "A|B" becomes
        ' "A". Mid past the end of the string returns an empty string, so a one-letter value such
        ' as "A" passes through unchanged.
        If Mid(bau.form1_VentilAusfuehrung, 1, 1) = "|" Then bau.form1_VentilAusfuehrung = ""
        If Mid(bau.form1_VentilAusfuehrung, 2, 1) = "|" Then bau.form1_VentilAusfuehrung = Mid(bau.form1_VentilAusfuehrung, 1, 1)
        bau.form1_VentilStatus = Trim(UCase(LabelVentilStatus.Text))
        bau.form1_VentilStatus1 = Trim(UCase(LabelVentilStatus1.Text))

        ' `DNE` and `DNA` first take the metric labels, and the series tests below may overwrite
        ' them with the inch labels. The `DNEzoll` and `DNAzoll` fields always keep the inch text.
        bau.form1_VentilDNE = LabelVentilDNE.Text
        bau.form1_VentilDNA = LabelVentilDNA.Text
        bau.form1_VentilDNEzoll = LabelVentilDNEzoll.Text
        bau.form1_VentilDNAzoll = LabelVentilDNAzoll.Text
        ' The prefix test takes at most two characters, so "SM12" matches and uses the inch
        ' diameters. A one-letter value such as "S" yields "S" and does not match.
        If Mid(bau.form1_VentilSerieIntern, 1, 2) = "SM" Then
            bau.form1_VentilDNE = LabelVentilDNEzoll.Text
            bau.form1_VentilDNA = LabelVentilDNAzoll.Text
        End If
        If Mid(bau.form1_VentilSerieIntern, 1, 4) = "SDIN" Then
            ' SDIN series switch to inch diameters only when `iAnsi` is -1, the value of True as
            ' an Integer. Any other value keeps the metric labels.
            If iAnsi = -1 Then
                bau.form1_VentilDNE = LabelVentilDNEzoll.Text
                bau.form1_VentilDNA = LabelVentilDNAzoll.Text
            End If
        End If
        ' These values are copied as the labels hold them, without trimming or uppercasing, so
        ' leading or trailing spaces reach `bau` unchanged.
        bau.form1_VentilBaureihe = LabelVentilBaureihe.Text
        bau.form1_VentilDS = LabelVentilDS.Text
        bau.form1_VentilDSa = LabelVentilDSa.Text
        bau.form1_VentilSKB = LabelVentilSKB.Text
        bau.form1_VentilClass_E = LabelVentilClass_E.Text
        bau.form1_VentilClass_A = LabelVentilClass_A.Text
        bau.form1_VentilStellring = LabelVentilStellring.Text
        ' CInt rounds to even, so "2.5" gives 2 and "3.5" gives 4. Empty text fails here and
        ' leaves the quantity in bau at 0.
        bau.form1_VentilMenge = 0
        bau.form1_VentilMenge = CInt(LabelVentilMenge.Text)
        bau.form1_VentilMatCode = LabelVentilMatCode.Text
        bau.form1_VentilMatcodeEinsetzbar = LabelVentilMatcodeEinsetzbar.Text
        ' Same rule as the quantity: the label must hold a number, or the value stays 0.
        bau.form1_Ventiliwahl = 0
        bau.form1_Ventiliwahl = CInt(LabelVentiliwahl.Text)
        bau.form1_Ventilifeld = 0
        bau.form1_Ventilifeld = CInt(LabelVentilifeld.Text)
        bau.form1_VentilOptimal = 0
        bau.form1_VentilOptimal = CInt(LabelVentilOptimal.Text)
        bau.form1_VentilSchweissende = Trim(UCase(LabelVentilSchweissende.Text))
    End Sub

    ''' <summary>
    ''' Maps a pattern of three T/F letters to a result for the SM family. With context
    ''' FORMMITWERTENBELEGEN it sets only `bildindex`. With AUSWERTENSM it sets only `FehlerText`
    ''' and `bild`. In each case the other outputs keep the defaults written just below.
    ''' </summary>
    Private Sub AuswertenMarkerSM(ByVal was As String, ByVal woher As String, ByRef bildindex As Integer, ByRef FehlerText As String, ByRef bild As String)

        'TTT   
        'TTF
        'TFT
        'TFF
        'FTT
        'FTF
        'FFT
        'FFF
        Utility_ErrPos = "01:AuswertenMarkerSM"

        ' The outputs are reset first, so an unknown pattern, an unknown context or an empty
        ' string returns index 0, "NO.BMP" and an empty text, never values from the caller's
        ' variables.
        bildindex = 0
        bild = "NO.BMP"
        FehlerText = ""

        ' A Nothing argument makes ToUpper fail, and the empty Catch lets the method go on.
        ' Because `was` is normalized first, a Nothing `was` also leaves `woher` untrimmed and in
        ' its original case. For example, "AuswertenSM" then matches neither context, and the
        ' defaults are returned.
        Try
            was = Trim(was.ToUpper)
            woher = Trim(woher.ToUpper)
        Catch
        End Try
        ' Index table: FFF gives 1, FTF gives 3, and TTF or TFF give 2 when the warning flag is
        ' -1. Every other pattern, and every pattern ending in T, gives 0.
        If woher = "FORMMITWERTENBELEGEN" Then
            Utility_ErrPos = "02:AuswertenMarkerSM"
            If was = "TTT" Then
                bildindex = 0
            ElseIf was = "TTF" Then
                bildindex = 0
                ' Only the exact value -1 raises the index to 2. A flag of 0 or any other number
                ' leaves TTF at 0.
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "TFT" Then
                bildindex = 0
            ElseIf was = "TFF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "FTT" Then
                bildindex = 0
            ElseIf was = "FTF" Then
                bildindex = 3
            ElseIf was = "FFT" Then
                bildindex = 0
            ElseIf was = "FFF" Then
                bildindex = 1
            End If
        End If

        ' Text table: FFF gives "OK" with "OK.BMP", and FTF gives "OK1" with "OK1.BMP". TTF and
        ' TFF give "WARNUNG" with "WARN.BMP" under the flag, and "ERROR" with "NO.BMP" without it.
        ' The rest give "ERROR". `woher` cannot equal both context strings, so at most one of the
        ' two blocks runs per call.
        If woher = "AUSWERTENSM" Then
            Utility_ErrPos = "03:AuswertenMarkerSM"
            If was = "TTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TTF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "TFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TFF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "FTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FTF" Then
                FehlerText = "OK1"
                bild = "OK1.BMP"
            ElseIf was = "FFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FFF" Then
                FehlerText = "OK"
                bild = "OK.BMP"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same table as the SM method, reached through context AUSWERTENSAPI for the text.
    ''' For example, "ftf" with that context returns "OK1", "OK1.BMP" and index 0.
    ''' </summary>
    Private Sub AuswertenMarkerSAPI(ByVal was As String, ByVal woher As String, ByRef bildindex As Integer, ByRef FehlerText As String, ByRef bild As String)

        'TTT   
        'TTF
        'TFT
        'TFF
        'FTT
        'FTF
        'FFT
        'FFF
        Utility_ErrPos = "01:AuswertenMarkerSAPI"

        bildindex = 0
        bild = "NO.BMP"
        FehlerText = ""

        Try
            was = Trim(was.ToUpper)
            woher = Trim(woher.ToUpper)
        Catch
        End Try
        If woher = "FORMMITWERTENBELEGEN" Then
            Utility_ErrPos = "02:AuswertenMarkerSAPI"
            If was = "TTT" Then
                bildindex = 0
            ElseIf was = "TTF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "TFT" Then
                bildindex = 0
            ElseIf was = "TFF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "FTT" Then
                bildindex = 0
            ElseIf was = "FTF" Then
                bildindex = 3
            ElseIf was = "FFT" Then
                bildindex = 0
            ElseIf was = "FFF" Then
                bildindex = 1
            End If
        End If

        If woher = "AUSWERTENSAPI" Then
            Utility_ErrPos = "03:AuswertenMarkerSAPI"
            If was = "TTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TTF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "TFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TFF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "FTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FTF" Then
                FehlerText = "OK1"
                bild = "OK1.BMP"
            ElseIf was = "FFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FFF" Then
                FehlerText = "OK"
                bild = "OK.BMP"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Follows the same table and defaults for the SDIN family with context AUSWERTENSDIN. It has
    ''' no early exit, so the final position marker is written on every call.
    ''' </summary>
    Private Sub AuswertenMarkerSDIN(ByVal was As String, ByVal woher As String, ByRef bildindex As Integer, ByRef FehlerText As String, ByRef bild As String)

        'TTT   
        'TTF
        'TFT
        'TFF
        'FTT
        'FTF
        'FFT
        'FFF
        Utility_ErrPos = "01:AuswertenMarkerSDIN"

        bildindex = 0
        bild = "NO.BMP"
        FehlerText = ""

        Try
            was = Trim(was.ToUpper)
            woher = Trim(woher.ToUpper)
        Catch
        End Try
        If woher = "FORMMITWERTENBELEGEN" Then
            Utility_ErrPos = "02:AuswertenMarkerSDIN"
            If was = "TTT" Then
                bildindex = 0
            ElseIf was = "TTF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "TFT" Then
                bildindex = 0
            ElseIf was = "TFF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "FTT" Then
                bildindex = 0
            ElseIf was = "FTF" Then
                bildindex = 3
            ElseIf was = "FFT" Then
                bildindex = 0
            ElseIf was = "FFF" Then
                bildindex = 1
            End If
        End If

        If woher = "AUSWERTENSDIN" Then
            Utility_ErrPos = "03:AuswertenMarkerSDIN"
            If was = "TTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TTF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "TFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TFF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "FTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FTF" Then
                FehlerText = "OK1"
                bild = "OK1.BMP"
            ElseIf was = "FFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FFF" Then
                FehlerText = "OK"
                bild = "OK.BMP"
            End If
        End If
        ' Reached after either context block, or after neither, so "99" appears even when nothing
        ' matched.
        Utility_ErrPos = "99:AuswertenMarkerSDIN"

    End Sub
    ''' <summary>
    ''' Covers the VSE family with the same mapping, using AUSWERTENVSE as the text context and
    ''' FORMMITWERTENBELEGEN for the index.
    ''' </summary>
    Private Sub AuswertenMarkerVSE(ByVal was As String, ByVal woher As String, ByRef bildindex As Integer, ByRef FehlerText As String, ByRef bild As String)

        'TTT   
        'TTF
        'TFT
        'TFF
        'FTT
        'FTF
        'FFT
        'FFF
        Utility_ErrPos = "01:AuswertenMarkerVSE"

        bildindex = 0
        bild = "NO.BMP"
        FehlerText = ""

        Try
            was = Trim(was.ToUpper)
            woher = Trim(woher.ToUpper)
        Catch
        End Try
        If woher = "FORMMITWERTENBELEGEN" Then
            Utility_ErrPos = "02:AuswertenMarkerVSE"
            If was = "TTT" Then
                bildindex = 0
            ElseIf was = "TTF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "TFT" Then
                bildindex = 0
            ElseIf was = "TFF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "FTT" Then
                bildindex = 0
            ElseIf was = "FTF" Then
                bildindex = 3
            ElseIf was = "FFT" Then
                bildindex = 0
            ElseIf was = "FFF" Then
                bildindex = 1
            End If
        End If

        If woher = "AUSWERTENVSE" Then
            Utility_ErrPos = "03:AuswertenMarkerVSE"
            If was = "TTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TTF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "TFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TFF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "FTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FTF" Then
                FehlerText = "OK1"
                bild = "OK1.BMP"
            ElseIf was = "FFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FFF" Then
                FehlerText = "OK"
                bild = "OK.BMP"
            End If
        End If
        Utility_ErrPos = "99:AuswertenMarkerVSE"

    End Sub
    ''' <summary>
    ''' Shares the mapping of the other families, but its index context carries the suffix SEP. A
    ''' caller passing the plain FORMMITWERTENBELEGEN context gets index 0 here for every pattern.
    ''' </summary>
    Private Sub AuswertenMarkerSEP(ByVal was As String, ByVal woher As String, ByRef bildindex As Integer, ByRef FehlerText As String, ByRef bild As String)

        'TTT   
        'TTF
        'TFT
        'TFF
        'FTT
        'FTF
        'FFT
        'FFF
        Utility_ErrPos = "01:AuswertenMarkerSEP"

        bildindex = 0
        bild = "NO.BMP"
        FehlerText = ""

        Try
            was = Trim(was.ToUpper)
            woher = Trim(woher.ToUpper)
        Catch
        End Try
        ' Only FORMMITWERTENBELEGENSEP, compared after trimming and uppercasing, fills
        ' `bildindex`. For example, "formMitWertenBelegenSep " with "FFF" returns 1.
        If woher = "FORMMITWERTENBELEGENSEP" Then
            Utility_ErrPos = "02:AuswertenMarkerSEP"
            If was = "TTT" Then
                bildindex = 0
            ElseIf was = "TTF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "TFT" Then
                bildindex = 0
            ElseIf was = "TFF" Then
                bildindex = 0
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    bildindex = 2
                End If
            ElseIf was = "FTT" Then
                bildindex = 0
            ElseIf was = "FTF" Then
                bildindex = 3
            ElseIf was = "FFT" Then
                bildindex = 0
            ElseIf was = "FFF" Then
                bildindex = 1
            End If
        End If

        If woher = "AUSWERTENSEP" Then
            Utility_ErrPos = "03:AuswertenMarkerSEP"
            If was = "TTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TTF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "TFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "TFF" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
                If bau.form2_AusErrorWirdWarnung = -1 Then
                    FehlerText = "WARNUNG"
                    bild = "WARN.BMP"
                End If
            ElseIf was = "FTT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FTF" Then
                FehlerText = "OK1"
                bild = "OK1.BMP"
            ElseIf was = "FFT" Then
                FehlerText = "ERROR"
                bild = "NO.BMP"
            ElseIf was = "FFF" Then
                FehlerText = "OK"
                bild = "OK.BMP"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the trimmed, uppercased key followed by a bar, so " sapi " gives "SAPI|" and an
    ''' empty key gives "|". None of the branches below changes `ergebnis`, so listed and unlisted
    ''' keys are formatted alike.
    ''' </summary>
    Private Function ZusatzDaten(ByVal Kenner As String) As String
        Dim ergebnis As String = ""
        Utility_ErrPos = "01:ZusatzDaten"
        Kenner = Trim(UCase(Kenner))
        ergebnis = Kenner & "|"
        If Kenner = "SM" Then
        ElseIf Kenner = "SAPI" Then
        ElseIf Kenner = "SDIN" Then
        ElseIf Kenner = "SEP" Then
        ElseIf Kenner = "VSE" Then
        End If
        Utility_ErrPos = "99:ZusatzDaten"
        Return ergebnis
    End Function
End Class
