' Reads a positional input file, gets design values from DatenGA35x and thread values from
' GewindeDaten, and then interpolates one value from a load table in the drive file at a position
' XI_max taken from four input dimensions. The interpolated value and values derived from it go
' through two strength checks. When both pass, an input code decides whether AuswahlHandrad,
' AuswahlEAntrieb or neither runs, and the results are written line by line to the output file.
' The module-level Utility_ fields carry the error position, dialog title, message text and
' language between this function and the rest of the module. The Integer result is 0 only when the
' output file has been written; a failing stage gives a nonzero code.
Option Explicit On

Imports System.IO
Imports System.Math
Imports System.Diagnostics

Partial Module UtilityAntriebe

    '#################################################################################################################################
    Private Function GA35x(ByVal TW As TextWriterTraceListener, ByVal AufrufVonWelchemModul As String, ByVal Was As String, _
                           ByVal EDatenbank As String, ByVal ADatenbank As String, ByVal Version As String) As Object
        '#################################################################################################################################
        Dim result As Integer = 0

        ' FileNr is reused for the input database, the drive table and the output database in that
        ' order. Each use takes a fresh number from FreeFile, and every path closes the file
        ' before the next one is opened, so only one file is open at a time.
        Dim FileNr As Integer
        Dim KI As Integer
        Dim KJ As Integer
        ' KlErg holds the status of the last helper call. A nonzero value from DatenGA35x,
        ' AuswahlHandrad or AuswahlEAntrieb ends the run with result 2, 5 or 7.
        Dim KlErg As Integer
        Dim SATZNR As Integer

        Dim EDatentexte As String
        Dim AntriebFilename As String
        Dim Antriebsautor As String
        Dim G21Filename As String
        Dim AntriebBezeichnung As String
        Dim AnzahlAntriebspaarungen As Integer
        Dim Drehrichtung As String
        Dim G35xMB_UB1 As Single
        Dim G35xMB_UB2 As Single
        Dim G35xMB_UBF As String
        Dim G35xMB_UBFR As Integer
        Dim G35xIB_ZB1 As Single
        Dim G35xIB_ZB2 As Single
        Dim G35xMBr_UB1 As Single
        Dim G35xMBr_UB2 As Single
        Dim G35xIBr_ZB1 As String
        Dim G35xIBr_ZB1K As Integer
        Dim G35xIBr_ZB2 As String
        Dim G35xIBr_ZB2K As Integer
        Dim G35xMBi_UB1 As Single
        Dim G35xMBi_UB2 As Single
        Dim G35xMBi_UB3 As Single
        Dim G35xMBi_UBF As String
        Dim G35xMBi_UBFK As Integer
        Dim G35xII_ZB1 As String
        Dim G35xII_ZB1K As Integer
        Dim G35xII_ZB2 As String
        Dim G35xII_ZB2K As Integer
        Dim G35xK2_ZB1 As String
        Dim G35xK2_ZB1K As Integer
        Dim G35xK2_ZB2 As String
        Dim G35xK2_ZB2K As Integer

        ' SMomente, FP1 and FP2 are used only at indices 1 to 14, one per semicolon field of a
        ' table row, and index 0 stays 0. MaxFeld is used at indices 0 to 3, and entry 4 is never
        ' set.
        Dim SMomente(14) As Single
        Dim FP1(14) As Single
        Dim FP2(14) As Single
        Dim MaxFeld(4) As Single

        Try
            '============================================================== Lesen Eingabefiles
            Utility_ErrPos = "01:GA25x"
            ' The input database is strictly positional: each LineInput takes the next line, so
            ' adding or removing a line where the file is written shifts every later field. CInt
            ' and CSng convert with the current culture, and an empty or non-numeric line throws,
            ' which leads to result 1 in the Catch below.
            FileNr = FreeFile()
            FileOpen(FileNr, EDatenbank, OpenMode.Input, OpenAccess.Read)
            EDatentexte = Trim(LineInput(FileNr))
            AntriebFilename = Trim(LineInput(FileNr))
            Antriebsautor = Trim(LineInput(FileNr))
            G21Filename = Trim(LineInput(FileNr))
            AntriebBezeichnung = Trim(LineInput(FileNr))
            AnzahlAntriebspaarungen = CInt(LineInput(FileNr))
            ' Drehrichtung is kept untrimmed because characters 4 to 7 of it later select the
            ' class block in the drive table; trimming leading blanks would shift that substring.
            Drehrichtung = LineInput(FileNr)
            G35xMB_UB1 = CSng(LineInput(FileNr))
            G35xMB_UB2 = CSng(LineInput(FileNr))
            G35xMB_UBF = Trim(LineInput(FileNr))
            G35xMB_UBFR = CInt(LineInput(FileNr))
            G35xIB_ZB1 = CSng(LineInput(FileNr))
            G35xIB_ZB2 = CSng(LineInput(FileNr))
            G35xMBr_UB1 = CSng(LineInput(FileNr))
            G35xMBr_UB2 = CSng(LineInput(FileNr))
            G35xIBr_ZB1 = Trim(LineInput(FileNr))
            G35xIBr_ZB1K = CInt(LineInput(FileNr))
            G35xIBr_ZB2 = Trim(LineInput(FileNr))
            G35xIBr_ZB2K = CInt(LineInput(FileNr))
            G35xMBi_UB1 = CSng(LineInput(FileNr))
            G35xMBi_UB2 = CSng(LineInput(FileNr))
            G35xMBi_UB3 = CSng(LineInput(FileNr))
            G35xMBi_UBF = Trim(LineInput(FileNr))
            G35xMBi_UBFK = CInt(LineInput(FileNr))
            G35xII_ZB1 = Trim(LineInput(FileNr))
            G35xII_ZB1K = CInt(LineInput(FileNr))
            G35xII_ZB2 = Trim(LineInput(FileNr))
            G35xII_ZB2K = CInt(LineInput(FileNr))
            G35xK2_ZB1 = Trim(LineInput(FileNr))
            G35xK2_ZB1K = CInt(LineInput(FileNr))
            G35xK2_ZB2 = Trim(LineInput(FileNr))
            G35xK2_ZB2K = CInt(LineInput(FileNr))
            FileClose(FileNr)
        Catch ex As Exception
            ' A read failure returns at once with result 1. The exception text is appended to
            ' whatever Utility_Meldung already holds, and Utility_ErrPos names the stage in the
            ' dialog title.
            result = 1
            FileClose(FileNr)
            Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
            Utility_Meldung += ex.ToString()
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility_Titel)
            Return (result)
        End Try

        '************************************************************* Initialisierungen
        Utility_ErrPos = "02:GA35x"

        ' Both caller identifiers are trimmed and upper-cased once here, and every helper below
        ' receives these normalised forms.
        AufrufVonWelchemModul = UCase(Trim(AufrufVonWelchemModul))
        Was = UCase(Trim(Was))

        ' These outputs start at zero or as blank strings of fixed width. When no selection helper
        ' runs (code 5 or an unlisted code), they reach the output file with these values.
        Dim G31ArtFuehrung As Integer = 0
        Dim G35xMB_ArtAntrieb1 As Integer = 0
        Dim G35xMB_LWK1 As Single = 0
        Dim G35xMB_DMU1 As Single = 0
        Dim G35xMB_DMO1 As Single = 0
        Dim G35xMB_Radiallast As String = Space(30)
        Dim G35xMB_LWK2 As Single = 0
        Dim G35xMB_DMU2 As Single = 0
        Dim G35xMB_DMO2 As Single = 0
        Dim G35xMB_MMU2 As Single = 0
        Dim G35xMB_MMO2 As Single = 0
        Dim G35xMB_Drehfeder As Single = 0
        Dim G32x_AzEA As String = Space(30)
        Dim G32x_FAnzahl As Single = 0
        Dim G35xK2_Gewinde As String = Space(11)
        Dim G35xVoelligUmschliessend_LWK As Single = 0
        Dim G35x_HubHK As Single = 0
        Dim G35x_KurbelradiusA As Single = 0
        Dim G35xMB_HertzscheP As Single = 0
        Dim G35xMB_Kges As Single = 0
        Dim G35xMB_softSmaxSchmmb As Single = 0
        Dim G35xIB_softSmaxSchmib As Single = 0
        Dim G35xIB_UmschlingungsK1 As String = Space(17)
        Dim G35xIB_UmschlingungsK2 As String = Space(17)
        Dim G35xIB_FF_Anfangsknicken As Integer = 0
        Dim G35xIB_FF_Voneinanderabheben As Integer = 0
        ' The moment and strength tolerances start from module constants; FestigkeitToleranz
        ' scales the interpolated values in the two strength checks further down.
        Dim G35xMoment_Stiftlage As Single = ConstMomentToleranz
        Dim FestigkeitToleranz As Single = ConstFestigkeitToleranz
        Dim ZaS(20) As String
        For KI = 0 To UBound(ZaS)
            ZaS(KI) = ""
        Next KI
        Dim AZ(9) As String
        Dim EZ(9) As String
        Dim NAK(9) As Integer
        For KI = 0 To UBound(AZ)
            AZ(KI) = ""
            EZ(KI) = ""
            NAK(KI) = 0
        Next KI

        '******************************************** Bestimmen G35x-Daten
        Dim DatenWert1 As Single
        Dim DatenWert2 As Single
        Dim DatenWert3 As Single
        Dim DatenWert5 As Single
        Dim DatenWert6 As Single
        Dim DatenWert7 As Single
        Dim DatenWert9 As Single
        Dim DatenWert10 As Single
        Dim DatenWert11 As Single
        Dim DatenWert12 As Single
        Dim DatenText13 As String
        Dim DatenWert14 As Single
        Dim DatenWert15 As Single

        Utility_ErrPos = "03:GA35x"

        ' DatenGA35x works from the input texts, the designation and the direction. Its DatenWert1
        ' later picks the table column, its DatenWert3 is the fallback for G35xMBi_UB2, and its
        ' G35xK2_Gewinde feeds GewindeDaten.
        KlErg = DatenGA35x(TW, AufrufVonWelchemModul, Was, EDatentexte, AntriebBezeichnung, Drehrichtung, _
                           DatenWert1, DatenWert2, DatenWert3, G35xK2_Gewinde, _
                           DatenWert5, DatenWert6, DatenWert7, G35xVoelligUmschliessend_LWK, _
                           DatenWert9, DatenWert10, DatenWert11, DatenWert12, _
                           DatenText13, DatenWert14, DatenWert15, ZaS)

        Utility_ErrPos = "04:GA35x"

        ' A nonzero code from DatenGA35x skips the table lookup, the checks and the output file,
        ' and goes straight to Fehler with result 2.
        If KlErg <> 0 Then
            result = 2
        Else
            ' A value that is zero or less, or at or above 3.0E+33, is treated as missing:
            ' G35xMBi_UB2 then takes DatenWert3 and G35xMBi_UB3 takes 100.
            If G35xMBi_UB2 <= 0.0F Or G35xMBi_UB2 >= 3.0E+33F Then G35xMBi_UB2 = DatenWert3
            If G35xMBi_UB3 <= 0.0F Or G35xMBi_UB3 >= 3.0E+33F Then G35xMBi_UB3 = 100.0#

            Dim Hilfswert1 As Single = 3.0E+33
            Dim Hilfswert2 As Single = 3.0E+33
            Dim Hilfswert3 As Single = 3.0E+33
            Dim Hilfswert4 As Single = 3.0E+33
            Dim Hilfswert5 As Single = 3.0E+33
            Dim Hilfswert6 As Single = 3.0E+33

            Dim G35xK2_WanddickeS1 As Single
            Dim GewindeWert1 As Single
            Dim GewindeWert2 As Single
            Dim GewindeWert3 As Single
            Dim GewindeWert4 As Single
            Dim GewindeWert5 As Single
            Dim GewindeWert6 As Single
            Dim GewindeWert7 As Single
            Dim GewindeWert8 As Single
            Dim GewindeWert9 As Single
            Dim GewindeWert10 As Single
            Dim GewindeWert11 As Single

            ' GewindeDaten works from the thread designation and DatenWert5. GewindeWert8 from it
            ' is the divisor of the two scaled stress values after the interpolation, where a zero
            ' gives infinity or NaN for Single rather than an exception.
            GewindeDaten(TW, AufrufVonWelchemModul, Was, G35xMB_Radiallast, G35xK2_Gewinde, DatenWert5, G35x_HubHK, G35xK2_WanddickeS1, _
                         GewindeWert1, GewindeWert2, GewindeWert3, GewindeWert4, GewindeWert5, GewindeWert6, _
                         GewindeWert7, GewindeWert8, GewindeWert9, GewindeWert10, GewindeWert11)

            '******************************************** Antriebsspezifische Berechnungen
            Dim G35xMB_Km_KmS As Single = 3.0E+33
            Dim G35xMB_Kt_KtS As Single = 3.0E+33
            Dim G35xK2_Ktn_KmbS As Single = 3.0E+33
            Dim G35xK2_Ktn_KmbSS As Single = 3.0E+33
            Dim G35xK2_Kr_KtS As Single = 3.0E+33

            'Hertzsche Pressung
            G35xMB_HertzscheP = 111.0#
            ' 111 and 99 are only starting values. Every path that reaches the strength checks has
            ' replaced them with the interpolated value, because any failure in the table lookup
            ' jumps to Fehler.
            Dim G35xIB_HertzscheP As Single = 111.0#
            Dim G35xKs_HertzscheP As Single = 111.0#

            '******************************************** Festigkeit
            Dim G35xMB_SmaxSchmmb As Single = 3.0E+33
            Dim G35xIB_SmaxSchmib As Single = 3.0E+33
            Dim G35xK2_SmaxSchmks As Single = 3.0E+33
            Dim G35xMB_SmaxSchdmmb As Single = 3.0E+33
            Dim G35xI_ZB1_SmaxSchdmiz1 As Single = 3.0E+33
            Dim G35xK2_SmaxSchdmks As Single = 3.0E+33
            Dim G35xII_SmaxSchmiz1 As Single = 3.0E+33
            Dim G35xII_SmaxSchdmiz1 As Single = 3.0E+33
            Dim G35xII_SmaxSchmiz2 As Single = 3.0E+33
            G35xMB_Kges = 99.0#
            Dim G35xIB_Kges As Single = 99.0#
            Dim G35xK2_Kges As Single = 99.0#
            G35xMB_softSmaxSchmmb = 3.0E+33
            G35xIB_softSmaxSchmib = 3.0E+33

            '==================================================================================== Aufruf Schalenrechnung
            Dim WW_AT As String
            Dim neueZeile As String
            Dim ZP1 As String
            Dim DP1 As String
            Dim Klein_klein As Single
            Dim IMA_gross1 As Single
            Dim Klein_gross As Single
            Dim XI_max As Single
            Dim Spalte As Integer
            Dim WertOben As Single
            Dim WertUnten As Single
            Dim WertInterpoliert As Single

            Try
                FileNr = FreeFile()
                ' The drive table is opened shared for reading, so other readers may hold it open
                ' at the same time.
                FileOpen(FileNr, AntriebFilename, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

                Try
                    ' The header searched for is ten asterisks, then 'CLASS', then characters 4 to
                    ' 7 of Drehrichtung: 10 + 5 + 4 = 19 characters, compared with the start of
                    ' each trimmed line. For Drehrichtung 'abcWXYZ' the key is 'WXYZ'. If no line
                    ' matches, the loop stops at end of file and the reads below throw, which
                    ' gives result 4.
                    WW_AT = Mid(Drehrichtung, 4, 4)
                    Do
                        neueZeile = Trim(LineInput(FileNr))
                    Loop Until Mid(neueZeile, 1, 19) = "**********CLASS" + WW_AT Or EOF(FileNr)
                Catch ex As Exception
                    result = 3
                    Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                    Utility_Meldung += ex.ToString()
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility_Titel)
                    FileClose(FileNr)
                    GoTo Fehler
                End Try

                Try
                    ' Eight lines follow the class header, and only the eighth is kept in
                    ' neueZeile. It holds the load values of the columns after two leading fields.
                    For KI = 1 To 8
                        neueZeile = Trim(LineInput(FileNr))
                    Next KI
                Catch ex As Exception
                    result = 4
                    Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                    Utility_Meldung += ex.ToString()
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility_Titel)
                    FileClose(FileNr)
                    GoTo Fehler
                End Try

                'Reset Programmfelder
                For KI = 1 To 2
                    ' Each pass drops everything up to and including the next semicolon, so two
                    ' passes remove the first two fields. With no semicolon left, InStr gives 0
                    ' and Mid(..., 1) keeps the whole line.
                    KJ = InStr(neueZeile, ";")
                    neueZeile = Mid(neueZeile, KJ + 1)
                Next KI

                'Hilfsfelder auslesen = Belastung
                For KI = 1 To 14
                    Try
                        KJ = InStr(neueZeile, ";")
                        ' Val reads a leading number with '.' as decimal separator whatever the
                        ' culture, and it gives 0 for text or an empty field. Only a missing
                        ' semicolon throws, because Mid rejects length -1. The Catch then stores 0
                        ' and leaves the line unchanged, so every later column also becomes 0.
                        SMomente(KI) = CSng(Val(Mid(neueZeile, 1, KJ - 1)))
                        neueZeile = Mid(neueZeile, KJ + 1)
                    Catch
                        SMomente(KI) = 0.0#

                        KJ = InStr(neueZeile, ";")
                        neueZeile = Mid(neueZeile, KJ + 1)
                    End Try

                Next KI

                For KI = 1 To 1
                    ' One line is skipped, and then ZP1 and DP1 take the first two data rows of
                    ' the block.
                    neueZeile = Trim(LineInput(FileNr))
                Next KI

                ZP1 = Trim(LineInput(FileNr))
                DP1 = Trim(LineInput(FileNr))
                'Werte Zeile Punkt 1

                For KI = 1 To 1
                    ' The first field of DP1 is dropped, and the second field, Klein_klein, is the
                    ' key compared with XI_max while the rows are walked.
                    KJ = InStr(DP1, ";")
                    neueZeile = Mid(DP1, KJ + 1)
                Next KI

                KJ = InStr(neueZeile, ";")
                Klein_klein = CSng(Val(Mid(neueZeile, 1, KJ - 1)))

                'Maximales y_i auslesen
                MaxFeld(0) = G35xIB_ZB1
                MaxFeld(1) = G35xIB_ZB2
                MaxFeld(2) = G35xMBr_UB1
                MaxFeld(3) = G35xMBr_UB2
                ' UTILITYMaxWert fills XI_max and SATZNR from MaxFeld entries 0 to 3. XI_max is
                ' the position at which the table is interpolated.
                KlErg = CInt(UTILITYMaxWert(MaxFeld, 3, XI_max, SATZNR))

                ' The rows are walked as a sliding pair, with ZP1 on the previous row and DP1 on
                ' the current one. The walk stops once DP1's key is no longer below XI_max, a row
                ' contains 'max.', or the file ends. With keys 10, 20, 30 and XI_max 25, it stops
                ' with ZP1 on the 20 row and DP1 on the 30 row. If it stops at 'max.' or end of
                ' file below XI_max, the formula further down extrapolates from the last two rows.
                Do While Klein_klein < XI_max And InStr(DP1, "max.") = 0 And Not EOF(FileNr)
                    ZP1 = DP1
                    DP1 = Trim(LineInput(FileNr))

                    'Reset Programmfelder
                    For KI = 1 To 1
                        KJ = InStr(DP1, ";")
                        neueZeile = Mid(DP1, KJ + 1)
                    Next KI

                    KJ = InStr(neueZeile, ";")
                    Klein_klein = CSng(Val(Mid(neueZeile, 1, KJ - 1)))
                Loop

                For KI = 1 To 1
                    ' ZP1 is cut in the same layout as DP1: drop the first field, read the key
                    ' IMA_gross1, drop that field too, then read 14 values into FP1.
                    KJ = InStr(ZP1, ";")
                    ZP1 = Mid(ZP1, KJ + 1)
                Next KI

                'Hilfswert Punkt 1 obere Zeile
                KJ = InStr(ZP1, ";")
                IMA_gross1 = CSng(Val(Mid(ZP1, 1, KJ - 1)))

                'Hilfswert FP1() obere Zeile
                KJ = InStr(ZP1, ";")
                ZP1 = Mid(ZP1, KJ + 1)

                For KI = 1 To 14
                    Try
                        KJ = InStr(ZP1, ";")
                        FP1(KI) = CSng(Val(Mid(ZP1, 1, KJ - 1)))
                        ZP1 = Mid(ZP1, KJ + 1)
                    Catch
                        FP1(KI) = 0.0#
                        KJ = InStr(ZP1, ";")
                        ZP1 = Mid(ZP1, KJ + 1)
                    End Try

                Next KI

                For KI = 1 To 1
                    KJ = InStr(DP1, ";")
                    DP1 = Mid(DP1, KJ + 1)
                Next KI

                'Hilfswert Punkt 1 untere Zeile
                KJ = InStr(DP1, ";")
                ' Klein_gross and FP2 come from DP1 in the same layout, so FP1 and FP2 hold the
                ' two bracketing rows at matching column indices.
                Klein_gross = CSng(Val(Mid(DP1, 1, KJ - 1)))

                'Hilfswert FP2() untere Zeile
                KJ = InStr(DP1, ";")
                DP1 = Mid(DP1, KJ + 1)

                For KI = 1 To 14
                    Try
                        KJ = InStr(DP1, ";")
                        FP2(KI) = CSng(Val(Mid(DP1, 1, KJ - 1)))
                        DP1 = Mid(DP1, KJ + 1)
                    Catch
                        FP2(KI) = 0.0#
                        KJ = InStr(DP1, ";")
                        DP1 = Mid(DP1, KJ + 1)
                    End Try

                Next KI

                If Mid(AntriebBezeichnung, 1, 5) <> "GA354" Then
                    For KI = 1 To 7
                        ' Single values are compared for exact equality, and if several columns
                        ' match, the last one wins. GA354 designs search columns 8 to 14 and all
                        ' others columns 1 to 7, so each table row holds two groups of seven
                        ' values. If no column matches, result 4 ends the run as a header line
                        ' that cannot be read does.
                        If SMomente(KI) = DatenWert1 Then Spalte = KI
                    Next KI
                End If
                If Mid(AntriebBezeichnung, 1, 5) = "GA354" Then
                    For KI = 8 To 14
                        If SMomente(KI) = DatenWert1 Then Spalte = KI
                    Next KI
                End If
                ' Spalte is an Integer local without initializer and so starts at 0; 0 here means
                ' no column matched DatenWert1. The drive table is closed before the jump.
                If Spalte = 0 Then
                    result = 4
                    FileClose(FileNr)
                    GoTo Fehler
                End If

                WertOben = FP1(Spalte)
                WertUnten = FP2(Spalte)

                MaxFeld(0) = G35xIB_ZB1
                MaxFeld(1) = G35xIB_ZB2
                MaxFeld(2) = G35xMBr_UB1
                MaxFeld(3) = G35xMBr_UB2
                KlErg = CInt(UTILITYMaxWert(MaxFeld, 3, XI_max, SATZNR))

                ' This is linear interpolation between the two rows at XI_max. With IMA_gross1 20,
                ' Klein_gross 30, WertOben 100, WertUnten 140 and XI_max 25, the result is (140 -
                ' 100) / (30 - 20) * (25 - 20) + 100 = 120.
                WertInterpoliert = (WertUnten - WertOben) / (Klein_gross - IMA_gross1) * (XI_max - IMA_gross1) + WertOben

                ' The MB and Ks pressures and the MB and K2 totals take the full interpolated
                ' value, and the IB pressure and total take half of it, so 120 gives 60 for the IB
                ' fields.
                G35xMB_HertzscheP = WertInterpoliert
                G35xIB_HertzscheP = WertInterpoliert / 2
                G35xKs_HertzscheP = WertInterpoliert
                G35xMB_Kges = WertInterpoliert
                G35xIB_Kges = WertInterpoliert / 2
                G35xK2_Kges = WertInterpoliert
                ' Both stress values are the interpolated value divided by GewindeWert8 and
                ' multiplied by 1000: with 120 and GewindeWert8 60, each becomes 2000. They are
                ' fixed here and written to the output file later.
                G35xK2_Ktn_KmbS = G35xMB_HertzscheP / GewindeWert8 * 1000
                G35xI_ZB1_SmaxSchdmiz1 = G35xMB_Kges / GewindeWert8 * 1000

                FileClose(FileNr)
            Catch ex As Exception
                ' Any other failure while opening or parsing the table lands here with result 1.
                ' Unlike the other handlers, this one replaces Utility_Meldung with the error
                ' number, its text and the exception message.
                Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                Utility_Meldung = UDIALOG(0, 9) + Utility_NL 'DFEHLER,Fehler
                Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number) + Utility_NL
                Utility_Meldung += ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility_Titel)
                result = 1
                FileClose(FileNr)
                GoTo Fehler
            End Try


            ' The two strength checks run in order, and at most one message is shown. The MB
            ' pressure is checked first, then the MB total, each scaled by FestigkeitToleranz and
            ' compared with a soft limit. The message comes from Dantrieb or Eantrieb for
            ' Utility_Sprache 1 or 2. Either failure gives result 4, and no output file is
            ' written.
            If FestigkeitToleranz * G35xMB_HertzscheP > G35xMB_softSmaxSchmmb Then
                If Utility_Sprache = 1 Then WW_AT = Dantrieb(5)
                If Utility_Sprache = 2 Then WW_AT = Eantrieb(5)
                Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                Utility_Meldung = WW_AT
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, Utility_Titel)
                result = 4

            ElseIf FestigkeitToleranz * G35xMB_Kges > G35xIB_softSmaxSchmib Then
                If Utility_Sprache = 1 Then WW_AT = Dantrieb(6)
                If Utility_Sprache = 2 Then WW_AT = Eantrieb(6)

                Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                Utility_Meldung = WW_AT
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, Utility_Titel)
                result = 4
            Else
                ' G35xIBr_ZB1K picks the selection: 0 runs AuswahlHandrad, 1 and 2 run
                ' AuswahlEAntrieb, and 5 or any other code runs neither, so the output file then
                ' carries the starting values set above.
                Select Case G35xIBr_ZB1K

                    Case 5 '******** Brutto-Programm

                    Case 0 '******** Brutto-Programm
                        Utility_ErrPos = "05:GA35x"
                        'Auswahl Handrad
                        KlErg = CInt(AuswahlHandrad(AufrufVonWelchemModul, Was, G21Filename, G35xIBr_ZB2K, G35xMBi_UB1, _
                                                    G35xII_ZB1K, G35xII_ZB2K, G35xK2_ZB2, G35xMoment_Stiftlage, DatenWert10, _
                                                    ZaS, DatenWert11, G35xMB_HertzscheP, G35xIB_HertzscheP, G35xKs_HertzscheP, _
                                                    G35xMB_Kges, G35xIB_Kges, G35xK2_Kges, AZ, EZ, NAK, _
                                                    G31ArtFuehrung, G35xMB_ArtAntrieb1, G35xMB_LWK1, G35xMB_DMU1, G35xMB_DMO1, _
                                                    G32x_AzEA, G32x_FAnzahl, G35xIB_UmschlingungsK1, G35xIB_UmschlingungsK2, _
                                                    G35xIB_FF_Anfangsknicken, G35xIB_FF_Voneinanderabheben))

                        Utility_ErrPos = "06:GA35x"
                        ' A failed selection jumps to Fehler with result 5 for AuswahlHandrad and
                        ' 7 for AuswahlEAntrieb, and no output file is written.
                        If KlErg <> 0 Then
                            result = 5
                            GoTo Fehler
                        End If

                    Case 1, 2 '******** Brutto-Programm
                        'Auswahl Exzenterantriebe
                        Utility_ErrPos = "07:GA35x"
                        ' AuswahlEAntrieb receives the code itself, so it can tell 1 from 2,
                        ' together with the author, the G21 file, the interpolated pressure and
                        ' total, and GewindeWert1.
                        KlErg = CInt(AuswahlEAntrieb(AufrufVonWelchemModul, Was, Antriebsautor, G21Filename, G35xIBr_ZB1K, _
                                                     G35xMBi_UB2, G35xMBi_UB3, G35xMBi_UBF, G35xII_ZB1K, G35xII_ZB2K, _
                                                     G35xK2_ZB1K, G35xK2_ZB2, G35xMoment_Stiftlage, ZaS, DatenWert11, _
                                                     G35xMB_HertzscheP, G35xMB_Kges, DatenWert12, GewindeWert1, AZ, EZ, NAK, _
                                                     G31ArtFuehrung, G35xMB_ArtAntrieb1, G35xMB_Radiallast, G35xMB_LWK2, _
                                                     G35xMB_DMU2, G35xMB_DMO2, G35xMB_MMU2, G35xMB_MMO2, G35xMB_Drehfeder, _
                                                     G32x_AzEA, G32x_FAnzahl, G35xIB_UmschlingungsK1, G35xIB_UmschlingungsK2, _
                                                     G35xIB_FF_Anfangsknicken, G35xIB_FF_Voneinanderabheben))

                        Utility_ErrPos = "08:GA35x"
                        If KlErg <> 0 Then
                            result = 7
                            GoTo Fehler
                        End If

                    Case Else
                End Select

                '******************************************** Daten auf File drucken
                Try
                    Utility_ErrPos = "98:GA35x"

                    ' The output database is created or overwritten and then gets 61 lines in a
                    ' fixed order: the version, ten AZ, ten EZ and ten NAK lines, the selection
                    ' results, the derived values, and a closing '---'. Each line's meaning comes
                    ' only from its position, so changing the order shifts every later value.
                    FileNr = FreeFile()
                    FileOpen(FileNr, ADatenbank, OpenMode.Output, OpenAccess.Write)

                    PrintLine(FileNr, Version)
                    PrintLine(FileNr, AZ(0))
                    PrintLine(FileNr, AZ(1))
                    PrintLine(FileNr, AZ(2))
                    PrintLine(FileNr, AZ(3))
                    PrintLine(FileNr, AZ(4))
                    PrintLine(FileNr, AZ(5))
                    PrintLine(FileNr, AZ(6))
                    PrintLine(FileNr, AZ(7))
                    PrintLine(FileNr, AZ(8))
                    PrintLine(FileNr, AZ(9))
                    PrintLine(FileNr, EZ(0))
                    PrintLine(FileNr, EZ(1))
                    PrintLine(FileNr, EZ(2))
                    PrintLine(FileNr, EZ(3))
                    PrintLine(FileNr, EZ(4))
                    PrintLine(FileNr, EZ(5))
                    PrintLine(FileNr, EZ(6))
                    PrintLine(FileNr, EZ(7))
                    PrintLine(FileNr, EZ(8))
                    PrintLine(FileNr, EZ(9))
                    PrintLine(FileNr, CStr(NAK(0)))
                    PrintLine(FileNr, CStr(NAK(1)))
                    PrintLine(FileNr, CStr(NAK(2)))
                    PrintLine(FileNr, CStr(NAK(3)))
                    PrintLine(FileNr, CStr(NAK(4)))
                    PrintLine(FileNr, CStr(NAK(5)))
                    PrintLine(FileNr, CStr(NAK(6)))
                    PrintLine(FileNr, CStr(NAK(7)))
                    PrintLine(FileNr, CStr(NAK(8)))
                    PrintLine(FileNr, CStr(NAK(9)))
                    PrintLine(FileNr, CStr(G31ArtFuehrung))
                    PrintLine(FileNr, CStr(G35xMB_ArtAntrieb1))
                    PrintLine(FileNr, CStr(G35xMB_LWK1))
                    PrintLine(FileNr, CStr(G35xMB_DMU1))
                    PrintLine(FileNr, CStr(G35xMB_DMO1))
                    ' String fields are trimmed so that the blank padding from Space() does not
                    ' reach the file; numbers go through CStr, which formats with the current
                    ' culture.
                    PrintLine(FileNr, Trim(G35xMB_Radiallast))
                    PrintLine(FileNr, CStr(G35xMB_LWK2))
                    PrintLine(FileNr, CStr(G35xMB_DMU2))
                    PrintLine(FileNr, CStr(G35xMB_DMO2))
                    PrintLine(FileNr, CStr(G35xMB_MMU2))
                    PrintLine(FileNr, CStr(G35xMB_MMO2))
                    PrintLine(FileNr, CStr(G35xMB_Drehfeder))
                    PrintLine(FileNr, Trim(G32x_AzEA))
                    PrintLine(FileNr, CStr(G32x_FAnzahl))
                    PrintLine(FileNr, Trim(G35xK2_Gewinde))
                    ' The literal "0" lines fill fixed positions so that the lines after them stay
                    ' in their places.
                    PrintLine(FileNr, "0")
                    PrintLine(FileNr, CStr(DatenWert12))
                    PrintLine(FileNr, CStr(G35x_HubHK))
                    PrintLine(FileNr, CStr(G35x_KurbelradiusA))
                    PrintLine(FileNr, CStr(G35xK2_Ktn_KmbS))
                    PrintLine(FileNr, CStr(G35xI_ZB1_SmaxSchdmiz1))
                    PrintLine(FileNr, CStr(G35xMB_HertzscheP))
                    PrintLine(FileNr, CStr(G35xMB_Kges))
                    PrintLine(FileNr, "0")
                    PrintLine(FileNr, "0")
                    PrintLine(FileNr, Trim(G35xIB_UmschlingungsK1))
                    PrintLine(FileNr, Trim(G35xIB_UmschlingungsK2))
                    PrintLine(FileNr, CStr(G35xIB_FF_Anfangsknicken))
                    PrintLine(FileNr, CStr(G35xIB_FF_Voneinanderabheben))
                    PrintLine(FileNr, "---")
                    FileClose(FileNr)
                Catch ex As Exception
                    ' A write failure returns at once with result 1 and skips the cleanup at
                    ' Fehler. Because Output mode truncated the file first, the file may be left
                    ' partly written.
                    result = 1
                    FileClose(FileNr)
                    Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                    Utility_Meldung += ex.ToString()
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Utility_Titel)

                    Return (result)
                End Try

            End If
        End If

' Fehler is the common exit for the normal end, for the table errors with results 1, 3 and 4, for
' the strength failures and for results 2, 5 and 7.
Fehler:
        Utility_ErrPos = "99:GA35x"

        '#################################################################################################################################
        Erase SMomente
        ' Erase releases the four local arrays before returning; the two early Return paths skip
        ' this step.
        Erase FP1
        Erase FP2
        Erase MaxFeld

        ' The Integer result is returned boxed because the function is declared As Object.
        Return (result)
    End Function

End Module
