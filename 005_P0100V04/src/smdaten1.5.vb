' Fills the form's seat, cap, accessory, material and inlet-flange lists from module-level string
' arrays, checking entries against the build record bau and preselecting the entry that bau
' already stores. Each routine sets Utility_ErrPos before its steps and refills its list between
' BeginUpdate and EndUpdate. Data sits at fixed character positions in each entry, and the leading
' one or two characters act as the code compared with bau. Seats and materials that fail a check
' are reported as lines in RTB1, prefixed with INFO.BMP. Rejected materials and accessories are
' parked in List2_0a and List2_1a and appended back only when bau.form2_BereichSpezial is set.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Drawing.Imaging.ImageLockMode
Imports System.Drawing.Imaging.PixelFormat

Partial Public Class smdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the stored pressure and temperature to unit 1 of groups 1 and 2, hands both to
    ''' Ausdampfung_PA_TE, and then lists every sm_sitz entry whose range in columns 46–49 and 51–54
    ''' contains the converted temperature nWert.
    ''' </summary>
    Private Sub sitz_belegen()
        Dim Sitz As String
        Dim SitzA1, SitzA2, SitzE1, SitzE2 As Single
        Dim sgleich As Boolean
        Dim hWert, nWert As Single
        Dim nii, nix As Integer
        Dim sFehler As String

        Utility_ErrPos = "01:Sitz_Belegen"

        UNITGruppe = 1
        UNITEinheitNeu = 1
        UNITEinheit = bau.form2_u_pansprech
        UNITWert = bau.form2_pansprech
        ' The UNIT* values are shared fields reused by both conversions, so hWert must be copied
        ' before the second call overwrites UNITErgebnis; an MDEF result becomes 0 so later
        ' arithmetic and comparisons get a number.
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then UNITErgebnis = 0
        hWert = UNITErgebnis

        UNITGruppe = 2
        UNITEinheitNeu = 1
        UNITEinheit = bau.form2_u_temp
        UNITWert = bau.form2_temp
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        If UNITErgebnis = MDEF Then UNITErgebnis = 0
        nWert = UNITErgebnis

        Ausdampfung_PA_TE(0, bau.EndAus_te_berechnet, bau.EndAus_pa_berechnet, hWert, nWert)

        SMSitzRange()

        List1_0.BeginUpdate()
        List1_0.Items.Clear()
        For nii = 0 To UBound(sm_sitz)
            ' Mid$ is 1-based and Val returns 0 for blank text, so a field of spaces counts as
            ' zero; for example "-200" and " 400" give the range −200 to 400.
            SitzE2 = Val(Mid$(sm_sitz(nii), 46, 4))
            SitzA2 = Val(Mid$(sm_sitz(nii), 51, 4))
            SitzE1 = Val(Mid$(sm_sitz(nii), 56, 4))
            SitzA1 = Val(Mid$(sm_sitz(nii), 61, 4))
            ' An entry with all four fields zero has no range and is listed without checking the
            ' temperature.
            If SitzE2 = 0 And SitzA2 = 0 And SitzE1 = 0 And SitzA1 = 0 Then
                List1_0.Items.Add(Mid$(sm_sitz(nii), 1, 45))
            Else
                ' Inclusive test on the first pair only; with the range −200 to 400, nWert 400
                ' passes and 450 goes to the else branch, while the second pair (columns 56 and
                ' 61) takes part only in the all-zero test above.
                If nWert >= SitzE2 And nWert <= SitzA2 Then
                    List1_0.Items.Add(Mid$(sm_sitz(nii), 1, 45))
                Else
                    ' A rejected seat is left out of the list and reported in RTB1 as the
                    ' MDIALOG(30, 3) text followed by its first 45 characters, in 8-point Courier
                    ' New.
                    sFehler = MDIALOG(30, 3) & Mid$(sm_sitz(nii), 1, 45)
                    UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                    RTB1.SelectedText = sFehler & vbCr
                End If
            End If
        Next nii
        ' Assigning 0 to a Boolean gives False.
        sgleich = 0
        ' Walks the list by moving SelectedIndex and stops at the first item whose first character
        ' equals bau.EndAus_Seat, so that item stays selected.
        For nix = 0 To List1_0.Items.Count - 1
            List1_0.SelectedIndex = nix
            Sitz = List1_0.SelectedItem.ToString()
            If Mid$(Sitz, 1, 1) = bau.EndAus_Seat Then
                List1_0.SelectedIndex = nix
                sgleich = True
                Exit For
            End If
        Next nix
        ' With no match the first item is selected, but only when the list is not empty.
        If sgleich = False And List1_0.Items.Count > 0 Then List1_0.SelectedIndex = 0
        List1_0.EndUpdate()
    End Sub
    ''' <summary>
    ''' Lists every sm_kappe entry without filtering, then selects the first item whose leading
    ''' character equals bau.EndAus_Cap, or item 0 when none matches.
    ''' </summary>
    Private Sub kappe_belegen()
        Utility_ErrPos = "01:Kappe_Belegen"

        List1_1.BeginUpdate()
        List1_1.Items.Clear()
        Dim sgleich As Boolean
        Dim nii, nix As Integer
        Dim Kappe As String
        For nii = 0 To UBound(sm_kappe)
            List1_1.Items.Add(sm_kappe(nii))
        Next nii
        sgleich = 0
        For nix = 0 To List1_1.Items.Count - 1
            List1_1.SelectedIndex = nix
            Kappe = List1_1.SelectedItem.ToString()
            If Mid$(Kappe, 1, 1) = bau.EndAus_Cap Then
                List1_1.SelectedIndex = nix
                sgleich = True
                Exit For
            End If
        Next nix
        If sgleich = False Then List1_1.SelectedIndex = 0
        List1_1.EndUpdate()
    End Sub
    ''' <summary>
    ''' Shows the eight stored accessory numbers, lists the non-blank sm_sonderheit entries sorted,
    ''' applies the exclusion checks, multi-selects the items that match those numbers, locks as
    ''' many C2_ boxes as there are selected items, and finally loads the eight stored special texts
    ''' and their check flags.
    ''' </summary>
    Private Sub zube_belegen()
        Dim zuber, zubmerker As String
        Dim izube, iloop As Integer
        Dim newzube As String

        Utility_ErrPos = "00:Zube_Belegen"

        LabelZube1.Text = bau.EndAus_ZubehoerNummer1
        LabelZube2.Text = bau.EndAus_ZubehoerNummer2
        LabelZube3.Text = bau.EndAus_ZubehoerNummer3
        LabelZube4.Text = bau.EndAus_ZubehoerNummer4
        LabelZube5.Text = bau.EndAus_ZubehoerNummer5
        LabelZube6.Text = bau.EndAus_ZubehoerNummer6
        LabelZube7.Text = bau.EndAus_ZubehoerNummer7
        LabelZube8.Text = bau.EndAus_ZubehoerNummer8

        Utility_ErrPos = "01:Zube_Belegen"
        List2_1.BeginUpdate()
        List2_1.Items.Clear()
        List2_1a.Items.Clear()
        ' Sorting applies only while Sorted is True; setting it back to False keeps that order,
        ' and items added later (the List2_1a entries) go to the end unsorted.
        List2_1.Sorted = True

        For izube = 0 To UBound(sm_sonderheit)
            newzube = sm_sonderheit(izube)
            If Trim(newzube) <> "" Then List2_1.Items.Add(newzube)
        Next izube

        List2_1.Sorted = False

        Utility_ErrPos = "02:Zube_Belegen"
        ' The list is single-select while SMAusschlussKontrolle runs; after the checks it becomes
        ' multi-select and is cleared, so only the stored accessory numbers end up selected.
        List2_1.SelectionMode = SelectionMode.One
        SMAusschlussKontrolle("ZUBEHOER", RTB1, List2_1, List2_1a)
        ' The bellows exclusion check is skipped when bau.form1_VentilHaube is "B".
        If bau.form1_VentilHaube <> "B" Then SMAusschlussKontrolle("FALTENBALG", RTB1, List2_1, List2_1a)

        List2_1.SelectionMode = SelectionMode.MultiSimple
        List2_1.ClearSelected()
        ' List2_1a, filled or left empty by the checks above, is appended only in the special
        ' range.
        If bau.form2_BereichSpezial = True Then
            For iloop = 0 To List2_1a.Items.Count - 1
                newzube = List2_1a.Items.Item(iloop).ToString
                List2_1.Items.Add(newzube)
            Next iloop
        End If

        Utility_ErrPos = "03:Zube_Belegen"
        ' The code of an item is its first five characters, trimmed; for example "A12  text" gives
        ' "A12" and is selected if any label reads exactly "A12". Labels are not trimmed, and the
        ' GoTo skips the remaining labels once one matches.
        For iloop = 0 To List2_1.Items.Count - 1
            zuber = Trim(Mid$(List2_1.Items.Item(iloop).ToString, 1, 5))
            If LabelZube1.Text = zuber Then
                List2_1.SetSelected(iloop, True)
                GoTo gefunden
            End If
            If LabelZube2.Text = zuber Then
                List2_1.SetSelected(iloop, True)
                GoTo gefunden
            End If
            If LabelZube3.Text = zuber Then
                List2_1.SetSelected(iloop, True)
                GoTo gefunden
            End If
            If LabelZube4.Text = zuber Then
                List2_1.SetSelected(iloop, True)
                GoTo gefunden
            End If
            If LabelZube5.Text = zuber Then
                List2_1.SetSelected(iloop, True)
                GoTo gefunden
            End If
            If LabelZube6.Text = zuber Then
                List2_1.SetSelected(iloop, True)
                GoTo gefunden
            End If
            If LabelZube7.Text = zuber Then
                List2_1.SetSelected(iloop, True)
                GoTo gefunden
            End If
            If LabelZube8.Text = zuber Then
                List2_1.SetSelected(iloop, True)
                GoTo gefunden
            End If
gefunden:
        Next iloop

        List2_1.TopIndex = 0
        List2_1.EndUpdate()

        Utility_ErrPos = "04:Zube_Belegen"
        ' izube is reused to count the selected items.
        izube = 0
        For iloop = 0 To List2_1.Items.Count - 1
            If List2_1.GetSelected(iloop) = True Then
                izube = izube + 1
            End If
        Next iloop

        Utility_ErrPos = "05:Zube_Belegen"
        ' For each selected item one checkbox from C2_0 upward is unchecked and disabled; 3
        ' selections lock C2_0 to C2_2, and counts above 8 have no further box to lock.
        For iloop = 0 To izube - 1
            zubmerker = "C2_" & iloop
            If zubmerker = "C2_0" Then
                C2_0.Checked = False
                C2_0.Enabled = False
            End If
            If zubmerker = "C2_1" Then
                C2_1.Checked = False
                C2_1.Enabled = False
            End If
            If zubmerker = "C2_2" Then
                C2_2.Checked = False
                C2_2.Enabled = False
            End If
            If zubmerker = "C2_3" Then
                C2_3.Checked = False
                C2_3.Enabled = False
            End If
            If zubmerker = "C2_4" Then
                C2_4.Checked = False
                C2_4.Enabled = False
            End If
            If zubmerker = "C2_5" Then
                C2_5.Checked = False
                C2_5.Enabled = False
            End If
            If zubmerker = "C2_6" Then
                C2_6.Checked = False
                C2_6.Enabled = False
            End If
            If zubmerker = "C2_7" Then
                C2_7.Checked = False
                C2_7.Enabled = False
            End If
        Next iloop

        ' Each stored special text is first run through UTILITYUnicode_AufString together with its
        ' Unicode field, then shown trimmed.
        UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit1_Unicode, bau.EndAus_sm_Sonderheit1) : Text2_0.Text = Trim(bau.EndAus_sm_Sonderheit1)
        UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit2_Unicode, bau.EndAus_sm_Sonderheit2) : Text2_1.Text = Trim(bau.EndAus_sm_Sonderheit2)
        UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit3_Unicode, bau.EndAus_sm_Sonderheit3) : Text2_2.Text = Trim(bau.EndAus_sm_Sonderheit3)
        UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit4_Unicode, bau.EndAus_sm_Sonderheit4) : Text2_3.Text = Trim(bau.EndAus_sm_Sonderheit4)
        UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit5_Unicode, bau.EndAus_sm_Sonderheit5) : Text2_4.Text = Trim(bau.EndAus_sm_Sonderheit5)
        UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit6_Unicode, bau.EndAus_sm_Sonderheit6) : Text2_5.Text = Trim(bau.EndAus_sm_Sonderheit6)
        UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit7_Unicode, bau.EndAus_sm_Sonderheit7) : Text2_6.Text = Trim(bau.EndAus_sm_Sonderheit7)
        UTILITYUnicode_AufString(bau.EndAus_sm_Sonderheit8_Unicode, bau.EndAus_sm_Sonderheit8) : Text2_7.Text = Trim(bau.EndAus_sm_Sonderheit8)

        ' The stored flags are applied after the locking above, so a disabled box can still end up
        ' checked.
        If bau.EndAus_sm_iSonderheit1 = True Then C2_0.Checked = True
        If bau.EndAus_sm_iSonderheit2 = True Then C2_1.Checked = True
        If bau.EndAus_sm_iSonderheit3 = True Then C2_2.Checked = True
        If bau.EndAus_sm_iSonderheit4 = True Then C2_3.Checked = True
        If bau.EndAus_sm_iSonderheit5 = True Then C2_4.Checked = True
        If bau.EndAus_sm_iSonderheit6 = True Then C2_5.Checked = True
        If bau.EndAus_sm_iSonderheit7 = True Then C2_6.Checked = True
        If bau.EndAus_sm_iSonderheit8 = True Then C2_7.Checked = True

    End Sub
    ''' <summary>
    ''' Lists the material entries that fit the valve, keeps entry 0 as the first row without
    ''' checks, parks rejected entries in List2_0a, and on a stored-code match fills Label1_0 to
    ''' Label1_10 from Aufbereiten_SM_Materialcode.
    ''' </summary>
    Private Sub mat_belegen()
        Dim iraus As Integer
        Dim sc As String = ""
        Dim srawa As String = "", sMaterialArt As String = "", sMaterialab As String = ""
        Dim siw, spos As Integer
        Dim sW1 As String = "", sW2 As String = "", sW3 As String = "", sW4 As String = "", sW5 As String = ""
        Dim sW6 As String = "", sW7 As String = "", sW8 As String = "", sW9 As String = "", sW10 As String = ""
        Dim sW11 As String = ""
        Dim sFehler As String = ""

        Utility_ErrPos = "01:Mat_Belegen"

        List2_0.BeginUpdate()
        List2_0.Items.Clear()

        List2_0a.Items.Clear()
        For iraus = 0 To UBound(sm_material)
            sc = sm_material(iraus)

            UTILITYStringReplace("{", "", sc)
            UTILITYStringReplace("}", "", sc)

            ' Padding the text before "|" to 60 characters puts "|" at column 61, so the
            ' three-character material type read below always sits at columns 62–64.
            siw = InStr(sc, "|")
            If siw > 0 Then
                srawa = Mid$(Mid$(sc, 1, siw - 1) & Space(60), 1, 60)
                sMaterialab = Mid$(sc, siw)
                sc = srawa & sMaterialab
            End If

            If iraus = 0 Then
                List2_0.Items.Add(sc)
            Else
                If Trim(sc) <> "" Then
                    sMaterialArt = Mid(sc, 62, 3)
                    ' The entry's type must contain bau.form1_VentilHaube; otherwise it is
                    ' rejected with MDIALOG(30, 25), unless its first 60 characters are blank, in
                    ' which case it is dropped without a message.
                    If InStr(sMaterialArt, bau.form1_VentilHaube) > 0 Then
                        srawa = Mid$(sc, 1, 2)
                        ' This is a plain substring search, so code "AB" is accepted if it appears
                        ' anywhere in bau.form1_VentilMatcodeEinsetzbar; an entry that fails is
                        ' parked and reported with MDIALOG(30, 26).
                        spos = InStr(bau.form1_VentilMatcodeEinsetzbar, srawa)
                        If spos > 0 Then
                            List2_0.Items.Add(sc)
                        Else
                            List2_0a.Items.Add(sc)
                            sFehler = MDIALOG(30, 26) & sc
                            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB1.SelectionColor = Color.Black
                            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                            RTB1.SelectedText = sFehler & vbCr
                        End If
                    Else
                        If Trim(Mid$(sc, 1, 60)) <> "" Then
                            List2_0a.Items.Add(sc)
                            sFehler = MDIALOG(30, 25) & sc
                            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                            RTB1.SelectionColor = Color.Black
                            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8)
                            RTB1.SelectedText = sFehler & vbCr
                        End If
                    End If
                End If
            End If
        Next iraus

        If bau.form2_BereichSpezial = True Then
            For iraus = 0 To List2_0a.Items.Count - 1
                sc = List2_0a.Items.Item(iraus).ToString
                List2_0.Items.Add(sc)
            Next iraus
        End If

        Label1_4.ForeColor = Color.Blue

        Dim sgleich As Boolean
        Dim nix As Integer
        sgleich = 0
        ' Matches on the first two characters against bau.EndAus_MatCode; on a match Auslesen("")
        ' runs before Aufbereiten_SM_Materialcode fills sW1 to sW11 for the eleven labels.
        For nix = 0 To List2_0.Items.Count - 1
            List2_0.SelectedIndex = nix
            sc = List2_0.SelectedItem.ToString()
            If Mid$(sc, 1, 2) = bau.EndAus_MatCode Then
                List2_0.SelectedIndex = nix
                sgleich = True
                Auslesen("")

                Aufbereiten_SM_Materialcode("MAT_BELEGEN", bau.EndAus_MatCode, sW1, sW2, sW3, sW4, sW5, sW6, sW7, sW8, sW9, sW10, sW11)

                Label1_0.Text = sW1
                Label1_1.Text = sW2
                Label1_2.Text = sW3
                Label1_3.Text = sW4
                Label1_4.Text = sW5
                Label1_5.Text = sW6
                Label1_6.Text = sW7
                Label1_7.Text = sW8
                Label1_8.Text = sW9
                Label1_9.Text = sW10
                Label1_10.Text = sW11
                Exit For
            End If
        Next nix
        ' Without a match, row 0 (the unchecked first entry) is selected and all eleven labels are
        ' cleared.
        If sgleich = False Then
            List2_0.SelectedIndex = 0
            Label1_0.Text = "" : Label1_1.Text = "" : Label1_2.Text = "" : Label1_3.Text = "" : Label1_4.Text = "" : Label1_5.Text = ""
            Label1_6.Text = "" : Label1_7.Text = "" : Label1_8.Text = "" : Label1_9.Text = "" : Label1_10.Text = ""

        End If
        List2_0.EndUpdate()

    End Sub
    ''' <summary>
    ''' Picks the flange texts from characters of bau.form1_VentilSerieIntern: "GG" at positions 6–7
    ''' wins, giving only sm_eftext_ansi(0); otherwise "API" or "DIN" at positions 3–5 selects the
    ''' non-blank ANSI or DIN texts, and any other value leaves the list empty. For example,
    ''' "00APIGG" yields only the first ANSI text.
    ''' </summary>
    Private Sub eflansch_belegen()
        Dim nii, nix As Integer
        Dim se As String
        Dim sgleich As Boolean

        Utility_ErrPos = "01:EFlansch_Belegen"
        List1_2.BeginUpdate()
        List1_2.Items.Clear()

        If UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
            List1_2.Items.Add(sm_eftext_ansi(0))
        Else
            If UCase(Mid$(bau.form1_VentilSerieIntern, 3, 3)) = "API" Then
                For nii = 0 To UBound(sm_eftext_ansi)
                    If Trim(sm_eftext_ansi(nii)) <> "" Then List1_2.Items.Add(sm_eftext_ansi(nii))
                Next nii
            ElseIf UCase(Mid$(bau.form1_VentilSerieIntern, 3, 3)) = "DIN" Then
                For nii = 0 To UBound(sm_eftext_din)
                    If Trim(sm_eftext_din(nii)) <> "" Then List1_2.Items.Add(sm_eftext_din(nii))
                Next nii
            End If
        End If
        Utility_ErrPos = "02:EFlansch_Belegen"
        ' The same list is passed as both source and target of the exclusion check.
        SMAusschlussKontrolle("EFLANSCH", RTB1, List1_2, List1_2)

        Utility_ErrPos = "03:EFlansch_Belegen"
        sgleich = 0
        For nix = 0 To List1_2.Items.Count - 1
            List1_2.SelectedIndex = nix
            se = List1_2.SelectedItem.ToString()
            ' Preselects the first item whose leading character equals bau.EndAus_FlangeE, else
            ' item 0.
            If Mid$(se, 1, 1) = bau.EndAus_FlangeE Then
                List1_2.SelectedIndex = nix
                sgleich = True
                Exit For
            End If
        Next nix
        If sgleich = False Then List1_2.SelectedIndex = 0
        List1_2.EndUpdate()
    End Sub
End Class
