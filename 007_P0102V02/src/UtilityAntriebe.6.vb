' Reads the data for a GA35x armature from a sectioned ADA text file and passes its thread
' designation on to GewindeDaten. DatenGA35x first scans for the {KONSTRUKTION} marker, then for
' the armature's bracketed section. It collects that section's K1, B1, B2 and AA lines and cuts
' them into fixed ten-character fields. Results come back through ByRef parameters, and the
' integer return tells the caller which stage failed. The shared Utility_ErrPos string is set
' before each stage so that an error dialog names where the failure happened.
Partial Module UtilityAntriebe

    ''' <summary>
    ''' Returns 0 on success, 1 when {KONSTRUKTION} is missing or reading the file throws, and 2
    ''' when the armature section is missing or parsing its fields throws. Every ByRef output except
    ''' dDurch is reset first, so a failed call leaves zeros and empty strings rather than values
    ''' from an earlier call.
    ''' </summary>
    Private Function DatenGA35x( _
                         ByVal TW As System.Diagnostics.TextWriterTraceListener, _
                         ByVal Woher As String,
                         ByVal Was As String,
                         ByVal ADADatei As String,
                         ByVal ArmaturText As String,
                         ByVal ArmaturADA As String,
                         ByRef dLi As Single,
                         ByRef ZetaSitz As Single,
                         ByRef tsSTD As Single,
                         ByRef Gewinde As String,
                         ByRef dPi As Single,
                         ByRef dPa As Single,
                         ByRef lp As Single,
                         ByRef dm As Single,
                         ByRef Keilwinkel As Single,
                         ByRef AHandrad As Single,
                         ByRef dDurch As Single,
                         ByRef Hub As Single,
                         ByRef WSTNRS As String,
                         ByRef lKo As Single,
                         ByRef lKu As Single,
                         ByRef anschlussarmatur() As String) As Integer

        Dim ADAFile As Integer
        Dim Zeile As String
        Dim konstruktion_Status As Integer
        Dim Armatur_Status As Integer
        Dim ad_K1 As String
        Dim ad_B1 As String
        Dim ad_B2 As String
        Dim i As Integer
        Dim j As Integer
        Dim d002 As Single
        Dim Anschlussarmatur1 As String
        Dim Anschlussarmatur2 As String

        'Rohrdaten
        Dim d1s As Single
        Dim wst1 As Single
        Dim d1i As Single
        Dim d2s As Single
        Dim wst2 As Single
        Dim d2i As Single
        Dim d3s As Single
        Dim wst3 As Single
        Dim d3i As Single
        Dim d4 As Single
        Dim ds As Single

        Utility_ErrPos = "01:DatenGA35x"

        DatenGA35x = 0
        ' Woher and Was are passed ByVal, so uppercasing them here only affects the later call to
        ' GewindeDaten.
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        dLi = 0 ' Funktionswert auf 0 setzen
        ZetaSitz = 0 ' Funktionswert auf 0 setzen
        tsSTD = 0 ' Funktionswert auf 0 setzen
        Gewinde = "" ' Funktionswert auf 0 setzen
        dPi = 0 ' Funktionswert auf 0 setzen
        dPa = 0 ' Funktionswert auf 0 setzen
        lp = 0
        dm = 0 ' Funktionswert auf 0 setzen
        Keilwinkel = 0 ' Funktionswert auf 0 setzen
        AHandrad = 0 ' Funktionswert auf 0 setzen
        d002 = 0
        Hub = 0 ' Funktionswert auf 0 setzen
        WSTNRS = "" ' Funktionswert auf 0 setzen

        lKo = 0
        lKu = 0

        'GA352 aus ADA lesen
        For i = 0 To UBound(anschlussarmatur, 1)
            ' Every slot must start empty because AA= lines are later stored in the first empty
            ' slot.
            anschlussarmatur(i) = ""
        Next

        Utility_ErrPos = "02:DatenGA35x"

        Try

            Armatur_Status = 0
            konstruktion_Status = 0
            ADAFile = FreeFile()

            FileOpen(ADAFile, ADADatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Utility_ErrPos = "03:DatenGA35x"

            ' If the marker never appears, this loop stops at EOF, the next loop reads nothing,
            ' and the function returns 1.
            Do Until EOF(ADAFile)

                Zeile = UCase(Trim(LineInput(ADAFile)))

                If Trim(Zeile) = "{KONSTRUKTION}" Then konstruktion_Status = -1
                If konstruktion_Status = -1 Then Exit Do

            Loop

            Utility_ErrPos = "04:DatenGA35x"

            ' The search starts after the marker, so a matching header earlier in the file is
            ' ignored.
            Do Until EOF(ADAFile)

                Zeile = UCase(Trim(LineInput(ADAFile)))

                If Trim(Zeile) = "[" & ArmaturADA & "]" Then Armatur_Status = -1
                If Armatur_Status = -1 Then Exit Do

            Loop

            Utility_ErrPos = "05:DatenGA35x"

            ' A missing {KONSTRUKTION} returns 1, a missing armature section 2.
            If konstruktion_Status = -1 And Armatur_Status = -1 Then

                ' Reads until the next line that starts with [ or {, and a repeated K1, B1 or B2
                ' key overwrites the earlier one.
                Do Until EOF(ADAFile)

                    Zeile = UCase(Trim(LineInput(ADAFile)))

                    If Mid(Zeile, 1, 3) = "K1=" Then ad_K1 = Mid(Zeile, 4)
                    If Mid(Zeile, 1, 3) = "B1=" Then ad_B1 = Mid(Zeile, 4)
                    If Mid(Zeile, 1, 3) = "B2=" Then ad_B2 = Mid(Zeile, 4)

                    If Mid(Zeile, 1, 3) = "AA=" Then

                        ' Counts filled slots from the lower bound to find the first empty one. If
                        ' every slot is filled, j ends one past UBound, the store throws, and the
                        ' Catch returns 1.
                        j = LBound(anschlussarmatur, 1)

                        For i = LBound(anschlussarmatur, 1) To UBound(anschlussarmatur, 1)

                            If Trim(anschlussarmatur(i)) <> "" Then

                                j = j + 1

                            Else

                                Exit For

                            End If

                        Next

                        anschlussarmatur(j) = Mid(Zeile, 4)

                    End If

                    If Mid(Zeile, 1, 1) = "[" Or Mid(Zeile, 1, 1) = "{" Then Exit Do

                Loop

            ElseIf konstruktion_Status <> -1 Then
                DatenGA35x = 1
                GoTo 99
            Else
                DatenGA35x = 2
                GoTo 99
            End If

        Catch ex As Exception

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel) ' Fehlermeldung

            DatenGA35x = 1

            GoTo 99

        End Try

        Utility_ErrPos = "06:DatenGA35x"

        ' Each value is a ten-character fixed column. K1 holds dLi, ZetaSitz and tsSTD at columns
        ' 1, 11 and 21, and B1 holds Gewinde as text followed by eight numbers from column 11 to
        ' 90. Val yields 0 for blank or non-numeric fields, so a short line gives zeros rather
        ' than an error.
        Try

            'Spannfutter GA353

            dLi = Val(Mid(ad_K1, 1, 10)) 'dLi
            ZetaSitz = Val(Mid(ad_K1, 11, 10)) 'ZetaSitz
            tsSTD = Val(Mid(ad_K1, 21, 10)) 'tsSTD

            Gewinde = Trim(Mid(ad_B1, 1, 10)) 'Gewinde
            dPi = Val(Mid(ad_B1, 11, 10)) 'dPi
            dPa = Val(Mid(ad_B1, 21, 10)) 'dPa
            lp = Val(Mid(ad_B1, 31, 10)) 'lp
            dm = Val(Mid(ad_B1, 41, 10)) 'dm
            Keilwinkel = Val(Mid(ad_B1, 51, 10)) 'Keilwinkel
            AHandrad = Val(Mid(ad_B1, 61, 10)) 'AHandrad
            d002 = Val(Mid(ad_B1, 71, 10)) 'd002
            Hub = Val(Mid(ad_B1, 81, 10)) 'Hub
            ' B2 holds WSTNRS as text in columns 1 to 10, with lKo and lKu in the next two fields.
            WSTNRS = Trim(Mid(ad_B2, 1, 10)) 'WSTNRS

            'Anschlussarmatur 
            lKo = Val(Mid(ad_B2, 11, 10)) 'lKo
            lKu = Val(Mid(ad_B2, 21, 10)) 'lKu

            'Anschlussarmatur
            For i = LBound(anschlussarmatur, 1) To UBound(anschlussarmatur, 1) '  Anschlussarmatur.1 / Anschlussarmatur.2

                Anschlussarmatur1 = "" 'Anschlussarmatur
                Anschlussarmatur2 = "" 'Zustand

                ' A filled entry keeps the first 12 characters of its 20-character name field,
                ' then the first two characters of the rest in parentheses, then the third
                ' character. For example, "ABCDEFGHIJKLMNOP    XY1" becomes "ABCDEFGHIJKL(XY)1".
                If Trim(anschlussarmatur(i)) <> "" Then

                    Anschlussarmatur1 = Mid(anschlussarmatur(i), 1, 20)
                    Anschlussarmatur2 = Trim(Mid(anschlussarmatur(i), 21))
                    anschlussarmatur(i) = Mid(Anschlussarmatur1, 1, 12) & "(" & Mid(Anschlussarmatur2, 1, 2) & ")" & Mid(Anschlussarmatur2, 3, 1)

                End If

            Next

        Catch ex As Exception

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel) ' Fehlermeldung

            DatenGA35x = 2

            GoTo 99

        End Try

        'Gewinde
        Utility_ErrPos = "07:DatenGA35x"

        ' GewindeDaten receives the thread designation and dPi from B1, and only its wst1 output
        ' is used below.
        Call GewindeDaten(TW, _
                      Woher, _
                      Was, _
                      "", _
                      Gewinde, _
                      dPi, _
                      0.15, _
                      0.15, _
                      d1s, _
                      wst1, _
                      d1i, _
                      d2s, _
                      wst2, _
                      d2i, _
                      d3s, _
                      wst3, _
                      d3i, _
                      d4, _
                      ds)

        Utility_ErrPos = "08:DatenGA35x"

        'Durchmesser
        If Mid(ArmaturText, 1, 5) = "GA354" Then '---GA354

            ' Both branches take dDurch from wst1. GA354 differs only by clearing Keilwinkel,
            ' while other types keep the value read from B1.
            dDurch = wst1 ' Nenndurchmesser (Spannfutter)
            Keilwinkel = 0 ' Funktionswert auf 0 setzen

        Else

            dDurch = wst1 ' Nenndurchmesser (Spannfutter)
            Keilwinkel = Keilwinkel

        End If

        DatenGA35x = 0

99:
        ' Every path ends here, and the empty Catch swallows the error when the file number was
        ' never opened.
        Utility_ErrPos = "99:DatenGA35x"

        Try
            FileClose(ADAFile)
        Catch
        End Try

    End Function

End Module
