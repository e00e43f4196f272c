' Reads one valve's construction data from a sectioned text file and hands it back through ByRef
' parameters, along with a status code. DatenVA5xx first scans for the {KONSTRUKTION} marker, then
' for the bracketed header built from ArmaturADA. It then collects the K1=, B1=, B2= and AA= lines
' up to the next header and splits the first three into fixed 10-character fields. After
' reformatting each AA= entry, it passes the thread data to GewindeDaten and keeps that call's cc
' output as dDurch. Utility_ErrPos is updated before each step so that an error dialog names the
' failing step, and every exit runs through label 99, which closes the file.
Imports DatenLibrary.TDatenLibrary
Partial Module UtilityAntriebe


    '****************************************************************************************************************
    Private Function DatenVA5xx(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                ByVal Woher As String,
                                ByVal Was As String,
                                ByVal ADADatei As String,
                                ByVal ArmaturADA As String,
                                ByRef dLi As Single,
                                ByRef ZetaSitz As Single,
                                ByRef tsSTD As Single,
                                ByRef Gewinde As String,
                                ByRef dPi As Single,
                                ByRef dPa As Single,
                                ByRef lp As Single,
                                ByRef dm As Single,
                                ByRef AHandrad As Single,
                                ByRef dDurch As Single,
                                ByRef Hub As Single,
                                ByRef WSTNRS As String,
                                ByRef lKo As Single,
                                ByRef lKu As Single,
                                ByRef anschlussarmatur() As String) As Integer
        '****************************************************************************************************************
        Dim s, w, t, v As String
        Dim h As Integer
        Dim fv, fw As Integer
        Dim gb, gc As Integer
        Dim hi As Integer
        Dim da, df, di, dn, [do], ds, dt As Single
        Dim cp, cv As Single
        Dim by, cc As Single
        '
        ' Rückgabewert:
        '         0 = O.K.
        '         1 = Fehler Konstruktion nicht vorhanden
        '         2 = Fehler Armtyp nicht vorhanden
        ' Aufruf     : fr = DatenVA5xx(...)
        '---------------------------------------------------------------------------------------------
        Utility_ErrPos = "01:DatenVA5xx"
        ' The return code starts at 0. The error paths set 1 or 2 and jump to 99, which skips the
        ' final reassignment of 0 after GewindeDaten.
        DatenVA5xx = 0
        '
        Woher = UCase(Trim$(Woher))
        ' Woher and Was are only normalised here and then passed on to GewindeDaten.
        Was = UCase(Trim$(Was))
        '
        dLi = 0
        ' The outputs are reset first so that a failed lookup returns zeros and empty strings
        ' instead of the caller's values. dDurch is not reset and is assigned only on the success
        ' path.
        ZetaSitz = 0
        tsSTD = 0
        Gewinde = ""
        dPi = 0
        dPa = 0
        lp = 0
        dm = 0
        AHandrad = 0
        Hub = 0
        WSTNRS = ""
        lKo = 0
        lKu = 0
        '
        '----------------------
        ' Parameter aus Datenbank lesen
        '----------------------
        Dim s3 As String
        Dim hk1, hk3 As Integer
        Dim gp1, gp2 As String
        ' Every slot is cleared because the AA= handling below appends into the first empty slot
        ' counted from the lower bound.
        fv = UBound(anschlussarmatur)
        hi = 0
        Do While hi <= fv
            anschlussarmatur(hi) = ""
            hi = hi + 1
        Loop
        Utility_ErrPos = "02:DatenVA5xx"
        Try
            s3 = "[" & ArmaturADA & "]"
            'Konstruktion
            hk1 = 0
            hk3 = 0
            ' The close at label 99 runs on every path, including when FileOpen failed, which is
            ' why it is wrapped in an empty Catch.
            h = FreeFile()
            FileOpen(h, ADADatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Utility_ErrPos = "03:DatenVA5xx"
            ' This first pass consumes lines up to the {KONSTRUKTION} marker. The header search
            ' continues from the line after it, so a matching header placed before the marker is
            ' never found.
            Do While Not EOF(h)
                s = UCase(Trim(LineInput(h)))
                If Trim(s) = "{KONSTRUKTION}" Then
                    hk1 = True
                End If
                If hk1 = True Then
                    Exit Do
                End If
            Loop
            Utility_ErrPos = "04:DatenVA5xx"
            ' If end of file is reached without a match, hk3 stays 0 and the function returns 2.
            Do While Not EOF(h)
                s = UCase(Trim(LineInput(h)))
                If Trim(s) = s3 Then
                    hk3 = True
                End If
                If hk3 = True Then
                    Exit Do
                End If
            Loop
            Utility_ErrPos = "05:DatenVA5xx"
            ' hk1 and hk3 hold -1 once set from True, so the And is true only when both markers
            ' were found.
            If hk1 = True And hk3 = True Then
                Do While Not EOF(h)
                    s = UCase(Trim(LineInput(h)))
                    ' If a key appears twice within the section, the later line overwrites the
                    ' earlier one.
                    If Mid(s, 1, 3) = "K1=" Then
                        w = Mid(s, 4)
                    End If
                    If Mid(s, 1, 3) = "B1=" Then
                        t = Mid(s, 4)
                    End If
                    If Mid(s, 1, 3) = "B2=" Then
                        v = Mid(s, 4)
                    End If
                    If Mid(s, 1, 3) = "AA=" Then
                        ' fw ends as the index of the first empty slot. If every slot is filled,
                        ' fw becomes UBound+1 and the assignment throws, which the Catch turns
                        ' into return code 1.
                        fw = LBound(anschlussarmatur)
                        fv = UBound(anschlussarmatur)
                        hi = LBound(anschlussarmatur)
                        Do While hi <= fv
                            If Trim(anschlussarmatur(hi)) <> "" Then
                                fw = fw + 1
                            Else
                                Exit Do
                            End If
                            hi = hi + 1
                        Loop
                        anschlussarmatur(fw) = Mid(s, 4)
                    End If
                    ' Reading stops at the next header or section marker, or at end of file.
                    If Mid(s, 1, 1) = "[" Or Mid(s, 1, 1) = "{" Then
                        Exit Do
                    End If
                Loop
            ElseIf hk1 <> True Then
                DatenVA5xx = 1
                GoTo 99
            Else
                DatenVA5xx = 2
                GoTo 99
            End If
        Catch ex As Exception
            ' The title names the step from Utility_ErrPos, and the message adds the VB error
            ' number, its text and the exception message.
            Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility.UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung &
                 LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            DatenVA5xx = 1
            GoTo 99
        End Try
        '
        '----------------------
        ' entschlüsseln und ausgeben
        '----------------------
        Utility_ErrPos = "06:DatenVA5xx"
        Try
            'Konstruktion
            dLi = CSng(Val(Mid(w, 1, 10)))
            ZetaSitz = CSng(Val(Mid(w, 11, 10)))
            tsSTD = CSng(Val(Mid(w, 21, 10)))
            ' Text columns are only trimmed, while numeric columns go through Val and CSng.
            Gewinde = Trim(Mid(t, 1, 10))
            dPi = CSng(Val(Mid(t, 11, 10)))
            dPa = CSng(Val(Mid(t, 21, 10)))
            lp = CSng(Val(Mid(t, 31, 10)))
            dm = CSng(Val(Mid(t, 41, 10)))
            AHandrad = CSng(Val(Mid(t, 51, 10)))
            Hub = CSng(Val(Mid(t, 61, 10)))
            WSTNRS = Trim(Mid(v, 1, 10))
            lKo = CSng(Val(Mid(v, 11, 10)))
            lKu = CSng(Val(Mid(v, 21, 10)))
            gb = LBound(anschlussarmatur)
            gc = UBound(anschlussarmatur)
            hi = gb
            Do While hi <= gc
                gp1 = ""
                gp2 = ""
                If Trim(anschlussarmatur(hi)) <> "" Then
                    ' For example, "ABCDEFGHIJKLMNOP    50A" gives gp1 = its first 20 characters
                    ' and gp2 = "50A", so the slot becomes "ABCDEFGHIJKL(50)A".
                    gp1 = Mid(anschlussarmatur(hi), 1, 20)
                    gp2 = Trim(Mid(anschlussarmatur(hi), 21))
                    anschlussarmatur(hi) = Mid(gp1, 1, 12) & "(" & Mid(gp2, 1, 2) & ")" & Mid(gp2, 3, 1)
                End If
                hi = hi + 1
            Loop
        Catch ex As Exception
            Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility.UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung &
                 LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' A decoding failure returns 2, the same code as a missing header.
            DatenVA5xx = 2
            GoTo 99
        End Try
        '
        '----------------------
        ' Bohrung Gewinde
        '----------------------
        Utility_ErrPos = "07:DatenVA5xx"
        Dim lhb As String = ""
        Dim lhscheibe As Single = 0.15
        Dim lmutter As Single = 0.15
        ' Gewinde and dPi from the B1 line, plus the two 0.15 values, go into GewindeDaten. Of its
        ' outputs, only cc is used here, as dDurch.
        GewindeDaten(TW, Woher, Was, lhb, Gewinde, dPi, lhscheibe, lmutter, by, cc, df, di, cp, cv, da, dn, [do], ds, dt)
        '
        Utility_ErrPos = "08:DatenVA5xx"
        ' 010b 2010-12-03 Bohrung
        dDurch = cc
        ' This line is reached only when reading, decoding and GewindeDaten all completed without
        ' a jump to 99.
        DatenVA5xx = 0
99:
        Utility_ErrPos = "99:DatenVA5xx"
        Try
            FileClose(h)
        Catch
        End Try
    End Function


End Module
