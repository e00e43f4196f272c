' Fills a form's material list and E-flange list from the arrays sep_material and sep_eftext, then
' preselects the entry whose code matches the value stored in bau. Material lines are filtered by
' form1_VentilSchweissende, form1_VentilHaube and form1_VentilMatcodeEinsetzbar. Lines that are
' refused go to List2_0a and get an info line in RTB1. Each method wraps its work in
' BeginUpdate/EndUpdate, and sets Utility_ErrPos at each stage to mark how far it got.
Option Explicit On
Option Infer Off

Partial Public Class sepdaten1
    Inherits System.Windows.Forms.Form

    Private Sub mat_belegen()
        Dim MATAUSGANG, text1, text2 As String
        Dim i, l, tmp_wert As Integer

        ' tmp_wert first holds the upper bound of sep_material, and later serves as a found flag,
        ' where 0 means not found and -1 means found.
        tmp_wert = UBound(sep_material)
        Utility_ErrPos = "01:Mat_Belegen"
        List2_0.BeginUpdate()
        List2_0.Items.Clear()
        List2_0a.Items.Clear()
        For i = 0 To tmp_wert
            MATAUSGANG = sep_material(i)
            UTILITYStringReplace("{", "", MATAUSGANG)
            UTILITYStringReplace("}", "", MATAUSGANG)

            ' The text before the first "|" is padded or cut to 60 columns, so "|" always lands at
            ' column 61. For example, "05 X|ABC" becomes "05 X", then 56 spaces, then "|ABC", and
            ' Mid(...,62,3) then reads "ABC".
            l = InStr(MATAUSGANG, "|")

            ' The first two characters are the material code, and some codes are skipped depending
            ' on form1_VentilSchweissende.
            If Trim(UCase(bau.form1_VentilSchweissende)) = "SE" Then
                text1 = Mid(MATAUSGANG, 1, 2)
                If text1 = "05" Or text1 = "06" Or text1 = "07" Or text1 = "08" Then
                    Continue For
                End If
            End If

            If Trim(UCase(bau.form1_VentilSchweissende)) = "SEE" Then
                text1 = Mid(MATAUSGANG, 1, 2)
                If text1 = "15" Or text1 = "16" Or text1 = "17" Or text1 = "18" Then
                    Continue For
                End If
            End If

            If l > 0 Then
                text1 = Mid(Mid(MATAUSGANG, 1, l - 1) + Space(60), 1, 60)
                text2 = Mid(MATAUSGANG, l)
                MATAUSGANG = text1 + text2
            End If
            ' Element 0 is added without any filtering, even when it is blank.
            If i = 0 Then
                List2_0.Items.Add(MATAUSGANG)
            Else
                If Trim(MATAUSGANG) = "" Then Continue For

                If InStr(Mid(MATAUSGANG, 62, 3), bau.form1_VentilHaube) > 0 Then
                    text1 = Mid(MATAUSGANG, 1, 2)
                    ' InStr is a plain substring search, so the two-character code counts as
                    ' allowed wherever it occurs inside form1_VentilMatcodeEinsetzbar.
                    l = InStr(bau.form1_VentilMatcodeEinsetzbar, text1)
                    If l > 0 Then
                        List2_0.Items.Add(MATAUSGANG)
                    Else
                        List2_0a.Items.Add(MATAUSGANG)
                        ' A refused line is prefixed with an MDIALOG text and written to RTB1
                        ' after an info bitmap. It uses Courier New 8 so that its padded columns
                        ' line up.
                        MATAUSGANG = MDIALOG(33, 26) + MATAUSGANG
                        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                        RTB1.SelectionColor = Color.Black
                        RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                        RTB1.SelectedText = MATAUSGANG + vbCr
                    End If

                Else
                    ' Lines whose first 60 columns are blank are dropped without any message.
                    If Trim(Mid(MATAUSGANG, 1, 60)) <> "" Then
                        List2_0a.Items.Add(MATAUSGANG)
                        MATAUSGANG = MDIALOG(33, 25) + MATAUSGANG
                        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                        RTB1.SelectionColor = Color.Black
                        RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                        RTB1.SelectedText = MATAUSGANG + vbCr
                    End If
                End If
            End If
        Next

        ' In special mode, the refused entries are appended to the main list so they can still be
        ' chosen.
        If bau.form2_BereichSpezial = True Then
            '   SPEZIAL Wartungs Klemmen einfügen 
            For i = 0 To List2_0a.Items.Count - 1
                MATAUSGANG = List2_0a.Items(i).ToString
                List2_0.Items.Add(MATAUSGANG)
            Next
        End If

        Label1_4.ForeColor = Color.Blue

        tmp_wert = 0
        ' Each item is read by selecting it. The first item whose code equals bau.EndAus_MatCode
        ' stays selected, and the labels are filled from the sep_wcode row with that code's
        ' numeric value, so "07" reads row 7.
        For i = 0 To List2_0.Items.Count - 1
            List2_0.SelectedIndex = i
            MATAUSGANG = List2_0.SelectedItem.ToString
            If Mid(MATAUSGANG, 1, 2) = bau.EndAus_MatCode Then
                List2_0.SelectedIndex = i
                tmp_wert = -1

                Label1_0.Text = sep_wcode(CInt(Val(bau.EndAus_MatCode)), 0)
                Label1_1.Text = sep_wcode(CInt(Val(bau.EndAus_MatCode)), 1)
                Label1_2.Text = sep_wcode(CInt(Val(bau.EndAus_MatCode)), 2)
                Label1_3.Text = ""
                Label1_4.Text = ""
                Label1_5.Text = ""

                Exit For
            End If
        Next
        ' When no item matches, the first item is selected and all labels are cleared.
        If tmp_wert = 0 Then
            List2_0.SelectedIndex = 0

            Label1_0.Text = ""
            Label1_1.Text = ""
            Label1_2.Text = ""
            Label1_3.Text = ""
            Label1_4.Text = ""
            Label1_5.Text = ""
        End If

        List2_0.EndUpdate()

    End Sub

    Private Sub eflansch_belegen()

        Dim AUSGABE_EF As String
        Dim i, j, tmp_wert As Integer

        Utility_ErrPos = "01:EFlansch_Belegen"
        List1_2.BeginUpdate()
        List1_2.Items.Clear()
        tmp_wert = UBound(sep_eftext)
        For i = 0 To tmp_wert
            ' Blank entries are skipped, but the untrimmed text is what gets added.
            AUSGABE_EF = Trim(sep_eftext(i))
            If AUSGABE_EF <> "" Then
                List1_2.Items.Add(sep_eftext(i))
            End If
        Next
        Utility_ErrPos = "02:EFlansch_Belegen"
        ' SEPAusschlussKontrolle runs before preselection, so the search below sees the list as
        ' that call leaves it.
        SEPAusschlussKontrolle("EFLANSCH", RTB1, List1_2, List1_2)

        Utility_ErrPos = "03:EFlansch_Belegen"
        j = 0
        For i = 0 To List1_2.Items.Count - 1
            List1_2.SelectedIndex = i
            AUSGABE_EF = List1_2.SelectedItem.ToString
            ' E-flange entries are matched on their first character only, against
            ' bau.EndAus_FlangeE.
            If Mid(AUSGABE_EF, 1, 1) = bau.EndAus_FlangeE Then
                List1_2.SelectedIndex = i
                j = -1
                Exit For
            End If
        Next
        If j = 0 Then
            List1_2.SelectedIndex = 0
        End If
        List1_2.EndUpdate()
    End Sub

End Class
