' Fills the special-valve dialog from the shared bau record. It first loads the pick lists of the
' combo boxes from column 7 of MDIALOG and from the sm_ text arrays, then sets every text box and
' combo text. Almost every field follows one pattern: the stored SP_ value is rebuilt from its
' Unicode copy by UTILITYUnicode_AufString and trimmed, and only when that trimmed copy is empty
' is a default derived from the form1_, EndAus_ or Geometrie_ fields. Characters 3 to 5 of
' bau.form1_VentilSerieIntern pick the API or DIN list order, and characters 6 to 7 (FF or GG)
' steer most defaults. Apart from the conversion calls, bau.SP_Massbild is the only bau field
' assigned directly here, and only while it is empty.
Partial Public Class SMSpezialVentil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Always returns True in this code, since the result is set once and never changed; a failure
    ''' shows up as an exception, with Utility_ErrPos still holding the start marker.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim Text As String = ""
        Dim AnschlussE As String = ""
        Dim Muster As String = ""
        Dim Material As String = ""
        Dim BV As String = ""
        Dim v_menge As String = ""
        Dim v_serie As String = ""
        Dim v_haube As String = ""
        Dim v_ds As String = ""
        Dim v_skb As String = ""
        Dim v_dne As String = ""
        Dim v_dna As String = ""
        Dim v_gte As String = ""
        Dim v_gta As String = ""
        Dim v_seat As String = ""
        Dim v_cap As String = ""
        Dim v_flanse As String = ""
        Dim Position As Integer
        Dim i As Integer
        Dim inch_abmass_a As String = ""
        Dim inch_abmass_b As String = ""
        Dim inch_abmass_c As String = ""
        Dim inch_abmass_s As String = ""
        Dim inch_gewicht As String = ""
        Dim mm_abmass_a As String = ""
        Dim mm_abmass_b As String = ""
        Dim mm_abmass_c As String = ""
        Dim mm_abmass_s As String = ""
        Dim mm_gewicht As String = ""
        Dim anschE_art As String = ""
        Dim anschE_size_class As String = ""
        Dim anschE_class As String = ""
        Dim anschE_Flanschausf As String = ""
        Dim anschA_art As String = ""
        Dim anschA_size_class As String = ""
        Dim anschA_class As String = ""
        Dim anschA_Flanschausf As String = ""
        Dim koSKB As String = ""
        Dim koFaltenbalg As String = ""
        Dim koKappe As String = ""
        Dim koSitz As String = ""


        ' Progress marker, paired with the "99" marker at the end, so an error handler reading
        ' Utility_ErrPos can tell whether this method ran to completion.
        Utility_ErrPos = "01:FormMitWertenBelegen"
        FormMitWertenBelegen = True

        woher = Trim(woher.ToUpper)


        ' *********************************************************************
        '   ALLE COMBOBOXEN UND TEXTBOXEN MIT INHALT BELEGEN
        ' *********************************************************************

        ' ***** CHART 7 *****

        Combo2.Items.Clear()
        ' Both lists are cleared first so that repeated calls do not pile up duplicate entries.
        Combo3.Items.Clear()
        ' Rows 50 to 79 of column 7 feed Combo2 and rows 80 to 109 feed Combo3; blank or
        ' whitespace-only rows are skipped, so the list may hold fewer than 30 entries.
        For i = 50 To 79
            Text = Trim(MDIALOG(7, i))
            If Text <> "" Then
                Combo2.Items.Add(Text)
            End If
        Next i
        For i = 80 To 109
            Text = Trim(MDIALOG(7, i))
            If Text <> "" Then
                Combo3.Items.Add(Text)
            End If
        Next i

        Combo4.Items.Clear()
        Combo5.Items.Clear()
        Dim iMax As Integer
        ' Characters 3 to 5 of the internal series decide which standard's flange texts come first
        ' in Combo4 and Combo5. Both lists get entries from both standards, only in a different
        ' order, and if the series is neither API nor DIN the two combos stay empty after the
        ' Clear calls.
        If UCase(Mid(bau.form1_VentilSerieIntern, 3, 3)) = "API" Then
            iMax = UBound(sm_eftext_ansi)
            ' Loops start at index 1, so element 0 of each sm_ array is never shown; blank entries
            ' are skipped.
            For i = 1 To iMax
                If Trim(sm_eftext_ansi(i)) <> "" Then
                    Combo4.Items.Add(sm_eftext_ansi(i))
                End If
            Next

            iMax = UBound(sm_eftext_din)
            For i = 1 To iMax
                If Trim(sm_eftext_din(i)) <> "" Then
                    Combo4.Items.Add(sm_eftext_din(i))
                End If
            Next

            iMax = UBound(sm_aftext_ansi)
            For i = 1 To iMax
                If Trim(sm_aftext_ansi(i)) <> "" Then
                    Combo5.Items.Add(sm_aftext_ansi(i))
                End If
            Next

            iMax = UBound(sm_aftext_din)
            For i = 1 To iMax
                If Trim(sm_aftext_din(i)) <> "" Then
                    Combo5.Items.Add(sm_aftext_din(i))
                End If
            Next

        ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 3, 3)) = "DIN" Then
            iMax = UBound(sm_eftext_din)
            For i = 1 To iMax
                If Trim(sm_eftext_din(i)) <> "" Then
                    Combo4.Items.Add(sm_eftext_din(i))
                End If
            Next
            iMax = UBound(sm_eftext_ansi)
            For i = 1 To iMax
                If Trim(sm_eftext_ansi(i)) <> "" Then
                    Combo4.Items.Add(sm_eftext_ansi(i))
                End If
            Next
            iMax = UBound(sm_aftext_din)
            For i = 1 To iMax
                If Trim(sm_aftext_din(i)) <> "" Then
                    Combo5.Items.Add(sm_aftext_din(i))
                End If
            Next
            iMax = UBound(sm_aftext_ansi)
            For i = 1 To iMax
                If Trim(sm_aftext_ansi(i)) <> "" Then
                    Combo5.Items.Add(sm_aftext_ansi(i))
                End If
            Next
        End If

        ' ***** CHART 3 *****
        Combo6.Items.Clear()
        ' Unlike the flange lists, cap entries are added without a blank check, so an empty array
        ' slot becomes an empty list item.
        iMax = UBound(sm_kappe)
        For i = 1 To iMax
            Combo6.Items.Add(sm_kappe(i))
        Next
        Combo7.Items.Clear()
        iMax = UBound(sm_sitz)
        For i = 1 To iMax
            ' Seat texts are cut to their first 45 characters; a stored seat value longer than
            ' that will not match any list item exactly when Combo7.Text is set below.
            Combo7.Items.Add(Mid(sm_sitz(i), 1, 45))
        Next


        ' The activation flag from bau drives both the check box and whether the input group and
        ' toolbar button 2 can be used.
        Check1.Checked = CBool(bau.EndAus_SpezialVentilAktiviert)

        If Check1.Checked Then
            GroupBox1.Enabled = True
            ToolBarButton2.Enabled = True
        Else
            GroupBox1.Enabled = False
            ToolBarButton2.Enabled = False
        End If


        ' *********************************************************************
        '   MERKMALSAUSPRÄGUNG-WAHLBOX MIT INHALT FÜLLEN
        '   UND AUF DAS RICHTIGE EINTRAG STELLEN
        ' *********************************************************************

        Combo1.Items.Clear()

        ' The trailing comments describe each dimension-sheet choice; each item's text is expected
        ' to end in "|" plus a code that the selection loop below compares with bau.SP_Massbild.
        Combo1.Items.Add(MDIALOG(7, 25))        ' Festflansch nur DN1.EIN
        Combo1.Items.Add(MDIALOG(7, 38))        ' Festflansch beide Seiten (1&2. EIN)
        Combo1.Items.Add(MDIALOG(7, 26))        ' BW nur DN2.AUS
        Combo1.Items.Add(MDIALOG(7, 27))        ' BW DN1.EIN & DN2.AUS
        Combo1.Items.Add(MDIALOG(7, 39))        ' BW beide Seiten (1&2. EIN)
        Combo1.Items.Add(MDIALOG(7, 28))        ' Muffe bei bis DN50, sonst BW

        '   1Pro: Werte ermitteln die beim Bau-Mdb beim "Aufbau" abgelegt wurden.
        ' ------------------------------------------------
        If Trim(bau.SP_Massbild) = "" Then  ' bei Stk OK
            ' A default dimension sheet is chosen only when none is stored. Characters 6 to 7 of
            ' the internal series give FF or GG; for FF the material code is queried and a
            ' FESTFLANSCH result turns the code into XF.
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                bau.SP_Massbild = "FF"
                Dim msg_Name As String = "ANSCHLUSS" : Dim msg_erX As String = ""
                Dim msg_SStg As String = ""
                Dim msg_SKI As String = ""
                Dim msg_HAU As String = ""
                Dim msg_KE As String = ""
                Dim msg_NK As String = ""
                Dim msg_NKK As String = ""
                Dim msg_BASL As String = ""
                Dim msg_Organ As String = ""
                Dim msg_Stopf As String = ""

                ' Only Material is tested after this call, so the call is expected to fill it; the
                ' other msg_ variables are local and discarded.
                Aufbereiten_SM_Materialcode(msg_Name,
                            msg_erX,
                            Material,
                            BV,
                            msg_SStg,
                            msg_SKI,
                            msg_HAU,
                            msg_KE,
                            msg_NK,
                            msg_NKK,
                            msg_BASL,
                            msg_Organ,
                            msg_Stopf)
                If Material = "FESTFLANSCH" Then
                    bau.SP_Massbild = "XF"
                End If
            End If
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                bau.SP_Massbild = "GG"
            End If
        End If


        ' Selects each item in turn and stops at the first whose text after "|" matches
        ' SP_Massbild. For an item "X | XF" the part after "|" trims to "XF". If nothing matches,
        ' the last item stays selected, and items without "|" are passed over. Setting
        ' SelectedIndex can raise the combo's change event for every item visited.
        For i = 0 To Combo1.Items.Count - 1
            Combo1.SelectedIndex = i
            Text = Combo1.SelectedItem.ToString()

            Position = InStr(Text, "|")
            If Position > 0 Then
                Muster = Trim(Mid(Text, Position + 1))
                If Muster = bau.SP_Massbild Then
                    Exit For
                End If
            End If
        Next


        ' Each SP_ string is first rebuilt from its Unicode twin, then trimmed into a local copy
        ' used only to decide whether a stored value exists.
        UTILITYUnicode_AufString(bau.SP_VentilMenge_Unicode, bau.SP_VentilMenge)
        v_menge = Trim(bau.SP_VentilMenge)
        UTILITYUnicode_AufString(bau.SP_VentilSerie_Unicode, bau.SP_VentilSerie)
        v_serie = Trim(bau.SP_VentilSerie)
        UTILITYUnicode_AufString(bau.SP_VentilHaube_Unicode, bau.SP_VentilHaube)
        v_haube = Trim(bau.SP_VentilHaube)
        UTILITYUnicode_AufString(bau.SP_VentilDS_Unicode, bau.SP_VentilDS)
        v_ds = Trim(bau.SP_VentilDS)
        UTILITYUnicode_AufString(bau.SP_VentilSKB_Unicode, bau.SP_VentilSKB)
        v_skb = Trim(bau.SP_VentilSKB)
        UTILITYUnicode_AufString(bau.SP_VentilDNE_Unicode, bau.SP_VentilDNE)
        v_dne = Trim(bau.SP_VentilDNE)
        UTILITYUnicode_AufString(bau.SP_VentilDNA_Unicode, bau.SP_VentilDNA)
        v_dna = Trim(bau.SP_VentilDNA)
        UTILITYUnicode_AufString(bau.SP_GewindeTextEintritt_Unicode, bau.SP_GewindeTextEintritt)
        v_gte = Trim(bau.SP_GewindeTextEintritt)
        UTILITYUnicode_AufString(bau.SP_GewindeTextAustritt_Unicode, bau.SP_GewindeTextAustritt)
        v_gta = Trim(bau.SP_GewindeTextAustritt)
        UTILITYUnicode_AufString(bau.SP_Seat_Unicode, bau.SP_Seat)
        v_seat = Trim(bau.SP_Seat)
        UTILITYUnicode_AufString(bau.SP_Cap_Unicode, bau.SP_Cap)
        v_cap = Trim(bau.SP_Cap)
        UTILITYUnicode_AufString(bau.SP_FlangeE_Unicode, bau.SP_FlangeE)
        v_flanse = Trim(bau.SP_FlangeE)

        ' Each field uses a pair of mutually exclusive tests: an empty trimmed SP_ value shows the
        ' default from form1_, otherwise the untrimmed SP_ value itself is shown. For example, an
        ' SP_VentilMenge of only spaces counts as empty, so Text1_0 shows form1_VentilMenge.
        If v_menge = "" Then Text1_0.Text = CStr(bau.form1_VentilMenge)
        If v_menge <> "" Then Text1_0.Text = bau.SP_VentilMenge
        If v_serie = "" Then Text1_1.Text = bau.form1_VentilSerie
        If v_serie <> "" Then Text1_1.Text = bau.SP_VentilSerie
        If v_haube = "" Then Text1_2.Text = bau.form1_VentilHaube
        If v_haube <> "" Then Text1_2.Text = bau.SP_VentilHaube
        If v_ds = "" Then Text1_3.Text = bau.form1_VentilDS
        If v_ds <> "" Then Text1_3.Text = bau.SP_VentilDS
        If v_skb = "" Then Text1_4.Text = bau.form1_VentilSKB
        If v_skb <> "" Then Text1_4.Text = bau.SP_VentilSKB

        ' Combo2 and Combo3 get their text directly, so the shown value need not be one of the
        ' items loaded from MDIALOG.
        If v_dne = "" Then Combo2.Text = Trim(bau.form1_VentilDNE)
        If v_dne <> "" Then Combo2.Text = bau.SP_VentilDNE
        If v_dna = "" Then Combo3.Text = Trim(bau.form1_VentilDNA)
        If v_dna <> "" Then Combo3.Text = bau.SP_VentilDNA
        ' Without a stored inlet thread text, only GG series get a value, built by
        ' Aufbereiten_SM_Gewinde from the inlet nominal-size text; every other series shows "-".
        If v_gte = "" Then
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = bau.Geometrie_dn_eintritt_z
                Aufbereiten_SM_Gewinde(Text)
                Text1_5.Text = Trim(Text)
            Else
                Text1_5.Text = "-"
            End If
        End If
        If v_gte <> "" Then Text1_5.Text = bau.SP_GewindeTextEintritt

        ' Same rule as the inlet thread, using the outlet nominal-size text.
        If v_gta = "" Then
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = bau.Geometrie_dn_austritt_z
                Aufbereiten_SM_Gewinde(Text)
                Text1_6.Text = Trim(Text)
            Else
                Text1_6.Text = "-"
            End If
        End If
        If v_gta <> "" Then Text1_6.Text = bau.SP_GewindeTextAustritt
        ' Seat, cap and inlet flange fall back to the EndAus_ values, trimmed.
        If v_seat = "" Then Text1_8.Text = Trim(bau.EndAus_Seat)
        If v_seat <> "" Then Text1_8.Text = bau.SP_Seat
        If v_cap = "" Then Text1_9.Text = Trim(bau.EndAus_Cap)
        If v_cap <> "" Then Text1_9.Text = bau.SP_Cap
        If v_flanse = "" Then Text1_10.Text = Trim(bau.EndAus_FlangeE)
        If v_flanse <> "" Then Text1_10.Text = bau.SP_FlangeE


        ' Dimension overrides are read in two unit sets, inch/lbs and mm/kg, each converted and
        ' trimmed like the fields above.
        UTILITYUnicode_AufString(bau.SP_Abmasse_A_inch_Unicode, bau.SP_Abmasse_A_inch)
        inch_abmass_a = Trim(bau.SP_Abmasse_A_inch)
        UTILITYUnicode_AufString(bau.SP_Abmasse_B_inch_Unicode, bau.SP_Abmasse_B_inch)
        inch_abmass_b = Trim(bau.SP_Abmasse_B_inch)
        UTILITYUnicode_AufString(bau.SP_Abmasse_C_inch_Unicode, bau.SP_Abmasse_C_inch)
        inch_abmass_c = Trim(bau.SP_Abmasse_C_inch)
        UTILITYUnicode_AufString(bau.SP_Abmasse_S_inch_Unicode, bau.SP_Abmasse_S_inch)
        inch_abmass_s = Trim(bau.SP_Abmasse_S_inch)
        UTILITYUnicode_AufString(bau.SP_Abmasse_Gewicht_Lbs_Unicode, bau.SP_Abmasse_Gewicht_Lbs)
        inch_gewicht = Trim(bau.SP_Abmasse_Gewicht_Lbs)
        UTILITYUnicode_AufString(bau.SP_Abmasse_A_mm_Unicode, bau.SP_Abmasse_A_mm)
        mm_abmass_a = Trim(bau.SP_Abmasse_A_mm)
        UTILITYUnicode_AufString(bau.SP_Abmasse_B_mm_Unicode, bau.SP_Abmasse_B_mm)
        mm_abmass_b = Trim(bau.SP_Abmasse_B_mm)
        UTILITYUnicode_AufString(bau.SP_Abmasse_C_mm_Unicode, bau.SP_Abmasse_C_mm)
        mm_abmass_c = Trim(bau.SP_Abmasse_C_mm)
        UTILITYUnicode_AufString(bau.SP_Abmasse_S_mm_Unicode, bau.SP_Abmasse_S_mm)
        mm_abmass_s = Trim(bau.SP_Abmasse_S_mm)
        UTILITYUnicode_AufString(bau.SP_Abmasse_Gewicht_kg_Unicode, bau.SP_Abmasse_Gewicht_kg)
        mm_gewicht = Trim(bau.SP_Abmasse_Gewicht_kg)

        ' The inch default is the Geometrie text with leading blanks removed and then passed
        ' through UTILITYStringReplace with "." and " ".
        If inch_abmass_a = "" Then
            Text = LTrim(bau.Geometrie_baumass_a_z)
            UTILITYStringReplace(".", " ", Text)
            Text2_0.Text = Text
        End If
        If inch_abmass_a <> "" Then Text2_0.Text = bau.SP_Abmasse_A_inch
        If inch_abmass_b = "" Then
            Text = LTrim(bau.Geometrie_baumass_b_z)
            UTILITYStringReplace(".", " ", Text)
            Text2_1.Text = Text
        End If

        If inch_abmass_b <> "" Then Text2_1.Text = bau.SP_Abmasse_B_inch
        If inch_abmass_c = "" Then
            Text = LTrim(bau.Geometrie_baumass_c_z)
            UTILITYStringReplace(".", " ", Text)
            Text2_2.Text = Text
        End If
        If inch_abmass_c <> "" Then Text2_2.Text = bau.SP_Abmasse_C_inch

        ' The S dimension default is replaced by "-" when the material code reports FESTFLANSCH or
        ' when the series is GG; either test alone is enough.
        If inch_abmass_s = "" Then
            Text = LTrim(bau.Geometrie_baumass_s_z)
            UTILITYStringReplace(".", " ", Text)
            Dim msg_Name As String = "ANSCHLUSS" : Dim msg_erX As String = ""
            Dim msg_SStg As String = ""
            Dim msg_SKI As String = ""
            Dim msg_HAU As String = ""
            Dim msg_KE As String = ""
            Dim msg_NK As String = ""
            Dim msg_NKK As String = ""
            Dim msg_BASL As String = ""
            Dim msg_Organ As String = ""
            Dim msg_Stopf As String = ""

            Aufbereiten_SM_Materialcode(msg_Name,
                        msg_erX,
                        Material,
                        BV,
                        msg_SStg,
                        msg_SKI,
                        msg_HAU,
                        msg_KE,
                        msg_NK,
                        msg_NKK,
                        msg_BASL,
                        msg_Organ,
                        msg_Stopf)
            If Material = "FESTFLANSCH" Then
                Text = "-"
            End If
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = "-"
            End If
            Text2_3.Text = Text
        End If
        If inch_abmass_s <> "" Then Text2_3.Text = bau.SP_Abmasse_S_inch

        ' Numeric defaults are formatted with "#" placeholders, so no leading zero appears: 12.34
        ' lbs gives "12.3" and 0.5 gives ".5".
        If inch_gewicht = "" Then Text2_4.Text = Format(bau.Geometrie_masse_lbs, "####.0")
        If inch_gewicht <> "" Then Text2_4.Text = bau.SP_Abmasse_Gewicht_Lbs
        ' Millimetre values keep two decimals: 3 becomes "3.00" and 0.25 becomes ".25".
        If mm_abmass_a = "" Then Text2_5.Text = Format(bau.Geometrie_baumass_a_m, "####.00")
        If mm_abmass_a <> "" Then Text2_5.Text = bau.SP_Abmasse_A_mm
        If mm_abmass_b = "" Then Text2_6.Text = Format(bau.Geometrie_baumass_b_m, "####.00")
        If mm_abmass_b <> "" Then Text2_6.Text = bau.SP_Abmasse_B_mm
        If mm_abmass_c = "" Then Text2_7.Text = Format(bau.Geometrie_baumass_c_m, "####.00")
        If mm_abmass_c <> "" Then Text2_7.Text = bau.SP_Abmasse_C_mm

        ' The formatted value is written first and then overwritten with "-" under the same
        ' FESTFLANSCH or GG rule used for the inch S dimension.
        If mm_abmass_s = "" Then
            Text2_8.Text = Format(bau.Geometrie_baumass_s_m, "####.00")
            Dim msg_Name As String = "ANSCHLUSS" : Dim msg_erX As String = ""
            Dim msg_SStg As String = ""
            Dim msg_SKI As String = ""
            Dim msg_HAU As String = ""
            Dim msg_KE As String = ""
            Dim msg_NK As String = ""
            Dim msg_NKK As String = ""
            Dim msg_BASL As String = ""
            Dim msg_Organ As String = ""
            Dim msg_Stopf As String = ""
            Aufbereiten_SM_Materialcode(msg_Name,
                        msg_erX,
                        Material,
                        BV,
                        msg_SStg,
                        msg_SKI,
                        msg_HAU,
                        msg_KE,
                        msg_NK,
                        msg_NKK,
                        msg_BASL,
                        msg_Organ,
                        msg_Stopf)
            If Material = "FESTFLANSCH" Then
                Text2_8.Text = "-"
            End If
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text2_8.Text = "-"
            End If
        End If
        If mm_abmass_s <> "" Then Text2_8.Text = bau.SP_Abmasse_S_mm

        ' Kilogram weight keeps one decimal, like the pound weight.
        If mm_gewicht = "" Then Text2_9.Text = Format(bau.Geometrie_masse_kg, "####.0")
        If mm_gewicht <> "" Then Text2_9.Text = bau.SP_Abmasse_Gewicht_kg

        ' Inlet (E) and outlet (A) connection overrides follow the same convert-and-trim pattern.
        UTILITYUnicode_AufString(bau.SP_Anschluss_E_Anschlussart_Unicode, bau.SP_Anschluss_E_Anschlussart)
        anschE_art = Trim(bau.SP_Anschluss_E_Anschlussart)
        UTILITYUnicode_AufString(bau.SP_Anschluss_E_Nennweite_Unicode, bau.SP_Anschluss_E_Nennweite)
        anschE_size_class = Trim(bau.SP_Anschluss_E_Nennweite)
        UTILITYUnicode_AufString(bau.SP_Anschluss_E_Class_Unicode, bau.SP_Anschluss_E_Class)
        anschE_class = Trim(bau.SP_Anschluss_E_Class)
        UTILITYUnicode_AufString(bau.SP_Anschluss_E_Flanschausfuehrung_Unicode, bau.SP_Anschluss_E_Flanschausfuehrung)
        anschE_Flanschausf = Trim(bau.SP_Anschluss_E_Flanschausfuehrung)

        UTILITYUnicode_AufString(bau.SP_Anschluss_A_Anschlussart_Unicode, bau.SP_Anschluss_A_Anschlussart)
        anschA_art = Trim(bau.SP_Anschluss_A_Anschlussart)
        UTILITYUnicode_AufString(bau.SP_Anschluss_A_Nennweite_Unicode, bau.SP_Anschluss_A_Nennweite)
        anschA_size_class = Trim(bau.SP_Anschluss_A_Nennweite)
        UTILITYUnicode_AufString(bau.SP_Anschluss_A_Class_Unicode, bau.SP_Anschluss_A_Class)
        anschA_class = Trim(bau.SP_Anschluss_A_Class)
        UTILITYUnicode_AufString(bau.SP_Anschluss_A_Flanschausfuehrung_Unicode, bau.SP_Anschluss_A_Flanschausfuehrung)
        anschA_Flanschausf = Trim(bau.SP_Anschluss_A_Flanschausfuehrung)

        ' The default connection type comes from DRUCKDIALOG entry 49 for FF series and entry 69
        ' for GG series; any other series leaves the field empty.
        If anschE_art = "" Then
            Text = ""
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Text = DRUCKDIALOG(49) ' Flanschanschluß
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = DRUCKDIALOG(69)
            End If
            Text3_0.Text = Text
        End If
        If anschE_art <> "" Then Text3_0.Text = bau.SP_Anschluss_E_Anschlussart

        If anschA_art = "" Then
            Text = ""
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Text = DRUCKDIALOG(49) ' Flanschanschuß
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = DRUCKDIALOG(69)
            End If
            Text3_4.Text = Text
        End If
        If anschA_art <> "" Then Text3_4.Text = bau.SP_Anschluss_A_Anschlussart

        ' Both FF and GG take the nominal-size text from Geometrie and pass it through
        ' UTILITYStringReplace; other series give an empty field.
        If anschE_size_class = "" Then
            Text = ""
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Text = bau.Geometrie_dn_eintritt_z
                UTILITYStringReplace(".", " ", Text)
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = bau.Geometrie_dn_eintritt_z
                UTILITYStringReplace(".", " ", Text)
            End If
            Text3_1.Text = Text
        End If
        If anschE_size_class <> "" Then Text3_1.Text = bau.SP_Anschluss_E_Nennweite

        If anschA_size_class = "" Then
            Text = ""
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Text = bau.Geometrie_dn_austritt_z
                UTILITYStringReplace(".", " ", Text)
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = bau.Geometrie_dn_austritt_z
                UTILITYStringReplace(".", " ", Text)
            End If
            Text3_5.Text = Text
        End If
        If anschA_size_class <> "" Then Text3_5.Text = bau.SP_Anschluss_A_Nennweite

        ' Aufbereiten_Class returns two values: the first argument fills the inlet class box, the
        ' second the outlet class box.
        If anschE_class = "" Then
            Text = ""
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Aufbereiten_Class(Text, AnschlussE)
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = ""
            End If
            Text3_2.Text = Text
        End If
        If anschE_class <> "" Then Text3_2.Text = bau.SP_Anschluss_E_Class
        ' The outlet class is taken from the second argument of a fresh Aufbereiten_Class call. GG
        ' clears it, and for other series AnschlussE keeps whatever it held before.
        If anschA_class = "" Then
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Aufbereiten_Class(Text, AnschlussE)
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                AnschlussE = ""
            End If
            Text3_6.Text = AnschlussE
        End If
        If anschA_class <> "" Then Text3_6.Text = bau.SP_Anschluss_A_Class

        ' Aufbereiten_SM_WahlFlansch works like Aufbereiten_Class: the first argument is the inlet
        ' flange design for Combo4 and the second the outlet design for Combo5.
        If anschE_Flanschausf = "" Then
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Aufbereiten_SM_WahlFlansch(Text, AnschlussE)
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                Text = ""
            End If
            Combo4.Text = Text
        End If
        If anschE_Flanschausf <> "" Then Combo4.Text = bau.SP_Anschluss_E_Flanschausfuehrung
        ' Outlet flange design comes from the second argument; GG series give an empty Combo5
        ' text.
        If anschA_Flanschausf = "" Then
            If UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
                Aufbereiten_SM_WahlFlansch(Text, AnschlussE)
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
                AnschlussE = ""
            End If
            Combo5.Text = AnschlussE
        End If
        If anschA_Flanschausf <> "" Then Combo5.Text = bau.SP_Anschluss_A_Flanschausfuehrung

        ' Design overrides for packing, bellows, cap and seat use the same pattern as the other
        ' sections.
        UTILITYUnicode_AufString(bau.SP_Konstruktion_SKB_Unicode, bau.SP_Konstruktion_SKB)
        koSKB = Trim(bau.SP_Konstruktion_SKB)
        UTILITYUnicode_AufString(bau.SP_Konstruktion_Faltenbalg_Unicode, bau.SP_Konstruktion_Faltenbalg)
        koFaltenbalg = Trim(bau.SP_Konstruktion_Faltenbalg)
        UTILITYUnicode_AufString(bau.SP_Konstruktion_Kappe_Unicode, bau.SP_Konstruktion_Kappe)
        koKappe = Trim(bau.SP_Konstruktion_Kappe)
        UTILITYUnicode_AufString(bau.SP_Konstruktion_Sitz_Unicode, bau.SP_Konstruktion_Sitz)
        koSitz = Trim(bau.SP_Konstruktion_Sitz)

        If koSKB = "" Then Text4_0.Text = bau.form1_VentilSKB
        If koSKB <> "" Then Text4_0.Text = bau.SP_Konstruktion_SKB

        ' The bellows default depends on the exact, case-sensitive value of form1_VentilHaube: "O"
        ' and "C" both give DRUCKDIALOG entry 42, "B" gives entry 41, and any other value leaves
        ' the field empty.
        If koFaltenbalg = "" Then
            Text = ""
            If bau.form1_VentilHaube = "O" Then
                Text = DRUCKDIALOG(42)
            End If
            If bau.form1_VentilHaube = "C" Then
                Text = DRUCKDIALOG(42)
            End If
            If bau.form1_VentilHaube = "B" Then
                Text = DRUCKDIALOG(41)
            End If
            Text4_1.Text = Text
        End If
        If koFaltenbalg <> "" Then Text4_1.Text = bau.SP_Konstruktion_Faltenbalg

        If koKappe = "" Then
            ' Without a stored cap, Aufbereiten_SM_WahlKappe fills Text with the default, which
            ' becomes the combo text whether or not it appears among the loaded items.
            Aufbereiten_SM_WahlKappe(Text)
            Combo6.Text = Text
        End If
        If koKappe <> "" Then Combo6.Text = bau.SP_Konstruktion_Kappe

        If koSitz = "" Then
            ' Seat default follows the same rule, using Aufbereiten_SM_WahlSitz.
            Aufbereiten_SM_WahlSitz(Text)
            Combo7.Text = Text
        End If
        If koSitz <> "" Then Combo7.Text = bau.SP_Konstruktion_Sitz


        ' Reached only when no step above threw, marking the method as finished for Utility_ErrPos
        ' readers.
        Utility_ErrPos = "99:FormMitWertenBelegen"
    End Function

End Class
