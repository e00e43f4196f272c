' Reads a sectioned text file of drive data for one armature and returns the values through ByRef
' parameters. It scans forward to the {KONSTRUKTION} line and then to the bracketed armature
' header, then collects the K1=, B1=, B2= and AA= lines until the next header. K1, B1 and B2 are
' cut into fixed 10-character fields, and each AA= entry is stored in the next free slot of
' anschlussarmatur and reformatted. GewindeDaten then supplies the diameter d2. The function
' returns 0 on success, and 1 or 2 on a missing section or error; Utility_ErrPos records the
' current step for the error message, and every path ends at label 99, which closes the file.
Option Explicit On
Option Strict Off

Partial Module UtilityAntriebe

    ''' <summary>
    ''' The caller sizes anschlussarmatur, and every slot is cleared first. Its length caps how many
    ''' AA= entries can be held.
    ''' </summary>
    Private Function DatenGA25x(ByVal TW As TextWriterTraceListener, ByVal Woher As String, ByVal Was As String, ByVal ADADatei As String, ByVal ArmaturText As String, ByVal ArmaturADA As String, ByRef dLi As Single, ByRef ZetaSitz As Single, ByRef tsSTD As Single, ByRef Gewinde As String, ByRef dPi As Single, ByRef dPa As Single, ByRef lp As Single, ByRef dm As Single, ByRef Keilwinkel As Single, ByRef AHandrad As Single, ByRef dDurch As Single, ByRef Hub As Single, ByRef WSTNRS As String, ByRef lKo As Single, ByRef lKu As Single, ByRef anschlussarmatur() As String) As Integer

        'Daten aus Antriebsdatei lesen
        Dim ADA As Integer
        Dim TextZeile As String
        Dim ArmaturSuche As String
        Dim BereichKONSTRUKTION As Integer
        Dim BereichARMATUR As Integer
        Dim S As Integer
        Dim TByte As Single

        Dim K1 As String
        Dim B1 As String
        Dim B2 As String

        Dim TS As Integer
        Dim ArmaturTS As String
        Dim SCH_N As Single

        Dim ArmaturText1 As String
        Dim ArmaturText2 As String

        Dim DZeta As Single
        Dim dbGAx As Single

        Dim dDG As Single
        Dim dage As Single
        Dim ddi As Single
        Dim de As Single
        Dim dk As Single
        Dim dGD As Single
        Dim DRC As Single
        Dim DRF As Single
        Dim dot As Single
        Dim ds As Single

        Utility.Utility_ErrPos = "01:DatenGA25x"

        'Rückgabeparameter initialisieren
        DatenGA25x = 0

        ' Woher and Was are passed ByVal, so upper-casing them affects only the copies handed on
        ' to GewindeDaten.
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))
        ' Assigning Nothing to a Single sets it to 0, so outputs stay 0 when a field is missing.
        dLi = Nothing
        ZetaSitz = Nothing
        tsSTD = Nothing
        Gewinde = ""
        dPi = Nothing
        dPa = Nothing
        lp = Nothing
        dm = Nothing
        Keilwinkel = Nothing
        AHandrad = Nothing
        DZeta = Nothing
        Hub = Nothing
        WSTNRS = ""
        lKo = Nothing
        lKu = Nothing

        ' Clearing every slot lets the AA= handling below find the first empty slot.
        For S = 0 To UBound(anschlussarmatur)
            anschlussarmatur(S) = ""
        Next S

        Utility.Utility_ErrPos = "02:DatenGA25x"
        Try
            '******
            ArmaturSuche = "[" + ArmaturADA + "]"
            ' These Integers hold False (0) or True (-1), which Option Strict Off allows.
            BereichKONSTRUKTION = False
            BereichARMATUR = False

            'Datei öffnen
            ADA = FreeFile()
            FileOpen(ADA, ADADatei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Utility.Utility_ErrPos = "03:DatenGA25x"
            ' The loop stops right after the {KONSTRUKTION} line, so the armature search below
            ' covers only lines after it.
            While Not EOF(ADA)
                'Bis zur Konstruktion lesen
                TextZeile = UCase(Trim(LineInput(ADA)))
                If Trim(TextZeile) = "{KONSTRUKTION}" Then
                    BereichKONSTRUKTION = True
                End If
                If BereichKONSTRUKTION = True Then Exit While
            End While

            Utility.Utility_ErrPos = "04:DatenGA25x"
            ' If {KONSTRUKTION} was never found, EOF is already reached and this loop does not
            ' run.
            While Not EOF(ADA)
                'Bis zur Armatur lesen
                TextZeile = UCase(Trim(LineInput(ADA)))
                If Trim(TextZeile) = ArmaturSuche Then
                    BereichARMATUR = True
                End If
                If BereichARMATUR = True Then Exit While
            End While

            Utility.Utility_ErrPos = "05:DatenGA25x"
            ' A missing {KONSTRUKTION} returns 1, a missing armature section 2.
            If BereichKONSTRUKTION = True And BereichARMATUR = True Then
                'Bis zum nächsten Abschnitt lesen und suchen
                While Not EOF(ADA)
                    ' A key that appears more than once keeps its last value.
                    TextZeile = UCase(Trim(LineInput(ADA)))
                    If Mid(TextZeile, 1, 3) = "K1=" Then K1 = Mid(TextZeile, 4)
                    If Mid(TextZeile, 1, 3) = "B1=" Then B1 = Mid(TextZeile, 4)
                    If Mid(TextZeile, 1, 3) = "B2=" Then B2 = Mid(TextZeile, 4)

                    ' The first slot whose trimmed text is empty takes the entry. With slots "X",
                    ' "" and "", TS becomes 1. If every slot is filled, TS passes UBound and the
                    ' write raises an error, which the Catch below turns into return code 1.
                    If Mid(TextZeile, 1, 3) = "AA=" Then
                        TS = LBound(anschlussarmatur)
                        For S = LBound(anschlussarmatur) To UBound(anschlussarmatur)
                            If Trim(anschlussarmatur(S)) <> "" Then
                                TS = TS + 1
                            Else
                                Exit For
                            End If
                        Next S

                        anschlussarmatur(TS) = Mid(TextZeile, 4)
                    End If

                    ' A line starting with [ or { begins the next section and ends the armature
                    ' block.
                    If Mid(TextZeile, 1, 1) = "[" Or Mid(TextZeile, 1, 1) = "{" Then Exit While
                End While
            ElseIf BereichKONSTRUKTION <> True Then
                DatenGA25x = 1
                GoTo 99
            Else
                DatenGA25x = 2
                GoTo 99
            End If
        Catch ex As Exception
            ' The message joins the UDIALOG texts, the error number and text, and the step stored
            ' in Utility_ErrPos.
            Utility.Utility_Titel = UDIALOG(0, 0) + " [" + Utility.Utility_ErrPos + "]"
            Utility.Utility_Meldung = UDIALOG(0, 9) + Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung + (LTrim(Str(Err.Number))) & " : " & ErrorToString(Err.Number) + Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung + ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)

            DatenGA25x = 1
            GoTo 99
        End Try

        Utility.Utility_ErrPos = "06:DatenGA25x"
        Try
            ' Val reads only the leading number of each 10-character column. A blank column gives
            ' 0.
            dLi = Val(Mid$(K1, 1, 10))           'Stellungslänge
            ZetaSitz = Val(Mid$(K1, 11, 10))     'Zeta im Sitz
            tsSTD = Val(Mid$(K1, 21, 10))        'Schließstellung

            Gewinde = Trim(Mid$(B1, 1, 10))         'Gewindebuchsengröße
            dPi = Val(Mid$(B1, 11, 10))          'd2 PTFE
            dPa = Val(Mid$(B1, 21, 10))          'd1 PTFE
            lp = Val(Mid$(B1, 31, 10))           'lp
            dm = Val(Mid$(B1, 41, 10))           'dm
            Keilwinkel = Val(Mid$(B1, 51, 10))   'Keilwinkel
            AHandrad = Val(Mid$(B1, 61, 10))     'Handradhubausgleich
            ' DZeta is used only in the GA254 case below.
            DZeta = Val(Mid$(B1, 71, 10))     'Durchmesser d1
            Hub = Val(Mid$(B1, 81, 10))          'Hub

            WSTNRS = Trim(Mid$(B2, 1, 10))          'WST-Nr
            lKo = Val(Mid$(B2, 11, 10))          'lKo
            lKu = Val(Mid$(B2, 21, 10))          'lKu

            'Anschlussarmatur splitten und Beschreibung zusammensetzen.
            For S = LBound(anschlussarmatur) To UBound(anschlussarmatur)
                ArmaturText1 = ""
                ArmaturText2 = ""
                If Trim(anschlussarmatur(S)) <> "" Then
                    ' For an entry whose first 20 characters are "ABCDEFGHIJKLMNOPQRST" followed
                    ' by "PN16", the result is "ABCDEFGHIJKL(PN)1".
                    ArmaturText1 = Mid$(anschlussarmatur(S), 1, 20)  'Beschreibung
                    ArmaturText2 = Trim(Mid$(anschlussarmatur(S), 21)) 'Flanschausführung

                    anschlussarmatur(S) = Mid$(ArmaturText1, 1, 12) + "(" + Mid$(ArmaturText2, 1, 2) + ")" + Mid$(ArmaturText2, 3, 1)
                End If
            Next S

        Catch ex As Exception
            Utility.Utility_Titel = UDIALOG(0, 0) + " [" + Utility.Utility_ErrPos + "]"
            Utility.Utility_Meldung = UDIALOG(0, 9) + Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung + (LTrim(Str(Err.Number))) & " : " & ErrorToString(Err.Number) + Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung + ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)

            ' Parsing errors return 2, the same code as a missing armature section.
            DatenGA25x = 2
            GoTo 99
        End Try

        ' GewindeDaten gets an empty ArmaturTS and two fixed fits of 0.15. Of its outputs, only
        ' dDG is used here.
        Utility.Utility_ErrPos = "07:DatenGA25x"
        'Berechnung von d1, d2 und dk
        ArmaturTS = ""
        'Übergangspassung zwischen Spindel und Buchse
        TByte = 0.15
        'Übergangspassung zwischen Druckstück und Buchse
        SCH_N = 0.15
        'Durchmesser d2 und d1
        GewindeDaten(TW, Woher, Was, ArmaturTS, Gewinde, dPi, TByte, SCH_N, dbGAx, dDG, dage, ddi, de, dk, dGD, DRC, DRF, dot, ds)

        Utility.Utility_ErrPos = "08:DatenGA25x"
        ' Texts starting with GA254 take d1 from column 71 of B1 and force Keilwinkel to 0. All
        ' others take d2 from GewindeDaten and keep the parsed Keilwinkel.
        If Mid$(ArmaturText, 1, 5) = "GA254" Then
            dDurch = DZeta    'Durchmesser d1
            Keilwinkel = 0
        Else
            dDurch = dDG 'Durchmesser d2
            Keilwinkel = Keilwinkel  'Kopie
        End If

        DatenGA25x = 0

99:
        'Sicherheitshalber ALLE Dateien schließen
        Utility.Utility_ErrPos = "99:DatenGA25x"
        ' The early returns jump here too. Any error from FileClose is ignored so the return code
        ' stays as set.
        Try
            FileClose(ADA)
        Catch
        End Try

        Exit Function

    End Function
End Module
