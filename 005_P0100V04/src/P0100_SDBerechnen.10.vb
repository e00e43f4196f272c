' Fills the module's shared SDIN lookup tables with fixed rows of text: seat and cap choices,
' inlet and outlet face finishes, material groups with their working codes, per-code part
' materials, bellows material rows, and special-feature lists. Text is German unless sprache is 2.
' In that case each English block runs after the German one and overwrites the same indices. Both
' sets of working codes, DIN and ANSI, are written as parallel tables whose row index is the
' two-digit code. At the end, each full special-feature list is filtered into a packed copy, and
' the packed copy is scanned to set sdin_sonderheit_150; the ANSI pass runs after the DIN pass.
' All target arrays must already be sized by the caller, because this routine only writes into
' existing indices.
Partial Module P0100_SDBerechnen

    ''' <summary>
    ''' sprache = 2 is the only value tested, and it selects English. Any other value, including 0
    ''' or negative numbers, leaves the German rows in place. Every table is rebuilt from scratch on
    ''' each call, so calling it again with a different sprache switches the language of all rows
    ''' written here.
    ''' </summary>
    Public Sub SDINMakeDatenbelegen(ByVal sprache As Integer)
        ' i and k are loop counters in the clearing loops. In the special-feature filters, k
        ' instead holds the last index written into the packed copy, starting at -1 before the
        ' first row.
        Dim i, k As Integer
        ' Scratch text reused by the filter and lookup loops. It holds the flag part of a row,
        ' then the rebuilt row, then the cut description.
        Dim dummy As String = ""
        ' Holds the 1-based position of the first pipe character, as returned by InStr, for the
        ' row currently being examined.
        Dim positiona As Integer
        ' Stays empty throughout this routine. The same variable is passed as both trailing
        ' arguments of the two setup calls that follow.
        Dim tmpkz As String = ""

        ' Stores this routine's tag in the shared Utility_ErrPos before any other work. Nothing
        ' later in the routine changes it again, so the tag stays in place for the whole call.
        Utility_ErrPos = "01:SDINMakeDatenbelegen"

        ' SDINPNBelegen and then SDINClassBelegen run before any of the arrays below are cleared
        ' or filled. Each gets a table name, two zeros, and the empty tmpkz twice.
        Call SDINPNBelegen("SDIN_DS", 0, 0, tmpkz, tmpkz)

        'sdin-classes etc. 
        Call SDINClassBelegen("SDIN_CLASS", 0, 0, tmpkz, tmpkz)

        ' Every clearing loop takes its upper bound from UBound, so it follows whatever size the
        ' array was declared with. Afterwards each row holds "" rather than text from an earlier
        ' call or Nothing. This matters because the assignments below leave gaps, for example
        ' sdin_eftext rows 2 to 4, 7 and 8, and sdin_material row 3. Those gaps then read as empty
        ' strings.
        For i = 0 To UBound(sdin_sitz)
            sdin_sitz(i) = ""
        Next i

        For i = 0 To UBound(sdin_kappe)
            sdin_kappe(i) = ""
        Next i

        ' Only sdin_eftext is cleared here. Its ANSI counterpart, sdin_eftext_ANSI, is never
        ' cleared in this routine, but rows 0 to 10 are all written below, so only rows above 10
        ' could keep older content.
        For i = 0 To UBound(sdin_eftext)
            sdin_eftext(i) = ""
        Next i

        ' After this loop only rows 0 and 1 of sdin_aftext are refilled, so every later row stays
        ' "". sdin_aftext_ANSI gets no clearing pass at all; only its rows 0 and 1 are set below.
        For i = 0 To UBound(sdin_aftext)
            sdin_aftext(i) = ""
        Next i

        ' sdin_material is refilled at rows 0 to 2 and 4 to 24. Row 3 and any row above 24
        ' therefore keep the "" written here.
        For i = 0 To UBound(sdin_material)
            sdin_material(i) = ""
        Next i

        ' The nested loop clears both working-code tables using the bounds of sdin_wcode alone.
        ' sdin_wcode_ANSI must therefore be at least as large in both dimensions, or this loop
        ' raises an index error. Afterwards sdin_wcode rows 4 to 6, 11 to 15, 20 to 22, 41, 42, 51
        ' to 55 and 61 to 65 are refilled. Only rows 5, 6 and 15 of sdin_wcode_ANSI are refilled.
        ' Every other row of both tables stays "".
        For i = 0 To UBound(sdin_wcode, 1)
            For k = 0 To UBound(sdin_wcode, 2)
                sdin_wcode(i, k) = ""
                sdin_wcode_ANSI(i, k) = ""
            Next k
        Next i

        ' sdin_sonderheit is cleared because the filter below writes only as many rows as pass its
        ' test and packs them from index 0. Rows past the last one written therefore read as "".
        ' sdin_sonderheit_ANSI is filled by the same kind of filter but is never cleared here, so
        ' its rows past the last one written keep whatever they held before the call.
        For i = 0 To UBound(sdin_sonderheit)
            sdin_sonderheit(i) = ""
        Next i


        'Sitzdichtung"
        'Kappe"
        'Eingebaute Außenbearbeitung"
        'EinbauMaterial"


        'sdin_sitz
        sdin_sitz(0) = "  -- Keine Angabe --                         "
        ' Each seat row begins with a one-character key, then the text, padded with trailing
        ' spaces to a common length. The key is always the index minus one: row 1 has key 0 and
        ' row 5 has key 4. Row 0 is the "no item" entry and carries no key.
        sdin_sitz(1) = "0 metallisch                                 "
        sdin_sitz(2) = "1 elastisch EPDM , ethylene-propylene        "
        sdin_sitz(3) = "2 elastisch NBR  , nitrile (Buna N ...)      "
        sdin_sitz(4) = "3 elastisch FPM  , fluorocarbon              "
        sdin_sitz(5) = "4 elastisch FFKM , (Kalrez ...)              "
        ' The English block rewrites the same six indices with the same keys. A given index
        ' therefore means the same seat choice in both languages, and only the wording changes.
        If sprache = 2 Then
            sdin_sitz(0) = "  -- no item --                              "
            sdin_sitz(1) = "0 metallic                                   "
            sdin_sitz(2) = "1 resilient EPDM , ethylene-propylene        "
            sdin_sitz(3) = "2 resilient NBR  , nitrile (Buna N ...)      "
            sdin_sitz(4) = "3 resilient FPM  , fluorocarbon              "
            sdin_sitz(5) = "4 resilient FFKM , (Kalrez ...)              "
        End If

        'sdin_Kappe
        sdin_kappe(0) = "  -- Keine Angabe --"
        ' Cap rows follow the same key = index − 1 rule: rows 1 to 3 carry keys 0 to 2 after the
        ' "no item" row 0.
        sdin_kappe(1) = "0 Kappe ohne Anlüftung"
        sdin_kappe(2) = "1 Kappe mit Anlüftung (Gasdicht)"
        sdin_kappe(3) = "2 Kappe mit Anlüftung (Offen)"
        If sprache = 2 Then
            sdin_kappe(0) = "  -- no item --"
            sdin_kappe(1) = "0 cap without lifting device"
            sdin_kappe(2) = "1 cap with lifting device (gas tight)"
            sdin_kappe(3) = "2 cap with lifting device (open)"
        End If

        'sdin_eftext
        sdin_eftext(0) = "  -- Keine Angabe --"
        ' Only rows 0, 1, 5, 6, 9 and 10 are filled. The clearing loop leaves rows 2 to 4, 7 and 8
        ' empty. Every filled row keeps key = index − 1; for example, row 6 carries key "5" and
        ' row 10 carries key "9".
        sdin_eftext(1) = "0 Dichtleiste B1"
        sdin_eftext(5) = "4 Vorsprung V13"
        sdin_eftext(6) = "5 Rücksprung R13"
        sdin_eftext(9) = "8 Feder"
        sdin_eftext(10) = "9 Nut"
        ' The English inlet-face block touches exactly the same six indices, so the empty rows
        ' stay empty in both languages.
        If sprache = 2 Then
            sdin_eftext(0) = "  -- no item --"
            sdin_eftext(1) = "0 Flange finish B1"
            sdin_eftext(5) = "4 Male face V13"
            sdin_eftext(6) = "5 Female face R13"
            sdin_eftext(9) = "8 Toque"
            sdin_eftext(10) = "9 Groove"
        End If

        ' The ANSI inlet-face list fills every row from 0 to 10 without gaps. Rows 1 to 10 carry
        ' keys 0 to 9, again key = index − 1.
        sdin_eftext_ANSI(0) = "  -- Keine Angabe --"
        sdin_eftext_ANSI(1) = "0 raised face"
        sdin_eftext_ANSI(2) = "1 ring joint"
        sdin_eftext_ANSI(3) = "2 large male"
        sdin_eftext_ANSI(4) = "3 large female"
        sdin_eftext_ANSI(5) = "4 small male"
        sdin_eftext_ANSI(6) = "5 small female"
        sdin_eftext_ANSI(7) = "6 large tongue"
        sdin_eftext_ANSI(8) = "7 large groove"
        sdin_eftext_ANSI(9) = "8 small tongue"
        sdin_eftext_ANSI(10) = "9 small groove"
        ' The two language blocks differ only in row 0. Rows 1 to 10 are written with identical
        ' text, so sprache = 2 changes only the "no item" entry of this table.
        If sprache = 2 Then
            sdin_eftext_ANSI(0) = "  -- no item --"
            sdin_eftext_ANSI(1) = "0 raised face"
            sdin_eftext_ANSI(2) = "1 ring joint"
            sdin_eftext_ANSI(3) = "2 large male"
            sdin_eftext_ANSI(4) = "3 large female"
            sdin_eftext_ANSI(5) = "4 small male"
            sdin_eftext_ANSI(6) = "5 small female"
            sdin_eftext_ANSI(7) = "6 large tongue"
            sdin_eftext_ANSI(8) = "7 large groove"
            sdin_eftext_ANSI(9) = "8 small tongue"
            sdin_eftext_ANSI(10) = "9 small groove"
        End If

        'sdin-aftext
        sdin_aftext(0) = "  -- Keine Angabe --"
        ' The outlet-face tables hold just two rows each: the "no item" row 0 and one key-0 row at
        ' index 1. The key-0 row differs between the DIN table and the ANSI table.
        sdin_aftext(1) = "0 Dichtleiste B1"
        If sprache = 2 Then
            sdin_aftext(0) = "  -- no item --"
            sdin_aftext(1) = "0 Flange finish B1"
        End If

        ' Only row 0 of sdin_aftext_ANSI changes with language; row 1 has the same text in both
        ' blocks.
        sdin_aftext_ANSI(0) = "  -- Keine Angabe --"
        sdin_aftext_ANSI(1) = "0 raised face"
        If sprache = 2 Then
            sdin_aftext_ANSI(0) = "  -- no item --"
            sdin_aftext_ANSI(1) = "0 raised face"
        End If

        'sdin_material
        sdin_material(0) = "   -- Keine Angabe --                                       |OCB"
        ' Each material row has this form: a two-digit working code, a description, padding, a
        ' pipe, and three flag characters drawn from O, C, B or "-". The code names the sdin_wcode
        ' row filled further down. For example, list row 1 "05" matches sdin_wcode(5, …) and list
        ' row 24 "65" matches sdin_wcode(65, …), so the list index is not the code. Row 0 has no
        ' code and carries the flags "OCB".
        sdin_material(1) = "05 {Standard}         ( -10 bis +400 °C)                    |OCB"
        sdin_material(2) = "06 {warmfest}         (+400 bis +550 °C)                    |OCB"
        ' Index 3 is never assigned, in German or in English. After the clearing loop it holds ""
        ' between row 2 (code 06) and row 4 (code 04).
        sdin_material(4) = "04 {kaltfest}         ( -50 bis -195 °C)                    |-CB"
        sdin_material(5) = "11 {korrosionsfest}   ( -50 bis +400 °C)                    |-CB"
        ' In this table, every row whose flags end in "-" rather than "B" (codes 12, 13, 22, 52,
        ' 54, 62 and 64) matches an sdin_wcode row whose column 4 is set to "". Every row ending
        ' in "B" matches a row with a material number in column 4.
        sdin_material(6) = "12 {korrosionsfest}   ( -50 bis +400 °C)                    |-C-"
        sdin_material(7) = "13 {korrosionsfest}   ( -50 bis +400 °C)                    |-C-"
        sdin_material(8) = "14 {korrosionsfest}   ( -50 bis +400 °C)                    |--B"
        sdin_material(9) = "15 {korrosionsfest}   ( -50 bis +400 °C)                    |-CB"
        sdin_material(10) = "20 {Sauergas}         ( -50 bis +400 °C)                    |-CB"
        sdin_material(11) = "21 {Sauergas}         ( -50 bis +400 °C)                    |--B"
        sdin_material(12) = "22 {Sauergas}         ( -50 bis +400 °C)                    |-C-"
        sdin_material(13) = "41 Offshore                                                 |--B"
        sdin_material(14) = "42 Offshore                                                 |--B"
        sdin_material(15) = "51 Monel / Hastelloy                                        |-CB"
        sdin_material(16) = "52 Monel / Hastelloy                                        |-C-"
        sdin_material(17) = "53 Monel / Hastelloy                                        |--B"
        sdin_material(18) = "54 Monel / Hastelloy                                        |-C-"
        sdin_material(19) = "55 Monel / Hastelloy                                        |--B"
        sdin_material(20) = "61 Monel / Hastelloy                                        |-CB"
        sdin_material(21) = "62 Monel / Hastelloy                                        |-C-"
        sdin_material(22) = "63 Monel / Hastelloy                                        |--B"
        sdin_material(23) = "64 Monel / Hastelloy                                        |-C-"
        sdin_material(24) = "65 Monel / Hastelloy                                        |--B"

        ' The English block rewrites the same indices (again skipping 3) with the same codes and
        ' identical flag fields. Switching language therefore changes only the description part
        ' before the pipe.
        If sprache = 2 Then
            sdin_material(0) = "   -- no item --                                            |OCB"
            sdin_material(1) = "05 (Standard}         ( -10 to +400 °C)                     |OCB"
            sdin_material(2) = "06 (high temperature} (+400 to +550 °C)                     |OCB"
            sdin_material(4) = "04 (cold resisting}   ( -50 to -195 °C)                     |-CB"
            sdin_material(5) = "11 (stainless steel}  ( -50 to +400 °C)                     |-CB"
            sdin_material(6) = "12 (stainless steel}  ( -50 to +400 °C)                     |-C-"
            sdin_material(7) = "13 (stainless steel}  ( -50 to +400 °C)                     |-C-"
            sdin_material(8) = "14 (stainless steel}  ( -50 to +400 °C)                     |--B"
            sdin_material(9) = "15 (stainless steel}  ( -50 to +400 °C)                     |-CB"
            sdin_material(10) = "20 (sour gas}         ( -50 to +400 °C)                     |-CB"
            sdin_material(11) = "21 (sour gas}         ( -50 to +400 °C)                     |--B"
            sdin_material(12) = "22 (sour gas}         ( -50 to +400 °C)                     |-C-"
            sdin_material(13) = "41 Offshore                                                 |--B"
            sdin_material(14) = "42 Offshore                                                 |--B"
            sdin_material(15) = "51 Monel / Hastelloy                                        |-CB"
            sdin_material(16) = "52 Monel / Hastelloy                                        |-C-"
            sdin_material(17) = "53 Monel / Hastelloy                                        |--B"
            sdin_material(18) = "54 Monel / Hastelloy                                        |-C-"
            sdin_material(19) = "55 Monel / Hastelloy                                        |--B"
            sdin_material(20) = "61 Monel / Hastelloy                                        |-CB"
            sdin_material(21) = "62 Monel / Hastelloy                                        |-C-"
            sdin_material(22) = "63 Monel / Hastelloy                                        |--B"
            sdin_material(23) = "64 Monel / Hastelloy                                        |-C-"
            sdin_material(24) = "65 Monel / Hastelloy                                        |--B"
        End If

        'z.B. 1.4448  Deutsche Bezeichnung
        'Amerikanische Bezeichnung: Werkstoffgruppe(Grundleiste) 216 WCB; Grundleiste(Grundteil) A105
        'Tabelle sdin_wcode:
        'Spalte 0 -> Working Condition Code (Alpha-Numerischer Kode)
        'Spalte 1 -> Werkstoff Grundleiste allg.
        'Spalte 2 -> Grundteil
        'Spalte 3 -> Werkstoff Faltenbalg
        'Spalte 4 -> Endteil
        'Spalte 5 -> Wandstärkenberechnung

        'Wcode = 05 float material 1.0619
        sdin_wcode(5, 0) = "1.0619" '1.0619
        ' The row index is the working code, and the column meanings follow the table in the
        ' comment above. Columns 0 to 4 hold material numbers or "". Column 5 holds either a
        ' material number or a plain-text label.
        sdin_wcode(5, 1) = "1.0619" '1.0619
        sdin_wcode(5, 2) = "1.0460" '1.0460
        sdin_wcode(5, 3) = "1.4122" '1.4122
        sdin_wcode(5, 4) = "1.4571" '1.4571
        sdin_wcode(5, 5) = "corrosion resistance Steel"

        'Wcode = 06 float material 1.7357
        sdin_wcode(6, 0) = "1.7357" '1.7357
        ' Code 06 shares columns 3 to 5 with code 05 and differs in columns 0 to 2.
        sdin_wcode(6, 1) = "1.7357" '1.7357
        sdin_wcode(6, 2) = "1.7335" '1.7335
        sdin_wcode(6, 3) = "1.4122" '1.4122
        sdin_wcode(6, 4) = "1.4571" '1.4571
        sdin_wcode(6, 5) = "corrosion resistance Steel"

        'Wcode = 04 float material 1.4408
        sdin_wcode(4, 0) = "1.4408" '1.4408
        ' The blocks are not in numeric order (05, 06, then 04). Each block writes only its own
        ' row, so the order of the blocks has no effect on the result.
        sdin_wcode(4, 1) = "1.4408" '1.4408
        sdin_wcode(4, 2) = "1.4541" '1.4541
        sdin_wcode(4, 3) = "1.4404" '1.4404
        sdin_wcode(4, 4) = "1.4571" '1.4571
        sdin_wcode(4, 5) = "corrosion resistance Steel"

        'Wcode = 11 float material 1.0619
        sdin_wcode(11, 0) = "1.0619" '1.0619
        sdin_wcode(11, 1) = "1.0619" '1.0619
        sdin_wcode(11, 2) = "1.4541" '1.4541
        sdin_wcode(11, 3) = "1.4404" '1.4404
        sdin_wcode(11, 4) = "1.4571" '1.4571
        sdin_wcode(11, 5) = "corrosion resistance Steel"

        'Wcode = 12 float material 1.0619
        sdin_wcode(12, 0) = "1.0619" '1.0619
        sdin_wcode(12, 1) = "1.0619" '1.0619
        sdin_wcode(12, 2) = "1.4541" '1.4541
        sdin_wcode(12, 3) = "1.4404" '1.4404
        ' Column 4 is set to "" for codes 12, 13, 22, 52, 54, 62 and 64. A lookup of that column
        ' for these codes returns an empty string rather than a material number.
        sdin_wcode(12, 4) = ""       '""
        sdin_wcode(12, 5) = "corrosion resistance Steel"

        'Wcode = 13 float material 1.4408
        sdin_wcode(13, 0) = "1.4408" '1.4408
        sdin_wcode(13, 1) = "1.4408" '1.4408
        sdin_wcode(13, 2) = "1.4541" '1.4541
        sdin_wcode(13, 3) = "1.4404" '1.4404
        sdin_wcode(13, 4) = ""       '""
        sdin_wcode(13, 5) = "corrosion resistance Steel"

        'Wcode = 14 float material 1.4408
        sdin_wcode(14, 0) = "1.4408" '1.4408
        ' Columns 0 and 1 differ for codes 14, 41, 42, 55 and 65; for every other filled code they
        ' are equal. Code that needs column 1 therefore cannot substitute column 0.
        sdin_wcode(14, 1) = "1.0619" '1.0619
        sdin_wcode(14, 2) = "1.4541" '1.4541
        sdin_wcode(14, 3) = "1.4404" '1.4404
        sdin_wcode(14, 4) = "1.4571" '1.4571
        sdin_wcode(14, 5) = "corrosion resistance Steel"

        'Wcode = 15 float material 1.4408
        sdin_wcode(15, 0) = "1.4408" '1.4408
        sdin_wcode(15, 1) = "1.4408" '1.4408
        sdin_wcode(15, 2) = "1.4541" '1.4541
        sdin_wcode(15, 3) = "1.4404" '1.4404
        sdin_wcode(15, 4) = "1.4571" '1.4571
        ' Code 15 is the only row whose column 5 holds a material number rather than a text label.
        ' Its ANSI row at sdin_wcode_ANSI(15, 5) carries the same number.
        sdin_wcode(15, 5) = "1.4310" 'entspricht ANSI A182 F 302

        'Wcode = 20 float material 1.0619
        sdin_wcode(20, 0) = "1.0619" '1.0619
        sdin_wcode(20, 1) = "1.0619" '1.0619
        sdin_wcode(20, 2) = "1.4541" '1.4541
        sdin_wcode(20, 3) = "1.4404" '1.4404
        sdin_wcode(20, 4) = "1.4571" '1.4571
        sdin_wcode(20, 5) = "corrosion resistance Steel"

        'Wcode = 21 float material 1.0619
        sdin_wcode(21, 0) = "1.0619" '1.0619
        sdin_wcode(21, 1) = "1.0619" '1.0619
        sdin_wcode(21, 2) = "1.4541" '1.4541
        sdin_wcode(21, 3) = "1.4404" '1.4404
        ' 2.4856 in column 4 (codes 21, 41 and 42) is also the material number at the head of
        ' sdin_material_faltenbalg row 1.
        sdin_wcode(21, 4) = "2.4856" '2.4856
        sdin_wcode(21, 5) = "corrosion resistance Steel"


        'Wcode = 22 float material 1.0619
        sdin_wcode(22, 0) = "1.0619" '1.0619
        sdin_wcode(22, 1) = "1.0619" '1.0619
        sdin_wcode(22, 2) = "1.4541" '1.4541
        sdin_wcode(22, 3) = "1.4404" '1.4404
        sdin_wcode(22, 4) = ""       '""
        ' Code 22 carries its own label in column 5, different from the label shared by the other
        ' rows.
        sdin_wcode(22, 5) = "Inconel"

        'Wcode = 41 float material 1.4462
        sdin_wcode(41, 0) = "1.4462" '1.4462
        sdin_wcode(41, 1) = "1.0619" '1.0619
        sdin_wcode(41, 2) = "1.4462" '1.4462
        sdin_wcode(41, 3) = "1.4462" '1.4462
        sdin_wcode(41, 4) = "2.4856" '2.4856
        sdin_wcode(41, 5) = "corrosion resistance Steel"

        'Wcode = 42 float material 1.4462
        sdin_wcode(42, 0) = "1.4462" '1.4462
        sdin_wcode(42, 1) = "1.4408" '1.4408
        sdin_wcode(42, 2) = "1.4462" '1.4462
        sdin_wcode(42, 3) = "1.4462" '1.4462
        sdin_wcode(42, 4) = "2.4856" '2.4856
        sdin_wcode(42, 5) = "corrosion resistance Steel"

        'Wcode = 51 float material Monel / Hastelloy
        sdin_wcode(51, 0) = "1.0619" '1.0619
        sdin_wcode(51, 1) = "1.0619" '1.0619
        ' Codes 51 to 55 use 2.4360 in columns 2 and 3, and codes 61 to 65 use 2.4610. These two
        ' numbers head sdin_material_faltenbalg rows 3 and 2 respectively.
        sdin_wcode(51, 2) = "2.4360" '2.4360
        sdin_wcode(51, 3) = "2.4360" '2.4360
        sdin_wcode(51, 4) = "1.4571" '1.4571
        sdin_wcode(51, 5) = "corrosion resistance Steel"


        'Wcode = 52 float material Monel / Hastelloy
        sdin_wcode(52, 0) = "1.0619" '1.0619
        sdin_wcode(52, 1) = "1.0619" '1.0619
        sdin_wcode(52, 2) = "2.4360" '2.4360
        sdin_wcode(52, 3) = "2.4360" '2.4360
        sdin_wcode(52, 4) = ""       '""
        sdin_wcode(52, 5) = "corrosion resistance Steel"


        'Wcode = 53 float material Monel / Hastelloy
        sdin_wcode(53, 0) = "1.0619" '1.0619
        sdin_wcode(53, 1) = "1.0619" '1.0619
        sdin_wcode(53, 2) = "2.4360" '2.4360
        sdin_wcode(53, 3) = "2.4360" '2.4360
        sdin_wcode(53, 4) = "2.4360" '2.4360
        sdin_wcode(53, 5) = "corrosion resistance Steel"


        'Wcode = 54 float material Monel / Hastelloy
        sdin_wcode(54, 0) = "2.4360" '2.4360
        ' Codes 54 and 64 hold one material in all of columns 0 to 3. Codes 55 and 65 repeat that
        ' pattern except for column 1, which holds 1.0619.
        sdin_wcode(54, 1) = "2.4360" '2.4360
        sdin_wcode(54, 2) = "2.4360" '2.4360
        sdin_wcode(54, 3) = "2.4360" '2.4360
        sdin_wcode(54, 4) = ""       '""
        sdin_wcode(54, 5) = "corrosion resistance Steel"


        'Wcode = 55 float material Monel / Hastelloy
        sdin_wcode(55, 0) = "2.4360" '2.4360
        sdin_wcode(55, 1) = "1.0619" '1.0619
        sdin_wcode(55, 2) = "2.4360" '2.4360
        sdin_wcode(55, 3) = "2.4360" '2.4360
        sdin_wcode(55, 4) = "2.4360" '2.4360
        sdin_wcode(55, 5) = "corrosion resistance Steel"


        'Wcode = 61 float material Monel / Hastelloy
        sdin_wcode(61, 0) = "1.0619" '1.0619
        sdin_wcode(61, 1) = "1.0619" '1.0619
        sdin_wcode(61, 2) = "2.4610" '2.4610
        sdin_wcode(61, 3) = "2.4610" '2.4610
        sdin_wcode(61, 4) = "1.4571" '1.4571
        sdin_wcode(61, 5) = "corrosion resistance Steel"


        'Wcode = 62 float material Monel / Hastelloy
        sdin_wcode(62, 0) = "1.0619" '1.0619
        sdin_wcode(62, 1) = "1.0619" '1.0619
        sdin_wcode(62, 2) = "2.4610" '2.4610
        sdin_wcode(62, 3) = "2.4610" '2.4610
        sdin_wcode(62, 4) = ""       '""
        sdin_wcode(62, 5) = "corrosion resistance Steel"


        'Wcode = 63 float material Monel / Hastelloy
        sdin_wcode(63, 0) = "1.0619" '1.0619
        sdin_wcode(63, 1) = "1.0619" '1.0619
        sdin_wcode(63, 2) = "2.4610" '2.4610
        sdin_wcode(63, 3) = "2.4610" '2.4610
        sdin_wcode(63, 4) = "2.4610" '2.4610
        sdin_wcode(63, 5) = "corrosion resistance Steel"


        'Wcode = 64 float material Monel / Hastelloy
        sdin_wcode(64, 0) = "2.4610" '2.4610
        sdin_wcode(64, 1) = "2.4610" '2.4610
        sdin_wcode(64, 2) = "2.4610" '2.4610
        sdin_wcode(64, 3) = "2.4610" '2.4610
        sdin_wcode(64, 4) = ""       '""
        sdin_wcode(64, 5) = "corrosion resistance Steel"


        'Wcode = 65 float material Monel / Hastelloy
        sdin_wcode(65, 0) = "2.4610" '2.4610
        sdin_wcode(65, 1) = "1.0619" '1.0619
        sdin_wcode(65, 2) = "2.4610" '2.4610
        sdin_wcode(65, 3) = "2.4610" '2.4610
        sdin_wcode(65, 4) = "2.4610" '2.4610
        sdin_wcode(65, 5) = "corrosion resistance Steel"

        'POSITION    MATERIALNUMMER
        '    0  -  50 C          bis 400 Mpa     bei Streckgrenze 300 N/mm2
        '  +50  - 150 C          bis 400 Mpa     bei Streckgrenze 300 N/mm2
        ' +150  - 250 C          bis 400 Mpa     bei Streckgrenze 300 N/mm2
        ' +250  - 350 C          bis 400 Mpa     bei Streckgrenze 300 N/mm2
        ' +350  - 450 C          bis 400 Mpa     bei Streckgrenze 300 N/mm2
        ' +450  - 550 C          bis 400 Mpa     bei Streckgrenze 300 N/mm2
        '+550   -             

        'Materialgruppe Faltenbalg
        sdin_material_faltenbalg(0) = "1.4571 | 0, 1.00, 0.85, 0.81, 0.77, 0.73, 0.69, 0.66, 0.64, 0.63, 0.62, 0.62~0, 20, 100, 150, 200, 250, 300, 350, 400, 450, 500, 550"
        ' Each bellows row reads "material | list~list". The part before the pipe is a material
        ' number, and the two comma-separated number lists sit on either side of the tilde. In
        ' every filled row both lists have the same count and begin with 0: twelve values each in
        ' rows 0 and 1, nine each in rows 2 and 3. Rows 2 and 3 end their second list at 400,
        ' while rows 0 and 1 run to 550.
        sdin_material_faltenbalg(1) = "2.4856 | 0, 1.26, 1.24, 1.21, 1.14, 1.10, 1.07, 1.05, 1.03, 1.01, 1.00, 0.98~0, 20, 100, 150, 200, 250, 300, 350, 400, 450, 500, 550"
        sdin_material_faltenbalg(2) = "2.4610 | 0, 1.33, 1.24, 1.18, 1.12, 1.08, 1.06, 1.04, 1.02~0, 20, 100, 150, 200, 250, 300, 350, 400"
        sdin_material_faltenbalg(3) = "2.4360 | 0, 0.90, 0.86, 0.84, 0.82, 0.78, 0.75, 0.73, 0.71~0, 20, 100, 150, 200, 250, 300, 350, 400"
        ' Rows 4 to 10 hold a placeholder that still contains both the pipe and the tilde. The
        ' part between them is empty, and the parts on either side are "-/-". The table is not
        ' cleared here, so only rows 0 to 10 are set by this routine.
        sdin_material_faltenbalg(4) = "-/-|~-/-"
        sdin_material_faltenbalg(5) = "-/-|~-/-"
        sdin_material_faltenbalg(6) = "-/-|~-/-"
        sdin_material_faltenbalg(7) = "-/-|~-/-"
        sdin_material_faltenbalg(8) = "-/-|~-/-"
        sdin_material_faltenbalg(9) = "-/-|~-/-"
        sdin_material_faltenbalg(10) = "-/-|~-/-"


        'ANSI
        sdin_material_ANSI(0) = "   -- Keine Angabe --                                       |OCB"
        ' The ANSI material list uses the same row format and the same flags per code as
        ' sdin_material. It holds only codes 05, 06 and 15, packed into rows 1 to 3 with no gap.
        ' These are exactly the three codes filled in sdin_wcode_ANSI below.
        sdin_material_ANSI(1) = "05 {Standard}         ( -10 bis +400 °C)                    |OCB"
        sdin_material_ANSI(2) = "06 {warmfest}         (+400 bis +550 °C)                    |OCB"
        sdin_material_ANSI(3) = "15 {korrosionsfest}   ( -50 bis +400 °C)                    |-CB"

        If sprache = 2 Then
            sdin_material_ANSI(0) = "   -- no item --                                            |OCB"
            sdin_material_ANSI(1) = "05 (Standard}         ( -10 to +400 °C)                     |OCB"
            sdin_material_ANSI(2) = "06 (high temperature} (+400 to +550 °C)                     |OCB"
            sdin_material_ANSI(3) = "15 (stainless steel}  ( -50 to +400 °C)                     |-CB"
        End If

        ' Each ANSI working-code cell starts with the same material number or label as the
        ' sdin_wcode cell at the same index. A second designation follows in parentheses, if
        ' present; for example, (5, 2) begins "1.0460" in both tables. Row index and column layout
        ' match sdin_wcode, so one code and column pair addresses the same part in either table.
        sdin_wcode_ANSI(5, 0) = "1.0619 (216 WCB)"                           'Wcode = 05 float material 1.0619
        sdin_wcode_ANSI(5, 1) = "1.0619 (216 WCB)"                           '1.0619   Grundleiste wie Wcode=1
        sdin_wcode_ANSI(5, 2) = "1.0460 (A 105)"                             '1.0460   Grundtelil wie Wcode=1
        sdin_wcode_ANSI(5, 3) = "1.4122 (440 A)"                             '1.4122   Faltenbalg wie Wcode=1
        sdin_wcode_ANSI(5, 4) = "1.4571 (316Ti SS)"                          '1.4571   Endteil wie Wcode=1
        sdin_wcode_ANSI(5, 5) = "corrosion resistance Steel"                 'Wandstärke wie Wcode=1
        sdin_wcode_ANSI(6, 0) = "1.7357 (217 WC6)"                           'Wcode = 06 float material 1.7357
        sdin_wcode_ANSI(6, 1) = "1.7357 (217 WC6)"                           '1.7357   Grundleiste wie Wcode=2
        sdin_wcode_ANSI(6, 2) = "1.7335 (A 182)"                             '1.7335   Grundtelil wie Wcode=2
        sdin_wcode_ANSI(6, 3) = "1.4122 (440 A)"                             '1.4122   Faltenbalg wie Wcode=2
        sdin_wcode_ANSI(6, 4) = "1.4571 (316Ti SS)"                          '1.4571   Endteil wie Wcode=2
        sdin_wcode_ANSI(6, 5) = "corrosion resistance Steel"                 'Wandstärke wie Wcode=2
        sdin_wcode_ANSI(15, 0) = "1.4408 (351 CF8M)"                          'Wcode = 15 float material 1.4408
        sdin_wcode_ANSI(15, 1) = "1.4408 (351 CF8M)"                          '1.4408   Grundleiste wie Wcode=35
        sdin_wcode_ANSI(15, 2) = "1.4541 (321 SS)"                           '1.4541   Grundtelil wie Wcode=35
        sdin_wcode_ANSI(15, 3) = "1.4404 (316 SS)"                           '1.4404   Faltenbalg wie Wcode=35
        sdin_wcode_ANSI(15, 4) = "1.4571 (316Ti SS)"                         '1.4571   Endteil wie Wcode=35
        sdin_wcode_ANSI(15, 5) = "1.4310 (302 SS)"                           'Wandstärke wie Wcode=35

        'Sonderheiten neu DIN8871 da eigene Tabelle groß !
        '1.Spalte  = Beschreibung
        '2.Spalte  = Sonderheit gewähl
        '3.Spalte  = Kopflochdurchmesser
        '4.Spalte  = Passflächendurchm.
        '5.Spalte  = Anlüftung

        ' Achtung sdin_sonderheit_150 ist im globals festgelegt und wird hier
        ' für die Berechnung der Faltenbalgdicken und der Anzahl Faltenbögen benutzt

        sdin_sonderheitALLE(0) = " 80.0 Einschweißenden                                                           |J   ** |"
        ' Each special-feature row is a feature number and text, padded, then a pipe, a flag field
        ' and a closing pipe. The filter below tests only the two characters right after the first
        ' pipe. The rest of the flag field is copied into the packed list unchanged.
        sdin_sonderheitALLE(1) = " 80.1 Einschweißende am Eintritt                                                |J   *  |"
        sdin_sonderheitALLE(2) = " 80.2 Einschweißende am Austritt                                                |J    * |"
        sdin_sonderheitALLE(3) = " 81.0 Flansche mit Nut nach DIN 2512                                            |J DF** |"
        sdin_sonderheitALLE(4) = " 81.1 Eintritt-Flansch mit Nut nach DIN 2512                                    |J DF*  |"
        sdin_sonderheitALLE(5) = " 81.2 Austritt-Flansch mit Nut nach DIN 2512                                    |J DF * |"
        sdin_sonderheitALLE(6) = " 83.0 Flansche mit Rücksprung nach DIN 2513                                     |J DF** |"
        sdin_sonderheitALLE(7) = " 83.1 Eintritt-Flansch mit Rücksprung nach DIN 2513                             |J DF*  |"
        sdin_sonderheitALLE(8) = " 83.2 Austritt-Flansch mit Rücksprung nach DIN 2513                             |J DF * |"
        sdin_sonderheitALLE(9) = " 84.0 Flansche mit Eindrehung für Runddichtung nach DIN 2514                    |J DF** |"
        sdin_sonderheitALLE(10) = " 84.1 Eintritt-Flansch mit Eindrehung für Runddichtung nach DIN 2514            |J DF*  |"
        sdin_sonderheitALLE(11) = " 84.2 Austritt-Flansch mit Eindrehung für Runddichtung nach DIN 2514            |J DF * |"
        sdin_sonderheitALLE(12) = " 86.1 Lochkreis k= 300 mm                                                       |J      |"
        sdin_sonderheitALLE(13) = " 87.0 Flansche m. Eindrehung für Linsendichtung n.DIN 2696                      |J DF** |"
        sdin_sonderheitALLE(14) = " 87.1 Eintritt-Flansch m. Eindrehung für Linsendichtung n.DIN 2696              |J DF*  |"
        sdin_sonderheitALLE(15) = " 87.2 Austritt-Flansch m. Eindrehung für Linsendichtung n.DIN 2696              |J DF * |"
        sdin_sonderheitALLE(16) = " 88.0 Flansche mit Arbeitsleiste nach DIN 2526 Form D                           |J DF** |"
        sdin_sonderheitALLE(17) = " 88.1 Eintritt-Flansch mit Arbeitsleiste nach DIN 2526 Form D                   |J DF*  |"
        sdin_sonderheitALLE(18) = " 88.2 Austritt-Flansch mit Arbeitsleiste nach DIN 2526 Form D                   |J DF * |"
        sdin_sonderheitALLE(19) = " 89.0 Flansche mit Arbeitsleiste nach DIN 2526 Form E                           |J DF** |"
        sdin_sonderheitALLE(20) = " 89.1 Eintritt-Flansch mit Arbeitsleiste nach DIN 2526 Form E                   |J DF*  |"
        sdin_sonderheitALLE(21) = " 89.2 Austritt-Flansch mit Arbeitsleiste nach DIN 2526 Form E                   |J DF * |"
        sdin_sonderheitALLE(22) = "104.0 Kappe mit Blockierschraube für Druckprüfung                               |J      |"
        sdin_sonderheitALLE(23) = "107.0 Stellungsanzeige für Ventil 'AUF'                                         |J      |"
        sdin_sonderheitALLE(24) = "109.1 Heizmantel für Gehäuse ,Anschluß mit Flansch                              |J      |"
        sdin_sonderheitALLE(25) = "109.2 Integrierter Dampfheizmantel                                              |J      |"
        sdin_sonderheitALLE(26) = "109.6 Heizmantel für Gehäuse                                                    |J      |"
        sdin_sonderheitALLE(27) = "110.0 Zwischenlaterne                                                           |J      |"
        sdin_sonderheitALLE(28) = "122.0 Kegel aus 1.4980 für Wasserdampf                                          |J      |"
        sdin_sonderheitALLE(29) = "126.0 Kegel aus Monel und Eintritt mit Monel ausgekleidet                       |J      |"
        sdin_sonderheitALLE(30) = "127.0 Kegel aus Hastelloy und Eintritt mit Hastelloy ausgekleidet               |J      |"
        sdin_sonderheitALLE(31) = "128.0 verstaerkter Faltenbalg aus 1.4541                                        |J     *|"
        sdin_sonderheitALLE(32) = "138.0 Faltenbalg aus 1.4571                                                     |J     *|"
        sdin_sonderheitALLE(33) = "139.0 verstaerkter Faltenbalg aus 1.4571                                        |J     *|"
        sdin_sonderheitALLE(34) = "140.0 Faltenbalg aus Incoloy 825 mit 1.4541-Anschlussteilen                     |J     *|"
        sdin_sonderheitALLE(35) = "144.0 Ausgleichskolben                                                          |J      |"
        ' This is the only DIN row whose flag field starts "JA" instead of "J" plus a space, so
        ' the filter below leaves it out of sdin_sonderheit. Every other DIN row, 72 of the 73,
        ' passes.
        sdin_sonderheitALLE(36) = "150.0 Hubblockierung                                                            |JA     |"
        sdin_sonderheitALLE(37) = "153.0 Dynamischer Dämpfer für Sicherheitsventile                                |J      |"
        sdin_sonderheitALLE(38) = "160.0 Pneumatikantrieb                                                          |J      |"
        sdin_sonderheitALLE(39) = "170.2 Dampfspülung für Ventilsitz                                               |J      |"
        sdin_sonderheitALLE(40) = "171.0 Sicherung nach Stoomweezen                                                |J      |"
        sdin_sonderheitALLE(41) = "171.2 Sicherung nach Stoomwezen (G-Ring)                                        |J      |"
        sdin_sonderheitALLE(42) = "172.0 geteilte Sperrhülse                                                       |J      |"
        sdin_sonderheitALLE(43) = "174.0 Öl- und Fettfrei                                                          |J      |"
        sdin_sonderheitALLE(44) = "174.3 Reinigung nach Draravo LS 141-74                                            |J      |"
        sdin_sonderheitALLE(45) = "175.0 Anschlussteile für den Aufbau des Pneumatik-Antriebes A 160               |J      |"
        sdin_sonderheitALLE(46) = "840.0 Flansche mit Ring Joint                                                   |J  F** |"
        sdin_sonderheitALLE(47) = "840.1 Eintritt-Flansch mit Ring Joint                                           |J  F*  |"
        sdin_sonderheitALLE(48) = "840.2 Austritt-Flansch mit Ring Joint                                           |J  F * |"
        sdin_sonderheitALLE(49) = "870.0 Flansche mit Arbeitsleiste Linse DIN 2696                                 |J DF** |"
        sdin_sonderheitALLE(50) = "870.1 Eintrittsflansche mit Arbeitsleiste Linse DIN 2696                        |J DF*  |"
        sdin_sonderheitALLE(51) = "870.2 Austrittsflansche mit Arbeitsleiste Linse DIN 2696                        |J DF * |"
        sdin_sonderheitALLE(52) = "901.0 Flansche mit Feder nach DIN 2512                                          |J DF** |"
        sdin_sonderheitALLE(53) = "901.1 Eintritt-Flansch mit Feder nach DIN 2512                                  |J DF*  |"
        sdin_sonderheitALLE(54) = "901.2 Austritt-Flansch mit Feder nach DIN 2512                                  |J DF * |"
        sdin_sonderheitALLE(55) = "902.0 Flansche mit Vorsprung nach DIN 2513                                      |J DF** |"
        sdin_sonderheitALLE(56) = "902.1 Eintritt-Flansch mit Vorsprung nach DIN 2513                              |J DF*  |"
        sdin_sonderheitALLE(57) = "902.2 Austritt-Flansch mit Vorsprung nach DIN 2513                              |J DF * |"
        sdin_sonderheitALLE(58) = "903.0 Flansche mit Rücksprung für Runddichtung nach DIN 2514                    |J DF** |"
        sdin_sonderheitALLE(59) = "903.1 Eintritt-Flansch mit Rücksprung für Runddichtung nach DIN 2514            |J DF*  |"
        sdin_sonderheitALLE(60) = "903.2 Austritt-Flansch mit Rücksprung für Runddichtung nach DIN 2514            |J DF * |"
        sdin_sonderheitALLE(61) = "904.0 Flansche mit Nut V-48 nach Draravo-Norm 420-08                              |J  F** |"
        sdin_sonderheitALLE(62) = "904.1 Eintrittsflansch mit Nut V-48 nach Draravo-Norm 420-08                      |J  F*  |"
        sdin_sonderheitALLE(63) = "904.2 Austrittsflansch mit Nut V-48 nach Draravo-Norm 420-08                      |J  F * |"
        sdin_sonderheitALLE(64) = "907.0 Flansche mit Arbeitsleiste RA 3,2-6,3 / RMS 125-250                       |J  F** |"
        sdin_sonderheitALLE(65) = "907.1 Eintritt-Flansch mit Arbeitsleiste RA 3,2-6,3 / RMS 125-250               |J  F*  |"
        sdin_sonderheitALLE(66) = "907.2 Austritt-Flansch mit Arbeitsleiste RA 3,2-6,3 / RMS 125-250               |J  F * |"
        sdin_sonderheitALLE(67) = "911.0 Flansche mit Arbeitsleiste nach DIN 2526 Form C                           |J  F** |"
        sdin_sonderheitALLE(68) = "911.1 Eintritt-Flansch mit Arbeitsleiste nach DIN 2526 Form C                   |J  F*  |"
        sdin_sonderheitALLE(69) = "911.2 Austritt-Flansch mit Arbeitsleiste nach DIN 2526 Form C                   |J  F * |"
        sdin_sonderheitALLE(70) = "913.0 Flansche mit Arbeitsleis Ra 0,8 - 1,6 / RMS  32 - 63                      |J  F** |"
        sdin_sonderheitALLE(71) = "913.1 Eintritt-Flansch mit Arbeitsleis Ra 0,8 - 1,6 / RMS  32 - 63              |J  F*  |"
        sdin_sonderheitALLE(72) = "913.2 Austritt-Flansch mit Arbeitsleis Ra 0,8 - 1,6 / RMS  32 - 63              |J  F * |"

        ' The English block rewrites all rows 0 to 72 with unchanged flag fields, so the filter
        ' selects the same rows in both languages. Some rows are rewritten with the same German
        ' text.
        If sprache = 2 Then
            sdin_sonderheitALLE(0) = " 80.0 welding ends                                                              |J   ** |"
            sdin_sonderheitALLE(1) = " 80.1 welding end at inlet                                                      |J   *  |"
            sdin_sonderheitALLE(2) = " 80.2 welding end at outlet                                                     |J    * |"
            sdin_sonderheitALLE(3) = " 81.0 flanges with groove face (DIN 2512)                                       |J DF** |"
            sdin_sonderheitALLE(4) = " 81.1 inlet-flange with groove face (DIN 2512)                                  |J DF*  |"
            sdin_sonderheitALLE(5) = " 81.2 outlet-flange with groove face (DIN 2512)                                 |J DF * |"
            sdin_sonderheitALLE(6) = " 83.0 flanges with female face (DIN 2513)                                       |J DF** |"
            sdin_sonderheitALLE(7) = " 83.1 inlet-flange with female face (DIN 2513)                                  |J DF*  |"
            sdin_sonderheitALLE(8) = " 83.2 outlet-flange with female face (DIN 2513)                                 |J DF * |"
            sdin_sonderheitALLE(9) = " 84.0 flanges with recess for ring joint face (DIN 2514)                        |J DF** |"
            sdin_sonderheitALLE(10) = " 84.1 inlet-flange with recess for ring joint face (DIN 2514)                   |J DF*  |"
            sdin_sonderheitALLE(11) = " 84.2 outlet-flange with recess for ring joint face (DIN 2514)                  |J DF * |"
            sdin_sonderheitALLE(12) = " 86.1 Holt circle k= 300 mm                                                     |J      |"
            sdin_sonderheitALLE(13) = " 87.0 Flansche m. Eindrehung für Linsendichtung n.DIN 2696                      |J DF** |"
            sdin_sonderheitALLE(14) = " 87.1 Eintritt-Flansch m. Eindrehung für Linsendichtung n.DIN 2696              |J DF*  |"
            sdin_sonderheitALLE(15) = " 87.2 Austritt-Flansch m. Eindrehung für Linsendichtung n.DIN 2696              |J DF * |"
            sdin_sonderheitALLE(16) = " 88.0 flanges with raised face form D (DIN 2526)                                |J DF** |"
            sdin_sonderheitALLE(17) = " 88.1 inlet-flange with raised face form D (DIN 2526)                           |J DF*  |"
            sdin_sonderheitALLE(18) = " 88.2 outlet-flange with raised face form D (DIN 2526)                          |J DF * |"
            sdin_sonderheitALLE(19) = " 89.0 flanges with raised face form E (DIN 2526)                                |J DF** |"
            sdin_sonderheitALLE(20) = " 89.1 inlet-flange with raised face form E (DIN 2526)                           |J DF*  |"
            sdin_sonderheitALLE(21) = " 89.2 outlet-flange with raised face form E (DIN 2526)                          |J DF * |"
            sdin_sonderheitALLE(22) = "104.0 cap gagged for hydrostatic pressure testing                               |J      |"
            sdin_sonderheitALLE(23) = "107.0 Position indicator for valve position 'OPEN'                              |J      |"
            sdin_sonderheitALLE(24) = "109.1 Steam heating jacket for body,connection with flange                      |J      |"
            sdin_sonderheitALLE(25) = "109.2 Integrated steam heating for body                                         |J      |"
            sdin_sonderheitALLE(26) = "109.6 Steam jacket for body                                                     |J      |"
            sdin_sonderheitALLE(27) = "110.0 Cooling spacer                                                            |J      |"
            sdin_sonderheitALLE(28) = "122.0 disc 1.4980 for steam                                                     |J      |"
            sdin_sonderheitALLE(29) = "126.0 Kegel aus Monel und Eintritt mit Monel ausgekleidet                       |J      |"
            sdin_sonderheitALLE(30) = "127.0 Disc and inlet nozzle from Hastelloy                                      |J      |"
            sdin_sonderheitALLE(31) = "128.0 Reinforced bellows from 1.4541                                            |J     *|"
            sdin_sonderheitALLE(32) = "138.0 Faltenbalg aus 1.4571                                                     |J     *|"
            sdin_sonderheitALLE(33) = "139.0 Verstaerkter Faltenbalg aus 1.4571                                        |J     *|"
            sdin_sonderheitALLE(34) = "140.0 Faltenbalg aus Incoloy 825 mit 1.4541-Anschlussteilen                     |J     *|"
            sdin_sonderheitALLE(35) = "144.0 compensating piston                                                       |J      |"
            sdin_sonderheitALLE(36) = "150.0 lift limitation                                                           |JA     |"
            sdin_sonderheitALLE(37) = "153.0 Dynamischer Dämpfer für Sicherheitsventile                                |J      |"
            sdin_sonderheitALLE(38) = "160.0 Pneumatic actuator                                                        |J      |"
            sdin_sonderheitALLE(39) = "170.2 Steam injection for nozzle washing                                        |J      |"
            sdin_sonderheitALLE(40) = "171.0 safety acc. to Stoomweezen                                                |J      |"
            sdin_sonderheitALLE(41) = "171.2 Safety acc. to Stoomwezen (G-Ring)                                        |J      |"
            sdin_sonderheitALLE(42) = "172.0 Government ring (split type)                                              |J      |"
            sdin_sonderheitALLE(43) = "174.0 free of Oil and grease                                                    |J      |"
            sdin_sonderheitALLE(44) = "174.3 Cleanliness Class acc. to LS 141-74                                       |J      |"
            sdin_sonderheitALLE(45) = "175.0 Connecting parts for the assembly of a pneumatic actuator                 |J      |"
            sdin_sonderheitALLE(46) = "840.0 Flanges with ring joint                                                   |J  F** |"
            sdin_sonderheitALLE(47) = "840.1 Inlet-flange with ring joint                                              |J  F*  |"
            sdin_sonderheitALLE(48) = "840.2 Outlet-flange with ring joint                                             |J  F * |"
            sdin_sonderheitALLE(49) = "870.0 Flansche mit Arbeitsleiste Linse DIN 2696                                 |J DF** |"
            sdin_sonderheitALLE(50) = "870.1 Eintrittsflansche mit Arbeitsleiste Linse DIN 2696                        |J DF*  |"
            sdin_sonderheitALLE(51) = "870.2 Austrittsflansche mit Arbeitsleiste Linse DIN 2696                        |J DF * |"
            sdin_sonderheitALLE(52) = "901.0 flanges with spring (DIN 2512)                                            |J DF** |"
            sdin_sonderheitALLE(53) = "901.1 inlet-flange with spring (DIN 2512)                                       |J DF*  |"
            sdin_sonderheitALLE(54) = "901.2 outlet-flange with spring (DIN 2512)                                      |J DF * |"
            sdin_sonderheitALLE(55) = "902.0 flanges with male face (DIN 2513)                                         |J DF** |"
            sdin_sonderheitALLE(56) = "902.1 inlet-flange with male face (DIN 2513)                                    |J DF*  |"
            sdin_sonderheitALLE(57) = "902.2 outlet-flange with male face (DIN 2513)                                   |J DF * |"
            sdin_sonderheitALLE(58) = "903.0 flanges with female face for ring joint face (DIN 2514)                   |J DF** |"
            sdin_sonderheitALLE(59) = "903.1 inlet-flange with female face for ring joint face (DIN 2514)              |J DF*  |"
            sdin_sonderheitALLE(60) = "903.2 outlet-flange with female face for ring joint face (DIN 2514)             |J DF * |"
            sdin_sonderheitALLE(61) = "904.0 Flanges with groove V-48 acc.to Draravo-Norm 420-08                         |J  F** |"
            sdin_sonderheitALLE(62) = "904.1 Inlet flange with groove V-48 acc. to Draravo-Norm 420-08                   |J  F*  |"
            sdin_sonderheitALLE(63) = "904.2 Outlet flange with groove V-48 acc. to Draravo-Norm 420-08                  |J  F * |"
            sdin_sonderheitALLE(64) = "907.0 Flanges with smooth finish RA 3,2-6,3 / RMS 125-250                       |J  F** |"
            sdin_sonderheitALLE(65) = "907.1 Inlet-flange with smooth finish RA 3,2-6,3 / RMS 125-250                  |J  F*  |"
            sdin_sonderheitALLE(66) = "907.2 Outlet-flange with smooth finish RA 3,2-6,3 / RMS 125-250                 |J  F * |"
            sdin_sonderheitALLE(67) = "911.0 Flansche mit Arbeitsleiste nach DIN 2526 Form C                           |J  F** |"
            sdin_sonderheitALLE(68) = "911.1 Eintritt-Flansch mit Arbeitsleiste nach DIN 2526 Form C                   |J  F*  |"
            sdin_sonderheitALLE(69) = "911.2 Austritt-Flansch mit Arbeitsleiste nach DIN 2526 Form C                   |J  F * |"
            sdin_sonderheitALLE(70) = "913.0 Flanges with smooth finish Ra 0,8 - 1,6 / RMS 32 - 63                     |J  F** |"
            sdin_sonderheitALLE(71) = "913.1 Inlet-flange with smooth finish Ra 0,8 - 1,6 / RMS 32 - 63                |J  F*  |"
            sdin_sonderheitALLE(72) = "913.2 Outlet-flange with smooth finish Ra 0,8 - 1,6 / RMS 32 - 63               |J  F * |"
        End If

        'sonderheiten nur die Zeilen übertragen , bei denen die Flansche (I-A-B) J sind
        'Siehe sdinsbdwInitJ1
        k = -1
        ' Copies every non-blank row whose flag field starts with "J" followed by a space into
        ' sdin_sonderheit, packed from index 0 in the original order. Rows with "JA" or "N" are
        ' dropped. For the DIN list this yields 72 rows at indices 0 to 71, so sdin_sonderheit
        ' needs an upper bound of at least 71. A smaller array raises an index error partway
        ' through the loop.
        For i = 0 To UBound(sdin_sonderheitALLE)
            ' The Trim test skips rows that are empty or only spaces, so InStr and Mid below run
            ' only on rows with text.
            If Trim(sdin_sonderheitALLE(i)) <> "" Then
                ' InStr counts from 1 and finds the first pipe. Every row assigned above contains
                ' one. A row without a pipe would give 0, and the following Mid call with start 0
                ' would raise an error.
                positiona = InStr(sdin_sonderheitALLE(i), "|")
                ' dummy becomes the flag field with its leading pipe, for example "|J DF** |" for
                ' row 3. Character 2 is therefore the first flag and character 3 the second.
                dummy = Mid(sdin_sonderheitALLE(i), positiona)
                If Mid(dummy, 2, 1) = "J" Then
                    If Mid(dummy, 3, 1) = " " Then
                        k = k + 1
                        ' Rebuilds the row from its first 80 characters, padded with spaces if
                        ' shorter, then appends the flag field from the first pipe on. If the
                        ' original pipe sits at position p, the first pipe in the copy ends up at
                        ' the smaller of p and 81. A row whose pipe is at 81 comes out unchanged,
                        ' and a longer description is cut so that the pipe lands at 81.
                        dummy = Mid(sdin_sonderheitALLE(i) & Space(80), 1, 80) & dummy
                        sdin_sonderheit(k) = dummy
                    End If
                End If
            End If
        Next i

        ' For each non-blank packed row i, takes the position of the first pipe in that packed
        ' row. It then cuts the text before that position from sdin_sonderheitALLE(i), the
        ' full-list row with the same index. Because only row 36 is dropped, packed rows 0 to 35
        ' line up with full rows 0 to 35, and from 36 on they are shifted by one. For example,
        ' packed row 36 holds the copy of full row 37, while sdin_sonderheitALLE(36) begins
        ' "150.0".
        For i = 0 To UBound(sdin_sonderheit)
            'Sonderheit lesen
            If Trim(sdin_sonderheit(i)) <> "" Then
                positiona = InStr(sdin_sonderheit(i), "|")
                ' The cut ends just before the packed row's first pipe, which is at column 81 at
                ' most. dummy therefore holds at most 80 characters of the full-list row.
                dummy = Mid(sdin_sonderheitALLE(i), 1, positiona - 1) 'ohne |IJ*
                ' Only the first five characters are compared, so a matching row must start with
                ' "150.0" in column 1. Rows beginning with a space, such as " 80.0", can never
                ' match. If no row matches, sdin_sonderheit_150 keeps whatever value it had before
                ' this routine ran.
                If Mid(dummy, 1, 5) = "150.0" Then
                    ' Trimming removes the padding. With the current tables i = 36 gives "150.0
                    ' Hubblockierung", or "150.0 lift limitation" when sprache = 2.
                    sdin_sonderheit_150 = Trim(dummy)
                End If
            End If
        Next i

        '------------------------------------------------------------------------------
        'ANSI
        sdin_sonderheitALLE_ANSI(0) = " 80.0 Einschweißenden                                                           |J   ** |"
        ' The ANSI list has its own numbering and flag fields. For example, the flange rows use "J
        ' F" where the DIN list uses "J DF". As with the DIN list, only the two characters after
        ' the first pipe decide whether a row is copied.
        sdin_sonderheitALLE_ANSI(1) = " 80.1 Einschweißende am Eintritt                                                |J   *  |"
        sdin_sonderheitALLE_ANSI(2) = " 80.2 Einschweißende am Austritt                                                |J    * |"
        sdin_sonderheitALLE_ANSI(3) = " 81.0 Flansche mit Nut nach DIN 2512                                            |J  F** |"
        sdin_sonderheitALLE_ANSI(4) = " 81.1 Eintritt-Flansch mit Nut nach DIN 2512                                    |J  F*  |"
        sdin_sonderheitALLE_ANSI(5) = " 81.2 Austritt-Flansch mit Nut nach DIN 2512                                    |J  F * |"
        sdin_sonderheitALLE_ANSI(6) = " 86.1 Eintrittsflasch nach Kundenvorschrift                                     |J  F*  |"
        sdin_sonderheitALLE_ANSI(7) = " 86.2 Austrittsflansch mit Flanschanschluss PN 25                               |J  F * |"
        sdin_sonderheitALLE_ANSI(8) = " 87.0 Flansche m. Eindrehung für Linsendichtung n.DIN 2696                      |J  F** |"
        sdin_sonderheitALLE_ANSI(9) = " 87.1 Eintritt-Flansch m. Eindrehung für Linsendichtung n.DIN 2696              |J  F*  |"
        sdin_sonderheitALLE_ANSI(10) = " 87.2 Austritt-Flansch m. Eindrehung für Linsendichtung n.DIN 2696              |J  F * |"
        sdin_sonderheitALLE_ANSI(11) = " 88.0 Flansche mit Arbeitsleiste nach DIN 2526 Form D                           |J  F** |"
        sdin_sonderheitALLE_ANSI(12) = " 88.1 Eintritt-Flansch mit Arbeitsleiste nach DIN 2526 Form D                   |J  F*  |"
        sdin_sonderheitALLE_ANSI(13) = " 88.2 Austritt-Flansch mit Arbeitsleiste nach DIN 2526 Form D                   |J  F * |"
        sdin_sonderheitALLE_ANSI(14) = " 89.0 Flansche mit Arbeitsleiste nach DIN 2526 Form E                           |J  F** |"
        sdin_sonderheitALLE_ANSI(15) = " 89.1 Eintritt-Flansch mit Arbeitsleiste nach DIN 2526 Form E                   |J  F*  |"
        sdin_sonderheitALLE_ANSI(16) = " 89.2 Austritt-Flansch mit Arbeitsleiste nach DIN 2526 Form E                   |J  F * |"
        sdin_sonderheitALLE_ANSI(17) = "104.0 Kappe mit Blockierschraube für Druckprüfung                               |J      |"
        sdin_sonderheitALLE_ANSI(18) = "107.0 induktive Stellungsanzeige für Ventil 'AUF'                               |J      |"
        sdin_sonderheitALLE_ANSI(19) = "109.1 Heizmantel für das Gehäuse,Anschlüsse Flansche                            |J      |"
        sdin_sonderheitALLE_ANSI(20) = "109.5 Integrierter Heizmantel mit Flanschanschlüssen                            |J      |"
        sdin_sonderheitALLE_ANSI(21) = "110.0 Zwischenlaterne                                                           |J      |"
        sdin_sonderheitALLE_ANSI(22) = "112.0 Induktive Stellungsanzeige                                                |J      |"
        sdin_sonderheitALLE_ANSI(23) = "122.0 Kegel aus 1.4980 für Wasserdampf                                          |J      |"
        sdin_sonderheitALLE_ANSI(24) = "128.0 verstärkter Faltenbalg aus 1.4541                                         |J     *|"
        sdin_sonderheitALLE_ANSI(25) = "129.0 Faltenbalg aus Monel                                                      |J     *|"
        sdin_sonderheitALLE_ANSI(26) = "131.0 Faltenbalg aus Hastelloy                                                  |J     *|"
        sdin_sonderheitALLE_ANSI(27) = "139.0 verstärkter Faltenbalg aus 1.4571                                         |J     *|"
        ' Rows 28 and 29 start their flag field with "N". The ANSI filter therefore drops them,
        ' together with row 31, whose field starts "JA".
        sdin_sonderheitALLE_ANSI(28) = "140.0 Faltenbalg aus Incoloy 825 mit 1.4541 Anschlussteilen                     |N     *|"
        sdin_sonderheitALLE_ANSI(29) = "141.0 verstärkter Faltenbalg aus Incoloy 825 mit 1.4541 Anschlussteilen         |N     *|"
        sdin_sonderheitALLE_ANSI(30) = "144.0 Ausgleichskolben                                                          |J      |"
        ' This "150.0" row is excluded from sdin_sonderheit_ANSI by its "JA" flag. The lookup loop
        ' below still reads it through the full list.
        sdin_sonderheitALLE_ANSI(31) = "150.0 Hubblockierung                                                            |JA     |"
        sdin_sonderheitALLE_ANSI(32) = "160.0 Pneumatikantrieb                                                          |J      |"
        sdin_sonderheitALLE_ANSI(33) = "170.0 Dampfeinspritzstutzen für Reinigung Sitz und Kegel                        |J      |"
        sdin_sonderheitALLE_ANSI(34) = "171.0 Sicherung nach Stoomweezen                                                |J      |"
        sdin_sonderheitALLE_ANSI(35) = "171.2 Sicherung nach Stoomwezen (G-Ring =/< 20 mm)                              |J      |"
        sdin_sonderheitALLE_ANSI(36) = "174.0 Öl- und Fettfrei                                                          |J      |"
        sdin_sonderheitALLE_ANSI(37) = "174.2 Reinigung nach Garvilin Vorschrift MBV 561/e,Rev.a                          |J      |"
        sdin_sonderheitALLE_ANSI(38) = "174.3 Reinigung nach Draravo Vorschrift C1,C2,C3                                  |J      |"
        sdin_sonderheitALLE_ANSI(39) = "175.0 Anschlußteile für den Aufbau des Pneumatik-Antriebes A160                 |J      |"
        sdin_sonderheitALLE_ANSI(40) = "177.0 / TC 49 - Cryogenic service                                               |J      |"
        ' These "J AF" rows still pass the filter, because only the "J" and the space after it are
        ' tested. The letters further right have no effect on selection.
        sdin_sonderheitALLE_ANSI(41) = "811.0 Flansche mit schmaler Nut                                                 |J AF** |"
        sdin_sonderheitALLE_ANSI(42) = "811.1 Eintritt-Flansch mit schmaler Nut                                         |J AF*  |"
        sdin_sonderheitALLE_ANSI(43) = "811.2 Austritt-Flansch mit schmaler Nut                                         |J AF * |"
        sdin_sonderheitALLE_ANSI(44) = "812.0 Flansche mit breiter Nut                                                  |J AF** |"
        sdin_sonderheitALLE_ANSI(45) = "812.1 Eintritt-Flansch mit breiter Nut                                          |J AF*  |"
        sdin_sonderheitALLE_ANSI(46) = "812.2 Austritt-Flansch mit breiter Nut                                          |J AF * |"
        sdin_sonderheitALLE_ANSI(47) = "840.0 Flansche mit Ring Joint                                                   |J AF** |"
        sdin_sonderheitALLE_ANSI(48) = "840.1 Eintritt-Flansch mit Ring Joint                                           |J AF*  |"
        sdin_sonderheitALLE_ANSI(49) = "840.2 Austritt-Flansch mit Ring Joint                                           |J AF * |"
        sdin_sonderheitALLE_ANSI(50) = "860.1 Eintritt nach Bestellervorschrift                                         |J  F*  |"
        sdin_sonderheitALLE_ANSI(51) = "860.2 Austritt nach Bestellervorschrift                                         |J  F * |"
        sdin_sonderheitALLE_ANSI(52) = "904.0 Flansche mit Nut V-48 nach Draravo-Norm 420-08                              |J  F** |"
        sdin_sonderheitALLE_ANSI(53) = "904.1 Eintrittsflansch mit Nut V-48 nach Draravo-Norm 420-08                      |J  F*  |"
        sdin_sonderheitALLE_ANSI(54) = "904.2 Austrittsflansch mit Nut V-48 nach Draravo-Norm 420-08                      |J  F * |"
        sdin_sonderheitALLE_ANSI(55) = "906.0 Flansche mit Arbeitsleiste RA 1,6-3,2 / RMS 63-125                        |J  F** |"
        sdin_sonderheitALLE_ANSI(56) = "906.1 Eintritt-Flansch mit Arbeitsleiste RA 1,6-3,2 / RMS 63-125                |J  F*  |"
        sdin_sonderheitALLE_ANSI(57) = "906.2 Austritt-Flansch mit Arbeitsleiste RA 1,6-3,2 / RMS 63-125                |J  F * |"
        sdin_sonderheitALLE_ANSI(58) = "907.0 Flansche mit Arbeitsleiste RA 3,2-6,3 / RMS 125-250                       |J  F** |"
        sdin_sonderheitALLE_ANSI(59) = "907.1 Eintritt-Flansch mit Arbeitsleiste RA 3,2-6,3 / RMS 125-250               |J  F*  |"
        sdin_sonderheitALLE_ANSI(60) = "907.2 Austritt-Flansch mit Arbeitsleiste RA 3,2-6,3 / RMS 125-250               |J  F * |"
        sdin_sonderheitALLE_ANSI(61) = "908.0 Flansche mit Arbeitsleiste RA 6,3-12,5 / RMS 250-500                      |J  F** |"
        sdin_sonderheitALLE_ANSI(62) = "908.1 Eintritt-Flansch mit Arbeitsleiste RA 6,3-12,5 / RMS 250-500              |J  F*  |"
        sdin_sonderheitALLE_ANSI(63) = "908.2 Austritt-Flansch mit Arbeitsleiste RA 6,3-12,5 / RMS 250-500              |J  F * |"
        sdin_sonderheitALLE_ANSI(64) = "909.0 Flansche mit Serrated Finish (0,8 x 0,4 x 90°)                            |J  F** |"
        sdin_sonderheitALLE_ANSI(65) = "909.1 Eintritt-Flansch mit Serrated Finish (0,8 x 0,4 x 90°)                    |J  F*  |"
        sdin_sonderheitALLE_ANSI(66) = "909.2 Austritt-Flansch mit Serrated Finish (0,8 x 0,4 x 90°)                    |J  F * |"
        sdin_sonderheitALLE_ANSI(67) = "910.0 Flansche mit Arbeitsleiste Smooth Finish                                  |J  F** |"
        sdin_sonderheitALLE_ANSI(68) = "910.1 Eintritt-Flansch mit Arbeitsleiste Smooth Finish                          |J  F*  |"
        sdin_sonderheitALLE_ANSI(69) = "910.2 Austritt-Flansch mit Arbeitsleiste Smooth Finish                          |J  F * |"
        sdin_sonderheitALLE_ANSI(70) = "912.0 Flansche mit Arbeitsleiste Stock-Finish                                   |J  F** |"
        sdin_sonderheitALLE_ANSI(71) = "912.1 Eintritt-Flansch mit Arbeitsleiste Stock-Finish                           |J  F*  |"
        sdin_sonderheitALLE_ANSI(72) = "912.2 Austritt-Flansch mit Arbeitsleiste Stock-Finish                           |J  F * |"

        ' The English ANSI block replaces rows 0 to 72 with unchanged flag fields, so the same 70
        ' rows pass the filter in either language.
        If sprache = 2 Then
            sdin_sonderheitALLE_ANSI(0) = " 80.0 welding ends                                                              |J   ** |"
            sdin_sonderheitALLE_ANSI(1) = " 80.1 welding end at inlet                                                      |J   *  |"
            sdin_sonderheitALLE_ANSI(2) = " 80.2 welding end at outlet                                                     |J    * |"
            sdin_sonderheitALLE_ANSI(3) = " 81.0 Flanges with groove face (DIN 2512)                                       |J  F** |"
            sdin_sonderheitALLE_ANSI(4) = " 81.1 Inlet-flange with groove face (DIN 2512)                                  |J  F*  |"
            sdin_sonderheitALLE_ANSI(5) = " 81.2 Outlet-flange with groove face (DIN 2512)                                 |J  F * |"
            sdin_sonderheitALLE_ANSI(6) = " 86.1 Inletflange acc.to customer requirements                                  |J  F*  |"
            sdin_sonderheitALLE_ANSI(7) = " 86.2 Austrittsflansch mit Flanschanschluss PN 25                               |J  F * |"
            sdin_sonderheitALLE_ANSI(8) = " 87.0 Flansche m. Eindrehung für Linsendichtung n.DIN 2696                      |J  F** |"
            sdin_sonderheitALLE_ANSI(9) = " 87.1 Eintritt-Flansch m. Eindrehung für Linsendichtung n.DIN 2696              |J  F*  |"
            sdin_sonderheitALLE_ANSI(10) = " 87.2 Austritt-Flansch m. Eindrehung für Linsendichtung n.DIN 2696              |J  F * |"
            sdin_sonderheitALLE_ANSI(11) = " 88.0 Flanges with raised face form D (DIN 2526)                                |J  F** |"
            sdin_sonderheitALLE_ANSI(12) = " 88.1 Inlet-flange with raised face form D (DIN 2526)                           |J  F*  |"
            sdin_sonderheitALLE_ANSI(13) = " 88.2 Outlet-flange with raised face form D (DIN 2526)                          |J  F * |"
            sdin_sonderheitALLE_ANSI(14) = " 89.0 Flanges with raised face form E (DIN 2526)                                |J  F** |"
            sdin_sonderheitALLE_ANSI(15) = " 89.1 Inlet-flange with raised face form E (DIN 2526)                           |J  F*  |"
            sdin_sonderheitALLE_ANSI(16) = " 89.2 Outlet-flange with raised face form E (DIN 2526)                          |J  F * |"
            sdin_sonderheitALLE_ANSI(17) = "104.0 cap gagged for hydrostatic pressure testing                               |J      |"
            sdin_sonderheitALLE_ANSI(18) = "107.0 inductive position indicator for valve position 'OPEN'                    |J      |"
            sdin_sonderheitALLE_ANSI(19) = "109.1 steam jacket for body,heating connection with flanges                     |J      |"
            sdin_sonderheitALLE_ANSI(20) = "109.5 integrated steam heating system with flange connecting                    |J      |"
            sdin_sonderheitALLE_ANSI(21) = "110.0 Cooling spacer                                                            |J      |"
            sdin_sonderheitALLE_ANSI(22) = "112.0 Induktive Stellungsanzeige                                                |J      |"
            sdin_sonderheitALLE_ANSI(23) = "122.0 Disc made of 1.4980 for steam service                                     |J      |"
            sdin_sonderheitALLE_ANSI(24) = "128.0 special Bellows of  1.4541                                                |J     *|"
            sdin_sonderheitALLE_ANSI(25) = "129.0 Balance bellow made of monel                                              |J     *|"
            sdin_sonderheitALLE_ANSI(26) = "131.0 Bellows from Hastelloy                                                    |J     *|"
            sdin_sonderheitALLE_ANSI(27) = "139.0 reinforced bellows from 1.4571                                            |J     *|"
            sdin_sonderheitALLE_ANSI(28) = "140.0 bellows from Incoloy 825 with 1.4541 connecting parts                     |N     *|"
            sdin_sonderheitALLE_ANSI(29) = "141.0 reinforced bellows from Incoloy 825 with 1.4541 connecting parts          |N     *|"
            sdin_sonderheitALLE_ANSI(30) = "144.0 compensating piston                                                       |J      |"
            sdin_sonderheitALLE_ANSI(31) = "150.0 lift limitation                                                           |JA     |"
            sdin_sonderheitALLE_ANSI(32) = "160.0 Pneumatikantrieb                                                          |J      |"
            sdin_sonderheitALLE_ANSI(33) = "170.0 Steam injection nozzle for seat and disc washing                          |J      |"
            sdin_sonderheitALLE_ANSI(34) = "171.0 safety acc. to Stoomweezen                                                |J      |"
            sdin_sonderheitALLE_ANSI(35) = "171.2 Safety acc. to Stoomwezen (G-Ring =/< 20 mm)                              |J      |"
            sdin_sonderheitALLE_ANSI(36) = "174.0 free of Oil and grease                                                    |J      |"
            sdin_sonderheitALLE_ANSI(37) = "174.2 Cleaning acc. Garvilin Spec. MBV 561/e,Rev.a                                |J      |"
            sdin_sonderheitALLE_ANSI(38) = "174.3 Cleaning acc.to Draravo requirements C1,C2,C3                               |J      |"
            sdin_sonderheitALLE_ANSI(39) = "175.0 Connections for pneumatic drive                                           |J      |"
            sdin_sonderheitALLE_ANSI(40) = "177.0 / TC 49 - Cryogenic service                                               |J      |"
            sdin_sonderheitALLE_ANSI(41) = "811.0 flanges with small groove face                                            |J AF** |"
            sdin_sonderheitALLE_ANSI(42) = "811.1 inlet-flange with small groove face                                       |J AF*  |"
            sdin_sonderheitALLE_ANSI(43) = "811.2 outlet-flange with small groove face                                      |J AF * |"
            sdin_sonderheitALLE_ANSI(44) = "812.0 flanges with large groove face                                            |J AF** |"
            sdin_sonderheitALLE_ANSI(45) = "812.1 inlet-flange with large groove face                                       |J AF*  |"
            sdin_sonderheitALLE_ANSI(46) = "812.2 outlet-flange with large groove face                                      |J AF * |"
            sdin_sonderheitALLE_ANSI(47) = "840.0 flanges with ring joint                                                   |J AF** |"
            sdin_sonderheitALLE_ANSI(48) = "840.1 inlet-flange with ring joint                                              |J AF*  |"
            sdin_sonderheitALLE_ANSI(49) = "840.2 outlet-flange with ring joint                                             |J AF * |"
            sdin_sonderheitALLE_ANSI(50) = "860.1 Inlet acc.to customer requirements                                        |J  F*  |"
            sdin_sonderheitALLE_ANSI(51) = "860.2 Outlet acc.to customer requirements                                       |J  F * |"
            sdin_sonderheitALLE_ANSI(52) = "904.0 Flanges with groove V-48 acc.to Draravo-Norm 420-08                         |J  F** |"
            sdin_sonderheitALLE_ANSI(53) = "904.1 Inlet flange with groove V-48 acc. to Draravo-Norm 420-08                   |J  F*  |"
            sdin_sonderheitALLE_ANSI(54) = "904.2 Outlet flange with groove V-48 acc. to Draravo-Norm 420-08                  |J  F * |"
            sdin_sonderheitALLE_ANSI(55) = "906.0 flanges with smooth finish RA 1,6-3,2 / RMS 63-125                        |J  F** |"
            sdin_sonderheitALLE_ANSI(56) = "906.1 inlet-flange with smooth finish RA 1,6-3,2 / RMS 63-125                   |J  F*  |"
            sdin_sonderheitALLE_ANSI(57) = "906.2 outlet-flange with smooth finish RA 1,6-3,2 / RMS 63-125                  |J  F * |"
            sdin_sonderheitALLE_ANSI(58) = "907.0 flanges with smooth finish RA 3,2-6,3 / RMS 125-250                       |J  F** |"
            sdin_sonderheitALLE_ANSI(59) = "907.1 inlet-flange with smooth finish RA 3,2-6,3 / RMS 125-250                  |J  F*  |"
            sdin_sonderheitALLE_ANSI(60) = "907.2 outlet-flange with smooth finish RA 3,2-6,3 / RMS 125-250                 |J  F * |"
            sdin_sonderheitALLE_ANSI(61) = "908.0 flanges with smooth finish RA 6,3-12,5 / RMS 250-500                      |J  F** |"
            sdin_sonderheitALLE_ANSI(62) = "908.1 inlet-flange with smooth finish RA 6,3-12,5 / RMS 250-500                 |J  F*  |"
            sdin_sonderheitALLE_ANSI(63) = "908.2 outlet-flange with smooth finish RA 6,3-12,5 / RMS 250-500                |J  F * |"
            sdin_sonderheitALLE_ANSI(64) = "909.0 flanges with Serrated Finish (0,8 x 0,4 x 90°)                            |J  F** |"
            sdin_sonderheitALLE_ANSI(65) = "909.1 inlet-flange with Serrated Finish (0,8 x 0,4 x 90°)                       |J  F*  |"
            sdin_sonderheitALLE_ANSI(66) = "909.2 outlet flange with Serrated Finish (0,8 x 0,4 x 90°)                      |J  F * |"
            sdin_sonderheitALLE_ANSI(67) = "910.0 flanges with raised face, Smooth Finish                                   |J  F** |"
            sdin_sonderheitALLE_ANSI(68) = "910.1 inlet-flange with raised face, Smooth Finish                              |J  F*  |"
            sdin_sonderheitALLE_ANSI(69) = "910.2 outlet-flange with raised face, Smooth Finish                             |J  F * |"
            sdin_sonderheitALLE_ANSI(70) = "912.0 flanges with raised face, Stock-Finish                                    |J  F** |"
            sdin_sonderheitALLE_ANSI(71) = "912.1 inlet flange with raised face, Stock-Finish                               |J  F*  |"
            sdin_sonderheitALLE_ANSI(72) = "912.2 outlet-flange with raised face, Stock-Finish                              |J  F * |"
        End If

        ' k restarts at -1 so the ANSI copy is packed from index 0, however many DIN rows were
        ' written before.
        k = -1
        ' This is the same filter as for the DIN list, writing into sdin_sonderheit_ANSI. With
        ' rows 28, 29 and 31 dropped, it writes 70 rows at indices 0 to 69, so that array needs an
        ' upper bound of at least 69.
        For i = 0 To UBound(sdin_sonderheitALLE_ANSI)
            If Trim(sdin_sonderheitALLE_ANSI(i)) <> "" Then
                positiona = InStr(sdin_sonderheitALLE_ANSI(i), "|")
                dummy = Mid(sdin_sonderheitALLE_ANSI(i), positiona)
                If Mid(dummy, 2, 1) = "J" Then
                    If Mid(dummy, 3, 1) = " " Then
                        k = k + 1
                        dummy = Mid(sdin_sonderheitALLE_ANSI(i) & Space(80), 1, 80) & dummy
                        ' Rows of sdin_sonderheit_ANSI after index 69 are not cleared anywhere in
                        ' this routine, so they keep any earlier content.
                        sdin_sonderheit_ANSI(k) = dummy
                    End If
                End If
            End If
        Next i

        ' The lookup works as in the DIN pass, pairing packed row i with full ANSI row i. With
        ' rows 28, 29 and 31 dropped, packed rows 28 to 31 hold full rows 30, 32, 33 and 34. At i
        ' = 31 the packed row is non-blank, and sdin_sonderheitALLE_ANSI(31) begins "150.0", so
        ' that row supplies the value.
        For i = 0 To UBound(sdin_sonderheit_ANSI)
            'Sonderheit lesen
            If Trim(sdin_sonderheit_ANSI(i)) <> "" Then
                positiona = InStr(sdin_sonderheit_ANSI(i), "|")
                dummy = Mid(sdin_sonderheitALLE_ANSI(i), 1, positiona - 1) 'ohne |IJ*
                ' This pass runs after the DIN pass, so a match here overwrites the value set from
                ' the DIN list. With the current tables both rows read "150.0 Hubblockierung", or
                ' "150.0 lift limitation" with sprache = 2, so the final text is the same either
                ' way.
                If Mid(dummy, 1, 5) = "150.0" Then
                    sdin_sonderheit_150 = Trim(dummy)
                End If
            End If
        Next i

    End Sub

End Module
