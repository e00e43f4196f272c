Partial Module P0100_SBerechnung

    '---- ASME B16.5 Table 2-1.9 (WC6) für S_ANSI_PressureTemperatureRatingsForMaterials, Aufbau wie
    '---- S_TABLE2_1_1; zu belegen in S_ANSI_PressureTemperatureRatingsForMaterials_DATEN.
    Public S_TABLE2_1_9(,) As Single

    '----------------------------------------------------------------------------------------------
    ' SMakeDatenbelegen: Auswahllisten der Serie SAPI (Sitz, Kappe, Flanschbearbeitung Ein-/Austritt,
    ' Düsenquerschnitte, Material, Werkstoffe je Materialcode, Faltenbalgwerkstoffe, Zubehör,
    ' Druckstufen). Aufbau wie der ANSI-Teil von SDINMakeDatenbelegen: erst Deutsch, bei sprache = 2
    ' dieselben Indizes in Englisch.
    ' BEISPIELDATEN: Material, Werkstoffe und Zubehör sind wenige Musterzeilen, kein Katalog.
    '----------------------------------------------------------------------------------------------
    Public Sub SMakeDatenbelegen(ByVal sprache As Integer)
        Dim i, k As Integer
        Dim dummy As String = ""
        Dim positiona As Integer
        ' Only slots 0 to 8 of this 73-slot local list are filled. The rest stay empty and are
        ' skipped by the Trim test in the selection loop below.
        Dim s_sonderheitALLE(72) As String

        Utility_ErrPos = "01:SMakeDatenbelegen"

        ' The lists are blanked before filling, so any slot not written below reads as an empty
        ' string, for example s_aftext(2) onward and every unlisted s_dstufe index.
        For i = 0 To UBound(s_sitz) : s_sitz(i) = "" : Next i
        For i = 0 To UBound(s_kappe) : s_kappe(i) = "" : Next i
        For i = 0 To UBound(s_eftext) : s_eftext(i) = "" : Next i
        For i = 0 To UBound(s_aftext) : s_aftext(i) = "" : Next i
        For i = 0 To UBound(s_material) : s_material(i) = "" : Next i
        For i = 0 To UBound(s_sonderheit) : s_sonderheit(i) = "" : Next i
        For i = 0 To UBound(s_sonderheitALLE) : s_sonderheitALLE(i) = "" : Next i
        For i = 0 To UBound(s_dstufe) : s_dstufe(i) = "" : Next i
        ' k serves here as the column index and is later reused as the fill counter for
        ' s_sonderheit. Only rows 5, 6 and 15 are filled below, so any other material code finds
        ' empty material names.
        For i = 0 To UBound(s_wcode, 1)
            For k = 0 To UBound(s_wcode, 2)
                s_wcode(i, k) = ""
            Next k
        Next i

        ' Sitz: Stelle 1 = Code, 45 Zeichen Text; die Bereiche ab Spalte 46 setzt SSitzRange.
        s_sitz(0) = "  -- Keine Angabe --                         "
        s_sitz(1) = "0 metallisch                                 "
        s_sitz(2) = "1 elastisch EPDM , ethylene-propylene        "
        s_sitz(3) = "2 elastisch NBR  , nitrile (Buna N ...)      "
        s_sitz(4) = "3 elastisch FPM  , fluorocarbon              "
        s_sitz(5) = "4 elastisch FFKM , (Kalrez ...)              "
        ' Any sprache other than 2 keeps the German texts written just above.
        If sprache = 2 Then
            s_sitz(0) = "  -- no item --                              "
            s_sitz(1) = "0 metallic                                   "
            s_sitz(2) = "1 resilient EPDM , ethylene-propylene        "
            s_sitz(3) = "2 resilient NBR  , nitrile (Buna N ...)      "
            s_sitz(4) = "3 resilient FPM  , fluorocarbon              "
            s_sitz(5) = "4 resilient FFKM , (Kalrez ...)              "
        End If

        ' The index is the code plus one here too, so s_kappe(2) carries code 1.
        s_kappe(0) = "  -- Keine Angabe --"
        s_kappe(1) = "0 Kappe ohne Anlüftung"
        s_kappe(2) = "1 Kappe mit Anlüftung (Gasdicht)"
        s_kappe(3) = "2 Kappe mit Anlüftung (Offen)"
        If sprache = 2 Then
            s_kappe(0) = "  -- no item --"
            s_kappe(1) = "0 cap without lifting device"
            s_kappe(2) = "1 cap with lifting device (gas tight)"
            s_kappe(3) = "2 cap with lifting device (open)"
        End If

        ' Flanschbearbeitung (ANSI): Index = Code + 1.
        s_eftext(0) = "  -- Keine Angabe --"
        ' Only the placeholder depends on the language; the face texts are English in both cases.
        If sprache = 2 Then s_eftext(0) = "  -- no item --"
        s_eftext(1) = "0 raised face"
        s_eftext(2) = "1 ring joint"
        s_eftext(3) = "2 large male"
        s_eftext(4) = "3 large female"
        s_eftext(5) = "4 small male"
        s_eftext(6) = "5 small female"
        s_eftext(7) = "6 large tongue"
        s_eftext(8) = "7 large groove"
        s_eftext(9) = "8 small tongue"
        s_eftext(10) = "9 small groove"

        s_aftext(0) = "  -- Keine Angabe --"
        If sprache = 2 Then s_aftext(0) = "  -- no item --"
        ' The outlet list offers only code 0, raised face.
        s_aftext(1) = "0 raised face"

        ' Düsenquerschnitt in² je Sitzkennbuchstabe D bis T (ohne I, O, S), Werte wie in S_READ.
        s_a0_zoll(0) = "0.196"
        ' With the seat-letter order above, index 0 is D and index 1 is E, and both get 0.196 in².
        ' The areas are stored as text and must be converted with Val before any arithmetic.
        s_a0_zoll(1) = "0.196"
        s_a0_zoll(2) = "0.307"
        s_a0_zoll(3) = "0.503"
        s_a0_zoll(4) = "0.785"
        s_a0_zoll(5) = "1.287"
        s_a0_zoll(6) = "1.838"
        s_a0_zoll(7) = "2.853"
        s_a0_zoll(8) = "3.60"
        s_a0_zoll(9) = "4.34"
        s_a0_zoll(10) = "6.38"
        s_a0_zoll(11) = "11.05"
        s_a0_zoll(12) = "16.00"
        s_a0_zoll(13) = "26.00"

        ' Material: Code (2 Zeichen) = Zeile in s_wcode, Text bis Spalte 60, ab "|" die Hauben O/C/B.
        s_material(0) = "   -- Keine Angabe --                                       |OCB"
        ' The two leading characters, read as a number, give the s_wcode row, so "06" selects row
        ' 6 with body 1.7357. A "-" among the letters after "|" means that variant is not offered,
        ' so code 15 has no O.
        s_material(1) = "05 {Standard}         ( -10 bis +400 °C)                    |OCB"
        s_material(2) = "06 {warmfest}         (+400 bis +550 °C)                    |OCB"
        s_material(3) = "15 {korrosionsfest}   ( -50 bis +400 °C)                    |-CB"
        If sprache = 2 Then
            s_material(0) = "   -- no item --                                            |OCB"
            s_material(1) = "05 (Standard}         ( -10 to +400 °C)                     |OCB"
            s_material(2) = "06 (high temperature} (+400 to +550 °C)                     |OCB"
            s_material(3) = "15 (stainless steel}  ( -50 to +400 °C)                     |-CB"
        End If

        ' Werkstoffe je Materialcode: 0 Gehäuse, 1 Haube, 2 Düse, 3 Kegel, 4 Faltenbalg, 5 Feder.
        s_wcode(5, 0) = "1.0619 (216 WCB)"
        ' Each row holds six columns in a fixed order. A caller with material code 15 and column 5
        ' gets "1.4310 (302 SS)", while codes 5 and 6 share the same cone and bellows entries.
        s_wcode(5, 1) = "1.0619 (216 WCB)"
        s_wcode(5, 2) = "1.0460 (A 105)"
        s_wcode(5, 3) = "1.4122 (440 A)"
        s_wcode(5, 4) = "1.4571 (316Ti SS)"
        s_wcode(5, 5) = "corrosion resistance Steel"
        s_wcode(6, 0) = "1.7357 (217 WC6)"
        s_wcode(6, 1) = "1.7357 (217 WC6)"
        s_wcode(6, 2) = "1.7335 (A 182)"
        s_wcode(6, 3) = "1.4122 (440 A)"
        s_wcode(6, 4) = "1.4571 (316Ti SS)"
        s_wcode(6, 5) = "corrosion resistance Steel"
        s_wcode(15, 0) = "1.4408 (351 CF8M)"
        s_wcode(15, 1) = "1.4408 (351 CF8M)"
        s_wcode(15, 2) = "1.4541 (321 SS)"
        s_wcode(15, 3) = "1.4404 (316 SS)"
        s_wcode(15, 4) = "1.4571 (316Ti SS)"
        s_wcode(15, 5) = "1.4310 (302 SS)"
        ' This single text is kept apart from the table and follows the language switch like the
        ' lists.
        s_wcode_special = "Sonderwerkstoff"
        If sprache = 2 Then s_wcode_special = "Special material"

        ' Faltenbalg: "Werkstoff | Faktoren ~ Temperaturen" (A_FALT); jede Zeile braucht ein "|".
        s_material_faltenbalg(0) = "1.4571 | 0, 1.00, 0.85, 0.81, 0.77, 0.73, 0.69, 0.66, 0.64, 0.63, 0.62, 0.62~0, 20, 100, 150, 200, 250, 300, 350, 400, 450, 500, 550"
        ' The filler "-/-|~-/-" lets every remaining slot split on "|" and "~" like a real row. In
        ' row 0, factors and temperatures pair by position, so 1.00 goes with 20 °C and 0.62 with
        ' 550 °C.
        For i = 1 To UBound(s_material_faltenbalg)
            s_material_faltenbalg(i) = "-/-|~-/-"
        Next i

        ' Zubehör: Nummer (1-5), Text bis Spalte 80, "|", Spalte 82 "J" = wählbar (Spalte 83 leer),
        ' 85 "F" Flansch, 86 "*" Eintritt, 87 "*" Austritt, 88 "*" nicht bei Faltenbalg.
        s_sonderheitALLE(0) = " 80.0 Einschweißenden                                                           |J   ** |"
        ' These raw lines need not have "|" at an exact column, because the selection loop pads
        ' the text part to 80 characters and so moves the flags to columns 81 onward.
        s_sonderheitALLE(1) = " 80.1 Einschweißende am Eintritt                                                |J   *  |"
        s_sonderheitALLE(2) = " 80.2 Einschweißende am Austritt                                                |J    * |"
        s_sonderheitALLE(3) = "840.0 Flansche mit Ring-Joint                                                   |J AF** |"
        s_sonderheitALLE(4) = "840.1 Eintritt-Flansch mit Ring-Joint                                           |J AF*  |"
        s_sonderheitALLE(5) = "840.2 Austritt-Flansch mit Ring-Joint                                           |J AF * |"
        s_sonderheitALLE(6) = "104.0 Kappe mit Prüfschraube                                                    |J      |"
        s_sonderheitALLE(7) = "128.0 Sonderfaltenbalg aus 1.4541                                               |J     *|"
        s_sonderheitALLE(8) = "150.0 Hubbegrenzung                                                             |JA     |"
        If sprache = 2 Then
            s_sonderheitALLE(0) = " 80.0 welding ends                                                              |J   ** |"
            s_sonderheitALLE(1) = " 80.1 welding end at inlet                                                      |J   *  |"
            s_sonderheitALLE(2) = " 80.2 welding end at outlet                                                     |J    * |"
            s_sonderheitALLE(3) = "840.0 flanges with ring joint                                                   |J AF** |"
            s_sonderheitALLE(4) = "840.1 inlet-flange with ring joint                                              |J AF*  |"
            s_sonderheitALLE(5) = "840.2 outlet-flange with ring joint                                             |J AF * |"
            s_sonderheitALLE(6) = "104.0 cap gagged for hydrostatic pressure testing                               |J      |"
            s_sonderheitALLE(7) = "128.0 special Bellows of  1.4541                                                |J     *|"
            s_sonderheitALLE(8) = "150.0 lift limitation                                                           |JA     |"
        End If

        ' Wählbar ist eine Zeile mit "J" und Leerzeichen nach dem "|"; 150.0 ("JA") bleibt draussen
        ' und liefert nur s_sonderheit_150.
        s_sonderheit_150 = ""
        ' Starting k at -1 puts the first accepted line at index 0. With these lines, eight of
        ' nine pass, so k ends at 7 and slots 8 onward stay empty.
        k = -1
        For i = 0 To UBound(s_sonderheitALLE)
            If Trim(s_sonderheitALLE(i)) <> "" Then
                ' Every non-empty line must contain "|": InStr would return 0, and Mid raises an
                ' exception for a start position of 0.
                positiona = InStr(s_sonderheitALLE(i), "|")
                dummy = Mid(s_sonderheitALLE(i), positiona)
                ' The match uses the first five characters, which is why the 80.x numbers carry a
                ' leading blank to keep the number field five wide.
                If Mid(s_sonderheitALLE(i), 1, 5) = "150.0" Then
                    s_sonderheit_150 = Trim(Mid(s_sonderheitALLE(i), 1, positiona - 1))
                End If
                ' dummy begins with "|", so its characters 2 and 3 are columns 82 and 83 of the
                ' final entry. "|JA" fails the blank test and "|J " passes.
                If Mid(dummy, 2, 1) = "J" And Mid(dummy, 3, 1) = " " Then
                    k = k + 1
                    ' Cutting or padding the text to exactly 80 characters puts "|" at column 81
                    ' in every stored entry. Both exclusion checks rely on that fixed column.
                    s_sonderheit(k) = Mid(s_sonderheitALLE(i) & Space(80), 1, 80) & dummy
                End If
            End If
        Next i

        ' Druckstufen: Index = Dichtungskennung ds (S_READ: "01" bei Class 150, "03" bei 300),
        ' Text = Kennung und Class (sdaten8 liest s_dstufe(Val(VentilDS))).
        s_dstufe(1) = "  01  150"
        ' Val("03") yields 3 and reads "  03  300". An unlisted code such as "02" reads the empty
        ' string left by the clearing loop.
        s_dstufe(3) = "  03  300"
        s_dstufe(6) = "  06  600"
        s_dstufe(9) = "  09  900"
        s_dstufe(15) = "  15 1500"
        s_dstufe(25) = "  25 2500"

    End Sub

    ''' <summary>
    ''' The range fields are appended to the texts that SMakeDatenbelegen writes, so that routine
    ''' must run first. Each line is cut back to 45 characters before appending, so a second call
    ''' replaces the fields rather than adding them again. For EPDM the line ends with " -40|+145|
    ''' +1|+150|".
    ''' </summary>
    Public Sub SSitzRange()

        Utility.Utility_ErrPos = "01:SSitzRange"

        ' Jede Zeile wird auf 45 Zeichen gebracht, die Bereiche beginnen in Spalte 46.
        s_sitz(0) = Mid(s_sitz(0) & Space(45), 1, 45) & "   0|   0|   0|   0|"
        s_sitz(1) = Mid(s_sitz(1) & Space(45), 1, 45) & "   0|   0|   0|   0|"
        s_sitz(2) = Mid(s_sitz(2) & Space(45), 1, 45) & " -40|+145|  +1|+150|"
        s_sitz(3) = Mid(s_sitz(3) & Space(45), 1, 45) & " -40|+130|  +1|+150|"
        s_sitz(4) = Mid(s_sitz(4) & Space(45), 1, 45) & " -15|+200|  +1|+150|"
        s_sitz(5) = Mid(s_sitz(5) & Space(45), 1, 45) & "   0|+300|  +1|+150|"

    End Sub

    '###################################################################################
    '#  SBlowdown
    '#  sr = ""  : mit Stellring (Schließdruckdifferenz einstellbar, MDIALOG(9, 5))
    '#  sr = "L" : Schließdruckdifferenz <= (MDIALOG(9, 6))
    '#  Werte wie SDINBlowdown; Medium 5 und unbekannte Medien lassen EndAus_blowdown stehen.
    '#
    Public Sub SBlowdown(ByVal sr As String)
        Utility_ErrPos = "01:SBlowdown"

        ' Media 1 to 3 get 7, or 10 with sr = "L". Media 4 and 6 get 10, or 20 with "L". Any sr
        ' other than "L", including "", takes the smaller value, so medium 4 with "" gives 10.
        If bau.form2_imedium = 1 Or bau.form2_imedium = 2 Or bau.form2_imedium = 3 Then
            If sr = "L" Then
                bau.EndAus_blowdown = 10
            Else
                bau.EndAus_blowdown = 7
            End If
        ElseIf bau.form2_imedium = 4 Or bau.form2_imedium = 6 Then
            If sr = "L" Then
                bau.EndAus_blowdown = 20
            Else
                bau.EndAus_blowdown = 10
            End If
        End If

    End Sub

    '****************************************************************
    '* Ausschlusskontrolle Eintrittsflansch / Zubehör / Faltenbalg  *
    '* (wie SMAusschlussKontrolle). Entfernte Zubehöre gehen nach   *
    '* CO1 und werden in RTB gemeldet.                              *
    '****************************************************************
    Public Sub SAusschlussKontrolle(ByVal was As String, ByVal RTB As RichTextBox, ByVal CO As ListBox, ByVal CO1 As ListBox)
        Dim param As String
        Dim bi As String
        Dim to_index As Integer
        Dim i As Integer

        Utility_ErrPos = "01:SAusschlussKontrolle"
        ' Upper-casing lets "zubehoer" match. Any value other than the two tested below returns
        ' with both lists unchanged.
        was = UCase$(was)

        ' Eintrittsflansch: keine Einschränkung.
        Utility_ErrPos = "03:SAusschlussKontrolle"
        If was = "ZUBEHOER" Then
LOOP_AARBEITEN1:
            Utility_ErrPos = "04:SAusschlussKontrolle"
            ' Ventileinschränkung API: Zubehör mit "D" als viertem Kennzeichen gilt nur für DIN.
            For i = 0 To CO.Items.Count - 1
                Try
                    ' to_index is an Integer flag: assigning True stores -1, and the comparison
                    ' below converts it back.
                    to_index = 0
                    ' Setting SelectedIndex moves the visible selection for every item examined
                    ' and raises the list box's selection events.
                    CO.SelectedIndex = i
                    param = CO.SelectedItem.ToString()
                    ' Mid from column 81 starts at the "|", and Trim leaves that first character
                    ' in place. Character 4 of bi is therefore column 84 and character 8 is column
                    ' 88. An item shorter than 81 characters yields an empty bi and is kept.
                    bi = UCase$(Trim$(Mid$(param, 81)))
                    If Mid$(bi, 4, 1) = "D" Then
                        CO1.Items.Add(param)
                        CO.Items.RemoveAt(i)
                        to_index = True
                    End If
                    If to_index = True Then
                        ' Each removed entry is reported as one Courier line: an info bitmap, then
                        ' the dialog text MDIALOG(9, 29) and the full entry, inserted at the box's
                        ' current selection.
                        param = MDIALOG(9, 29) + param
                        UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("Courier New", 8)
                        RTB.SelectedText = param & Chr(13)
                        GoTo LOOP_AARBEITEN1
                    End If
                Catch
                End Try
            Next i
        End If

        Utility_ErrPos = "06:SAusschlussKontrolle"
        If was = "FALTENBALG" Then
LOOP_AARBEITEN3:
            Utility_ErrPos = "07:SAusschlussKontrolle"
            ' This follows the same restart pattern as the accessory scan, but it tests bi
            ' character 8, column 88, for "*".
            For i = 0 To CO.Items.Count - 1
                Try
                    to_index = 0
                    CO.SelectedIndex = i
                    param = CO.SelectedItem.ToString()
                    bi = UCase$(Trim$(Mid$(param, 81)))
                    ' Ein "*" als achtes Kennzeichen schliesst den Eintrag bei Faltenbalg aus.
                    If Mid$(bi, 8, 1) = "*" Then
                        CO1.Items.Add(param)
                        CO.Items.RemoveAt(i)
                        to_index = True
                    End If
                    If to_index = True Then
                        param = MDIALOG(9, 29) + param
                        UTILITYBitmapEinfuegen(RTB, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("Courier New", 8)
                        RTB.SelectedText = param & Chr(13)
                        GoTo LOOP_AARBEITEN3
                    End If
                Catch
                End Try
            Next i
        End If

    End Sub

    '****************************************************************
    '* Ausschlusskontrolle 1 (wie SMAusschlussKontrolle1)           *
    '* was = "EFLANSCH" / "AFLANSCH": erg = "TRUE", wenn ein        *
    '* gewähltes Zubehör mit der Flanschseite nicht kombinierbar ist*
    '****************************************************************
    Public Sub SAusschlussKontrolle1(ByVal was As String, ByVal SWert As String, ByRef erg As String)
        Dim i As Integer
        Dim dex As String = ""
        Dim dex1 As String
        Dim spalte As Integer
        Dim [char] As String

        Utility_ErrPos = "01:SAusschlussKontrolle1"
        was = UCase(was)

        ' The flange codes and the eight accessory numbers come from the global bau record. The
        ' numbers are joined with blanks so that one InStr can search all of them.
        Dim EndAus_FlangeE As String = Trim(bau.EndAus_FlangeE)
        Dim EndAus_FlangeA As String = Trim(bau.EndAus_FlangeA)
        Dim ZNumsammeln As String = Trim(bau.EndAus_ZubehoerNummer1) + " " + Trim(bau.EndAus_ZubehoerNummer2) + " " + _
                                    Trim(bau.EndAus_ZubehoerNummer3) + " " + Trim(bau.EndAus_ZubehoerNummer4) + " " + _
                                    Trim(bau.EndAus_ZubehoerNummer5) + " " + Trim(bau.EndAus_ZubehoerNummer6) + " " + _
                                    Trim(bau.EndAus_ZubehoerNummer7) + " " + Trim(bau.EndAus_ZubehoerNummer8)

        ' Spalte 82 muss "J" sein; 86 schliesst gegen den Eintritts-, 87 gegen den Austrittsflansch aus.
        If was = "EFLANSCH" Then
            ' erg is set to "FALSE" only for the two recognized values; for any other value it
            ' keeps what the caller passed. On the inlet side, an empty code or "0" skips the
            ' check, while on the outlet side only an empty code does.
            erg = "FALSE"
            If EndAus_FlangeE = "" Or EndAus_FlangeE = "0" Then GoTo Label_beenden
            spalte = 86
        ElseIf was = "AFLANSCH" Then
            erg = "FALSE"
            If EndAus_FlangeA = "" Then GoTo Label_beenden
            spalte = 87
        Else
            GoTo Label_beenden
        End If

        ' The loop keeps the first selectable accessory that has "*" in the checked column and
        ' whose number appears among the chosen ones. For example, with an inlet flange set and
        ' 80.1 chosen, line " 80.1 …|J   *  |" has "*" at column 86, so dex becomes "80.1".
        ' Cleared empty slots never match.
        For i = 0 To UBound(s_sonderheit)
            dex = ""
            If Mid$(s_sonderheit(i), 82, 1) = "J" And Mid$(s_sonderheit(i), spalte, 1) = "*" Then
                [char] = Trim(Mid$(s_sonderheit(i), 1, 5))
                If InStr(ZNumsammeln, [char]) > 0 Then
                    dex = [char]
                    Exit For
                End If
            End If
        Next

        ' A second pass looks up the full text, the first 80 characters trimmed, so the message
        ' shows the name as well as the number. If no entry is found, the bare number is shown.
        If dex <> "" Then
            dex1 = ""
            For i = 0 To UBound(s_sonderheit)
                If Trim(Mid$(s_sonderheit(i), 1, 5)) = dex Then
                    dex1 = Trim(Mid$(s_sonderheit(i), 1, 80))
                    Exit For
                End If
            Next
            If dex1 <> "" Then dex = dex1
            erg = "TRUE"
            ' Nur die Eintrittsseite meldet; die Austrittsseite antwortet allein über erg.
            If was = "EFLANSCH" Then
                Utility_Titel = UDIALOG(0, 0)
                ' The message holds three parts on separate lines: the dialog text MDIALOG(9, 30),
                ' the conflicting accessory, and the caller's SWert.
                Utility_Meldung = MDIALOG(9, 30) + Utility_NL + dex & Utility_NL + SWert
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            End If
        End If

' Every early exit lands here, leaving erg as "FALSE" or, for an unrecognized was, as the caller's
' value.
Label_beenden:
    End Sub

End Module
