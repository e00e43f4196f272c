Partial Module P0100_VSEBerechnen

    '###################################################################################
    '#  VSEBlowdown
    '#  sr = "R" : mit Stellring (Schließdruckdifferenz einstellbar, MDIALOG(39, 5))
    '#  sonst    : ohne Stellring (Schließdruckdifferenz <= , MDIALOG(39, 6))
    '#  Werte wie SDINBlowdown; Medium 5 und unbekannte Medien lassen EndAus_blowdown stehen.
    '#
    Public Sub VSEBlowdown(ByVal sr As String)
        Utility_ErrPos = "01:VSEBlowdown"

        If bau.form2_imedium = 1 Or bau.form2_imedium = 2 Or bau.form2_imedium = 3 Then
            If sr = "R" Then
                bau.EndAus_blowdown = 7
            Else
                bau.EndAus_blowdown = 10
            End If
        ElseIf bau.form2_imedium = 4 Or bau.form2_imedium = 6 Then
            If sr = "R" Then
                bau.EndAus_blowdown = 10
            Else
                bau.EndAus_blowdown = 20
            End If
        End If

    End Sub

    '****************************************************************
    '* Ausschlusskontrolle Zubehör / Faltenbalg (wie SDINAusschlussKontrolle)
    '* Entfernte Einträge gehen nach CO1 und werden in RTB gemeldet.
    '****************************************************************
    Public Sub VSEAusschlussKontrolle(ByVal was As String, _
                                   ByVal RTB As RichTextBox, _
                                   ByVal CO As ListBox, _
                                   ByVal CO1 As ListBox)

        Dim txt As String = ""
        Dim marke1 As String = ""
        Dim auspos As Int32
        Dim suchpos As Integer

        Utility_ErrPos = "01:VSEAusschlussKontrolle"

        was = UCase(was)

        ' Für Eintrittsflansch und Zubehör gibt es bei VSE keine Einschränkung.
        If was = "FALTENBALG" Then
NochmalFal:
            Utility_ErrPos = "02:VSEAusschlussKontrolle"
            For auspos = 0 To CO.Items.Count - 1
                Try
                    suchpos = 0
                    CO.SelectedIndex = auspos
                    txt = CO.SelectedItem.ToString
                    marke1 = UCase(Trim(Mid(txt, 81)))
                    ' Ein "*" als achtes Kennzeichen schliesst den Eintrag bei Faltenbalg aus.
                    If Mid(marke1, 8, 1) = "*" Then
                        CO1.Items.Add(txt)
                        CO.Items.RemoveAt(auspos)
                        suchpos = -1
                    End If
                    If suchpos = -1 Then
                        ' Seite 39 hat Zeile 29 frei, daher der gleiche Text von Seite 9.
                        txt = MDIALOG(9, 29) & txt
                        Call UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("Courier New", 8)
                        RTB.SelectedText = txt & vbCr
                        GoTo NochmalFal
                    End If
                Catch
                End Try
            Next auspos
        End If

    End Sub

End Module
