' Selects an electric actuator, and where needed a gearbox, for a valve spindle by scanning
' line-based catalogue files record by record. AuswahlEAntrieb first tries a direct drive and
' then, if gears are allowed, every drive record against every gearbox record. Each reader fills
' ByRef fields from one record and sets a status of READOK, EOF or ERROR, which the caller uses to
' continue or stop its loop. Results come back through ByRef parameters, and notes are appended
' through Meldung into the caller's DMeldung, EMeldung and MeldungNummer arrays. Utility_ErrPos is
' updated as a position marker so the error handler can report where a failure happened.
Imports DatenLibrary.PublicDeclarationsClass
Imports System.Math
Partial Module UtilityAntriebe

    ''' <summary>
    ''' Chooses the first catalogue drive, or drive plus gearbox, that meets the torque, speed and
    ''' connection requirements. Results go out through the ByRef parameters, with AntriebVorhanden
    ''' and GetriebeVorhanden set to 1 on success. The function value is set to 0 and not changed
    ''' afterwards.
    ''' </summary>
    Private Function AuswahlEAntrieb(ByVal Woher As String, ByVal Was As String, ByVal EDADatei As String, ByVal GDADatei As String, _
                                ByVal AntriebItemIndex As Integer, ByVal tserf As Single, ByVal UN As Single, ByVal AntriebOpt2Text As String, _
                                      ByVal GetriebeItemIndex As Integer, ByVal GetriebeOpt1ItemIndex As Integer, ByVal GetriebeOpt2ItemIndex As Integer, _
                                ByVal AnschlussformText As String, ByVal MomentToleranz As Single, ByVal AnschlussArmatur() As String, _
                                      ByVal dDurch As Single, ByVal MSerfSpindel As Single, ByVal MOerfSpindel As Single, ByVal Hub As Single, ByVal Steigung As Single, _
                                ByRef DMeldung() As String, ByRef EMeldung() As String, ByRef MeldungNummer() As Integer, _
                                ByRef AntriebVorhanden As Integer, ByRef GetriebeVorhanden As Integer, _
                                ByRef Antriebstyp As String, ByRef n50Hz As Single, ByRef nvorh As Single, ByRef tsvorh As Single, ByRef MSein As Single, ByRef MOein As Single, _
                                ByRef UHub As Single, ByRef GetriebeTyp As String, ByRef Uebersetzung As Single, ByRef AnschlussArmatur1 As String, ByRef AnschlussAntrieb1 As String, _
                                      ByRef AntriebIndex As Integer, ByRef GetriebeIndex As Integer)

        '      ******************************************************************************
        '      * Auswahl eines elektrischen Antriebs                                        *
        '      * Letzte Änderung: 14.09.10                                                  *
        '      * Änderungen: Entfall AnsteuerungItemIndex, Wahl ohne Getriebe möglich       *
        '      ******************************************************************************

        Dim ws As String, wsGetriebe As String, i As Integer, j As Integer, i1(5) As String, cmw(5) As Single
        Dim igds(2) As String, is2(5) As String, csp(5) As Single, uGetriebe As Single, khpgr As Integer
        Dim MAbtrieb As Single, dspmax As Single, Mspmax As Single, nspmax As Single, n As Integer, m As Integer
        Dim Nenndrehmoment As Single, dspmgds As Single, Mspmgds As Single, nspmgds As Single, n50Hzgds As Single, dAntrieb As Single, Uge As Single
        Dim Mkipp As Single, Meinmin As Single, Meinmax As Single, selbsthemmend As String, MOeinTmp As Single
        Dim Mspmaxa As Single, MAbtriebA As Single, DNenndrehmoment As Single
        Dim val1 As Boolean, val2 As Boolean, val3 As Boolean, i2 As String, ygds As String
        Dim i3 As String, i4 As String, i5 As String, i6 As String, i7 As String, i8 As String, k As Integer, k1 As Integer
        ' Vergleich holds the three candidate values for the opening torque: the opening load, the
        ' drive minimum and the chosen closing torque.
        Dim Vergleich(2) As Single, VInd As Integer

        ' The ErrPos markers change as the routine advances, so an exception message shows the
        ' last stage that was reached.
        Utility.Utility_ErrPos = "01:AuswahlEAntrieb"
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        AuswahlEAntrieb = 0

        ' The design torque is the larger of the closing and opening spindle torques. The gearbox
        ' branch uses it for its capacity and ratio checks.
        Nenndrehmoment = Max(MSerfSpindel, MOerfSpindel)

        Utility.Utility_ErrPos = "02:AuswahlEAntrieb"
        ' The direct-drive search runs when no gearbox is selected, or when a gearbox is selected
        ' but GetriebeOpt1ItemIndex is 0. In the second case a direct drive is tried first, and
        ' the gearbox search follows only if none fits.
        If GetriebeItemIndex = 0 Or (GetriebeItemIndex > 0 And GetriebeOpt1ItemIndex = 0) Then
            Uebersetzung = 1
            uGetriebe = 1
            ' Required drive speed in revolutions per minute. For example, Hub 40 and Steigung 4
            ' over tserf 30 gives 40*60/(30*4) = 20.
            nspmax = Hub * 60 / (tserf * Steigung)
            Mspmax = MSerfSpindel
            MAbtrieb = MOerfSpindel

            AntriebIndex = 0
            ' The file is opened fresh and AntriebIndex is reset, so each reader call continues
            ' sequentially from the top and AntriebIndex counts the lines read so far.
            n = FreeFile()
            FileOpen(n, EDADatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do
                ' AntriebItemIndex picks the record reader. Each call advances to the next
                ' matching record and overwrites the drive data and the connection arrays i1 and
                ' cmw.
                If AntriebItemIndex = 1 Then
                    Call AntriebAumaSA(Woher, Was, ws, n, UN, AntriebOpt2Text, Antriebstyp, n50Hz, nvorh, Mkipp, Meinmin, Meinmax, i1, cmw, selbsthemmend, AntriebIndex)
                ElseIf AntriebItemIndex = 2 Then
                    Call AntriebEmgD(Woher, Was, ws, n, UN, AntriebOpt2Text, Antriebstyp, n50Hz, nvorh, Mkipp, Meinmin, Meinmax, i1, cmw, selbsthemmend, AntriebIndex)
                Else
                    Utility.Utility_ErrPos = "02.1:AuswahlEAntrieb"
                    ' An unknown drive type closes the file and jumps straight to Ende, so the
                    ' gearbox branch is skipped as well.
                    FileClose(n)
                    GoTo Ende
                End If
                Utility.Utility_ErrPos = "03:AuswahlEAntrieb"
                If ws = "READOK" Then
                    ' With dspmax fixed at 1, the adjusted values Mspmaxa and MAbtriebA equal the
                    ' raw spindle torques.
                    dspmax = 1
                    Mspmaxa = Mspmax * dspmax
                    MAbtriebA = MAbtrieb * dspmax
                    DNenndrehmoment = Max(Mspmaxa, MAbtriebA)
                    ' A drive qualifies only if its maximum torque exceeds the design torque times
                    ' MomentToleranz and its speed is above the required nspmax.
                    If Meinmax > MomentToleranz * DNenndrehmoment And nvorh > nspmax Then
                        ' Every drive connection code is paired with every allowed valve
                        ' connection. The first 6 characters must match, and the form letter at
                        ' position 15 must pass the form check.
                        For k = LBound(i1) To UBound(i1)
                            For k1 = LBound(AnschlussArmatur) To UBound(AnschlussArmatur)
                                Val1 = False
                                Val2 = False
                                Val3 = False
                                i2 = Mid(i1(k), 1, 6)
                                i3 = Mid(AnschlussArmatur(k1), 1, 6)
                                i4 = Mid(AnschlussformText, 1, 1)
                                i5 = Mid(AnschlussArmatur(k1), 15, 1)
                                If i2 = i3 Then Val1 = True
                                ' An "X" as the first character of AnschlussformText accepts any
                                ' connection whose form letter is not "A". Any other letter must
                                ' equal the connection's form letter exactly.
                                If i4 = "X" And i5 <> "A" Then Val2 = True
                                If i5 = i4 Then Val3 = True
                                If Val1 = True And (Val2 = True Or Val3 = True) Then
                                    ' The connection's maximum spindle diameter from the record
                                    ' must be at least the actual spindle diameter dDurch.
                                    If cmw(k) >= dDurch Then

                                        ' The closing torque is raised to at least the drive
                                        ' minimum and then capped at the drive maximum.
                                        MSein = Max(Mspmaxa, Meinmin)
                                        If MSein > Meinmax Then MSein = Meinmax
                                        Vergleich(0) = MAbtriebA
                                        Vergleich(1) = Meinmin
                                        Vergleich(2) = MSein
                                        ' UTILITYMaxWert returns its result in MOeinTmp, which
                                        ' becomes the opening torque and is then capped at Meinmax
                                        ' like the closing torque.
                                        VInd = UTILITYMaxWert(Vergleich, 2, MOeinTmp, khpgr)
                                        MOein = MOeinTmp
                                        If MOein > Meinmax Then MOein = Meinmax
                                        ' Actual stroke time with the drive's real speed. With Hub
                                        ' 40, Steigung 4 and nvorh 25 this is 2400/100 = 24, which
                                        ' is below tserf because nvorh > nspmax.
                                        tsvorh = Hub * 60 / (nvorh * Steigung)
                                        ' Spindle turns over the stroke, rounded down plus one.
                                        ' For example, 40/4 gives 11.
                                        UHub = Int(Hub / Steigung) + 1
                                        AnschlussArmatur1 = AnschlussArmatur(k1)
                                        AnschlussAntrieb1 = Mid(AnschlussArmatur(k1), 1, 11)
                                        Call KontrolleAnschlussArmatur(Woher, Was, AnschlussArmatur1, DMeldung, EMeldung, MeldungNummer)
                                        ' Message 3 is raised when both spindle torques lie below
                                        ' the drive's minimum settable torque.
                                        If Mspmax < Meinmin And MAbtrieb < Meinmin Then
                                            Call Meldung(Woher, Was, 3, True, "", DMeldung, EMeldung, MeldungNummer)
                                        End If
                                        ' Message 4 flags a drive whose record marks it as not
                                        ' self-locking.
                                        If Trim(selbsthemmend) = "NEIN" Then
                                            Call Meldung(Woher, Was, 4, True, "", DMeldung, EMeldung, MeldungNummer)
                                        End If
                                        AntriebVorhanden = 1
                                        ' Exit Do leaves both For loops and the record loop at
                                        ' once, so the first qualifying record and connection pair
                                        ' wins.
                                        Exit Do
                                    End If
                                End If
                            Next k1
                        Next k
                    End If
                End If
                ' Reading stops at end of file or on a reader error. In both cases the search ends
                ' without a result, leaving AntriebVorhanden as the caller passed it.
                If ws = "ERROR" Then Exit Do
                If ws = "EOF" Then Exit Do
            Loop
            ' Any error from closing is swallowed so that it cannot interrupt the selection.
            Try
                FileClose(n)
            Catch
            End Try
            ' A successful direct match skips the gearbox search entirely.
            If AntriebVorhanden = 1 Then GoTo Ende
        End If

        Utility.Utility_ErrPos = "04:AuswahlEAntrieb"
        ' This branch is reached whenever a gearbox is selected and no direct drive was found,
        ' including after a failed direct search.
        If GetriebeItemIndex > 0 Then

            ' Two handles are opened: n for the drive file and m for the gearbox file. For each
            ' drive record, the gearbox file is scanned completely.
            n = FreeFile()
            FileOpen(n, EDADatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            m = FreeFile()
            FileOpen(m, GDADatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            AntriebIndex = 0
            GetriebeIndex = 0
            Do
                If AntriebItemIndex = 1 Then
                    Call AntriebAumaSA(Woher, Was, ws, n, UN, AntriebOpt2Text, Antriebstyp, n50Hz, nvorh, Mkipp, Meinmin, Meinmax, i1, cmw, selbsthemmend, AntriebIndex)
                ElseIf AntriebItemIndex = 2 Then
                    Call AntriebEmgD(Woher, Was, ws, n, UN, AntriebOpt2Text, Antriebstyp, n50Hz, nvorh, Mkipp, Meinmin, Meinmax, i1, cmw, selbsthemmend, AntriebIndex)
                Else
                    Utility.Utility_ErrPos = "04.1:AuswahlEAntrieb"
                    GoTo DateienSchliessen
                End If
                Utility.Utility_ErrPos = "05:AuswahlEAntrieb"
                If ws = "READOK" Then
                    ' With GetriebeOpt2ItemIndex 1, only drives whose record marks them as
                    ' self-locking "JA" are combined with a gearbox.
                    If GetriebeOpt2ItemIndex = 0 Or (GetriebeOpt2ItemIndex = 1 And Trim(selbsthemmend) = "JA") Then
                        dspmax = 1
                        ' Torque times speed is compared: the required value is tolerance × design
                        ' torque × required speed, and the available value is Meinmax × nvorh.
                        ' With 1.2×100×20 = 2400 against 60×45 = 2700, the drive is passed on to
                        ' the gearbox scan.
                        Mspmaxa = MomentToleranz * Nenndrehmoment * dspmax * Hub * 60 / (Steigung * tserf)
                        MAbtriebA = Meinmax * nvorh
                        If MAbtriebA > Mspmaxa Then
                            ' GetriebeIndex is reset so that it counts gearbox records from the
                            ' start of each fresh scan.
                            GetriebeIndex = 0
                            Do
                                If GetriebeItemIndex = 1 Then
                                    Call GetriebeSempellST(Woher, Was, wsGetriebe, m, GetriebeTyp, dspmgds, Mspmgds, nspmgds, n50Hzgds, igds, is2, csp, uGetriebe, GetriebeIndex)
                                ElseIf GetriebeItemIndex = 2 Then
                                    Call GetriebeSempellKG(Woher, Was, wsGetriebe, m, GetriebeTyp, dspmgds, Mspmgds, nspmgds, n50Hzgds, igds, is2, csp, uGetriebe, GetriebeIndex)
                                Else
                                    Utility.Utility_ErrPos = "05.1:AuswahlEAntrieb"
                                    GoTo DateienSchliessen
                                End If
                                Utility.Utility_ErrPos = "06:AuswahlEAntrieb"
                                If wsGetriebe = "READOK" Then
                                    If nspmgds > Nenndrehmoment Then
                                        dspmax = 1
                                        ' dAntrieb is the smallest ratio at which the drive can
                                        ' still deliver the tolerated design torque, and Uge is
                                        ' the largest ratio that still meets tserf. Using the
                                        ' example values with uGetriebe 1: dAntrieb = 1.2×100/60 =
                                        ' 2 and Uge = 45×4×30/2400 = 2.25.
                                        dAntrieb = MomentToleranz * Nenndrehmoment * dspmax / (Meinmax * uGetriebe)
                                        Uge = nvorh * Steigung * tserf / (Hub * 60)

                                        ' The rules set the ratio to the midpoint of the overlap
                                        ' between [dAntrieb, Uge] and the gearbox range [dspmgds,
                                        ' Mspmgds], or to 0 when there is none. With range 1.5 to
                                        ' 4, the example gives (2+2.25)/2 = 2.125.
                                        If dAntrieb < dspmgds And Uge < dspmgds Then Uebersetzung = 0
                                        If dAntrieb <= dspmgds And Uge >= dspmgds And Uge <= Mspmgds Then Uebersetzung = (dspmgds + Uge) / 2
                                        If dAntrieb <= dspmgds And Uge >= Mspmgds Then Uebersetzung = (dspmgds + Mspmgds) / 2
                                        If dAntrieb >= dspmgds And dAntrieb <= Mspmgds And Uge <= Mspmgds Then Uebersetzung = (dAntrieb + Uge) / 2
                                        If dAntrieb >= dspmgds And dAntrieb <= Mspmgds And Uge >= Mspmgds Then Uebersetzung = (dAntrieb + Mspmgds) / 2
                                        If dAntrieb > Mspmgds And Uge > Mspmgds Then Uebersetzung = 0
                                        ' This test runs last, so an empty interval, where Uge is
                                        ' below dAntrieb, always rejects the gearbox whatever the
                                        ' earlier rules chose.
                                        If Uge < dAntrieb Then Uebersetzung = 0

                                        If Uebersetzung > 0 Then
                                            ' A drive connection code must first match a gearbox
                                            ' input code in igds. Then a gearbox output code in
                                            ' is2 is checked against the valve connections with
                                            ' the same form rule as the direct search.
                                            For k = LBound(i1) To UBound(i1)
                                                For j = LBound(igds) To UBound(igds)
                                                    i2 = Mid(i1(k), 1, 6)
                                                    ygds = Mid(igds(j), 1, 6)
                                                    If i2 = ygds Then
                                                        For i = LBound(is2) To UBound(is2)
                                                            For k1 = LBound(AnschlussArmatur) To UBound(AnschlussArmatur)
                                                                Val1 = False
                                                                Val2 = False
                                                                Val3 = False
                                                                i2 = Mid(is2(i), 1, 6)
                                                                i3 = Mid(AnschlussArmatur(k1), 1, 6)
                                                                i4 = Mid(AnschlussformText, 1, 1)
                                                                i5 = Mid(AnschlussArmatur(k1), 15, 1)
                                                                ' i6 and i7 both hold characters 14 and 15 of the
                                                                ' connection. The trimmed length check requires that
                                                                ' both characters are non-blank.
                                                                i6 = Mid(AnschlussArmatur(k1), 14, 2)
                                                                i7 = Mid(AnschlussArmatur(k1), 14, 2)
                                                                i8 = Mid(GetriebeTyp, 1, 15)
                                                                ygds = Mid(GetriebeTyp, 18, 4)
                                                                If i2 = i3 Then Val1 = True
                                                                If i4 = "X" And i5 <> "A" Then Val2 = True
                                                                If i5 = i4 Then Val3 = True
                                                                If Val1 = True And (Val2 = True Or Val3 = True) Then
                                                                    If csp(i) >= dDurch Then
                                                                        If Len(Trim(i7)) = 2 Then
                                                                            ' The gearbox type is rewritten from its first 15
                                                                            ' characters, the two connection characters and
                                                                            ' characters 18 to 21 of the previous type. This
                                                                            ' changes the GetriebeTyp value that is returned.
                                                                            If GetriebeItemIndex = 1 Or GetriebeItemIndex = 2 Then GetriebeTyp = i8 & i6 & ygds
                                                                        End If

                                                                        ' Spindle torques are reduced by the total ratio
                                                                        ' Uebersetzung × uGetriebe before the same closing
                                                                        ' and opening torque rules as in the direct case are
                                                                        ' applied.
                                                                        Mspmax = MSerfSpindel / (Uebersetzung * uGetriebe)
                                                                        MAbtrieb = MOerfSpindel / (Uebersetzung * uGetriebe)
                                                                        dspmax = 1
                                                                        Mspmaxa = Mspmax * dspmax
                                                                        dspmax = 1
                                                                        MAbtriebA = MAbtrieb * dspmax

                                                                        MSein = Max(Mspmaxa, Meinmin)
                                                                        If MSein > Meinmax Then MSein = Meinmax
                                                                        Vergleich(0) = MAbtriebA
                                                                        Vergleich(1) = Meinmin
                                                                        Vergleich(2) = MSein
                                                                        VInd = UTILITYMaxWert(Vergleich, 2, MOeinTmp, khpgr)
                                                                        MOein = MOeinTmp
                                                                        If MOein > Meinmax Then MOein = Meinmax
                                                                        ' The stroke time grows with the ratio. In the
                                                                        ' example, 2400×2.125/(45×4) ≈ 28.3, which is within
                                                                        ' tserf 30.
                                                                        tsvorh = Hub * 60 * Uebersetzung / (nvorh * Steigung)
                                                                        ' The turn count includes the ratio. In the example,
                                                                        ' Int(10×2.125)+1 = 22.
                                                                        UHub = Int(Hub / Steigung * Uebersetzung) + 1
                                                                        AnschlussArmatur1 = AnschlussArmatur(k1)
                                                                        ' Here only the first 6 characters of the drive code
                                                                        ' are returned, whereas the direct search returns 11
                                                                        ' characters of the valve connection.
                                                                        AnschlussAntrieb1 = Mid(i1(k), 1, 6)
                                                                        Call KontrolleAnschlussArmatur(Woher, Was, AnschlussArmatur1, DMeldung, EMeldung, MeldungNummer)
                                                                        If Trim(selbsthemmend) = "NEIN" Then
                                                                            Call Meldung(Woher, Was, 4, True, "", DMeldung, EMeldung, MeldungNummer)
                                                                        End If
                                                                        AntriebVorhanden = 1
                                                                        GetriebeVorhanden = 1
                                                                        ' The jump leaves all nested loops at once, so the
                                                                        ' first working drive and gearbox combination is the
                                                                        ' result.
                                                                        GoTo DateienSchliessen
                                                                    End If
                                                                End If
                                                            Next k1
                                                        Next i
                                                    End If
                                                Next j
                                            Next k
                                        End If
                                    End If

                                ElseIf wsGetriebe = "ERROR" Then
                                    GoTo DateienSchliessen
                                ElseIf (wsGetriebe = "EOF") Then
                                    ' At the end of the gearbox file it is reopened, so the next
                                    ' drive record is compared against the gearbox catalogue from
                                    ' its first record.
                                    FileClose(m)
                                    m = FreeFile()
                                    FileOpen(m, GDADatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                                    Exit Do
                                End If
                            Loop
                        End If
                    End If
                ElseIf ws = "ERROR" Then
                    Exit Do
                ElseIf ws = "EOF" Then
                    Exit Do
                End If
            Loop
' All exits from the gearbox branch pass through here. Both closes are wrapped so that a handle
' that is already closed does not raise an error.
DateienSchliessen:
            Try
                FileClose(n)
            Catch
            End Try
            Try
                FileClose(m)
            Catch
            End Try
        End If

' Common exit, reached after success, after an unknown drive type, or after the searches end.
Ende:
        Utility.Utility_ErrPos = "99:AuswahlEAntrieb"
    End Function

    ''' <summary>
    ''' Reads the sign at position 17 of the chosen connection and records message 1 for "-" or
    ''' message 2 for "+". The message carries the first 16 characters as added text.
    ''' </summary>
    Private Sub KontrolleAnschlussArmatur(ByVal Woher As String, ByVal Was As String, ByVal AnschlussArmatur1 As String, _
                                ByRef DMeldung() As String, ByRef EMeldung() As String, ByRef MeldungNummer() As Integer)
        Utility.Utility_ErrPos = "00:KontrolleAnschlussArmatur"
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        Utility.Utility_ErrPos = "01:KontrolleAnschlussArmatur"
        If Mid(AnschlussArmatur1, 17, 1) = "-" Then
            Call Meldung(Woher, Was, 1, True, Mid(AnschlussArmatur1, 1, 16), DMeldung, EMeldung, MeldungNummer)
        End If
        If Mid(AnschlussArmatur1, 17, 1) = "+" Then
            Call Meldung(Woher, Was, 2, True, Mid(AnschlussArmatur1, 1, 16), DMeldung, EMeldung, MeldungNummer)
        End If
    End Sub

    ''' <summary>
    ''' Writes a message into the first blank slot of the two parallel message arrays. The text
    ''' comes from the entries of Dantrieb and Eantrieb at index Nummer, followed by AddText.
    ''' </summary>
    Private Sub Meldung(ByVal Woher As String, ByVal Was As String, ByVal Nummer As Integer, ByVal Statisch As Boolean, ByVal AddText As String, ByRef DMeldung() As String, ByRef EMeldung() As String, ByRef MeldungNummer() As Integer)

        '        ******************************************************************************
        '        * Aufzeichnung der Meldung in einer einzigen Array-Einheit                   *
        '        ******************************************************************************

        Dim i As Integer, k As Integer

        Utility.Utility_ErrPos = "00:Meldung"
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        Utility.Utility_ErrPos = "01:Meldung"
        For i = LBound(DMeldung) To UBound(DMeldung)
            ' A slot counts as free when it is blank after trimming, so earlier messages are never
            ' overwritten.
            If Trim(DMeldung(i)) = "" Then
                DMeldung(i) = Dantrieb(Nummer) & " " & AddText
                EMeldung(i) = Eantrieb(Nummer) & " " & AddText
                If Statisch = True Then
                    ' With Statisch True, the number goes into the first zero entry of
                    ' MeldungNummer and the sub returns. This limits the call to the first blank
                    ' text slot as long as a zero entry exists.
                    For k = LBound(MeldungNummer) To UBound(MeldungNummer)
                        If MeldungNummer(k) = 0 Then
                            MeldungNummer(k) = Nummer
                            Exit Sub
                        End If
                    Next k
                End If
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Reads the next catalogue record beginning with "SA" from the open file and fills the drive
    ''' fields from its columns. Through KonAntrieb it reports READOK, EOF when no further record
    ''' exists, or ERROR on an exception.
    ''' </summary>
    Private Sub AntriebAumaSA(ByVal Woher As String, ByVal Was As String, ByRef KonAntrieb As String, _
                          ByVal EDAFile As Integer, ByVal UN As Single, ByVal AntriebOpt2Text As String, ByRef Antriebstyp As String, _
                          ByRef n50Hz As Single, ByRef nvorh As Single, ByRef MKipp As Single, ByRef Meinmin As Single, ByRef Meinmax As Single, _
                          ByRef AnschlussAntrieb() As String, ByRef dspmaxAntrieb() As Single, ByRef Selbsthemmend As String, ByRef AntriebIndex As Integer)


        '      ******************************************************************************
        '      * Dateneinlesen für Antrieb: Type Auma, Modell SA (Drehmoment- und Linear-AB)*
        '      * Letzte Änderung: 05.02.09                                                  *
        '      ******************************************************************************
        Dim i As Integer, j As Integer, k As Integer, s1 As String

        Utility.Utility_ErrPos = "00:AntriebAumaSA"
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        Utility.Utility_ErrPos = "01:AntriebAumaSA"
        Try

            ' The end of the file without a further record is reported as EOF.
            s1 = ""
            ' Lines are skipped until one starts with "SA". Every line read, including the
            ' matching one, increments AntriebIndex, so after a read it holds the record's line
            ' position in the file.
            Do Until Mid(s1, 1, 2) = "SA" Or EOF(EDAFile)
                s1 = Trim(LineInput(EDAFile))
                AntriebIndex = AntriebIndex + 1
            Loop
            If Mid(s1, 1, 2) = "SA" Then
                Antriebstyp = "AUMA / " & ColRead(s1, 1)
                ' All connection slots are first set to "******", so any slot not filled below
                ' cannot match a six-character valve code.
                For j = LBound(AnschlussAntrieb) To UBound(AnschlussAntrieb)
                    AnschlussAntrieb(j) = "******"
                Next
                ' Six connection codes are built from column 2, each followed by a different
                ' variant suffix.
                AnschlussAntrieb(0) = UCase(ColRead(s1, 2)) & " A1"
                AnschlussAntrieb(1) = UCase(ColRead(s1, 2)) & " A2"
                AnschlussAntrieb(2) = UCase(ColRead(s1, 2)) & " B1"
                AnschlussAntrieb(3) = UCase(ColRead(s1, 2)) & " B2"
                AnschlussAntrieb(4) = UCase(ColRead(s1, 2)) & " B3"
                AnschlussAntrieb(5) = UCase(ColRead(s1, 2)) & " B4"
                n50Hz = Val(ColRead(s1, 3))
                selbsthemmend = UCase(ColRead(s1, 4))
                Meinmin = Val(ColRead(s1, 5))
                Meinmax = Val(ColRead(s1, 6))
                For j = LBound(dspmaxAntrieb) To UBound(dspmaxAntrieb)
                    dspmaxAntrieb(j) = 0
                Next
                ' All six variants share the single diameter limit from column 7.
                dspmaxAntrieb(0) = Val(ColRead(s1, 7))
                dspmaxAntrieb(1) = Val(ColRead(s1, 7))
                dspmaxAntrieb(2) = Val(ColRead(s1, 7))
                dspmaxAntrieb(3) = Val(ColRead(s1, 7))
                dspmaxAntrieb(4) = Val(ColRead(s1, 7))
                dspmaxAntrieb(5) = Val(ColRead(s1, 7))
                MKipp = Val(ColRead(s1, 8))
                ' The stall torque scales with the square of the voltage percentage UN. For
                ' example, UN 90 gives 0.81, so 100 becomes 81, and Meinmax is then limited to
                ' 0.9×81 = 72.9.
                MKipp = MKipp * (UN / 100) ^ 2
                If Meinmax > 0.9 * MKipp Then Meinmax = 0.9 * MKipp
                ' The frequency is taken from characters 7 and 8 of AntriebOpt2Text. A value of 60
                ' raises the speed by 20%, so 45 becomes 54, and any other value leaves nvorh
                ' unchanged. Text there that is not numeric makes CInt throw, which the Catch
                ' block turns into ERROR.
                i = CInt(Mid(AntriebOpt2Text, 3, 3))
                k = CInt(Mid(AntriebOpt2Text, 7, 2))
                If k = 50 Then nvorh = n50Hz
                If k = 60 Then nvorh = n50Hz * 1.2
                KonAntrieb = "READOK"
            Else
                KonAntrieb = "EOF"
            End If
        Catch ex As Exception
            ' On any exception the status becomes ERROR, which ends the caller's record loop. The
            ' exception text is appended to Utility_Meldung and shown in a critical message box
            ' titled with the current ErrPos.
            KonAntrieb = "ERROR"
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString()
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        Utility.Utility_ErrPos = "99:AntriebAumaSA"
    End Sub

End Module
