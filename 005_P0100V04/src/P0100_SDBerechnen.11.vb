' Fills lookup tables, maps numeric pressure classes to padded label text, and filters option
' lists by moving or dropping entries that the valve settings held in the shared bau record rule
' out. The Belegen routines do one of two things. Called with a table name, they seed the global
' sdin_class or sdin_ds array. Otherwise they translate an inlet and outlet class number into
' ByRef strings. The exclusion routines read the valve configuration from bau, walk a ListBox, and
' log each removed entry into a RichTextBox with an info bitmap and a text from MDIALOG.
' SDINAusschlussKontrolle1_ANSI instead checks the assembled accessory numbers against the
' s_sonderheit rows and reports the outcome through erg, and every routine writes its name into
' the shared Utility_ErrPos on entry.
Option Strict Off
Option Explicit On

Imports ADLabelEx.LabelEx

Module P0100_SDBerechnen

#Region "SDINClassBelegen"
    ''' <summary>
    ''' Called with woher = "SDIN_CLASS", it only seeds four rows of the shared sdin_class table,
    ''' indexed by the class number itself, and leaves both ByRef outputs untouched. With any other
    ''' woher, class_e and class_a become four-character labels, e.g. 2500 gives "2500" and 150
    ''' gives "150 " with a trailing blank. A class other than 150, 300, 2500 or 999 leaves its
    ''' output as the caller passed it.
    ''' </summary>
    Public Sub SDINClassBelegen(ByVal woher As String, ByVal class_e As Single, ByVal class_a As Single, ByRef klass_e As String, ByRef klass_a As String)
        Utility_ErrPos = "01:SDINClassBelegen"

        ' Upper-casing and trimming let callers pass "sdin_class " or "SDIN_1" alike.
        woher = Trim(UCase(woher))

        If woher = "SDIN_CLASS" Then
            ' The array index doubles as the lookup key, so sdin_class needs an upper bound of at
            ' least 2500 or these assignments throw.
            sdin_class(150) = "  01  150"
            sdin_class(300) = "  03  300"
            sdin_class(2500) = "  25 2500"
            sdin_class(999) = "  XX  XXX"
            ' Table seeding and label conversion exclude each other: the jump to ende1 skips every
            ' assignment to klass_e and klass_a.
            GoTo ende1
        End If

        ' class_e is a Single compared for exact equality, so only whole values hit; 150.5 matches
        ' no line and keeps the incoming klass_e.
        If class_e = 150 Then klass_e = "150 "
        If class_e = 300 Then klass_e = "300 "
        If class_e = 2500 Then klass_e = "2500"
        If class_e = 999 Then klass_e = "XX  "

        If class_a = 150 Then klass_a = "150 "
        If class_a = 300 Then klass_a = "300 "
        If class_a = 2500 Then klass_a = "2500"
        If class_a = 999 Then klass_a = "XX  "
        ' For "SDIN_1" the same four mappings run again, so the outputs end identical to those of
        ' the general block above.
        If woher = "SDIN_1" Then

            If class_e = 150 Then klass_e = "150 "
            If class_e = 300 Then klass_e = "300 "
            If class_e = 2500 Then klass_e = "2500"
            If class_e = 999 Then klass_e = "XX  "

            If class_a = 150 Then klass_a = "150 "
            If class_a = 300 Then klass_a = "300 "
            If class_a = 2500 Then klass_a = "2500"
            If class_a = 999 Then klass_a = "XX  "
        End If
        '--------------------------------------------------------------------
ende1:

    End Sub
#End Region

#Region "SDINPNBelegen"
    ''' <summary>
    ''' Works like SDINClassBelegen. "SDIN_DS" seeds the shared sdin_ds table and returns, while any
    ''' other woher turns class_e and class_a into three-character, right-aligned labels in pn_e and
    ''' pn_a. Neighbouring codes collapse onto one label, e.g. 24, 25 and 26 all give " 25" and 159
    ''' gives "160". Codes outside the listed set leave the ByRef output unchanged.
    ''' </summary>
    Public Sub SDINPNBelegen(ByVal woher As String, ByVal class_e As Single, ByVal class_a As Single, ByRef pn_e As String, ByRef pn_a As String)
        Utility_ErrPos = "01:SDINPNBelegen"

        woher = Trim(UCase(woher))

        If woher = "SDIN_DS" Then
            ' Each row starts with the three-digit code, then the label that code maps to below,
            ' then the standard text; sdin_ds needs an upper bound of at least 999.
            sdin_ds(6) = "006   6 DIN EN 1092-1"
            sdin_ds(10) = "010  10 DIN EN 1092-1"
            sdin_ds(11) = "011  10 DIN EN 1092-1"
            sdin_ds(16) = "016  16 DIN EN 1092-1"
            sdin_ds(17) = "017  16 DIN EN 1092-1"
            sdin_ds(24) = "024  25 DIN EN 1092-1"
            sdin_ds(25) = "025  25 DIN EN 1092-1"
            sdin_ds(26) = "026  25 DIN EN 1092-1"
            sdin_ds(39) = "039  40 DIN EN 1092-1"
            sdin_ds(40) = "040  40 DIN EN 1092-1"
            sdin_ds(41) = "041  40 DIN EN 1092-1"
            sdin_ds(62) = "062  63 DIN EN 1092-1"
            sdin_ds(63) = "063  63 DIN EN 1092-1"
            sdin_ds(64) = "064  63 DIN EN 1092-1"
            sdin_ds(100) = "100 100 DIN EN 1092-1"
            sdin_ds(101) = "101 100 DIN EN 1092-1"
            sdin_ds(159) = "159 160 DIN EN 1092-1"
            sdin_ds(160) = "160 160 DIN EN 1092-1"
            sdin_ds(250) = "250 250 DIN EN 1092-1"
            sdin_ds(320) = "320 320 DIN EN 1092-1"
            sdin_ds(400) = "400 400 DIN EN 1092-1"
            sdin_ds(999) = "XXX XXX xxx xx xxxx-x"
            ' Returns without writing pn_e or pn_a.
            GoTo ende
        End If

        ' Each value matches at most one of these exact Single comparisons, so the order of the
        ' lines does not change the result.
        If class_e = 6 Then pn_e = "  6"
        If class_e = 10 Then pn_e = " 10"
        If class_e = 11 Then pn_e = " 10"
        If class_e = 16 Then pn_e = " 16"
        If class_e = 17 Then pn_e = " 16"
        If class_e = 24 Then pn_e = " 25"
        If class_e = 25 Then pn_e = " 25"
        If class_e = 26 Then pn_e = " 25"
        If class_e = 39 Then pn_e = " 40"
        If class_e = 40 Then pn_e = " 40"
        If class_e = 41 Then pn_e = " 40"
        If class_e = 62 Then pn_e = " 63"
        If class_e = 63 Then pn_e = " 63"
        If class_e = 64 Then pn_e = " 63"
        If class_e = 100 Then pn_e = "100"
        If class_e = 101 Then pn_e = "100"
        If class_e = 159 Then pn_e = "160"
        If class_e = 160 Then pn_e = "160"
        If class_e = 250 Then pn_e = "250"
        If class_e = 320 Then pn_e = "320"
        If class_e = 400 Then pn_e = "400"
        If class_e = 999 Then pn_e = "XXX"

        If class_a = 6 Then pn_a = "  6"
        If class_a = 10 Then pn_a = " 10"
        If class_a = 11 Then pn_a = " 10"
        If class_a = 16 Then pn_a = " 16"
        If class_a = 17 Then pn_a = " 16"
        If class_a = 24 Then pn_a = " 25"
        If class_a = 25 Then pn_a = " 25"
        If class_a = 26 Then pn_a = " 25"
        If class_a = 39 Then pn_a = " 40"
        If class_a = 40 Then pn_a = " 40"
        If class_a = 41 Then pn_a = " 40"
        If class_a = 62 Then pn_a = " 63"
        If class_a = 63 Then pn_a = " 63"
        If class_a = 64 Then pn_a = " 63"
        If class_a = 100 Then pn_a = "100"
        If class_a = 101 Then pn_a = "100"
        If class_a = 159 Then pn_a = "160"
        If class_a = 160 Then pn_a = "160"
        If class_a = 250 Then pn_a = "250"
        If class_a = 320 Then pn_a = "320"
        If class_a = 400 Then pn_a = "400"
        If class_a = 999 Then pn_a = "XXX"

        ' For "SDIN_1" the 62 to 64 and 999 cases are assigned again with the same labels, so the
        ' result equals that of the general block.
        If woher = "SDIN_1" Then

            If class_e = 62 Then pn_e = " 63"
            If class_e = 63 Then pn_e = " 63"
            If class_e = 64 Then pn_e = " 63"
            If class_e = 999 Then pn_e = "XXX"

            If class_a = 62 Then pn_a = " 63"
            If class_a = 63 Then pn_a = " 63"
            If class_a = 64 Then pn_a = " 63"
            If class_a = 999 Then pn_a = "XXX"
        End If

ende:
    End Sub
#End Region

#Region "SDINSitzRange"
    ''' <summary>
    ''' Rewrites rows 0 to 5 of the shared sdin_sitz table in place. Each row keeps its first 45
    ''' characters and gets four fields of four characters, each closed by a bar, e.g. row 2 ends in
    ''' " -40|+145|  +1|+150|". A row shorter than 45 characters is kept whole by Mid, so its fields
    ''' begin before column 46. A second call gives the same rows, since only the part after column
    ''' 45 is replaced.
    ''' </summary>
    Public Sub SDINSitzRange()
        Utility_ErrPos = "01:SDINSitzRange"

        sdin_sitz(0) = Mid(sdin_sitz(0), 1, 45) & "   0|   0|   0|   0|"
        sdin_sitz(1) = Mid(sdin_sitz(1), 1, 45) & "   0|   0|   0|   0|"
        sdin_sitz(2) = Mid(sdin_sitz(2), 1, 45) & " -40|+145|  +1|+150|"
        sdin_sitz(3) = Mid(sdin_sitz(3), 1, 45) & " -40|+130|  +1|+150|"
        sdin_sitz(4) = Mid(sdin_sitz(4), 1, 45) & " -15|+200|  +1|+150|"
        sdin_sitz(5) = Mid(sdin_sitz(5), 1, 45) & "   0|+300|  +1|+150|"

    End Sub
#End Region

#Region "_blowdown"
    ''' <summary>
    ''' Sets bau.EndAus_blowdown from the medium code in bau.form2_imedium and the sr flag. Media 1
    ''' to 3 give 7 when sr is "R" and 10 otherwise, while media 4 and 6 give 10 or 20. Medium 5 and
    ''' any code outside 1 to 6 leave the earlier value in place. sr is compared case-sensitively
    ''' and untrimmed, so "r" takes the non-R branch.
    ''' </summary>
    Public Sub SDINBlowdown(ByVal sr As String)
        Utility_ErrPos = "01:SDINBlowdown"

        If bau.form2_imedium = 1 Then   'Kondensat
            If sr = "R" Then
                bau.EndAus_blowdown = 7
            Else
                bau.EndAus_blowdown = 10
            End If
            GoTo ende
        End If
        If bau.form2_imedium = 2 Then   'Hochdruckdampf
            If sr = "R" Then
                bau.EndAus_blowdown = 7
            Else
                bau.EndAus_blowdown = 10
            End If
            GoTo ende
        End If
        If bau.form2_imedium = 3 Then    'Hochdruckheissdampf
            If sr = "R" Then
                bau.EndAus_blowdown = 7
            Else
                bau.EndAus_blowdown = 10
            End If
            GoTo ende
        End If
        If bau.form2_imedium = 4 Then   ' Heisswasser
            If sr = "R" Then
                bau.EndAus_blowdown = 10
            Else
                bau.EndAus_blowdown = 20
            End If
            GoTo ende
        End If

        ' No value is written for this medium; the jump only ends the checks.
        If bau.form2_imedium = 5 Then   'Luft
            GoTo ende
        End If
        If bau.form2_imedium = 6 Then   ' Gas
            If sr = "R" Then
                bau.EndAus_blowdown = 10
            Else
                bau.EndAus_blowdown = 20
            End If
            GoTo ende
        End If

ende:

    End Sub
#End Region

#Region "SDINAusschlussKontrolle_ANSI"
    ''' <summary>
    ''' Filters the ListBox CO for the section named by was, using the hood, pressure-stage and SKB
    ''' codes from bau. Items are read by selecting each index in turn, which also moves CO's
    ''' visible selection. Each removed item is logged into RTB as the info bitmap, then a dialog
    ''' text plus the item text in 8-point Courier New. Accessory and bellows items are also
    ''' appended to CO1, while inlet-flange items are dropped without a copy.
    ''' </summary>
    Public Sub SDINAusschlussKontrolle_ANSI(ByVal was As String, _
                                   ByVal RTB As RichTextBox, _
                                   ByVal CO As ListBox, _
                                   ByVal CO1 As ListBox)
        Utility_ErrPos = "01:SDINAusschlussKontrolle_ANSI"

        Dim txt As String
        Dim marke1 As String
        Dim auspos As Integer
        Dim suchpos As Integer
        Dim ELS, HAU, DS As String

        ' was is upper-cased but not trimmed, so "Zubehoer" works while surrounding blanks make
        ' every section test fail and nothing is filtered.
        was = UCase(was)

        ELS = Trim(bau.form1_VentilHaube)
        DS = Trim(bau.form1_VentilDS)
        HAU = Trim(bau.form1_VentilSKB)
        '------------------------------------------------------------------------------------- 1
        '
        ' Y-Ventil nur Class 150
        '
        '-------------------------------------------------------------------------------------
        If was = "EFLANSCH" Then

            ' Only pressure stage "01" triggers this filter; any other DS leaves CO untouched in
            ' this section.
            If DS = "01" Then

NochmalEls:
                Utility_ErrPos = "02:SDINAusschlussKontrolle_ANSI"
                ' After each removal, the jump back to NochmalEls restarts the scan at index 0,
                ' because RemoveAt shifts the following items down and the For bound was taken
                ' from the old count. The scan ends once a full pass removes nothing.
                For auspos = 0 To CO.Items.Count - 1
                    ' Any exception while reading or removing an item is swallowed, and the loop
                    ' goes on with the next index.
                    Try
                        auspos = auspos
                        suchpos = 0
                        CO.SelectedIndex = auspos
                        txt = CO.SelectedItem.ToString
                        ' Only the first character decides: items starting with 2, 3, 6 or 7 are
                        ' removed, e.g. "300 ..." goes and "150 ..." stays.
                        If Mid(txt, 1, 1) = "2" Then
                            CO.Items.RemoveAt(auspos)
                            suchpos = -1
                        ElseIf Mid(txt, 1, 1) = "3" Then
                            CO.Items.RemoveAt(auspos)
                            suchpos = -1
                        ElseIf Mid(txt, 1, 1) = "6" Then
                            CO.Items.RemoveAt(auspos)
                            suchpos = -1
                        ElseIf Mid(txt, 1, 1) = "7" Then
                            CO.Items.RemoveAt(auspos)
                            suchpos = -1
                        End If
                        If suchpos = -1 Then
                            ' The logged line is MDIALOG(9, 4) directly followed by the removed
                            ' item's text, and vbCr ends the RTB line.
                            txt = MDIALOG(9, 4) & txt
                            Call UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB.SelectionColor = Color.Black
                            RTB.SelectionFont = New Font("Courier New", 8)
                            RTB.SelectedText = txt & vbCr
                            GoTo NochmalEls
                        End If
                    Catch
                    End Try
                Next auspos
            End If
        End If
        '------------------------------------------------------------------------------------- 2
        '
        ' Zubehör >C   Rohrwelle
        '
        '-------------------------------------------------------------------------------------
        If was = "ZUBEHOER" Then

NochmalZub:
            Utility_ErrPos = "03:SDINAusschlussKontrolle_ANSI"
            ' Same restart-from-zero scan: items whose first five characters are "144.0" move from
            ' CO to CO1 when the hood code is "C"; with any other hood code they stay.
            For auspos = 0 To CO.Items.Count - 1
                Try
                    auspos = auspos
                    suchpos = 0
                    CO.SelectedIndex = auspos
                    txt = CO.SelectedItem.ToString
                    marke1 = Mid(txt, 1, 5)
                    If marke1 = "144.0" Then
                        If ELS = "C" Then
                            CO1.Items.Add(txt)
                            CO.Items.RemoveAt(auspos)
                            suchpos = -1
                        End If
                        ' This check sits inside the "144.0" branch, so only those items can
                        ' trigger a log line and a restart.
                        If suchpos = -1 Then
                            txt = MDIALOG(9, 29) & txt
                            Call UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB.SelectionColor = Color.Black
                            RTB.SelectionFont = New Font("Courier New", 8)
                            RTB.SelectedText = txt & vbCr
                            GoTo NochmalZub
                        End If
                    End If
                Catch
                End Try
            Next auspos

NochmalVaq:
            '------------------------------------------------------------------------------------- 3
            '
            ' Zubehör Vakuumventil
            '
            '-------------------------------------------------------------------------------------
            Utility_ErrPos = "04:SDINAusschlussKontrolle_ANSI"
            ' Items starting "812.0" move to CO1 only when DS is "01". With another stage, the
            ' pass reads every entry without changing the list.
            For auspos = 0 To CO.Items.Count - 1
                Try
                    auspos = auspos
                    suchpos = 0
                    CO.SelectedIndex = auspos
                    txt = CO.SelectedItem.ToString
                    marke1 = Mid(txt, 1, 5)
                    If marke1 = "812.0" And DS = "01" Then
                        CO1.Items.Add(txt)
                        CO.Items.RemoveAt(auspos)
                        suchpos = -1
                    End If
                    If suchpos = -1 Then
                        txt = MDIALOG(9, 29) & txt
                        Call UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("Courier New", 8)
                        RTB.SelectedText = txt & vbCr
                        GoTo NochmalVaq
                    End If
                Catch
                End Try
            Next auspos

NochmalVas:
            '------------------------------------------------------------------------------------- 3
            '
            ' Zubehör Vakuumsitzkontrolle
            '
            '-------------------------------------------------------------------------------------
            Utility_ErrPos = "05:SDINAusschlussKontrolle_ANSI"
            ' Same rule for items starting "812.2". The three accessory scans run in order, each
            ' to completion, on the list the previous scan left.
            For auspos = 0 To CO.Items.Count - 1
                Try
                    auspos = auspos
                    suchpos = 0
                    CO.SelectedIndex = auspos
                    txt = CO.SelectedItem.ToString
                    marke1 = Mid(txt, 1, 5)
                    If marke1 = "812.2" And DS = "01" Then
                        CO1.Items.Add(txt)
                        CO.Items.RemoveAt(auspos)
                        suchpos = -1
                    End If
                    If suchpos = -1 Then
                        txt = MDIALOG(9, 29) & txt
                        Call UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("Courier New", 8)
                        RTB.SelectedText = txt & vbCr
                        GoTo NochmalVas
                    End If
                Catch
                End Try
            Next auspos

        End If
        '------------------------------------------------------------------------------------- 1
        '
        ' 1 ds   2 Material   3 Temperatur   10 Sonderheit
        '
        '-------------------------------------------------------------------------------------
        Utility_ErrPos = "06:SDINAusschlussKontrolle_ANSI"

        If was = "FALTENBALG" Then
NochmalFal:
            Utility_ErrPos = "07:SDINAusschlussKontrolle_ANSI"
            For auspos = 0 To CO.Items.Count - 1
                Try
                    auspos = auspos
                    suchpos = 0
                    CO.SelectedIndex = auspos
                    txt = CO.SelectedItem.ToString
                    marke1 = UCase(Trim(Mid(txt, 81)))
                    ' The bellows mark lies past column 80. The text from character 81 on is
                    ' trimmed and upper-cased, and its eighth character must be "*", e.g. a tail
                    ' "abcdefg*" moves the item. Because of the Trim, leading blanks in the tail
                    ' shift which original column is tested, and items of 80 characters or fewer
                    ' never match.
                    If Mid(marke1, 8, 1) = "*" Then
                        CO1.Items.Add(txt)
                        CO.Items.RemoveAt(auspos)
                        suchpos = -1
                    End If
                    If suchpos = -1 Then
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
#End Region

#Region "SDINAusschlussKontrolle"
    ''' <summary>
    ''' Non-ANSI variant of the filter above, with the same restart scan and RTB logging but dialog
    ''' texts from MDIALOG(34, 29). Its inlet-flange section does nothing, and its accessory section
    ''' adds a second rule based on the SKB code and the inlet class.
    ''' </summary>
    Public Sub SDINAusschlussKontrolle(ByVal was As String, _
                                   ByVal RTB As RichTextBox, _
                                   ByVal CO As ListBox, _
                                   ByVal CO1 As ListBox)

        Dim txt As String = ""
        Dim marke1 As String = ""
        Dim auspos As Int32
        Dim suchpos As Integer
        Dim CLA_E As String = ""
        Dim ELS, SKB As String

        Utility_ErrPos = "01:SDINAusschlussKontrolle"

        was = UCase(was)

        ELS = ""
        SKB = ""

        ELS = Trim(bau.form1_VentilHaube)
        CLA_E = Trim(bau.form1_VentilClass_E)
        SKB = Trim(bau.form1_VentilSKB)
        '------------------------------------------------------------------------------------- 1
        '
        ' Y-Ventil nur Class 150
        '
        '-------------------------------------------------------------------------------------
        Utility_ErrPos = "02:SDINAusschlussKontrolle"

        ' The "EFLANSCH" branch is empty, so that call returns with CO and CO1 unchanged.
        If was = "EFLANSCH" Then

        End If
        '------------------------------------------------------------------------------------- 2
        '
        ' Zubehör >C   Rohrwelle
        '
        '-------------------------------------------------------------------------------------
        If was = "ZUBEHOER" Then

NochmalZub:
            Utility_ErrPos = "03:SDINAusschlussKontrolle"
            For auspos = 0 To CO.Items.Count - 1
                Try
                    auspos = auspos
                    suchpos = 0
                    CO.SelectedIndex = auspos
                    txt = CO.SelectedItem.ToString
                    marke1 = Mid(txt, 1, 5)
                    If marke1 = "144.0" Then
                        If ELS = "C" Then
                            CO1.Items.Add(txt)
                            CO.Items.RemoveAt(auspos)
                            suchpos = -1
                        ElseIf SKB = "D" Or SKB = "E" Then
                            ' When the hood is not "C", an SKB code of "D" or "E" moves "144.0"
                            ' items only for the inlet class texts 159, 160, 250, 320 or 400. For
                            ' example, SKB "D" with class "100" keeps the item. The class is
                            ' compared as trimmed text, so "0160" does not match.
                            If CLA_E = "159" Or _
                               CLA_E = "160" Or _
                               CLA_E = "250" Or _
                               CLA_E = "320" Or _
                               CLA_E = "400" Then
                                CO1.Items.Add(txt)
                                CO.Items.RemoveAt(auspos)
                                suchpos = -1
                            End If
                        End If
                        If suchpos = -1 Then
                            txt = MDIALOG(34, 29) & txt
                            Call UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB.SelectionColor = Color.Black
                            RTB.SelectionFont = New Font("Courier New", 8)
                            RTB.SelectedText = txt & vbCr
                            GoTo NochmalZub
                        End If
                    End If
                Catch
                End Try
            Next auspos
        End If
        '------------------------------------------------------------------------------------- 1
        '
        ' 1 ds   2 Material   3 Temperatur   10 Sonderheit
        '
        '-------------------------------------------------------------------------------------
        Utility_ErrPos = "06:SDINAusschlussKontrolle"

        If was = "FALTENBALG" Then
NochmalFal:
            Utility_ErrPos = "07:SDINAusschlussKontrolle"
            For auspos = 0 To CO.Items.Count - 1
                Try
                    auspos = auspos
                    suchpos = 0
                    CO.SelectedIndex = auspos
                    txt = CO.SelectedItem.ToString
                    marke1 = UCase(Trim(Mid(txt, 81)))
                    ' Same tail test as in the ANSI variant: character 8 of the trimmed,
                    ' upper-cased text from column 81 on must be "*".
                    If Mid(marke1, 8, 1) = "*" Then
                        CO1.Items.Add(txt)
                        CO.Items.RemoveAt(auspos)
                        suchpos = -1
                    End If
                    If suchpos = -1 Then
                        txt = MDIALOG(34, 29) & txt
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
#End Region

#Region "SDINAusschlussKontrolle1_ANSI"
    ''' <summary>
    ''' Checks whether any assembled accessory number is flagged in the s_sonderheit table for the
    ''' given flange side, and returns "TRUE" or "FALSE" in erg. For "EFLANSCH", a match also raises
    ''' a critical message box with MDIALOG(9, 30), the matched row's text and SWert. For
    ''' "AFLANSCH", only erg is set, and any other was leaves erg as the caller passed it.
    ''' </summary>
    Public Sub SDINAusschlussKontrolle1_ANSI(ByVal was As String, _
                                             ByVal SWert As String, _
                                             ByRef erg As String)

        Utility_ErrPos = "01:SDINAusschlussKontrolle1_ANSI"

        Dim txt As String
        Dim mar, mar0 As Integer

        Dim tmp, tmp2, anschluss1, anschluss2 As String
        Dim neueNummer As String

        Dim marke, marke1, marke2, marke3 As Integer
        Dim auspos As Integer
        Dim Z1, Z2, Z3, Z4, Z5, Z6, Z7, Z8 As String

        was = UCase(was)
        '
        ' *********************************************************************************************
        ' * erst einmal die Zubehöre zusammenbauen und sonderröstige Werkstoffe finden und entsprechend
        ' * ersetzen
        ' *********************************************************************************************
        '
        anschluss1 = Trim(bau.EndAus_FlangeE)
        anschluss2 = Trim(bau.EndAus_FlangeA)

        ' The eight trimmed accessory numbers are joined with single blanks into one search string
        ' in tmp; empty slots still add their blank.
        Z1 = Trim(bau.EndAus_ZubehoerNummer1)
        Z2 = Trim(bau.EndAus_ZubehoerNummer2)
        Z3 = Trim(bau.EndAus_ZubehoerNummer3)
        Z4 = Trim(bau.EndAus_ZubehoerNummer4)
        Z5 = Trim(bau.EndAus_ZubehoerNummer5)
        Z6 = Trim(bau.EndAus_ZubehoerNummer6)
        Z7 = Trim(bau.EndAus_ZubehoerNummer7)
        Z8 = Trim(bau.EndAus_ZubehoerNummer8)
        '
        ' Zubehöre zusammenbauen
        '
        tmp = Z1 & " " & Z2 & " " & Z3 & " " & Z4 & " " & Z5 & " " & Z6 & " " & Z7 & " " & Z8
        ' Character positions within each s_sonderheit row: 82 holds the "J" flag, 86 the
        ' inlet-flange mark and 87 the outlet-flange mark.
        marke = 82
        marke1 = 83
        marke2 = 84
        mar = 85
        mar0 = 86
        marke3 = 87
        '------------------------------------------------------------------------------------- 1
        '
        ' PCV   nur  1  3  4  6   C  D  E
        '
        '-------------------------------------------------------------------------------------
        If was = "EFLANSCH" Then

            tmp2 = ""
            erg = "FALSE"
            ' A missing or "0" inlet connection ends the check with erg "FALSE" and no message.
            If anschluss1 = "" Then GoTo tagElsTest
            If anschluss1 = "0" Then GoTo tagElsTest


            ' Rows are scanned from the top, and the scan stops at the first row with "J" at 82
            ' and "*" at 86 whose trimmed first five characters occur in the accessory string.
            ' InStr is a substring test, so a number "812" also hits an accessory "812.0".
            For auspos = 0 To UBound(s_sonderheit)
                ' tmp2 is cleared for each row, so only the row that triggers Exit For leaves a
                ' value behind.
                tmp2 = ""
                If Mid(s_sonderheit(auspos), marke, 1) = "J" Then
                    If Mid(s_sonderheit(auspos), mar0, 1) = "*" Then
                        neueNummer = Trim(Mid(s_sonderheit(auspos), 1, 5))
                        If InStr(tmp, neueNummer) > 0 Then
                            tmp2 = neueNummer
                            Exit For
                        End If
                    End If
                End If
            Next auspos

            ' The second scan fetches the text for the matched number: the first row whose trimmed
            ' first five characters equal it, cut to 80 characters and trimmed. If no such row
            ' exists, the bare number is reported.
            If tmp2 <> "" Then
                txt = ""
                For auspos = 0 To UBound(s_sonderheit)
                    If Trim(Mid(s_sonderheit(auspos), 1, 5)) = tmp2 Then
                        txt = Trim(Mid(s_sonderheit(auspos), 1, 80))
                        Exit For
                    End If
                Next auspos
                If txt <> "" Then tmp2 = txt
                erg = "TRUE"

                ' Utility_Titel, Utility_Meldung and Utility_Antwort are shared globals, so the
                ' title, the text and the button pressed stay readable after return.
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(9, 30) & Utility_NL & tmp2 & Utility_NL & SWert

                Utility_Antwort = MsgBox(Utility_Meldung, _
                         MsgBoxStyle.Critical, _
                         Utility_Titel)

tagElsTest:
            End If

        End If
        '------------------------------------------------------------------------------------- 2
        '
        ' PCV  nicht 0 04
        '
        '-------------------------------------------------------------------------------------
        If was = "AFLANSCH" Then

            tmp2 = ""
            erg = "FALSE"

            ' Only an empty outlet connection skips the check; unlike the inlet side, "0" is still
            ' tested.
            If anschluss2 = "" Then GoTo tagAelsTest


            ' Same first-match search as on the inlet side, but the mark is read from position 87.
            For auspos = 0 To UBound(s_sonderheit)
                tmp2 = ""
                If Mid(s_sonderheit(auspos), marke, 1) = "J" Then
                    If Mid(s_sonderheit(auspos), marke3, 1) = "*" Then
                        neueNummer = Trim(Mid(s_sonderheit(auspos), 1, 5))
                        If InStr(tmp, neueNummer) > 0 Then
                            tmp2 = neueNummer
                            Exit For
                        End If
                    End If
                End If
            Next auspos

            If tmp2 <> "" Then
                txt = ""
                For auspos = 0 To UBound(s_sonderheit)
                    If Trim(Mid(s_sonderheit(auspos), 1, 5)) = tmp2 Then
                        txt = Trim(Mid(s_sonderheit(auspos), 1, 80))
                        Exit For
                    End If
                Next auspos
                If txt <> "" Then tmp2 = txt
                ' Here a match only sets erg and shows no message, so any report is left to the
                ' caller.
                erg = "TRUE"
tagAelsTest:
            Else
            End If

        Else
        End If
    End Sub
#End Region

End Module
