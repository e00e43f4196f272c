Option Strict Off
Option Explicit On

Partial Module Module1

    '****************************************************************
    '* Kontrolle Zubehör Aufschweissende (Zubehör 80.0 / 80.1 / 80.2)
    '* Rückgabe zwei Zeichen: Stelle 1 = Eintritt, Stelle 2 = Austritt,
    '* "+" = Schweissende gewählt, "-" = Flansch. 80.0 gilt für beide Seiten.
    '****************************************************************
    Public Sub Kontrolle_S_ZubehoerAufSchweissende(ByRef erg As String)
        Utility_ErrPos = "01:Kontrolle_S_ZubehoerAufSchweissende"
        erg = ZubehoerAufSchweissende()
    End Sub

    ''' <summary>
    ''' Same as the other three wrappers: only the name written to Utility_ErrPos differs, and the
    ''' result comes from ZubehoerAufSchweissende.
    ''' </summary>
    Public Sub Kontrolle_SDIN_ZubehoerAufSchweissende(ByRef erg As String)
        Utility_ErrPos = "01:Kontrolle_SDIN_ZubehoerAufSchweissende"
        erg = ZubehoerAufSchweissende()
    End Sub

    Public Sub Kontrolle_SEP_ZubehoerAufSchweissende(ByRef erg As String)
        Utility_ErrPos = "01:Kontrolle_SEP_ZubehoerAufSchweissende"
        erg = ZubehoerAufSchweissende()
    End Sub

    Public Sub Kontrolle_VSE_ZubehoerAufSchweissende(ByRef erg As String)
        Utility_ErrPos = "01:Kontrolle_VSE_ZubehoerAufSchweissende"
        erg = ZubehoerAufSchweissende()
    End Sub

    ''' <summary>
    ''' Both sides start at "-", so if none of the eight slots holds a matching accessory, the
    ''' result is "--".
    ''' </summary>
    Private Function ZubehoerAufSchweissende() As String
        Dim ein As String = "-"
        Dim aus As String = "-"
        Dim z As String = ""
        Dim i As Integer

        ' A match in any slot sets its side to "+", and no later slot resets it. Example: "80.1"
        ' in slot 2 and "80.2" in slot 5 give "++", the same as a single "80.0". "80.2" alone
        ' gives "-+".
        For i = 1 To 8
            If i = 1 Then z = Trim(bau.EndAus_ZubehoerNummer1)
            If i = 2 Then z = Trim(bau.EndAus_ZubehoerNummer2)
            If i = 3 Then z = Trim(bau.EndAus_ZubehoerNummer3)
            If i = 4 Then z = Trim(bau.EndAus_ZubehoerNummer4)
            If i = 5 Then z = Trim(bau.EndAus_ZubehoerNummer5)
            If i = 6 Then z = Trim(bau.EndAus_ZubehoerNummer6)
            If i = 7 Then z = Trim(bau.EndAus_ZubehoerNummer7)
            If i = 8 Then z = Trim(bau.EndAus_ZubehoerNummer8)
            ' Only the first five trimmed characters are compared, and they must equal the code
            ' exactly, so an entry such as "80.10" matches nothing.
            z = Mid(z, 1, 5)
            If z = "80.0" Or z = "80.1" Then ein = "+"
            If z = "80.0" Or z = "80.2" Then aus = "+"
        Next i

        Return ein & aus
    End Function

    '****************************************************************
    '* AuswahlKontrolle Zubehöre
    '* Wird ein Zubehör gewählt, das eine Seite ändert (Kennzeichen "*" in
    '* Spalte 86 = Eintritt, 87 = Austritt), so werden die anderen gewählten
    '* Zubehöre derselben Seite abgewählt.
    '****************************************************************
    Public Sub AuswahlKontrolle_Zubehoere(ByVal LB As ListBox, ByVal Ist As String)
        Dim i As Integer
        Dim idx As Integer
        Dim eintritt As Boolean
        Dim austritt As Boolean
        Dim txt As String

        Utility_ErrPos = "01:AuswahlKontrolle_Zubehoere"

        ' IndexOf finds the first item equal to Ist. If Ist is not in the list, no selection
        ' changes.
        idx = LB.Items.IndexOf(Ist)
        If idx < 0 Then Exit Sub
        ' Nur ein eben gewählter Eintrag verdrängt andere; beim Abwählen bleibt alles.
        If LB.GetSelected(idx) = False Then Exit Sub

        ' Mid returns an empty string when the text is shorter than the column, so such an entry
        ' counts as unmarked.
        eintritt = (Mid(Ist, 86, 1) = "*")
        austritt = (Mid(Ist, 87, 1) = "*")
        If Not eintritt And Not austritt Then Exit Sub

        Utility_ErrPos = "02:AuswahlKontrolle_Zubehoere"
        For i = 0 To LB.Items.Count - 1
            If i <> idx And LB.GetSelected(i) = True Then
                txt = LB.Items(i).ToString
                ' Only other selected entries that share a marked side are deselected. Example: an
                ' Ist marked only at 86 deselects entries marked at 86, including ones also marked
                ' at 87, and leaves entries marked only at 87 selected.
                If (eintritt And Mid(txt, 86, 1) = "*") Or (austritt And Mid(txt, 87, 1) = "*") Then
                    LB.SetSelected(i, False)
                End If
            End If
        Next i

    End Sub

End Module
