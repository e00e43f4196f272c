Partial Module P0100_SMBerechnen

    '----------------------------------------------------------------------------------------------
    ' SMMakeDatenbelegen: Auswahllisten der Serie SM (Sitz, Kappe, Flanschbearbeitung, Material,
    ' Werkstoffe je Materialcode, Sonderheiten, Anschlussmasse). Aufbau wie SEPMakeDatenbelegen:
    ' erst Deutsch, bei sprache = 2 dieselben Indizes in Englisch.
    ' BEISPIELDATEN: die Einträge sind wenige Musterzeilen, kein Katalog.
    '----------------------------------------------------------------------------------------------
    Public Sub SMMakeDatenbelegen(ByVal sprache As Integer)
        ' Lists are filled in a fixed order. First every text array that gets only a few entries
        ' is blanked. Then each list is written in German, and for sprache = 2 the same indices
        ' are overwritten in English. Clearing first means a second call, for example with the
        ' other language, leaves no entries from the earlier call behind.
        Dim i As Integer
        Dim j As Integer
        Dim pos As Integer

        Utility_ErrPos = "01:SMMakeDatenbelegen"

        For i = 0 To UBound(sm_eftext_din) : sm_eftext_din(i) = "" : Next
        For i = 0 To UBound(sm_eftext_ansi) : sm_eftext_ansi(i) = "" : Next
        For i = 0 To UBound(sm_aftext_din) : sm_aftext_din(i) = "" : Next
        For i = 0 To UBound(sm_aftext_ansi) : sm_aftext_ansi(i) = "" : Next
        For i = 0 To UBound(sm_material) : sm_material(i) = "" : Next
        ' sm_wcode is two-dimensional, so both bounds are walked to blank every cell before rows 5
        ' and 13 are filled further down.
        For i = 0 To UBound(sm_wcode, 1)
            For j = 0 To UBound(sm_wcode, 2)
                sm_wcode(i, j) = ""
            Next j
        Next i

        ' Sitz: Stelle 1 = Code, 45 Zeichen Text; die Bereiche ab Spalte 46 setzt SMSitzRange.
        sm_sitz(0) = "  -- Keine Angabe --                         "
        sm_sitz(1) = "0 metallisch                                 "
        sm_sitz(2) = "1 elastisch EPDM                             "
        sm_sitz(3) = "2 elastisch NBR                              "
        sm_sitz(4) = "3 elastisch FPM                              "
        sm_sitz(5) = "4 elastisch FFKM                             "
        ' Only indices 0 to 5 are replaced. Code and text keep the same positions, so a selection
        ' index means the same item in either language.
        If sprache = 2 Then
            sm_sitz(0) = "  -- no item --                              "
            sm_sitz(1) = "0 metallic                                   "
            sm_sitz(2) = "1 resilient EPDM                             "
            sm_sitz(3) = "2 resilient NBR                              "
            sm_sitz(4) = "3 resilient FPM                              "
            sm_sitz(5) = "4 resilient FFKM                             "
        End If

        sm_kappe(0) = "  -- Keine Angabe --"
        sm_kappe(1) = "0 Kappe ohne Anlüftung"
        sm_kappe(2) = "1 Kappe mit Anlüftung (Gasdicht)"
        sm_kappe(3) = "2 Kappe mit Anlüftung (Offen)"
        If sprache = 2 Then
            sm_kappe(0) = "  -- no item --"
            sm_kappe(1) = "0 cap without lifting device"
            sm_kappe(2) = "1 cap with lifting device (gas tight)"
            sm_kappe(3) = "2 cap with lifting device (open)"
        End If

        ' Flanschbearbeitung: Index = Code + 1.
        sm_eftext_din(0) = "  -- Keine Angabe --"
        sm_eftext_din(1) = "0 Dichtleiste B1"
        sm_eftext_ansi(0) = "  -- Keine Angabe --"
        sm_eftext_ansi(1) = "0 raised face"
        sm_aftext_din(0) = "  -- Keine Angabe --"
        sm_aftext_din(1) = "0 Dichtleiste B1"
        sm_aftext_ansi(0) = "  -- Keine Angabe --"
        sm_aftext_ansi(1) = "0 raised face"
        ' The two ANSI texts at index 1 are already English ("raised face"), so only their index 0
        ' entries are replaced here.
        If sprache = 2 Then
            sm_eftext_din(0) = "  -- no item --"
            sm_eftext_din(1) = "0 Flange finish B1"
            sm_eftext_ansi(0) = "  -- no item --"
            sm_aftext_din(0) = "  -- no item --"
            sm_aftext_din(1) = "0 Flange finish B1"
            sm_aftext_ansi(0) = "  -- no item --"
        End If

        ' Material: Code (2 Zeichen), Text bis Spalte 60, ab "|" die Haubenarten (O/C/B).
        sm_material(0) = "   -- Keine Angabe --                                       |OCB"
        sm_material(1) = "05 1.0619                                                   |OCB"
        sm_material(2) = "13 1.4408                                                   |OCB"
        If sprache = 2 Then
            sm_material(0) = "   -- no item --                                            |OCB"
        End If

        ' Werkstoffe je Materialcode, Spalten wie Aufbereiten_SM_Material (Module1.11.vb) sie liest.
        For j = 0 To UBound(sm_wcode, 2)
            sm_wcode(5, j) = "1.0619"
            sm_wcode(13, j) = "1.4408"
        Next j
        sm_wcode_special = "Sonderwerkstoff"
        If sprache = 2 Then sm_wcode_special = "Special material"

        ' Sonderheiten: Nummer (1-5), Text bis Spalte 80, Spalte 82 = "J" (wählbar), 86 = "*".
        sm_sonderheit(0) = Mid("150.0 Hubbegrenzung" & Space(80), 1, 80) & "|J   *  |"
        If sprache = 2 Then
            sm_sonderheit(0) = Mid("150.0 Lift restriction" & Space(80), 1, 80) & "|J   *  |"
        End If
        sm_sonderheit_150 = ""
        ' Finds the entry whose first five characters are "150.0" and keeps its text up to the
        ' first "|". For index 0 the "|" is at 81, so Mid takes 80 characters and Trim strips the
        ' padding, leaving "150.0 Hubbegrenzung". If no entry matches, the value stays empty. If
        ' several match, the last one wins.
        For i = 0 To UBound(sm_sonderheit)
            pos = InStr(sm_sonderheit(i), "|")
            If pos > 0 Then
                If Mid(sm_sonderheit(i), 1, 5) = "150.0" Then
                    sm_sonderheit_150 = Trim(Mid(sm_sonderheit(i), 1, pos - 1))
                End If
            End If
        Next

        ' Anschlussmasse: 1-3 Schlüssel, 9-13 Grösse, 15-21 Az, 23-29 Am, 31-37 Sz, 39-45 Sm,
        ' 47-51 Glbs, 53-57 Gkg (siehe Aufbereiten_SM_Mass_A).
        sm_anschlussmass_a(0) = "025     25    95.0    75.0    85.0    65.0    11.7  5.3  "
        sm_anschlussmass_a(1) = "040     25    95.0    75.0    85.0    65.0    11.7  5.3  "

    End Sub

    '----------------------------------------------------------------------------------------------
    ' SM_PMAX_DATEN: Druck-/Temperaturwerte für SM_PMAX (P0100_SMBerechnen.6.vb).
    ' SM_PMAX_T_ANSI(1, k, ix, y): ix = Dichtungscode 001..017 in der Reihenfolge von s_ANSI, y =
    ' Temperaturspalte von t_ANSI (°F), Werte in psi(g). SM_PMAX_T_EN_F (1.0619) und
    ' SM_PMAX_T_EN_A (1.4408): ix = Code von s_EN_X, y = Spalte von t_EN_X (°C), Werte in bar(g).
    ' k = 1 Eintritt, 2 Austritt kalt, 3 Austritt Betrieb. Eine 0 heisst "nicht zulässig".
    ' BEISPIELDATEN: wenige Musterzeilen; nicht belegte Codes bleiben 0.
    '----------------------------------------------------------------------------------------------
    Public Sub SM_PMAX_DATEN()
        Dim k As Integer

        Utility_ErrPos = "01:SM_PMAX_DATEN"

        ' Each string is one row with "|"-separated values. The field position is the temperature
        ' column y, starting at 0. The leading zeros make the first columns "not permitted".
        Dim ansi150 As String = "0|0|0|0|0|0|0|285|285|260|230|200|185|185|170|140|125|110|95|80|80|65|50|35|20"
        Dim ansi300 As String = "0|0|0|0|0|0|0|740|740|680|655|635|618|618|600|550|535|535|505|410|410|270|170|105|50"
        Dim en_f25 As String = "0|0|0|25|25|25|23.8|22.1|20.3|18.8|17.5|16.3|15.4"
        Dim en_f40 As String = "0|0|0|40|40|40|38.1|35.3|32.5|30.1|28|26.1|24.6"
        Dim en_a25 As String = "0|25|25|25|25|25|22.6|20.9|19.5|18.3|17.3|16.5|15.8"
        Dim en_a40 As String = "0|40|40|40|40|40|36.2|33.4|31.2|29.3|27.7|26.4|25.3"

        ' The same rows are written for k = 1, 2 and 3, so inlet, outlet cold and outlet operating
        ' give identical limits. ANSI codes 1-3 use the lower rating row and codes 4-6 the higher
        ' one. For both EN materials, codes 1-2 get the 25 bar row and codes 3-4 the 40 bar row.
        For k = 1 To 3
            SM_PMAX_ZeileBelegen(SM_PMAX_T_ANSI, k, 1, ansi150)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_ANSI, k, 2, ansi150)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_ANSI, k, 3, ansi150)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_ANSI, k, 4, ansi300)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_ANSI, k, 5, ansi300)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_ANSI, k, 6, ansi300)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_EN_F, k, 1, en_f25)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_EN_F, k, 2, en_f25)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_EN_F, k, 3, en_f40)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_EN_F, k, 4, en_f40)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_EN_A, k, 1, en_a25)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_EN_A, k, 2, en_a25)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_EN_A, k, 3, en_a40)
            SM_PMAX_ZeileBelegen(SM_PMAX_T_EN_A, k, 4, en_a40)
        Next k
    End Sub

    ''' <summary>
    ''' An array is a reference type, so even when passed ByVal the writes land in the caller's
    ''' table. Only the first index 1 is written. Val reads "23.8" with a dot as decimal separator
    ''' and turns an empty field into 0. A row with more fields than the table's last dimension
    ''' allows raises an index-out-of-range error.
    ''' </summary>
    Private Sub SM_PMAX_ZeileBelegen(ByVal tabelle(,,,) As Single, ByVal k As Integer, ByVal ix As Integer, ByVal zeile As String)
        Dim werte() As String = Split(zeile, "|")
        Dim y As Integer
        For y = 0 To UBound(werte)
            tabelle(1, k, ix, y) = Val(werte(y))
        Next y
    End Sub

End Module
