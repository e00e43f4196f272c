' Derives permitted handwheel forces and torques from the wheel diameter, and reads gearbox
' records from a file already opened by file number. HandradKraft picks one of three rules by
' option index and returns both forces and both torques through ByRef parameters. The two gearbox
' readers advance the shared file position line by line until they reach a record with their
' two-letter tag. They split that record into semicolon columns with ColRead, fill the caller's
' ByRef outputs and report READOK, EOF or ERROR in KonGetriebe. Because the file position and
' GetriebeIndex carry over between calls, repeated calls walk through successive matching records.
Imports System.Math

Partial Module UtilityAntriebe
    ''' <summary>
    ''' Both gearbox readers return this value as Wirkungsgrad; neither reads an efficiency from the
    ''' file.
    ''' </summary>
    Private Const ConstFestigkeitToleranz As Single = 0.9


#Region "Handrad"

    ''' <summary>
    ''' Options 0 and 1 interpolate piecewise-linear tables over DHandrad, and option 2 uses FHmax
    ''' for both forces. Any other index leaves all four ByRef outputs unchanged. Each torque is the
    ''' force times half the diameter, divided by 1000.
    ''' </summary>
    Private Sub HandradKraft(ByVal Woher As String, ByVal Was As String, ByVal AntriebOpt1ItemIndex As Single, ByVal FHmax As Single, ByVal DHandrad As Single, ByRef FHzulHub As Single, ByRef FHzulSitz As Single, ByRef MHzulHub As Single, ByRef MHzulSitz As Single)
        'Ermittelt Standardwerte der zulässigen Handkräfte und Drehmomente abhängig vom Handraddurchmesser

        Utility_ErrPos = "00=HandradKraft"

        Woher = UCase((Trim(Woher)))
        Was = UCase((Trim(Was)))
        Utility_ErrPos = "01=HandradKraft"

        Dim Ffinal1 As Single
        Dim Ffinal2 As Single
        'DIN EN 12570
        If AntriebOpt1ItemIndex = 0 Then
            Ffinal1 = 0                                                                                 'Handkraft bei Hub
            If DHandrad <= 100 Then Ffinal1 = 250
            ' The ranges are disjoint, so one assignment applies to any ordinary diameter. Example
            ' with DHandrad = 180: Ffinal1 = 1.25*20+300 = 325 and Ffinal2 = 2.5*20+600 = 650, so
            ' MHzulHub = 325*180/2/1000 = 29.25 and MHzulSitz = 58.5.
            If DHandrad > 100 And DHandrad <= 125 Then Ffinal1 = 2.0 * (DHandrad - 100) + 250
            ' A zero slope keeps the force flat across this range. Up to a diameter of 315 the
            ' seat table below is always twice the lift value; above 315 the lift force stays at
            ' 400 while the seat force keeps rising.
            If DHandrad > 125 And DHandrad <= 160 Then Ffinal1 = 0.0 * (DHandrad - 125) + 300
            If DHandrad > 160 And DHandrad <= 200 Then Ffinal1 = 1.25 * (DHandrad - 160) + 300
            If DHandrad > 200 And DHandrad <= 250 Then Ffinal1 = 1.0 * (DHandrad - 200) + 350
            If DHandrad > 250 And DHandrad <= 315 Then Ffinal1 = 0.0 * (DHandrad - 250) + 400
            If DHandrad > 315 And DHandrad <= 400 Then Ffinal1 = 0.0 * (DHandrad - 315) + 400
            If DHandrad > 400 Then Ffinal1 = 400

            Ffinal2 = 0                                                                                 'Handkraft bei Sitz
            If DHandrad <= 100 Then Ffinal2 = 500
            If DHandrad > 100 And DHandrad <= 125 Then Ffinal2 = 4.0 * (DHandrad - 100) + 500
            If DHandrad > 125 And DHandrad <= 160 Then Ffinal2 = 0.0 * (DHandrad - 125) + 600
            If DHandrad > 160 And DHandrad <= 200 Then Ffinal2 = 2.5 * (DHandrad - 160) + 600
            If DHandrad > 200 And DHandrad <= 250 Then Ffinal2 = 2.0 * (DHandrad - 200) + 700
            If DHandrad > 250 And DHandrad <= 315 Then Ffinal2 = 0.0 * (DHandrad - 250) + 800
            ' Segments join without jumps: at 400 this line gives 40/17*85+800 = 1000, which is
            ' the value used above 400.
            If DHandrad > 315 And DHandrad <= 400 Then Ffinal2 = 40 / 17 * (DHandrad - 315) + 800
            If DHandrad > 400 Then Ffinal2 = 1000

            FHzulHub = Ffinal1
            FHzulSitz = Ffinal2
            MHzulHub = FHzulHub * DHandrad / 2 / 1000
            MHzulSitz = FHzulSitz * DHandrad / 2 / 1000

            '******************************************************************************************
        ElseIf AntriebOpt1ItemIndex = 1 Then                                    'Standardwerte auf Basis Papierindustrieventil

            Ffinal1 = 0                                                                                 'Handkraft bei Hub
            If DHandrad <= 50 Then Ffinal1 = 40
            ' Each segment starts at the value the previous one ends with. For example, DHandrad =
            ' 700 gives 250/90*70+1000 ≈ 1194.4, between 1000 at 630 and 1250 at 720.
            If DHandrad > 50 And DHandrad <= 63 Then Ffinal1 = 10 / 13 * (DHandrad - 50) + 40
            If DHandrad > 63 And DHandrad <= 80 Then Ffinal1 = 10 / 17 * (DHandrad - 63) + 50
            If DHandrad > 80 And DHandrad <= 100 Then Ffinal1 = 10 / 20 * (DHandrad - 80) + 60
            If DHandrad > 100 And DHandrad <= 125 Then Ffinal1 = 40 / 10 * (DHandrad - 100) + 70
            If DHandrad > 125 And DHandrad <= 160 Then Ffinal1 = 30 / 35 * (DHandrad - 125) + 170
            If DHandrad > 160 And DHandrad <= 200 Then Ffinal1 = 2.5 / 2 * (DHandrad - 160) + 200
            If DHandrad > 200 And DHandrad <= 250 Then Ffinal1 = 1.0 * (DHandrad - 200) + 250
            If DHandrad > 250 And DHandrad <= 315 Then Ffinal1 = 20 / 13 * (DHandrad - 250) + 300
            If DHandrad > 315 And DHandrad <= 400 Then Ffinal1 = 90 / 17 * (DHandrad - 315) + 400
            If DHandrad > 400 And DHandrad <= 500 Then Ffinal1 = 50 / 100 * (DHandrad - 400) + 850
            If DHandrad > 500 And DHandrad <= 630 Then Ffinal1 = 10 / 13 * (DHandrad - 500) + 900
            If DHandrad > 630 And DHandrad <= 720 Then Ffinal1 = 250 / 90 * (DHandrad - 630) + 1000    'DH720=1250 
            If DHandrad > 720 And DHandrad <= 800 Then Ffinal1 = 70 / 80 * (DHandrad - 720) + 1250    'DH800=1320
            If DHandrad > 800 Then Ffinal1 = 1320

            FHzulHub = Ffinal1
            ' This rule has no separate seat curve, so the seat force and torque equal the lift
            ' ones.
            FHzulSitz = Ffinal1
            MHzulHub = FHzulHub * DHandrad / 2 / 1000
            MHzulSitz = FHzulSitz * DHandrad / 2 / 1000

            '******************************************************************************************
        ElseIf AntriebOpt1ItemIndex = 2 Then                                        'FHmax
            ' Both forces take FHmax directly, so the two torques are identical.
            FHzulHub = FHmax
            FHzulSitz = FHmax
            MHzulHub = FHzulHub * DHandrad / 2 / 1000
            MHzulSitz = FHzulSitz * DHandrad / 2 / 1000
        End If

    End Sub

#End Region

#Region "Getriebe"

    ''' <summary>
    ''' On EOF only KonGetriebe and GetriebeIndex change. An exception can leave the outputs partly
    ''' written, depending on how far parsing got.
    ''' </summary>
    Private Sub GetriebeSempellST(ByVal Woher As String, ByVal Was As String, ByRef KonGetriebe As String, ByVal GDAFile As Integer, ByRef Getriebetyp As String, ByRef ivorhmin As Single, ByRef ivorhmax As Single, ByRef Mmax As Single, ByRef GHandrad As Single, ByRef AnschlussGetriebeEingang() As String, ByRef AnschlussGetriebeAusgang() As String, ByRef dspmaxGetriebe() As Single, ByRef Wirkungsgrad As Single, ByRef GetriebeIndex As Integer)
        'GetriebeDaten
        'v 0.7

        Dim LeseString As String
        Dim Ksv As String = Space(2)

        Utility_ErrPos = "00:GetriebeSempellST"

        Woher = UCase((Trim(Woher)))
        Was = UCase((Trim(Was)))
        Utility_ErrPos = "01:GetriebeSempellST"

        Try
            LeseString = ""
            ' Lines not starting with ST are skipped. If the file is already at its end, the loop
            ' body never runs and LeseString stays empty, which yields EOF below.
            Do Until (Mid(LeseString, 1, 2) = "ST") Or (EOF(GDAFile))         'Datei kann auch nur einen Satz enthalten
                LeseString = Trim(LineInput(GDAFile))
                ' Counts every line consumed, including skipped ones. It is not reset here, so it
                ' accumulates across calls.
                GetriebeIndex = GetriebeIndex + 1
            Loop

            If Mid(LeseString, 1, 2) = "ST" Then
                ' Column 1 is the first field, which itself begins with the ST tag.
                Getriebetyp = "Sempell / " + ColRead(LeseString, 1)
                Ksv = ColRead(LeseString, 2)

                'Ausgang
                For i = LBound(AnschlussGetriebeAusgang) To UBound(AnschlussGetriebeAusgang)
                    ' Every slot is cleared first, so only element 0 carries data. A Ksv code not
                    ' listed below leaves element 0 as the placeholder as well.
                    AnschlussGetriebeAusgang(i) = "++++++"
                Next

                If Ksv = "A1" Then AnschlussGetriebeAusgang(0) = "F10 B1"                                                                   'Anschlussmaße
                If Ksv = "B1" Then AnschlussGetriebeAusgang(0) = "F14 B1"
                If Ksv = "C1" Then AnschlussGetriebeAusgang(0) = "F16 B1"
                If Ksv = "C2" Then AnschlussGetriebeAusgang(0) = "F16 B2"
                If Ksv = "D1" Then AnschlussGetriebeAusgang(0) = "F25 B1"
                If Ksv = "D2" Then AnschlussGetriebeAusgang(0) = "F25 B2"
                If Ksv = "D4" Then AnschlussGetriebeAusgang(0) = "F25 B4"
                If Ksv = "E1" Then AnschlussGetriebeAusgang(0) = "F30 B1"
                If Ksv = "E2" Then AnschlussGetriebeAusgang(0) = "F30 B2"
                If Ksv = "F2" Then AnschlussGetriebeAusgang(0) = "F35 B2"
                If Ksv = "F4" Then AnschlussGetriebeAusgang(0) = "F35 B4"

                Dim hstr As String
                Dim iii As Integer
                ' Column 3 holds a ratio such as 40:1. Only the part before the colon is kept,
                ' which gives 40 for both minimum and maximum.
                hstr = ColRead(LeseString, 3)
                iii = InStr(hstr, ":")
                ivorhmin = CSng(Val(Mid(hstr, 1, iii - 1)))
                ivorhmax = ivorhmin

                'Eingang
                For i = LBound(AnschlussGetriebeEingang) To UBound(AnschlussGetriebeEingang)
                    AnschlussGetriebeEingang(i) = "++++++"
                Next
                ' The input connection is whatever code column 4 holds, uppercased, with B3
                ' appended.
                AnschlussGetriebeEingang(0) = UCase(ColRead(LeseString, 4)) + " B3"
                Mmax = CSng(Val(ColRead(LeseString, 6)))                                                                               'Mmax Getriebe
                ' Val returns 0 for empty or non-numeric text, so a blank or absent column yields
                ' 0 here and in the other numeric fields.
                GHandrad = CSng(Val(ColRead(LeseString, 14)))                                                                          'Anzahl Gradzahlen Hand- Getriebe gilt für Eingang und Ausgang
                ' Only element 0 receives a value; all other elements are left at zero.
                For i = LBound(dspmaxGetriebe) To UBound(dspmaxGetriebe)
                    dspmaxGetriebe(i) = 0
                Next
                dspmaxGetriebe(0) = CSng(Val(ColRead(LeseString, 16)))                                                                  'Ua/h

                Wirkungsgrad = ConstFestigkeitToleranz

                KonGetriebe = "READOK"
            Else
                KonGetriebe = "EOF"
            End If

        Catch ex As Exception
            KonGetriebe = "ERROR"
            ' Error 62 from the file routines is treated as a normal end of data and is not shown.
            ' Any other failure keeps ERROR and shows the exception text in a message box, titled
            ' with the last Utility_ErrPos marker.
            If Err.Number = 62 Then
                KonGetriebe = "EOF"
            Else
                Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                Utility_Meldung += ex.ToString
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Follows the same procedure as the ST reader but for KG records, whose handwheel and diameter
    ''' values sit in columns 12 and 14 instead of 14 and 16.
    ''' </summary>
    Private Sub GetriebeSempellKG(ByVal Woher As String, ByVal Was As String, ByRef KonGetriebe As String, ByVal GDAFile As Integer, ByRef Getriebetyp As String, ByRef ivorhmin As Single, ByRef ivorhmax As Single, ByRef Mmax As Single, ByRef GHandrad As Single, ByRef AnschlussGetriebeEingang() As String, ByRef AnschlussGetriebeAusgang() As String, ByRef dspmaxGetriebe() As Single, ByRef Wirkungsgrad As Single, ByRef GetriebeIndex As Integer)
        'GetriebeDaten
        'v 0.7

        Dim LeseString As String
        Dim Ksv As String = Space(2)

        Utility_ErrPos = "00:GetriebeSempellKG"

        Woher = UCase((Trim(Woher)))
        Was = UCase((Trim(Was)))
        Utility_ErrPos = "01:GetriebeSempellKG"

        Try
            LeseString = ""
            ' A line is accepted only when its first two characters are KG, so ST records and any
            ' other lines in between are skipped and counted.
            Do Until (Mid(LeseString, 1, 2) = "KG") Or (EOF(GDAFile))         'Datei kann auch nur einen Satz enthalten
                LeseString = Trim(LineInput(GDAFile))
                GetriebeIndex = GetriebeIndex + 1
            Loop

            If Mid(LeseString, 1, 2) = "KG" Then
                Getriebetyp = "Sempell / " + ColRead(LeseString, 1)
                Ksv = ColRead(LeseString, 2)

                'Ausgang
                For i = LBound(AnschlussGetriebeAusgang) To UBound(AnschlussGetriebeAusgang)
                    AnschlussGetriebeAusgang(i) = "++++++"
                Next

                If Ksv = "A1" Then AnschlussGetriebeAusgang(0) = "F10 B1"                                                                   'Anschlussmaße
                If Ksv = "B1" Then AnschlussGetriebeAusgang(0) = "F14 B1"
                If Ksv = "C1" Then AnschlussGetriebeAusgang(0) = "F16 B1"
                If Ksv = "C2" Then AnschlussGetriebeAusgang(0) = "F16 B2"
                If Ksv = "D1" Then AnschlussGetriebeAusgang(0) = "F25 B1"
                If Ksv = "D2" Then AnschlussGetriebeAusgang(0) = "F25 B2"
                If Ksv = "D4" Then AnschlussGetriebeAusgang(0) = "F25 B4"
                If Ksv = "E1" Then AnschlussGetriebeAusgang(0) = "F30 B1"
                If Ksv = "E2" Then AnschlussGetriebeAusgang(0) = "F30 B2"
                If Ksv = "F2" Then AnschlussGetriebeAusgang(0) = "F35 B2"
                If Ksv = "F4" Then AnschlussGetriebeAusgang(0) = "F35 B4"

                Dim hstr As String
                Dim iii As Integer
                hstr = ColRead(LeseString, 3)
                iii = InStr(hstr, ":")
                ' The value before the colon becomes both ratio bounds, exactly as in the ST
                ' reader.
                ivorhmin = CSng(Val(Mid(hstr, 1, iii - 1)))
                ivorhmax = ivorhmin

                'Eingang
                For i = LBound(AnschlussGetriebeEingang) To UBound(AnschlussGetriebeEingang)
                    AnschlussGetriebeEingang(i) = "++++++"
                Next
                AnschlussGetriebeEingang(0) = UCase(ColRead(LeseString, 4)) + " B3"
                Mmax = CSng(Val(ColRead(LeseString, 6)))                                                                               'Mmax Getriebe
                GHandrad = CSng(Val(ColRead(LeseString, 12)))                                                                          'Anzahl Gradzahlen Hand- Getriebe gilt für Eingang und Ausgang
                For i = LBound(dspmaxGetriebe) To UBound(dspmaxGetriebe)
                    dspmaxGetriebe(i) = 0
                Next
                dspmaxGetriebe(0) = CSng(Val(ColRead(LeseString, 14)))                                                                 'dmax

                Wirkungsgrad = ConstFestigkeitToleranz

                KonGetriebe = "READOK"
            Else
                KonGetriebe = "EOF"
            End If

        Catch ex As Exception
            KonGetriebe = "ERROR"
            If Err.Number = 62 Then
                KonGetriebe = "EOF"
            Else
                Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                Utility_Meldung = ex.ToString
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End If

        End Try

    End Sub
#End Region

#Region "LeseString Col Reading"
    ''' <summary>
    ''' Returns the semicolon-separated field at the 1-based position col. A column beyond the last
    ''' field, or col below 1, raises an error inside the Try, and the function then returns the
    ''' empty string set just before the split.
    ''' </summary>
    Private Function ColRead(ByVal LeseString As String, ByVal col As Integer) As String

        'Lesefunktion Kolonnenwert

        Dim kol As Integer
        Dim arr() As String
        ColRead = Nothing

        Try

            Utility_ErrPos = "01:ColRead"
            kol = col - 1
            ColRead = ""
            ' Split keeps empty fields, so positions stay aligned with the file's columns even
            ' when values are blank.
            arr = Split(LeseString, ";")

            Utility_ErrPos = "02:ColRead"
            ColRead = arr(kol)

        Catch
        End Try

    End Function

#End Region

End Module
