' Looks up pressure classes in a text rating file. ASMEDSBestimmen finds the table named TabName
' and reads its header of temperatures and its class rows of pressures. Depending on funktion it
' returns a class's pressure, the lowest class covering a design pressure, a class's pressure at a
' temperature, or a class interpolated from a reference value stored after a bar in each raw row.
' The file is read again on every call and no table is kept between calls. Every exit passes
' through the Ende label, which turns the numeric result into message text and, for most callers,
' shows it in a message box.
Partial Module UtilityASMEDruckstufen

    '*******************************************************************************************
    Public ASMEDruckstufenError As Integer
    Public ASMEDruckstufenRegelwerk As String = ""
    ''' <summary>
    ''' Path of the rating file: local temp directory, program name without extension, then
    ''' ASMEDS.DAT. It is set once when the module initialises, so later changes to those values do
    ''' not move it. It is read by ASMEDSBestimmen and appended to the messages for codes 9 and 10.
    ''' </summary>
    Public ASMEDruckstufenDatenbank = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & Utility_ProgName_OhneEndung & "ASMEDS.DAT")
    '*******************************************************************************************
    Public ANSISE_MSchweissendenError As Integer
    ''' <summary>
    ''' Built the same way as the ASME path, with the suffix ANSISE_M.DAT.
    ''' </summary>
    Public ANSISE_MSchweissendenDatenbank = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & Utility_ProgName_OhneEndung & "ANSISE_M.DAT")

    '*******************************************************************************************
    Public Function ASMEDSBestimmen(ByVal woher As String, _
                                    ByVal funktion As Integer, _
                                    ByVal TabName As String, _
                                    ByRef pb As Single, _
                                    ByRef betrte As Single, _
                                    ByRef klass As String, _
                                    ByRef klass_vorher As String, _
                                    ByRef klass_interpoliert As String, _
                                    ByRef pdiff As Single, _
                                    ByRef pruedr As Single, _
                                    ByRef Meldung As String, _
                                    ByRef MeldungsCode As Integer, _
                                    ByRef DruckStufung1 As Single, _
                                    ByRef PSm As Single, _
                                    ByRef dummy2 As Single, _
                                    ByRef dummy3 As Single, _
                                    ByRef dummy4 As Single _
                                   ) As Integer

        '
        ' pb            intern Designdruck bar
        ' betrte        intern Betriebstemperatur °C
        ' pdiff         intern Differenz von pb zum Druck der vorherigen Druckklasse
        ' pruedr        intern Prüfdruck bar
        '
        ' Rückgabewert  aus diesem Code resultiert die Meldung
        ' 0             OK
        ' 1             Regelwerkstabelle existiert in Datenbank nicht !
        ' 3             Betriebstemperatur liegt außerhalb Regelwerkstabelle !
        ' 4             Keine Druckstufe gefunden oder Funktion unbekannt !
        ' 5             pb liegt höchstens 10 % über der vorherigen Druckklasse
        ' 9             Regelwerksdatenbank kann nicht gelesen werden !
        ' 10            Regelwerksdatenbank ist nicht vorhanden !
        ' 11            PSm liegt außerhalb Regelwerkstabelle !
        ' 12            PSm höher als Regelwerksmaximum !
        '
        Dim rt As Integer, rtn As Integer, j As Integer
        Dim ind_unten As Integer, ind_oben As Integer, Pb_rtn_new As Single, Pb_rtn_old As Single, iklass_vorher As Single
        Dim iklass As Single, dklass As Single
        ' Only funktion 3 uses these, to interpolate pressure over class between the previous row
        ' and the first row whose class reaches the requested one.
        Dim klass_wert As Single, klass_vorher_wert As Single, dpb As Single, pb_je_klasse As Single, dklass_soll As Single
        Dim rto As Integer, fn As String, cont As String, tkl As String
        Dim FL As Integer


        ' Tab collects the table with runs of blanks turned into bars. Index 0 is the header
        ' (name, then temperatures) and each later index is one class row with its class name
        ' first. TabIdx keeps the same lines unaltered, because funktion 10 needs the text after a
        ' bar, which is cut away before a row goes into Tab.
        Dim Tab(0) As String
        Dim TabIdx(0) As String
        ' Index 0 stays 0 because field 0 of the header is the table name, so temperature column n
        ' lines up with pressure field n of every row.
        Dim Pb_rtx() As Single

        ' Utility_ErrPos is advanced at each stage, so a foreground error box shows in its title
        ' how far the function got.
        Utility_ErrPos = "01:ASMEDSBestimmen"

        ASMEDSBestimmen = 0

        ' woher is normalised so that Ende can compare it with P0100, P0102, P0104 and P0028; for
        ' example p0102.exe ends up as P0102.
        woher = UCase(Trim(woher))

        UTILITYStringReplace(".EXE", "", woher)

        ' Only the first five characters of a line are compared with TabName, so a name longer
        ' than five characters never matches and gives code 1.
        TabName = UCase(Trim(TabName))
        Meldung = ""

        '
        ' Datendatei finden
        '
        fn = ASMEDruckstufenDatenbank
        ' A missing file ends with code 10 before any file handle is taken.
        If UTILITYFindeDatei(fn, "") = False Then
            ASMEDSBestimmen = 10
            GoTo Ende
        End If

        Utility_ErrPos = "02:ASMEDSBestimmen"

        FL = FreeFile()

        Try

            ' Any exception while opening or reading, including LineInput past the end of the
            ' file, closes the handle and gives code 9.
            FileOpen(FL, fn, OpenMode.Input, OpenAccess.Read)
            rt = 0
            rto = 0
            Do While Not (EOF(FL))
                Dim iposr As Integer
                cont = LineInput(FL)
                tkl = cont
                '
                iposr = InStrRev(cont, "|")
                If iposr > 0 Then
                    cont = Trim(Mid(cont, 1, iposr - 1))
                End If
                ' Nur durchlaufen lassen bis eine neue Tabelle beginnt
                If (Mid(cont, 1, 1) <> ";" And Trim(cont) <> "") Then
                    ' Lines starting with ';' and blank lines are never taken as a header. Any
                    ' other line whose first five characters, trimmed and uppercased, equal
                    ' TabName starts the table.
                    If UCase(Trim(Mid(cont, 1, 5))) = TabName Then
                        '
                        ' Immer verkürzen
                        '
                        UTILITYStringReplace("       ", "|", cont)
                        UTILITYStringReplace("      ", "|", cont)
                        UTILITYStringReplace("     ", "|", cont)
                        UTILITYStringReplace("    ", "|", cont)
                        UTILITYStringReplace("   ", "|", cont)
                        UTILITYStringReplace("  ", "|", cont)
                        UTILITYStringReplace(" ", "|", cont)
                        ' Muss gesetzt werden um einen Abbruch zu erreichen
                        Tab(rto) = cont
                        TabIdx(rto) = tkl
                        rto = rto + 1
                        ReDim Preserve Tab(rto)
                        ReDim Preserve TabIdx(rto)
                        rt = -1
                        '
                        ' Erste Zeile der Tabelle soll gelesen werden (Idx)
                        '
                        cont = LineInput(FL)
                        Continue Do
                    End If
                End If
                '
                ' Zeilen innerhalb einer Tabelle
                '
                If rt = -1 Then
                    ' Abbruch wenn ein leeres feld (" ") 
                    '
                    If Trim(cont) = "" Then
                        ' A blank line ends the table, and this drops the empty slot reserved for
                        ' the next row. If the file ends instead, the slot is dropped after the
                        ' loop. TabIdx keeps its slot, so it stays one longer than Tab.
                        ReDim Preserve Tab(rto - 1)
                        ' Reading stops at the first blank line, so nothing after the wanted table
                        ' is looked at.
                        Exit Do
                    Else
                        '
                        ' Immer verkürzen
                        '
                        cont = Trim(cont)
                        UTILITYStringReplace("       ", "|", cont)
                        UTILITYStringReplace("      ", "|", cont)
                        UTILITYStringReplace("     ", "|", cont)
                        UTILITYStringReplace("    ", "|", cont)
                        UTILITYStringReplace("   ", "|", cont)
                        UTILITYStringReplace("  ", "|", cont)
                        UTILITYStringReplace(" ", "|", cont)
                        ' Muss gesetzt werden um einen Abbruch zu erreichen
                        Tab(rto) = cont
                        TabIdx(rto) = tkl
                        rto = rto + 1
                        ReDim Preserve Tab(rto)
                        ReDim Preserve TabIdx(rto)
                    End If
                End If
            Loop
            If rt = -1 And UBound(Tab) = rto Then
                ReDim Preserve Tab(rto - 1)
            End If
            FileClose(FL)
        Catch ex As Exception
            FileClose(FL)
            ASMEDSBestimmen = 9
            GoTo Ende
        End Try

        Utility_ErrPos = "03:ASMEDSBestimmen"

        ' rt still 0 means no header matched TabName, which gives code 1.
        If rt = 0 Then
            ASMEDSBestimmen = 1
            GoTo Ende
        End If

        '
        ' Tabelle ist eingelesen
        '
        Dim sw() As String, sw_wert() As String
        Dim rto_max As Integer, rtx_max As Integer
        Dim Pb_rtn() As Single, Pb_rtn_ind() As Integer, Pb_rtn_rt() As Single
        Dim pb1 As Single, pb2 As Single, pb2_pb As Single, pb2_pb1 As Single
        Dim dklass1 As Single, dklass2 As Single, dklass2_klass1 As Single, klass_neu As Integer

        Utility_ErrPos = "04:ASMEDSBestimmen"

        sw = Split(Tab(0), "|")
        rto_max = UBound(sw)
        ReDim Pb_rtn(rto_max)
        ReDim Pb_rtx(rto_max)
        For j = 1 To rto_max
            Pb_rtx(j) = Val(sw(j))
        Next j

        ' In Pb_rtx stehen die Temperaturen aus dem Kopf der Tabelle

        rto_max = UBound(Pb_rtx)
        ' rto_max is now the last temperature column and rtx_max the last class row; rows 1 to
        ' rtx_max are the classes.
        rtx_max = UBound(Tab)

        Utility_ErrPos = "05:ASMEDSBestimmen"

        '
        '*************************************************
        '
        '                                                   TEMPERATURBEREICH PRÜFEN
        '
        If (funktion = 2) Or (funktion = 3) Then
            ' For funktion 2 and 3, any temperature from -29 to 38 °C is treated as 38, and only
            ' values below -29 give code 3. For example, 20 and -29 both become 38, and -30 fails.
            ' betrte is ByRef, so the caller sees the 38.
            If (betrte >= -29) And (betrte <= 38) Then
                betrte = 38
            End If
            If betrte <= -29 Then
                ' kein Temperaturwert im geregelten Bereich (ausserhalbT <= -29°C)
                ASMEDSBestimmen = 3
                GoTo Ende
            End If
        End If
        '
        '*************************************************
        '
        '                                                   DRUCK LIEFERN - ZU GEGEBENER KLASSE
        '
        If funktion = 1 Then
            ' Takes the first row whose class name equals klass, compared trimmed as text. It
            ' returns that row's pressure in the first temperature column and a test pressure 1.5
            ' times that, e.g. 19.6 bar gives 29.4 bar.
            For rt = 1 To rtx_max
                sw = Split(Tab(rt), "|")
                For rtn = 1 To rto_max
                    Pb_rtn(rtn) = Val(sw(rtn))
                Next rtn

                If Trim(sw(0)) = Trim(klass) Then
                    DruckStufung1 = Pb_rtn(1)
                    pruedr = 1.5 * Pb_rtn(1)
                    GoTo Ende
                End If
            Next rt
            ' With no matching row, both outputs get 3.0E+33 while the return value stays 0, so
            ' only the values show that no class matched.
            DruckStufung1 = 3.0E+33
            pruedr = 3.0E+33
        Else
            '
            '*************************************************
            '
            '                                                   KLASSE LIEFERN - ZU GEGEBENEM DRUCK
            '
            If funktion = 2 Then
                ' Rows are walked in file order and the first row whose pressure at betrte reaches
                ' pb is the result. Pb_rtn_old and klass_vorher carry the previous row; they start
                ' at 0 and empty, so the first row interpolates from the origin.
                Pb_rtn_old = 0.0
                klass_vorher = ""
                klass_interpoliert = ""

                Utility_ErrPos = "06:ASMEDSBestimmen"
                '
                ' nächste Temperatur wählen basierend auf Referenz Temperaturen im Kopf der Tabelle
                '
                If betrte = Pb_rtx(rto_max) Then
                    ind_unten = rto_max - 1
                    ind_oben = rto_max
                Else
                    If betrte > Pb_rtx(rto_max) Then
                        ' Temperatur höher als im Tabellenwert - Kein Regelwerksdruck erreicht
                        ASMEDSBestimmen = 3
                        GoTo Ende
                    Else
                        For rtn = 2 To rto_max
                            If Pb_rtx(rtn) > betrte Then
                                ind_unten = rtn - 1
                                ind_oben = rtn
                                Exit For
                            End If
                        Next rtn
                    End If
                End If

500:            Utility_ErrPos = "07:ASMEDSBestimmen"
                For rt = 1 To rtx_max
                    ' Tabellenzeile splitten
                    sw = Split(Tab(rt), "|")
                    For rtn = 1 To rto_max
                        Pb_rtn(rtn) = Val(sw(rtn))
                    Next rtn
                    ' A zero pressure counts as no value. If both are zero the result is code 3.
                    ' If one is zero, the row is accepted only when betrte sits exactly on the
                    ' other column's temperature; otherwise code 3.
                    If (Pb_rtn(ind_unten) = 0) And (Pb_rtn(ind_oben) = 0) Then ' Druck gleich Null, Temp. im gr. Bereich
                        ' kein Temperaturwert im geregelten Bereich (ausserhalbT <= -29°C)
                        ASMEDSBestimmen = 3
                        GoTo Ende
                    ElseIf (Pb_rtn(ind_unten) = 0) And (Pb_rtn(ind_oben) <> 0) Then ' Druck unten gleich Null, oben nicht Null
                        '
                        ' obere Temperatur gleich Aktualtemperatur
                        '
                        If betrte = Pb_rtx(ind_oben) Then
                            ' klass is overwritten on each row visited, so after a pass with no
                            ' match it holds the last row's name.
                            klass = sw(0)
                            Pb_rtn_new = Pb_rtn(ind_oben)
                            '
                            If Pb_rtn_new >= pb Then
                                ' Interpolation
                                iklass = Val(klass)
                                iklass_vorher = Val(klass_vorher)
                                ' Class is interpolated linearly over pressure between the
                                ' previous row and this one, rounded by CInt. For example, 150 at
                                ' 19.6 bar, 300 at 51.1 bar and pb 30 give 150 + 150/31.5 × 10.4 =
                                ' 199.5, returned as 200.
                                klass_interpoliert = CStr(CInt(iklass_vorher + (iklass - iklass_vorher) / (Pb_rtn_new - Pb_rtn_old) * (pb - Pb_rtn_old)))
                                ' Code 5 applies only when a previous row exists and pb exceeds
                                ' its pressure by at most 10 %; e.g. 21 bar over 19.6 bar is 7.1
                                ' %. pdiff is positive here because the previous row failed the
                                ' test.
                                If Pb_rtn_old > 0 Then
                                    pdiff = pb - Pb_rtn_old
                                    If (pdiff / Pb_rtn_old) <= 0.1 Then
                                        ASMEDSBestimmen = 5
                                        GoTo Ende
                                    End If
                                End If
                                GoTo Ende
                            Else
                                ' A row too weak for pb becomes the lower bound for the next row.
                                klass_vorher = klass
                                Pb_rtn_old = Pb_rtn_new
                            End If
                        Else
                            ' kein Temperaturwert im geregelten Bereich (ausserhalbT <= -29°C)
                            ASMEDSBestimmen = 3
                            GoTo Ende
                        End If
                    ElseIf (Pb_rtn(ind_unten) <> 0) And (Pb_rtn(ind_oben) = 0) Then ' Druck oben gleich Null, unten nicht Null
                        '
                        ' untere Temperatur gleich Aktualtemperatur
                        '
                        If betrte = Pb_rtx(ind_unten) Then
                            ' Mirror of the branch above, with the lower column holding the only
                            ' value.
                            klass = sw(0)
                            Pb_rtn_new = Pb_rtn(ind_unten)
                            '
                            If Pb_rtn_new >= pb Then
                                ' Interpolation
                                iklass = Val(klass)
                                iklass_vorher = Val(klass_vorher)
                                klass_interpoliert = CStr(CInt(iklass_vorher + (iklass - iklass_vorher) / (Pb_rtn_new - Pb_rtn_old) * (pb - Pb_rtn_old)))
                                If Pb_rtn_old > 0 Then
                                    pdiff = pb - Pb_rtn_old
                                    If (pdiff / Pb_rtn_old) <= 0.1 Then
                                        ASMEDSBestimmen = 5
                                        GoTo Ende
                                    End If
                                End If
                                GoTo Ende
                            Else
                                klass_vorher = klass
                                Pb_rtn_old = Pb_rtn_new
                            End If
                        Else
                            ' kein Temperaturwert im geregelten Bereich (ausserhalbT <= -29°C)
                            ASMEDSBestimmen = 3
                            GoTo Ende
                        End If
                    ElseIf (Pb_rtn(ind_unten) <> 0) And (Pb_rtn(ind_oben) <> 0) Then ' Druck vorhanden
                        '
                        ' Interpolation Druck über Temperatur
                        '
                        klass = sw(0)
                        ' Linear interpolation over temperature. For example, 19.6 bar at 38 °C
                        ' and 17.7 bar at 93 °C give 19.6 − 1.9/55 × 22 = 18.84 bar at 60 °C.
                        Pb_rtn_new = ((Pb_rtn(ind_oben) - Pb_rtn(ind_unten)) / (Pb_rtx(ind_oben) - Pb_rtx(ind_unten))) * (betrte - Pb_rtx(ind_unten)) + Pb_rtn(ind_unten)
                        '
                        If Pb_rtn_new >= pb Then
                            ' Interpolation
                            iklass = Val(klass)
                            iklass_vorher = Val(klass_vorher)
                            ' Same class interpolation and 10 % check as in the single-column
                            ' branches.
                            klass_interpoliert = CStr(CInt(iklass_vorher + (iklass - iklass_vorher) / (Pb_rtn_new - Pb_rtn_old) * (pb - Pb_rtn_old)))
                            If Pb_rtn_old > 0 Then
                                pdiff = pb - Pb_rtn_old
                                If (pdiff / Pb_rtn_old) <= 0.1 Then
                                    ASMEDSBestimmen = 5
                                    GoTo Ende
                                End If
                            End If
                            GoTo Ende
                        Else
                            klass_vorher = klass
                            Pb_rtn_old = Pb_rtn_new
                        End If
                    End If
                Next rt
            End If
            '
            '*************************************************
            '
            '                                                   DRUCK BESTIMMEN - ZU GEGEBENER TEMPERATUR UND KLASSE
            '
            If funktion = 3 Then
                ' funktion 3 returns, in pb, the pressure for the class in klass at betrte, plus
                ' the test pressure, by interpolating over class between neighbouring rows.
                pdiff = 0.0
                Pb_rtn_old = 0.0
                klass_vorher = ""
                klass_interpoliert = ""
                Utility_ErrPos = "08:ASMEDSBestimmen"

                ' Bracketing columns are chosen exactly as in funktion 2.
                If betrte = Pb_rtx(rto_max) Then
                    ind_unten = rto_max - 1
                    ind_oben = rto_max
                Else
                    If betrte > Pb_rtx(rto_max) Then
                        ' Temperatur höher als im Tabellenwert
                        ASMEDSBestimmen = 3
                        GoTo Ende
                    Else
                        For rtn = 2 To rto_max
                            If Pb_rtx(rtn) > betrte Then
                                ind_unten = rtn - 1
                                ind_oben = rtn
                                Exit For
                            End If
                        Next rtn
                    End If
                End If

550:            iklass = Val(klass)
                ' Rows are scanned in file order until the first row whose class number is at
                ' least the requested one.
                For rt = 1 To rtx_max
                    sw = Split(Tab(rt), "|")
                    For rtn = 1 To rto_max
                        Pb_rtn(rtn) = Val(sw(rtn))
                    Next rtn
                    ' iklass_vorher holds the current row's class number, read with CSng from
                    ' field 0, not the previous row's class.
                    iklass_vorher = CSng(sw(0))
                    If (Pb_rtn(ind_unten) = 0) And (Pb_rtn(ind_oben) = 0) Then ' Druck gleich Null, Temp. im gr. Bereich
                        ' kein Temperaturwert im geregelten Bereich (ausserhalbT <= -29°C)
                        ASMEDSBestimmen = 3
                        GoTo Ende
                    ElseIf (Pb_rtn(ind_unten) = 0) And (Pb_rtn(ind_oben) <> 0) Then
                        '
                        ' obere Temperatur gleich Aktualtemperatur
                        '
                        If betrte = Pb_rtx(ind_oben) Then
                            ' klass is replaced by the row name, so the caller receives the
                            ' bounding class when it differs from the requested one.
                            klass = sw(0)

                            Pb_rtn_new = Pb_rtn(ind_oben)
                            If iklass_vorher >= iklass Then
                                ' Interpolation
                                klass_wert = Val(klass)
                                klass_vorher_wert = Val(klass_vorher)
                                dklass = klass_wert - klass_vorher_wert

                                dpb = Pb_rtn_new - Pb_rtn_old
                                pb_je_klasse = dpb / dklass

                                dklass_soll = klass_wert - iklass

                                ' For the first row the previous values are 0, so the pressure
                                ' scales from the origin. For example, class 100 against 150 at
                                ' 19.6 bar gives 19.6 − 50 × 19.6/150 = 13.07 bar.
                                pb = Pb_rtn_new - dklass_soll * pb_je_klasse
                                pruedr = 1.5 * pb
                                GoTo Ende
                            Else
                                klass_vorher = klass
                                Pb_rtn_old = Pb_rtn_new
                            End If
                        Else
                            ' kein Temperaturwert im geregelten Bereich (ausserhalbT <= -29°C)
                            ASMEDSBestimmen = 3
                            GoTo Ende
                        End If
                    ElseIf (Pb_rtn(ind_unten) <> 0) And (Pb_rtn(ind_oben) = 0) Then
                        '
                        ' untere Temperatur gleich Aktualtemperatur
                        '
                        If betrte = Pb_rtx(ind_unten) Then
                            klass = sw(0)

                            Pb_rtn_new = Pb_rtn(ind_unten)
                            If iklass_vorher >= iklass Then
                                ' Interpolation
                                klass_wert = Val(klass)
                                klass_vorher_wert = Val(klass_vorher)
                                dklass = klass_wert - klass_vorher_wert

                                dpb = Pb_rtn_new - Pb_rtn_old
                                pb_je_klasse = dpb / dklass

                                dklass_soll = klass_wert - iklass

                                pb = Pb_rtn_new - dklass_soll * pb_je_klasse
                                pruedr = 1.5 * pb
                                GoTo Ende
                            Else
                                klass_vorher = klass
                                Pb_rtn_old = Pb_rtn_new
                            End If
                        Else
                            ' kein Temperaturwert im geregelten Bereich (ausserhalbT <= -29°C)
                            ASMEDSBestimmen = 3
                            GoTo Ende
                        End If
                    ElseIf (Pb_rtn(ind_unten) <> 0) And (Pb_rtn(ind_oben) <> 0) Then
                        '
                        ' Interpolation Druck über Temperatur
                        '
                        klass = sw(0)
                        Pb_rtn_new = ((Pb_rtn(ind_oben) - Pb_rtn(ind_unten)) / (Pb_rtx(ind_oben) - Pb_rtx(ind_unten))) * (betrte - Pb_rtx(ind_unten)) + Pb_rtn(ind_unten)
                        ' Pressure is interpolated linearly over class. For example, 150 at 18.8
                        ' bar and 300 at 49.1 bar with class 200 give 0.202 bar per class unit and
                        ' 49.1 − 100 × 0.202 = 28.9 bar, test pressure 43.35 bar. An exact class
                        ' match gives dklass_soll 0 and the row's own pressure.
                        If iklass_vorher >= iklass Then
                            ' Interpolation
                            klass_wert = Val(klass)
                            klass_vorher_wert = Val(klass_vorher)
                            dklass = klass_wert - klass_vorher_wert

                            dpb = Pb_rtn_new - Pb_rtn_old
                            pb_je_klasse = dpb / dklass

                            dklass_soll = klass_wert - iklass

                            pb = Pb_rtn_new - dklass_soll * pb_je_klasse
                            pruedr = 1.5 * pb
                            GoTo Ende
                        Else
                            klass_vorher = klass
                            Pb_rtn_old = Pb_rtn_new
                        End If
                    End If
                Next rt
            End If
            '
            '*************************************************
            '
            '                                                   KLASSE ANHAND VON PSm INTERPOLIEREN
            '
            ReDim Pb_rtn_ind(rtx_max)
            ReDim Pb_rtn_rt(rtx_max)

            If funktion = 10 Then
                ' funktion 10 needs a bar in the raw first class row. Without one, nothing is set
                ' and the return value stays 0.
                If InStr(TabIdx(1), "|") > 0 Then
                    klass_vorher = ""
                    klass_interpoliert = ""
                    klass = ""
                    For rt = 1 To rtx_max
                        sw = Split(TabIdx(rt), "|")
                        ' The text after the first bar of the raw row holds the reference values.
                        ' '~', '^' and '/' all count as separators and only the first value is
                        ' used, e.g. ' 80~95' gives 80.
                        cont = sw(1)
                        '
                        UTILITYStringReplace("~", "|", cont)
                        UTILITYStringReplace("^", "|", cont)
                        UTILITYStringReplace("/", "|", cont)
                        '
                        sw_wert = Split(cont, "|")
                        ' The class number is what Val reads from the first seven characters of
                        ' the raw row.
                        Pb_rtn_ind(rt) = Val(Trim(Mid(sw(0), 1, 7)))
                        Pb_rtn_rt(rt) = Val(sw_wert(0))
                    Next rt

                    ' If PSm equals the last row's value, the last two rows are used; above it is
                    ' code 12. Otherwise the upper bound is the first row from 2 on with a larger
                    ' value.
                    If PSm = Pb_rtn_rt(rtx_max) Then
                        ind_unten = rtx_max - 1
                        ind_oben = rtx_max
                    Else
                        If PSm > Pb_rtn_rt(rtx_max) Then
                            ' Referenzmoment höher als Regelwerksmaximum
                            ASMEDSBestimmen = 12
                            GoTo Ende
                        Else
                            For rtn = 2 To rtx_max
                                If Pb_rtn_rt(rtn) > PSm Then
                                    ind_unten = rtn - 1
                                    ind_oben = rtn
                                    Exit For
                                End If
                            Next rtn
                        End If
                    End If
                    '
                    ' Lineare Interpolation der Klasse über PSm
                    '
600:                If (Pb_rtn_rt(ind_unten) = 0) And (Pb_rtn_rt(ind_oben) = 0) Then ' Wert gleich Null
                        ' A zero reference value at either bound gives code 11, and control falls
                        ' through to Ende without jumping.
                        ASMEDSBestimmen = 11
                    ElseIf (Pb_rtn_rt(ind_unten) = 0) And (Pb_rtn_rt(ind_oben) <> 0) Then ' Wert unten gleich Null, oben nicht Null
                        '
                        ' NICHT VORHANDEN
                        '
                        ASMEDSBestimmen = 11
                    ElseIf (Pb_rtn_rt(ind_unten) <> 0) And (Pb_rtn_rt(ind_oben) = 0) Then ' Wert oben gleich Null, unten nicht Null
                        '
                        ' NICHT VORHANDEN
                        '
                        ASMEDSBestimmen = 11
                    ElseIf (Pb_rtn_rt(ind_unten) <> 0) And (Pb_rtn_rt(ind_oben) <> 0) Then ' Werte vorhanden
                        '
                        ' Linear Interpolation klass über Moment
                        '        
                        pb1 = Pb_rtn_rt(ind_unten)
                        pb2 = Pb_rtn_rt(ind_oben)
                        pb2_pb1 = pb2 - pb1
                        pb2_pb = PSm - pb1

                        dklass1 = Pb_rtn_ind(ind_unten)
                        dklass2 = Pb_rtn_ind(ind_oben)
                        dklass2_klass1 = dklass2 - dklass1

                        ' Class is interpolated linearly over PSm, rounded by CInt. For example,
                        ' class 150 at 40 and class 300 at 80 with PSm 60 give 150 + 20 × 150/40 =
                        ' 225; klass and klass_vorher return the bounding classes.
                        klass_neu = CInt(dklass1 + pb2_pb * dklass2_klass1 / pb2_pb1)

                        klass_interpoliert = CStr(klass_neu)

                        klass = CStr(dklass2)
                        klass_vorher = CStr(dklass1)

                        GoTo Ende
                    End If
                End If
            Else
                Utility_ErrPos = "99:ASMEDSBestimmen"
                ' Code 4 covers any funktion other than 1, 2, 3 and 10, and funktion 2 or 3 when
                ' no row matched.
                ASMEDSBestimmen = 4
            End If

        End If
        '
        '**************************************************************************************************************************
        '
        '                                               ENDE
        '
Ende:

        ' The result is mapped to text with UDIALOG(23, code). P0100, P0102 and P0104 receive only
        ' Meldung with no box, and code 5 is returned to them unchanged.
        If (woher = "P0100") Or (woher = "P0102") Or (woher = "P0104") Then
            '
            ' Ende im Hintergrund
            '
            If ASMEDSBestimmen = 1 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
            ElseIf ASMEDSBestimmen = 2 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
            ElseIf ASMEDSBestimmen = 3 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
            ElseIf ASMEDSBestimmen = 4 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
            ElseIf ASMEDSBestimmen = 5 Then
                cont = UDIALOG(23, ASMEDSBestimmen)
                ' For code 5, 'X' in the text is replaced by pdiff formatted through
                ' UnitAufbereiten into UNITra, and '#' by the previous class name.
                UNITRcode = UnitAufbereiten(21, 2, pdiff, Utility_sdecimal, UNITra, 0)
                UTILITYStringReplace("X", UNITra, cont)
                UTILITYStringReplace("#", Trim(klass_vorher), cont)
                Meldung = cont
            ElseIf ASMEDSBestimmen = 9 Then
                ' Codes 9 and 10 add the data file path on a new line.
                Meldung = UDIALOG(23, ASMEDSBestimmen) & Utility_NL & ASMEDruckstufenDatenbank
            ElseIf ASMEDSBestimmen = 10 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen) & Utility_NL & ASMEDruckstufenDatenbank
            ElseIf ASMEDSBestimmen = 11 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
            ElseIf ASMEDSBestimmen = 12 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
            End If
        Else
            '
            ' Ende im Vordergrund
            '
            If ASMEDSBestimmen = 1 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                ' Mid(Meldung, 3) drops the first two characters of the text only for display;
                ' Meldung keeps them.
                Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Critical, Utility_Titel)
            ElseIf ASMEDSBestimmen = 2 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Critical, Utility_Titel)
            ElseIf ASMEDSBestimmen = 3 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Critical, Utility_Titel)
            ElseIf ASMEDSBestimmen = 4 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Critical, Utility_Titel)
            ElseIf ASMEDSBestimmen = 5 Then
                ' In the foreground code 5 never reaches the caller. P0028 gets 0 with Meldung
                ' left empty; any other caller sees an information box, then gets 0.
                If woher = "P0028" Then
                    ASMEDSBestimmen = 0
                Else
                    cont = UDIALOG(23, ASMEDSBestimmen)
                    UNITRcode = UnitAufbereiten(21, 2, pdiff, Utility_sdecimal, UNITra, 0)
                    UTILITYStringReplace("X", UNITra, cont)
                    UTILITYStringReplace("#", Trim(klass_vorher), cont)
                    Meldung = cont
                    ' This information box takes its title from UDIALOG(0, 1), while the error
                    ' boxes use UDIALOG(0, 0).
                    Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                    Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Information, Utility_Titel)
                    ASMEDSBestimmen = 0
                End If
            ElseIf ASMEDSBestimmen = 9 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen) & Utility_NL & ASMEDruckstufenDatenbank
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Critical, Utility_Titel)
            ElseIf ASMEDSBestimmen = 10 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen) & Utility_NL & ASMEDruckstufenDatenbank
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Critical, Utility_Titel)
            ElseIf ASMEDSBestimmen = 11 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Critical, Utility_Titel)
            ElseIf ASMEDSBestimmen = 12 Then
                Meldung = UDIALOG(23, ASMEDSBestimmen)
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Antwort = MsgBox(Mid(Meldung, 3), MsgBoxStyle.Critical, Utility_Titel)
            End If

        End If

    End Function
End Module
