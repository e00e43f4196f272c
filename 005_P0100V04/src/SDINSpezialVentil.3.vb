' Fills the special-valve dialog from the current `bau` record. First it fills the pick lists for
' inlet and outlet nominal size, flange type, cap and seat from global tables, and the ANSI flag
' `iAnsi` decides which tables are used. Then, page by page, each field shows the special value
' stored in `bau` when that value is nonblank after trimming. Otherwise the field gets a default
' taken from the form data, the geometry values or the `DRUCKDIALOG` texts. The accessory check
' fills `sKontrolle`, and its "+" or "-" characters replace some of those defaults with "?", "..."
' or "-" for the inlet or outlet side.
Partial Public Class SDINSpezialVentil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is set to True before any other work and is never reassigned, so a caller that
    ''' gets a return value always gets True.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean

        Dim Suchtext1 As String = ""
        Dim Suchtext2 As String
        Dim sDummy2 As String = ""

        Dim s41 As String
        Dim s42 As String
        Dim s43 As String
        Dim s44 As String
        Dim s45 As String
        Dim s46 As String
        Dim s47 As String
        Dim s48 As String
        Dim s49 As String
        Dim s50 As String

        Dim s51 As String
        Dim s52 As String
        Dim s53 As String
        Dim s54 As String
        Dim s55 As String
        Dim s56 As String
        Dim s57 As String
        Dim s58 As String

        Dim sKontrolle As String

        Dim iu As Integer
        Dim io As Integer
        Dim idx As Integer

        ' The position marker is "01" here and "99" on the last step, so a marker still reading
        ' "01" shows the method stopped before it finished.
        Utility.Utility_ErrPos = "01:FormMitWertenBelegen"

        FormMitWertenBelegen = True

        woher = Trim(woher.ToUpper)

        'Zubehöruntersuchungg Eingangsseite
        sKontrolle = ""
        ' The call fills `sKontrolle`. Later steps compare it with "++", "+-" and "-+". They read
        ' its first character for the inlet side (E) and its second for the outlet side (A), as
        ' the class fields on page 3 show.
        Kontrolle_SDIN_ZubehoerAufSchweissende(sKontrolle)

        ' Both nominal-size lists are rebuilt from row 7 of `MDIALOG`. ANSI reads columns 150–165
        ' and 170–185, and SDIN reads 110–125 and 126–141, so each list gets up to 16 entries.
        ' Entries that are blank after trimming are skipped.
        Combo2.Items.Clear()
        Combo3.Items.Clear()

        If iAnsi = -1 Then
            'ANSI
            For idx = 150 To 165
                Suchtext1 = Trim(MDIALOG(7, idx))
                If Suchtext1 <> "" Then Combo2.Items.Add(Suchtext1)
            Next
            For idx = 170 To 185
                Suchtext1 = Trim(MDIALOG(7, idx))
                If Suchtext1 <> "" Then Combo3.Items.Add(Suchtext1)
            Next
        Else
            'SDIN
            For idx = 110 To 125
                Suchtext1 = Trim(MDIALOG(7, idx))
                If Suchtext1 <> "" Then Combo2.Items.Add(Suchtext1)
            Next
            For idx = 126 To 141
                Suchtext1 = Trim(MDIALOG(7, idx))
                If Suchtext1 <> "" Then Combo3.Items.Add(Suchtext1)
            Next
        End If

        ' Any nonzero activation flag ticks `Check1`. `GroupBox1` and `ToolBarButton2` can be used
        ' only while it is ticked.
        Check1.Checked = bau.EndAus_SpezialVentilAktiviert <> 0
        If Check1.Checked = True Then
            GroupBox1.Enabled = True
            ToolBarButton2.Enabled = True
        Else
            GroupBox1.Enabled = False
            ToolBarButton2.Enabled = False
        End If


        ' The flange-type lists start at index 1, so element 0 of each array is never offered. A
        ' blank entry is skipped, but a kept entry is added untrimmed.
        Combo4.Items.Clear()
        Combo5.Items.Clear()
        If iAnsi = -1 Then
            'ANSI
            io = UBound(sdin_eftext_ANSI)
            For iu = 1 To io
                Suchtext2 = Trim(sdin_eftext_ANSI(iu))
                If Suchtext2 <> "" Then Combo4.Items.Add(sdin_eftext_ANSI(iu))
            Next
            io = UBound(sdin_aftext_ANSI)
            For iu = 1 To io
                Suchtext2 = Trim(sdin_aftext_ANSI(iu))
                If Suchtext2 <> "" Then Combo5.Items.Add(sdin_aftext_ANSI(iu))
            Next
        Else
            'SDIN
            io = UBound(sdin_eftext)
            For iu = 1 To io
                Suchtext2 = Trim(sdin_eftext(iu))
                If Suchtext2 <> "" Then Combo4.Items.Add(sdin_eftext(iu))
            Next
            io = UBound(sdin_aftext)
            For iu = 1 To io
                Suchtext2 = Trim(sdin_aftext(iu))
                If Suchtext2 <> "" Then Combo5.Items.Add(sdin_aftext(iu))
            Next
        End If


        ' Unlike the other lists, the cap list adds every element from index 1 upward, including
        ' blank ones.
        Combo6.Items.Clear()

        io = UBound(sdin_kappe)
        For iu = 1 To io
            Combo6.Items.Add(sdin_kappe(iu))
        Next

        Combo7.Items.Clear()
        io = UBound(sdin_sitz)
        For iu = 1 To io
            ' Only the first 45 characters of each seat text go into the list. A longer stored or
            ' default seat text set later therefore matches no list item exactly.
            Combo7.Items.Add(Mid(sdin_sitz(iu), 1, 45))
        Next


        'Seite 1
        'Menge
        Utility.UTILITYUnicode_AufString(bau.SP_VentilMenge_Unicode, bau.SP_VentilMenge)
        ' Each field is read only after its Unicode conversion call. A value that is blank after
        ' trimming counts as "no special value stored" for the display step below.
        s41 = Trim(bau.SP_VentilMenge)

        'Serie
        Utility.UTILITYUnicode_AufString(bau.SP_VentilSerie_Unicode, bau.SP_VentilSerie)
        s42 = Trim(bau.SP_VentilSerie)

        'Haube
        Utility.UTILITYUnicode_AufString(bau.SP_VentilHaube_Unicode, bau.SP_VentilHaube)
        s43 = Trim(bau.SP_VentilHaube)

        'Ausführung
        Utility.UTILITYUnicode_AufString(bau.SP_VentilAusfuehrung_Unicode, bau.SP_VentilAusfuehrung)
        ' `s57` holds the design type here. It is shown before `s57` is reused for the C dimension
        ' and then the outlet class, so this display must stay ahead of those reassignments.
        s57 = Trim(bau.SP_VentilAusfuehrung)

        'ClassE
        Utility.UTILITYUnicode_AufString(bau.SP_VentilClass_E_Unicode, bau.SP_VentilClass_E)
        s44 = Trim(bau.SP_VentilClass_E)

        'SKB
        Utility.UTILITYUnicode_AufString(bau.SP_VentilSKB_Unicode, bau.SP_VentilSKB)
        s45 = Trim(bau.SP_VentilSKB)

        'Stellring
        Utility.UTILITYUnicode_AufString(bau.SP_StellringGewaehlt_Unicode, bau.SP_StellringGewaehlt)
        s46 = Trim(bau.SP_StellringGewaehlt)

        'DNE
        Utility.UTILITYUnicode_AufString(bau.SP_VentilDNE_Unicode, bau.SP_VentilDNE)
        s47 = Trim(bau.SP_VentilDNE)

        'DNA
        Utility.UTILITYUnicode_AufString(bau.SP_VentilDNA_Unicode, bau.SP_VentilDNA)
        s48 = Trim(bau.SP_VentilDNA)

        'Sitz
        Utility.UTILITYUnicode_AufString(bau.SP_Seat_Unicode, bau.SP_Seat)
        s49 = Trim(bau.SP_Seat)

        'Kappe
        Utility.UTILITYUnicode_AufString(bau.SP_Cap_Unicode, bau.SP_Cap)
        s50 = Trim(bau.SP_Cap)

        'FlanscheinE
        Utility.UTILITYUnicode_AufString(bau.SP_FlangeE_Unicode, bau.SP_FlangeE)
        s51 = Trim(bau.SP_FlangeE)


        ' Each field uses a pair of mutually exclusive tests. A blank stored value shows the
        ' default from the `form1_` or `EndAus_` field, and a nonblank one shows the stored text
        ' untrimmed.
        If s41 = "" Then
            Text1_0.Text = bau.form1_VentilMenge
        End If
        If s41 <> "" Then
            Text1_0.Text = bau.SP_VentilMenge
        End If

        If s42 = "" Then
            Text1_1.Text = bau.form1_VentilSerie
        End If
        If s42 <> "" Then
            Text1_1.Text = bau.SP_VentilSerie
        End If

        If s43 = "" Then
            Text1_2.Text = bau.form1_VentilHaube
        End If
        If s43 <> "" Then
            Text1_2.Text = bau.SP_VentilHaube
        End If

        If s57 = "" Then
            Text1_11.Text = bau.form1_VentilAusfuehrung
        End If
        If s57 <> "" Then
            Text1_11.Text = bau.SP_VentilAusfuehrung
        End If

        If s44 = "" Then
            Text1_3.Text = bau.form1_VentilClass_E
            ' With no stored class, a "+" anywhere in `sKontrolle` (inlet or outlet) replaces the
            ' default class with "...".
            If InStr(sKontrolle, "+", CompareMethod.Binary) > 0 Then Text1_3.Text = "..."
        End If


        If s44 <> "" Then
            Text1_3.Text = bau.SP_VentilClass_E
        End If


        If s45 = "" Then
            Text1_4.Text = bau.form1_VentilSKB
        End If
        If s45 <> "" Then
            Text1_4.Text = bau.SP_VentilSKB
        End If

        If s46 = "" Then
            Text1_7.Text = bau.EndAus_StellringGewaehlt
        End If
        If s46 <> "" Then
            Text1_7.Text = bau.SP_StellringGewaehlt
        End If

        If s47 = "" Then
            ' The combo text is set directly, so a default size that is not in the list built
            ' above is still shown.
            Combo2.Text = Trim(bau.form1_VentilDNE)
        End If
        If s47 <> "" Then
            Combo2.Text = bau.SP_VentilDNE
        End If

        If s48 = "" Then
            Combo3.Text = Trim(bau.form1_VentilDNA)
        End If
        If s48 <> "" Then
            Combo3.Text = bau.SP_VentilDNA
        End If

        If s49 = "" Then
            Text1_8.Text = Trim(bau.EndAus_Seat)
        End If

        If s49 <> "" Then
            Text1_8.Text = bau.SP_Seat
        End If

        If s50 = "" Then
            Text1_9.Text = Trim(bau.EndAus_Cap)
        End If

        If s50 <> "" Then
            Text1_9.Text = bau.SP_Cap
        End If

        If s51 = "" Then
            Text1_10.Text = Trim(bau.EndAus_FlangeE)
        End If

        If s51 <> "" Then
            Text1_10.Text = bau.SP_FlangeE
        End If

        'Seite 2
        Utility.UTILITYUnicode_AufString(bau.SP_Abmasse_A_inch_Unicode, bau.SP_Abmasse_A_inch)
        ' The same `s51`–`s58` variables are reused for page 2. They now hold the dimension and
        ' weight fields, so `s51` here no longer refers to the inlet flange.
        s51 = Trim(bau.SP_Abmasse_A_inch)

        Utility.UTILITYUnicode_AufString(bau.SP_Abmasse_B_inch_Unicode, bau.SP_Abmasse_B_inch)
        s52 = Trim(bau.SP_Abmasse_B_inch)

        Utility.UTILITYUnicode_AufString(bau.SP_Abmasse_C_inch_Unicode, bau.SP_Abmasse_C_inch)
        s53 = Trim(bau.SP_Abmasse_C_inch)

        Utility.UTILITYUnicode_AufString(bau.SP_Abmasse_Gewicht_Lbs_Unicode, bau.SP_Abmasse_Gewicht_Lbs)
        s54 = Trim(bau.SP_Abmasse_Gewicht_Lbs)


        Utility.UTILITYUnicode_AufString(bau.SP_Abmasse_A_mm_Unicode, bau.SP_Abmasse_A_mm)
        s55 = Trim(bau.SP_Abmasse_A_mm)

        Utility.UTILITYUnicode_AufString(bau.SP_Abmasse_B_mm_Unicode, bau.SP_Abmasse_B_mm)
        s56 = Trim(bau.SP_Abmasse_B_mm)

        Utility.UTILITYUnicode_AufString(bau.SP_Abmasse_C_mm_Unicode, bau.SP_Abmasse_C_mm)
        s57 = Trim(bau.SP_Abmasse_C_mm)

        Utility.UTILITYUnicode_AufString(bau.SP_Abmasse_Gewicht_kg_Unicode, bau.SP_Abmasse_Gewicht_kg)
        s58 = Trim(bau.SP_Abmasse_Gewicht_kg)


        'Texte anzeigen lassen:
        If s51 = "" Then
            Suchtext1 = LTrim(bau.Geometrie_baumass_a_z)
            ' The inch dimension loses its leading blanks and is then passed through the
            ' replacement of "." with " " before display.
            Utility.UTILITYStringReplace(".", " ", Suchtext1)
            ' Both matching values start with "+", so the "?" set first is always replaced by
            ' `baumass_as_z`. For example, "+-" gives "?" and then the first-character test picks
            ' the `as_z` dimension.
            If sKontrolle = "++" Or sKontrolle = "+-" Then
                Suchtext1 = "?"
                If Mid(sKontrolle, 1, 1) = "+" Then Suchtext1 = LTrim(bau.Geometrie_baumass_as_z)
            End If
            Text2_0.Text = Suchtext1
        End If
        If s51 <> "" Then
            Text2_0.Text = bau.SP_Abmasse_A_inch
        End If

        If s52 = "" Then
            Suchtext1 = LTrim(bau.Geometrie_baumass_b_z)
            Utility.UTILITYStringReplace(".", " ", Suchtext1)
            ' The B dimension shows "?" when the outlet side has a "+", as in "++" or "-+". The
            ' inlet-only case "+-" keeps the computed value.
            If sKontrolle = "++" Or sKontrolle = "-+" Then
                Suchtext1 = "?"
            End If
            Text2_1.Text = Suchtext1
        End If
        If s52 <> "" Then
            Text2_1.Text = bau.SP_Abmasse_B_inch
        End If

        If s53 = "" Then
            Suchtext1 = LTrim(bau.Geometrie_baumass_c_z)
            Utility.UTILITYStringReplace(".", " ", Suchtext1)
            Text2_2.Text = Suchtext1
        End If
        If s53 <> "" Then
            Text2_2.Text = bau.SP_Abmasse_C_inch
        End If


        If s54 = "" Then
            ' The "####.0" format has no leading zero, so 12.34 lb shows "12.3" and 0.5 lb shows
            ' ".5". The `MDEF` value is blanked instead of formatted.
            Suchtext1 = Format((bau.Geometrie_masse_lbs), "####.0")
            If bau.Geometrie_masse_lbs = MDEF Then Suchtext1 = ""
            Text2_4.Text = Suchtext1
        End If
        If s54 <> "" Then
            Text2_4.Text = bau.SP_Abmasse_Gewicht_Lbs
        End If

        If s55 = "" Then
            ' This is the metric counterpart of the inch A dimension. For "++" and "+-" the "?" is
            ' always replaced by the `baumass_as_m` value, formatted with two decimals.
            Suchtext1 = Format((bau.Geometrie_baumass_a_m), "####.00")
            If sKontrolle = "++" Or sKontrolle = "+-" Then
                Suchtext1 = "?"
                If Mid(sKontrolle, 1, 1) = "+" Then Suchtext1 = Format((bau.Geometrie_baumass_as_m), "####.00")
            End If
            Text2_5.Text = Suchtext1
        End If
        If s55 <> "" Then
            Text2_5.Text = bau.SP_Abmasse_A_mm
        End If

        If s56 = "" Then
            Suchtext1 = Format((bau.Geometrie_baumass_b_m), "####.00")
            ' The outlet-side "?" is undone when the form design type is "T". The B dimension is
            ' then formatted again, so "T" always shows the number.
            If sKontrolle = "++" Or sKontrolle = "-+" Then
                Suchtext1 = "?"
            End If
            If bau.form1_VentilAusfuehrung = "T" Then
                Suchtext1 = Format((bau.Geometrie_baumass_b_m), "####.00")
            End If
            Text2_6.Text = Suchtext1
        End If
        If s56 <> "" Then
            Text2_6.Text = bau.SP_Abmasse_B_mm
        End If

        If s57 = "" Then
            ' `s57` now holds the metric C dimension, which was reassigned on page 2, not the
            ' design type from page 1.
            Suchtext1 = Format((bau.Geometrie_baumass_c_m), "####.00")
            Text2_7.Text = Suchtext1
        End If

        If s57 <> "" Then
            Text2_7.Text = bau.SP_Abmasse_C_mm
        End If


        If s58 = "" Then
            ' Unlike the pound weight, the kilogram weight is formatted without a check against
            ' `MDEF`.
            Suchtext1 = Format((bau.Geometrie_masse_kg), "####.0")
            Text2_9.Text = Suchtext1
        End If
        If s58 <> "" Then
            Text2_9.Text = bau.SP_Abmasse_Gewicht_kg
        End If


        'Seite 3
        Utility.UTILITYUnicode_AufString(bau.SP_Anschluss_E_Anschlussart_Unicode, bau.SP_Anschluss_E_Anschlussart)
        ' The variables are reused a third time. Page 3 holds the connection type, size, class and
        ' flange type, with `s51`–`s54` for the inlet and `s55`–`s58` for the outlet.
        s51 = Trim(bau.SP_Anschluss_E_Anschlussart)

        Utility.UTILITYUnicode_AufString(bau.SP_Anschluss_E_Nennweite_Unicode, bau.SP_Anschluss_E_Nennweite)
        s52 = Trim(bau.SP_Anschluss_E_Nennweite)

        Utility.UTILITYUnicode_AufString(bau.SP_Anschluss_E_Class_Unicode, bau.SP_Anschluss_E_Class)
        s53 = Trim(bau.SP_Anschluss_E_Class)

        Utility.UTILITYUnicode_AufString(bau.SP_Anschluss_E_Flanschausfuehrung_Unicode, bau.SP_Anschluss_E_Flanschausfuehrung)
        s54 = Trim(bau.SP_Anschluss_E_Flanschausfuehrung)

        Utility.UTILITYUnicode_AufString(bau.SP_Anschluss_A_Anschlussart_Unicode, bau.SP_Anschluss_A_Anschlussart)
        s55 = Trim(bau.SP_Anschluss_A_Anschlussart)

        Utility.UTILITYUnicode_AufString(bau.SP_Anschluss_A_Nennweite_Unicode, bau.SP_Anschluss_A_Nennweite)
        s56 = Trim(bau.SP_Anschluss_A_Nennweite)

        Utility.UTILITYUnicode_AufString(bau.SP_Anschluss_A_Class_Unicode, bau.SP_Anschluss_A_Class)
        s57 = Trim(bau.SP_Anschluss_A_Class)

        Utility.UTILITYUnicode_AufString(bau.SP_Anschluss_A_Flanschausfuehrung_Unicode, bau.SP_Anschluss_A_Flanschausfuehrung)
        s58 = Trim(bau.SP_Anschluss_A_Flanschausfuehrung)

        If s51 = "" Then
            ' Only the first character decides the inlet connection type. "++" and "+-" give text
            ' 50, while "-+" and any other value keep text 49.
            Suchtext1 = DRUCKDIALOG(49)
            If sKontrolle = "++" Then
                Suchtext1 = DRUCKDIALOG(50)
            End If
            If sKontrolle = "+-" Then
                Suchtext1 = DRUCKDIALOG(50)
            End If
            If sKontrolle = "-+" Then
                Suchtext1 = DRUCKDIALOG(49)
            End If
            Text3_0.Text = Suchtext1
        End If
        If s51 <> "" Then
            Text3_0.Text = bau.SP_Anschluss_E_Anschlussart
        End If


        If s55 = "" Then
            ' The outlet mirrors the inlet and follows the second character. "++" and "-+" give
            ' text 50, while "+-" and any other value keep 49.
            sDummy2 = DRUCKDIALOG(49)
            If sKontrolle = "++" Then
                sDummy2 = DRUCKDIALOG(50)
            End If
            If sKontrolle = "+-" Then
                sDummy2 = DRUCKDIALOG(49)
            End If
            If sKontrolle = "-+" Then
                sDummy2 = DRUCKDIALOG(50)
            End If
            Text3_4.Text = sDummy2
        End If
        If s55 <> "" Then
            Text3_4.Text = bau.SP_Anschluss_A_Anschlussart
        End If

        If s52 = "" Then
            ' Only `iAnsi` 0 (metric) and -1 (inch) pick a size source. For any other value,
            ' `Suchtext1` keeps the text left by the earlier steps.
            If iAnsi = 0 Then Suchtext1 = Trim(bau.Geometrie_dn_eintritt_m)
            If iAnsi = -1 Then Suchtext1 = Trim(bau.Geometrie_dn_eintritt_z)
            Text3_1.Text = Suchtext1
        End If
        If s52 <> "" Then
            Text3_1.Text = bau.SP_Anschluss_E_Nennweite
        End If

        If s56 = "" Then
            If iAnsi = 0 Then Suchtext1 = Trim(bau.Geometrie_dn_austritt_m)
            If iAnsi = -1 Then Suchtext1 = Trim(bau.Geometrie_dn_austritt_z)
            Text3_5.Text = Suchtext1
        End If
        If s56 <> "" Then
            Text3_5.Text = bau.SP_Anschluss_A_Nennweite
        End If

        'PN sind immer in inch
        If s53 = "" Then
            ' The call fills the inlet class into `Suchtext1` and the outlet class into `sDummy2`.
            ' Only the inlet result is used here, and a "+" as the first character turns it into
            ' "...".
            Aufbereiten_PN(Suchtext1, sDummy2)
            If Mid(sKontrolle, 1, 1) = "+" Then
                Suchtext1 = "..."
            End If
            Text3_2.Text = Suchtext1
        End If
        If s53 <> "" Then
            Text3_2.Text = bau.SP_Anschluss_E_Class
        End If

        If s57 = "" Then
            ' The call runs again so the outlet class does not depend on the inlet block running.
            ' A "+" as the second character turns the outlet value into "...".
            Aufbereiten_PN(Suchtext1, sDummy2)
            If Mid(sKontrolle, 2, 1) = "+" Then
                sDummy2 = "..."
            End If
            Text3_6.Text = sDummy2
        End If
        If s57 <> "" Then
            Text3_6.Text = bau.SP_Anschluss_A_Class
        End If


        If s54 = "" Then
            ' The flange call fills the inlet choice into `Suchtext1` and the outlet choice into
            ' `sDummy2`, using the ANSI flag. The inlet shows "-" when the first character is "+".
            Aufbereiten_SDIN_WahlFlansch(iAnsi, Suchtext1, sDummy2)
            If sKontrolle = "++" Then
                Suchtext1 = "-"
            End If
            If sKontrolle = "+-" Then
                Suchtext1 = "-"
            End If
            Combo4.Text = Suchtext1
        End If
        If s54 <> "" Then
            Combo4.Text = bau.SP_Anschluss_E_Flanschausfuehrung
        End If

        If s58 = "" Then
            ' The call repeats for the outlet block. A "+" as the second character ("++" or "-+")
            ' makes the outlet flange type "-".
            Aufbereiten_SDIN_WahlFlansch(iAnsi, Suchtext1, sDummy2)
            If sKontrolle = "++" Then
                sDummy2 = "-"
            End If
            If sKontrolle = "-+" Then
                sDummy2 = "-"
            End If
            Combo5.Text = sDummy2
        End If
        If s58 <> "" Then
            Combo5.Text = bau.SP_Anschluss_A_Flanschausfuehrung
        End If


        'Seite 4
        Utility.UTILITYUnicode_AufString(bau.SP_Konstruktion_SKB_Unicode, bau.SP_Konstruktion_SKB)
        ' Page 4 reuses `s51`–`s54` for the SKB, bellows, cap and seat fields.
        s51 = Trim(bau.SP_Konstruktion_SKB)

        Utility.UTILITYUnicode_AufString(bau.SP_Konstruktion_Faltenbalg_Unicode, bau.SP_Konstruktion_Faltenbalg)
        s52 = Trim(bau.SP_Konstruktion_Faltenbalg)

        Utility.UTILITYUnicode_AufString(bau.SP_Konstruktion_Kappe_Unicode, bau.SP_Konstruktion_Kappe)
        s53 = Trim(bau.SP_Konstruktion_Kappe)

        Utility.UTILITYUnicode_AufString(bau.SP_Konstruktion_Sitz_Unicode, bau.SP_Konstruktion_Sitz)
        s54 = Trim(bau.SP_Konstruktion_Sitz)

        If s51 = "" Then
            Text4_0.Text = bau.form1_VentilSKB
        End If
        If s51 <> "" Then
            Text4_0.Text = bau.SP_Konstruktion_SKB
        End If


        If s52 = "" Then
            ' The default bellows text depends on the form's bonnet value. "O" and "C" give text
            ' 42, "B" gives text 41, and any other value leaves the field empty.
            Suchtext1 = ""
            If bau.form1_VentilHaube = "O" Then Suchtext1 = DRUCKDIALOG(42)
            If bau.form1_VentilHaube = "C" Then Suchtext1 = DRUCKDIALOG(42)
            If bau.form1_VentilHaube = "B" Then Suchtext1 = DRUCKDIALOG(41)
            Text4_1.Text = Suchtext1
        End If
        If s52 <> "" Then
            Text4_1.Text = bau.SP_Konstruktion_Faltenbalg
        End If

        If s53 = "" Then
            ' The cap choice is written into `Suchtext1` and shown even if it is not one of the
            ' list entries.
            Aufbereiten_SDIN_WahlKappe(Suchtext1)
            Combo6.Text = Suchtext1
        End If

        If s53 <> "" Then
            Combo6.Text = bau.SP_Konstruktion_Kappe
        End If

        If s54 = "" Then
            ' The seat default comes from the same kind of call. It can be longer than the 45
            ' characters kept in the seat list.
            Aufbereiten_SDIN_WahlSitz(Suchtext1)
            Combo7.Text = Suchtext1
        End If
        If s54 <> "" Then
            Combo7.Text = bau.SP_Konstruktion_Sitz
        End If


        ' Reaching this marker means every page was filled.
        Utility.Utility_ErrPos = "99:FormMitWertenBelegen"

    End Function
End Class
