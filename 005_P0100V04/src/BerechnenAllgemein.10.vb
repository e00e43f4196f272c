' Shows a message box for a numeric message code and fills optional measured values into bracketed
' placeholders in the message text. The text comes from BDIALOG using the last three digits of the
' code. The title and icon come from UDIALOG and the was flag. Each value that differs from MDEF
' is converted and formatted through UnitBestimmenText, UnitUmrechnen and UnitAufbereiten, then
' spliced into the text. Every text shown is stored in the shared Utility_Titel, Utility_Meldung
' and Utility_Antwort fields and written to TW, and Utility_ErrPos marks entry and exit.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module BerechnenAllgemein

    ''' <summary>
    ''' TW receives the debug line, fehler is the message code, and w1 to w3 default to 3.0E+33.
    ''' Only a was of "I", ignoring case and surrounding spaces, gives an information box; any other
    ''' text keeps the critical style.
    ''' </summary>
    Public Sub A_MELD(ByVal TW As TextWriterTraceListener, ByVal fehler As Integer, Optional ByVal w1 As Single = 3.0E+33, Optional ByVal w2 As Single = 3.0E+33, Optional ByVal w3 As Single = 3.0E+33, Optional ByVal was As String = "")
        'w1 kann rel, pm, pu, dt, dp sein
        Dim ret As Integer
        Dim meld As String = ""
        Dim meld1 As String = ""
        ' i and l are the unit mode numbers for the pressure and temperature paths. dh is reused
        ' as an argument to UnitAufbereiten after it has served as the thousands part of the code.
        Dim i, dh, l, m, n As Integer
        Dim pw As Single
        Dim einheitk As String = ""
        Dim su As String = ""
        Dim pos As Integer
        Dim p1 As Single
        Dim p2 As Single
        Dim stil As MsgBoxStyle
        Dim titeldialog As String = ""

        ' Utility_ErrPos is set on entry so the shared position shows this routine was reached
        ' even if it does not finish.
        Utility_ErrPos = "01:A_MELD"

        ' For a nonnegative code, fehler 12045 gives dh = 12 and m = 45, so only the last three
        ' digits select the message text.
        dh = VB.Int(fehler / 1000)
        m = fehler - dh * 1000

        i = 2      'druck mode -1
        l = 1      'temp mode -> 1=mode -> wird in a_berechnen gesetzt
        ' dh therefore enters every formatting call as 0 rather than as the thousands part of the
        ' code.
        dh = 0

        ' m is reused below as a placeholder position, so the text index is only valid up to this
        ' call.
        meld = BDIALOG(m)

        stil = MsgBoxStyle.Critical
        titeldialog = UDIALOG(0, 0)  '"Störung:"
        If VB.UCase(VB.Trim(was)) = "I" Then
            stil = MsgBoxStyle.Information
            titeldialog = UDIALOG(0, 1)  '"Information:"
        End If

        ' With no value differing from MDEF, the text is shown once unchanged. Otherwise one box
        ' appears per supplied value, in order w1, w2, w3, and each box shows every substitution
        ' made so far. With w1 and w2 supplied, the user sees two boxes, and the second shows both
        ' values.
        If w1 = MDEF And w2 = MDEF And w3 = MDEF Then
            Utility_Titel = titeldialog
            Utility_Meldung = meld
            Utility_Antwort = MsgBox(Utility_Meldung, stil, Utility_Titel)
            UTILITYDebugAusgabe(TW, "A_MELD=" & Utility_Meldung, 0, 0, 0)
        Else
            ' --------------------------------------------------------------------------------
            If (w1 <> MDEF) Then  '--------------------------------------------------------
                'wenn ungleich, also ein wert uebergeben wurde, dann
                'den Platzhalter z.b. "[W1:DT]" ersetzen
                m = InStr(VB.UCase(meld), "[W1")
                ' InStr is 1-based, so both positions being above 0 means the tag start and a
                ' closing bracket exist. n is the first "]" anywhere in the text.
                n = InStr(VB.UCase(meld), "]")
                If ((m > 0) And (n > 0)) Then
                    ' For "Druck [W1:BAR] zu hoch", m = 7 and n = 14, so meld1 = Mid(meld, 8, 6) =
                    ' "W1:BAR".
                    meld1 = VB.UCase(Mid(meld, m + 1, n - m - 1))
                    'als erstes °C pruefen
                    '°C gefunden
                    pos = InStr(meld1, "°C")
                    ' The tag content picks the unit. "°C" is formatted as temperature with
                    ' category 2 and mode l, "BAR" as pressure with category 1 and mode i, and "%"
                    ' without conversion. These three checks run independently against the same
                    ' meld1, m and n.
                    If pos > 0 Then
                        p1 = w1
                        'UnitBestimmenText 2
                        UnitBestimmenText(Utility_Sprache, 2, l, einheitk, "")
                        ' p2 receives the converted value that is formatted next; ret from the
                        ' conversion and formatting calls is not checked.
                        ret = UnitUmrechnen(p1, l, 2, 1, p2)

                        'UnitAufbereiten 2
                        ret = UnitAufbereiten(2, l, p2, Utility_sdecimal, su, dh)

                        ' The whole placeholder, brackets included, is replaced by the formatted
                        ' number, a space and the unit text. Continuing the example, the result is
                        ' "Druck " & su & " " & einheitk & " zu hoch".
                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If
                    'BAR gefunden
                    pos = InStr(meld1, "BAR")
                    If pos > 0 Then
                        p1 = w1

                        'UnitBestimmenText 1
                        UnitBestimmenText(Utility_Sprache, 1, i, einheitk, "")
                        ret = UnitUmrechnen(p1, i, 1, 2, p2)

                        'UnitAufbereiten 1
                        ret = UnitAufbereiten(1, i, p2, Utility_sdecimal, su, dh)

                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If
                    'Durchfluss %
                    pos = InStr(meld1, "%")
                    'in Prozent keine Einheitenumrechnung noetig
                    If pos > 0 Then
                        einheitk = "%"
                        pw = w1
                        ' Percent values skip UnitUmrechnen and go straight to formatting with
                        ' category 21 and mode 2, with the literal "%" as unit text.
                        ret = UnitAufbereiten(21, 2, pw, Utility_sdecimal, su, dh)
                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If
                End If
                ' The box is shown even when no placeholder or unit tag matched, in which case the
                ' text is unchanged.
                Utility_Titel = titeldialog
                Utility_Meldung = meld
                Utility_Antwort = MsgBox(Utility_Meldung, stil, Utility_Titel)
                UTILITYDebugAusgabe(TW, "A_MELD=" & Utility_Meldung, 0, 0, 0)
            End If
            '-------------------------------------------------------------------------------
            If (w2 <> MDEF) Then  '--------------------------------------------------------
                'wenn ungleich, also ein wert uebergeben wurde, dann
                'den Platzhalter z.b. "[W2:DT]" ersetzen
                m = InStr(VB.UCase(meld), "[W2")
                ' The search runs over the text as already changed by the w1 step, not over the
                ' original BDIALOG text.
                n = InStr(VB.UCase(meld), "]")
                If ((m > 0) And (n > 0)) Then
                    meld1 = VB.UCase(Mid(meld, m + 1, n - m - 1))
                    'als erstes °C pruefen
                    '°C gefunden
                    pos = InStr(meld1, "°C")
                    If pos > 0 Then
                        p1 = w2
                        UnitBestimmenText(Utility_Sprache, 2, l, einheitk, "")
                        ret = UnitUmrechnen(p1, l, 2, 1, p2)
                        ret = UnitAufbereiten(2, l, p2, Utility_sdecimal, su, dh)
                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If
                    'BAR gefunden
                    pos = InStr(meld1, "BAR")
                    If pos > 0 Then
                        p1 = w2

                        'UnitBestimmenText 1
                        UnitBestimmenText(Utility_Sprache, 1, i, einheitk, "")
                        ret = UnitUmrechnen(p1, i, 1, 2, p2)

                        'UnitAufbereiten 1
                        ret = UnitAufbereiten(1, i, p2, Utility_sdecimal, su, dh)

                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If

                    'in Prozent keine Einheitenumrechnung noetig
                    pos = InStr(meld1, "%")
                    If pos > 0 Then
                        einheitk = "%"
                        pw = w2
                        ret = UnitAufbereiten(21, 2, pw, Utility_sdecimal, su, dh)
                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If
                End If
                Utility_Titel = titeldialog
                Utility_Meldung = meld
                Utility_Antwort = MsgBox(Utility_Meldung, stil, Utility_Titel)
                UTILITYDebugAusgabe(TW, "A_MELD=" & Utility_Meldung, 0, 0, 0)
            End If
            '-------------------------------------------------------------------------------
            If (w3 <> MDEF) Then  '--------------------------------------------------------
                'wenn ungleich, also ein wert uebergeben wurde, dann
                'den Platzhalter z.b. "[W3:DT]" ersetzen
                m = InStr(VB.UCase(meld), "[W3")
                ' As for w2, both positions are taken from the text after any w1 and w2
                ' substitutions.
                n = InStr(VB.UCase(meld), "]")
                If ((m > 0) And (n > 0)) Then
                    meld1 = VB.UCase(Mid(meld, m + 1, n - m - 1))
                    'als erstes °C pruefen
                    '°C gefunden
                    pos = InStr(meld1, "°C")
                    If pos > 0 Then
                        p1 = w3
                        UnitBestimmenText(Utility_Sprache, 2, l, einheitk, "")
                        ret = UnitUmrechnen(p1, l, 2, 1, p2)
                        ret = UnitAufbereiten(2, l, p2, Utility_sdecimal, su, dh)
                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If
                    'BAR gefunden
                    pos = InStr(meld1, "BAR")
                    If pos > 0 Then
                        p1 = w3

                        'UnitBestimmenText 1
                        UnitBestimmenText(Utility_Sprache, 1, i, einheitk, "")
                        ret = UnitUmrechnen(p1, i, 1, 2, p2)

                        'UnitAufbereiten 1
                        ret = UnitAufbereiten(1, i, p2, Utility_sdecimal, su, dh)

                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If

                    'in Prozent keine Einheitenumrechnung noetig
                    pos = InStr(meld1, "%")
                    If pos > 0 Then
                        einheitk = "%"
                        pw = w3
                        ret = UnitAufbereiten(21, 2, pw, Utility_sdecimal, su, dh)
                        meld = Mid(meld, 1, m - 1) & RTrim(su) & " " & RTrim(einheitk) & Mid(meld, n + 1)
                    End If
                End If
                ' The final box for w3 shows the text with all three substitutions that were made.
                Utility_Titel = titeldialog
                Utility_Meldung = meld
                Utility_Antwort = MsgBox(Utility_Meldung, stil, Utility_Titel)
                UTILITYDebugAusgabe(TW, "A_MELD=" & Utility_Meldung, 0, 0, 0)
            End If
        End If '-------------------------------------------------------------------------------

        ' The shared wait display is refreshed after the dialogs. Any exception from it is caught
        ' and ignored, so the routine still reaches its exit marker.
        Try
            MyWaitGlobal.Refresh()
        Catch ex As Exception
        End Try

        ' Marks normal completion in the shared position field, replacing the entry marker.
        Utility_ErrPos = "99:A_MELD"

    End Sub

End Module
