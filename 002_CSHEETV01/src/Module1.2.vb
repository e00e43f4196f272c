' Checks a single form entry against a field descriptor efeld and hands back the formatted value,
' and toggles a result RichTextBox between its normal size and an enlarged size. The first
' character of efeld chooses the handling: an A entry is passed through unchanged. An N entry must
' be numeric and lie within the range and unit encoded later in efeld. Callers read the result
' from fehler (0 = OK, 1 = not numeric, 2 = out of range), Meldung and AusgabeWert.
Option Explicit On

''' <summary>
''' Eingabeprüfung der Formularfelder und das große Ergebnisfeld; CSHEETV01, REPORTV01 und TMODULV01
''' verlinken diese Datei.
''' </summary>
Partial Module Module1

    Public Sub EingabeKontrolle(ByRef fehler As Integer, ByRef Meldung As String, ByVal efeld As String,
                              ByVal EingabeWert As String, ByRef AusgabeWert _
    As String, ByVal ZusatzNachkommaStelle As Integer, Optional ByVal Umrechnen As Integer = -1)

        '*******************************************************************************************************************
        ' efeld                        EingabeWert          AusgabeWert                  Bedeutung  
        ' N = Numeric/R = Text         Eingabe              Berarbeiteter EWert          Prüfung auf Bereich übernehmen
        ' T = Text                     Text                 Text                         Übernahme
        ' L = Liste                    Text                 Text                         Übernahme Listbox
        ' W = Wahl                     0/-1                 0/-1                         Übernahme Checkbox
        ' A = Atlas = Numeric          Eingabe              ModulName Ersetzung          Übernahme
        '
        '*******************************************************************************************************************
        Meldung = ""
        ' AusgabeWert is never cleared, so every early exit leaves the caller's previous value in
        ' place.
        fehler = 0

        '
        '*****************
        ' Wert Leer bleibt
        '*****************
        If EingabeWert = Space(Len(EingabeWert)) Then
            ' An empty entry also counts as blank, because Space(0) is "". It is accepted with
            ' fehler 0 and no change to the value.
            Exit Sub
        End If

        '
        '*****************
        ' Eingabe
        '*****************
        Select Case Mid(efeld, 1, 1)
            Case "A"
                AusgabeWert = EingabeWert
                Exit Sub
            Case Else
        End Select

        '
        '***********************
        ' Initialisierung
        '***********************
        Dim Bereich1 As Single
        Dim Bereich2 As Single
        Dim Unit_Value As Integer
        Dim Unit_Text As Integer
        Dim Unit_s As Single
        Dim Unit_u As Single
        Dim Unit_o As Single
        Dim Unit_i As Integer
        Dim Unit As String
        Dim WertUnten As String
        Dim WertOben As String
        Dim WertAusgabe As String

        '
        '***********************
        ' Bereich holen 
        '***********************
        Bereich1 = Val(Mid(efeld, 3, 10))
        ' The descriptor layout is: characters 3-12 hold the lower bound, 14-23 the upper bound,
        ' 25-26 the unit value code and 28-29 the unit text code. Val turns a missing or
        ' non-numeric section into 0.
        Bereich2 = Val(Mid(efeld, 14, 10))
        Unit_Value = Val(Mid(efeld, 25, 2))
        Unit_Text = Val(Mid(efeld, 28, 2))
        Call UnitBestimmenText(Utility_Sprache, Unit_Value, Unit_Text, Unit, "")

        '
        '***********************
        ' Eingabe auf NUMERIC prüfen
        '***********************
        Dim EWert
        EWert = EingabeWert
        ' Only type N is checked here. Every other type gets through with fehler 0 and AusgabeWert
        ' unchanged.
        If Mid(efeld, 1, 1) = "N" Then
            If IsNumeric(EWert) = False Then
                fehler = 1
                Meldung = UDIALOG(0, 6)
                Exit Sub
            End If
        End If


        '
        '***********************
        ' Bereichsprüfung TEST
        '***********************
        If Mid(efeld, 1, 1) = "N" Then
            Unit_s = EingabeWert
            ' The range is compared against Unit_u and Unit_o as UnitRange leaves them, not
            ' against the raw Bereich1 and Bereich2.
            Unit_i = UnitRange(Unit_Value, Unit_Text, Bereich1, Bereich2, Unit_u, Unit_o)
            If Unit_s < Unit_u Or Unit_s > Unit_o Then
                fehler = 2
                ' An entry of 0 against a positive lower bound gets its own message. Any other
                ' out-of-range entry lists both bounds, formatted in the field's unit.
                If Unit_u > 0 And Unit_s = 0 Then
                    Meldung = UDIALOG(0, 46)
                Else
                    Unit_i = UnitAufbereiten(Unit_Value, Unit_Text, Unit_u, Utility_sdecimal, WertUnten, 0)
                    Unit_i = UnitAufbereiten(Unit_Value, Unit_Text, Unit_o, Utility_sdecimal, WertOben, 0)
                    Meldung = UDIALOG(0, 7) & Utility_NL
                    Meldung = Meldung & WertUnten & " " & Unit & " <> "
                    Meldung = Meldung & WertOben & " " & Unit
                End If
            Else
                ' Only an entry within the range is written back, formatted with
                ' ZusatzNachkommaStelle extra decimal places.
                Unit_i = UnitAufbereiten(Unit_Value, Unit_Text, Unit_s, Utility_sdecimal, WertAusgabe, ZusatzNachkommaStelle)
                AusgabeWert = WertAusgabe
            End If

        Else


        End If
    End Sub

    '------------------------------------------------------------------------------------------------
    ' ButtonErgGross: Ergebnisfeld über das Panel (bis zur Ergebnisleiste) und zurück
    '------------------------------------------------------------------------------------------------
    Public Sub ErgebnisfeldGross(ByVal f As Form, ByVal RTB1 As RichTextBox, ByVal GroupBoxErgebnis As GroupBox)
        ' Static keeps the normal bounds between calls. This one slot is shared by every form that
        ' calls this routine.
        Static bf As Rectangle

        ' Screen updates are locked while the bounds change and released at the end.
        cLockUpdate.LockWindow(f.Handle, True)
        ' Top = 0 marks the enlarged state, so this call restores the saved bounds.
        If RTB1.Top = 0 Then
            RTB1.Bounds = bf
        Else
            bf = RTB1.Bounds
            ' When enlarged, the box spans the parent's full width from the top down to the result
            ' group box.
            RTB1.Bounds = New Rectangle(0, 0, RTB1.Parent.ClientSize.Width, GroupBoxErgebnis.Top)
            RTB1.BringToFront()
        End If
        cLockUpdate.LockWindow(f.Handle, False)
    End Sub

End Module
