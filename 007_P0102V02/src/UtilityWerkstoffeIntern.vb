''' <summary>
''' Supplies material tables for material-selection dialogs and turns a chosen material key into the
''' data that goes with it. Some routines fill shared string arrays with dialog rows and note texts.
''' Others fill WinForms combo and list boxes with the materials a user can pick. The Aufbereiten
''' routines take a selected row and return its full designation, specification, table name,
''' material code, flags, action keywords and maximum temperature. Rows pack several fields into one
''' padded string with separators such as "~", "|", "*", "^" and "&gt;", so codes sit at fixed
''' columns. The lookups cut and trim the first 10 or 20 characters of a row, which ties them to the
''' list layouts built here; every routine also writes a step marker into the shared Utility_ErrPos.
''' </summary>
Module UtilityWerkstoffeIntern
    '#########################################################################################################################
    Public Sub AntriebWerkstoffdaten(ByVal Woher As String, ByVal Was As String, ByVal WSTNRS As String,
                                     ByRef WstnrKomplett As String, ByRef MitVgwst As Integer, ByRef vgwstr As Single,
                                     ByRef MitSpezbz As Integer, ByRef Spezbz As String, ByRef Aktion As String)
        '########################################################################
        ' Stammdaten Armaturen Antrieb Werkstoffdaten ermitteln
        ' 11.05.2005 Umstellung Werkstoffe Elektroantriebe auf Vorkommastellen
        ' 06.01.2006 1.4404    110 --> EN 1.4404 /B (O#) QT6000? 60HRC
        '########################################################################
        Utility_ErrPos = "01:AntriebWerkstoffdaten"
        ' Woher and Was are ByVal, so the upper-cased, trimmed values only affect the comparisons
        ' later in this call; the caller's own strings keep their case and spaces.
        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))
        ' ab Versuch 01 Antscheibe gleich Getriebegehäuse
        Utility_ErrPos = "02:AntriebWerkstoffdaten"
        ' Each material check compares the trimmed number exactly. When WSTNRS matches none of the
        ' three, every ByRef output keeps the value the caller passed in, so callers must preset
        ' them. Example: WSTNRS = " 1.4057 " trims to "1.4057" and fills only the second block.
        If Trim(WSTNRS) = "1.4122" Then
            ' A match writes all six outputs together: the full designation, both flags as 0,
            ' vgwstr as 0, an empty special text and the action keyword list. No output can
            ' therefore keep a value from an earlier call on this path.
            WstnrKomplett = "EN 1.4122 QT750 /A (O)" : MitVgwst = 0 : vgwstr = 0 : MitSpezbz = 0 : Spezbz = "" : Aktion = "RP2AT EMOAT"    ''01.08.2008
        End If
        If Trim(WSTNRS) = "1.4057" Then ' 10 --> DIN EN 1.4057 QT800 /A (O) 
            WstnrKomplett = "EN 1.4057 QT800 /A (O)" : MitVgwst = 0 : vgwstr = 0 : MitSpezbz = 0 : Spezbz = "" : Aktion = "RP2AT EMOAT"    ''01.08.2008
        End If
        ' The three numbers differ, so at most one of these blocks runs. All three write the same
        ' action list, and only the designation text changes between them.
        If Trim(WSTNRS) = "1.4922" Then
            WstnrKomplett = "EN 1.4922 /A (#)" : MitVgwst = 0 : vgwstr = 0 : MitSpezbz = 0 : Spezbz = "" : Aktion = "RP2AT EMOAT"    ''01.08.2008
        End If
        '
        ' Daten ändern
        '
        Utility_ErrPos = "03:AntriebWerkstoffdaten"
        If Woher = "P0103" Then
            If Was = "NURWSTNRKOMPLETT" Then
            End If
        End If
        '
        If Woher = "P0105" Then
            If Was = "NURWSTNRKOMPLETT" Then
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills column 1 of mdialog, rows 50 to 72, with 23 material entries. Each string holds a
    ''' padded label, a table name after "~" and a four-digit position after "|". Here the position
    ''' always equals the row index minus 50, so row 50 holds 0000 and row 72 holds 0022. mdialog
    ''' must already reach index (1, 72), or the first write past its bounds throws.
    ''' </summary>
    Public Sub P0028V01DialogBelegenWerkstoffe(ByRef mdialog(,) As String)
        ' Step marker in the shared Utility_ErrPos. The V02 and V03 fillers write this same marker
        ' text.
        Utility_ErrPos = "01:P0028DialogBelegenWerkstoffe" '
        ' Material              Temp-Romm  Temp-Wand   Temp-Wand   Temp-Wand  |Pos
        ' B16.34 ANSI
        ' 1
        mdialog(1, 50) = "A 105               ~1.1?      |0000"
        ' Rows come in pairs that share one table name after "~". Labels are padded to 20
        ' characters, so the "~" field and the "|" field start at the same column in every row.
        mdialog(1, 51) = "A 216 WCB           ~1.1?      |0001"
        ' 2
        mdialog(1, 52) = "A 182 F11 CL.2      ~1.9?      |0002"
        mdialog(1, 53) = "A 217 WC6           ~1.9?      |0003"
        ' 5
        mdialog(1, 54) = "A 182 F22 CL.3      ~1.10?     |0004"
        mdialog(1, 55) = "A 217 WC9           ~1.10?     |0005"
        ' 15
        mdialog(1, 56) = "A 182 F91           ~1.15?     |0006"
        mdialog(1, 57) = "A 217 C12A          ~1.15?     |0007"
        ' 17
        mdialog(1, 58) = "A 182 F12 CL.2      ~1.17?     |0008"
        ' 8
        mdialog(1, 59) = "A 182 F304          ~2.1?      |0009"
        mdialog(1, 60) = "A 351 CF3           ~2.1?      |0010"
        ' 9
        mdialog(1, 61) = "A 182 F304H         ~2.1?      |0011"
        mdialog(1, 62) = "A 351 CF8           ~2.1?      |0012"
        ' 10
        mdialog(1, 63) = "A 182 F316          ~2.2?      |0013"
        mdialog(1, 64) = "A 351 CF3M          ~2.2?      |0014"
        ' 11
        mdialog(1, 65) = "A 182 F316H         ~2.2?      |0015"
        mdialog(1, 66) = "A 351 CF8M          ~2.2?      |0016"
        ' 13
        mdialog(1, 67) = "A 182 F304L         ~2.3?      |0017"
        ' Positions run from 0000 to 0022 with no gaps, one per row and in row order.
        mdialog(1, 68) = "A 182 F316L         ~2.3?      |0018"
        ' 20
        mdialog(1, 69) = "A 182 F321          ~2.4?      |0019"
        mdialog(1, 70) = "A 182 F321H         ~2.4?      |0020"
        ' 21
        mdialog(1, 71) = "A 182 F347          ~2.5?      |0021"
        mdialog(1, 72) = "A 182 F347H         ~2.5?      |0022"
    End Sub
    ''' <summary>
    ''' Fills mdialog rows 50 to 73 (24 entries) and the note table B1634_Dialog, rows 0 to 23 and
    ''' columns 1 to 5; column 0 is never written. Each mdialog string adds a value after "*" and,
    ''' on most rows, a list of note references after "^", separated by "|". The position after "|"
    ''' no longer always equals the row minus 50: row 65 holds 0016 and row 67 holds 0015. Both
    ''' arrays must be dimensioned large enough beforehand.
    ''' </summary>
    Public Sub P0028V02DialogBelegenWerkstoffe(ByRef mdialog(,) As String, ByRef B1634_Dialog(,) As String)
        Utility_ErrPos = "01:P0028DialogBelegenWerkstoffe" '
        ' Material              Temp-Romm  Temp-Wand   Temp-Wand   Temp-Wand  |Pos
        ' B16.34 ANSI
        ' 1
        mdialog(1, 50) = "A 105               ~1.1?      |0000*3E33^B0001|B0002"
        mdialog(1, 51) = "A 216 WCB           ~1.1?      |0001*3E33^B0001"
        ' 2
        mdialog(1, 52) = "A 182 F11 CL.2      ~1.9?      |0002*3E33^B0001|B0002"
        ' A "*" value other than 3E33 appears only on rows whose notes state the same temperature.
        ' Here it is 595, and note (3), "Not to be used over 595°C", sits at B1634_Dialog(3,3).
        ' 3E33 has the magnitude of the 3.0E+33 that the Aufbereiten routines use as their
        ' starting value for Einsatzgranze_MaxTemp_GrdC, far above any real temperature.
        mdialog(1, 53) = "A 217 WC6           ~1.9?      |0003*595 ^B0001|B0003|B0004"
        ' 5
        mdialog(1, 54) = "A 182 F22 CL.3      ~1.10?     |0004*3E33^B0001"
        mdialog(1, 55) = "A 217 WC9           ~1.10?     |0005*595 ^B0002|B0003|B0004"
        ' Rows without a "^" part, such as this one, reference no notes. Their B1634_Dialog row
        ' (row 6 here) is still written, with all five columns empty.
        mdialog(1, 56) = "A 182 F91           ~1.15?     |0006*3E33"
        ' 15
        mdialog(1, 57) = "A 217 C12A          ~1.15?     |0007*3E33^B0001"
        ' 17
        mdialog(1, 58) = "A 182 F12 CL.2      ~1.17?     |0008*3E33^B0001|B0002"
        ' 19
        mdialog(1, 59) = "A 182 F92           ~1.18?     |0009*3E33^B0001"
        ' 8
        mdialog(1, 60) = "A 182 F304          ~2.1?      |0010*3E33^B0001"
        mdialog(1, 61) = "A 351 CF3           ~2.1?      |0011*3E33^B0001"
        ' 9
        mdialog(1, 62) = "A 182 F304H         ~2.1?      |0012*3E33"
        mdialog(1, 63) = "A 351 CF8           ~2.1?      |0013*3E33^B0001"
        ' 10
        mdialog(1, 64) = "A 182 F316          ~2.2?      |0014*3E33^B0001"
        ' From here the positions are out of row order. This row is position 0016, and the A 351
        ' row at index 67 is position 0015, so any lookup must use the number after "|" and not
        ' the row index. Note rows follow the position: B1634_Dialog(15,1) holds the 425°C limit
        ' that position 0015 repeats after "*".
        mdialog(1, 65) = "A 182 F316H         ~2.2?      |0016*3E33"
        mdialog(1, 66) = "A 351 CF8M          ~2.2?      |0017*3E33^B0001"
        ' 11
        mdialog(1, 67) = "A 351 CF3M          ~2.3?      |0015*425 ^B0001"
        ' 13
        mdialog(1, 68) = "A 182 F304L         ~2.3?      |0018*425 ^B0001"
        mdialog(1, 69) = "A 182 F316L         ~2.3?      |0019*3E33"
        ' 20
        mdialog(1, 70) = "A 182 F321          ~2.4?      |0020*538 ^B0001"
        mdialog(1, 71) = "A 182 F321H         ~2.4?      |0021*3E33^B0002"
        ' 21
        mdialog(1, 72) = "A 182 F347          ~2.5?      |0022*538 ^B0001"
        mdialog(1, 73) = "A 182 F347H         ~2.5?      |0023*3E33^B0002"
        '
        ' Textbuffer
        ' 1
        B1634_Dialog(0, 1) = "(1)Upon prolonged exposure to temperature above 425°C, the carbide phase of steel may be converted to graphite." & Utility_NL & _
                            "   Permissible, but not recommended for prolonged usage above 425°C."
        ' Notes are stored as B1634_Dialog(position, note number), and most texts begin with their
        ' number in parentheses. A two-line note is joined with Utility_NL, so the line break is
        ' kept inside one array element.
        B1634_Dialog(0, 2) = "(2)Only killed steel shall be used above 455°C"
        ' Unused note slots get an empty string rather than staying Nothing. After this routine,
        ' every cell in rows 0 to 23 and columns 1 to 5 holds a String.
        B1634_Dialog(0, 3) = ""
        B1634_Dialog(0, 4) = ""
        B1634_Dialog(0, 5) = ""
        B1634_Dialog(1, 1) = "(1)Upon prolonged exposure to temperature above 425°C, the carbide phase of steel may be converted to graphite." & Utility_NL & _
                            "   Permissible, but not recommended for prolonged usage above 425°C."
        B1634_Dialog(1, 2) = ""
        B1634_Dialog(1, 3) = ""
        B1634_Dialog(1, 4) = ""
        B1634_Dialog(1, 5) = ""
        ' 2
        B1634_Dialog(2, 1) = "(1)Use normalized and temperatured material only."
        B1634_Dialog(2, 2) = "(2)Permissible, but not recommended for prolonged use above 595°C."
        B1634_Dialog(2, 3) = ""
        B1634_Dialog(2, 4) = ""
        B1634_Dialog(2, 5) = ""
        B1634_Dialog(3, 1) = "(1)Use normalized and temperatured material only."
        B1634_Dialog(3, 2) = ""
        B1634_Dialog(3, 3) = "(3)Not to be used over 595°C"
        ' This note appears word for word again at B1634_Dialog(5,4) and (7,1). The table holds
        ' one copy per referencing position because it is indexed by position, not by note text.
        B1634_Dialog(3, 4) = "(4)The deliberate addition of any element not listed in ASTM A 217, Table 1 is prohibited, except that Ca and Mg may be added for deoxidation."
        B1634_Dialog(3, 5) = ""
        ' 5
        B1634_Dialog(4, 1) = "(1)Permissible, but not recommended for prolonged use above 595°C."
        B1634_Dialog(4, 2) = ""
        B1634_Dialog(4, 3) = ""
        B1634_Dialog(4, 4) = ""
        B1634_Dialog(4, 5) = ""
        ' Column 1 stays empty for position 0005 because its mdialog row references only B0002,
        ' B0003 and B0004.
        B1634_Dialog(5, 1) = ""
        B1634_Dialog(5, 2) = "(2)Use normalized and temperatured material only."
        B1634_Dialog(5, 3) = "(3)Not to be used over 595°C"
        B1634_Dialog(5, 4) = "(4)The deliberate addition of any element not listed in ASTM A 217, Table 1 is prohibited, except that Ca and Mg may be added for deoxidation."
        B1634_Dialog(5, 5) = ""
        B1634_Dialog(6, 1) = ""
        B1634_Dialog(6, 2) = ""
        B1634_Dialog(6, 3) = ""
        B1634_Dialog(6, 4) = ""
        B1634_Dialog(6, 5) = ""
        B1634_Dialog(7, 1) = "(1)The deliberate addition of any element not listed in ASTM A 217, Table 1 is prohibited, except that Ca and Mg may be added for deoxidation."
        B1634_Dialog(7, 2) = ""
        B1634_Dialog(7, 3) = ""
        B1634_Dialog(7, 4) = ""
        B1634_Dialog(7, 5) = ""
        ' 15
        B1634_Dialog(8, 1) = "(1)Use normalized and temperatured material only."
        B1634_Dialog(8, 2) = "(2)Permissible, but not recommended for prolonged use above 595°C."
        B1634_Dialog(8, 3) = ""
        B1634_Dialog(8, 4) = ""
        B1634_Dialog(8, 5) = ""
        ' 17
        B1634_Dialog(9, 1) = "(1)Application above 620°C is limited to tubing of maximum outside diameter of 88.9 mm."
        B1634_Dialog(9, 2) = ""
        B1634_Dialog(9, 3) = ""
        B1634_Dialog(9, 4) = ""
        B1634_Dialog(9, 5) = ""
        '
        ' 8
        B1634_Dialog(10, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(10, 2) = ""
        B1634_Dialog(10, 3) = ""
        B1634_Dialog(10, 4) = ""
        B1634_Dialog(10, 5) = ""
        B1634_Dialog(11, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(11, 2) = ""
        B1634_Dialog(11, 3) = ""
        B1634_Dialog(11, 4) = ""
        B1634_Dialog(11, 5) = ""
        '
        ' 9
        B1634_Dialog(12, 1) = ""
        ' Positions 0012 (row 62) and 0016 (row 65) have no "^" part. Their rows 12 and 16 are
        ' written empty so the grid stays complete.
        B1634_Dialog(12, 2) = ""
        B1634_Dialog(12, 3) = ""
        B1634_Dialog(12, 4) = ""
        B1634_Dialog(12, 5) = ""
        B1634_Dialog(13, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(13, 2) = ""
        B1634_Dialog(13, 3) = ""
        B1634_Dialog(13, 4) = ""
        B1634_Dialog(13, 5) = ""
        '
        ' 10
        B1634_Dialog(14, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(14, 2) = ""
        B1634_Dialog(14, 3) = ""
        B1634_Dialog(14, 4) = ""
        B1634_Dialog(14, 5) = ""
        '
        ' 11
        B1634_Dialog(15, 1) = "Not to be used over 425°C"
        B1634_Dialog(15, 2) = ""
        B1634_Dialog(15, 3) = ""
        B1634_Dialog(15, 4) = ""
        B1634_Dialog(15, 5) = ""
        B1634_Dialog(16, 1) = ""
        B1634_Dialog(16, 2) = ""
        B1634_Dialog(16, 3) = ""
        B1634_Dialog(16, 4) = ""
        B1634_Dialog(16, 5) = ""
        '
        ' 13
        B1634_Dialog(17, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(17, 2) = ""
        B1634_Dialog(17, 3) = ""
        B1634_Dialog(17, 4) = ""
        B1634_Dialog(17, 5) = ""
        B1634_Dialog(18, 1) = "(1)Not to be used over 425°C"
        B1634_Dialog(18, 2) = ""
        B1634_Dialog(18, 3) = ""
        B1634_Dialog(18, 4) = ""
        B1634_Dialog(18, 5) = ""
        '
        ' 20
        B1634_Dialog(19, 1) = ""
        B1634_Dialog(19, 2) = ""
        B1634_Dialog(19, 3) = ""
        B1634_Dialog(19, 4) = ""
        B1634_Dialog(19, 5) = ""
        B1634_Dialog(20, 1) = "(1)Not to be used over 538°C"
        B1634_Dialog(20, 2) = ""
        B1634_Dialog(20, 3) = ""
        B1634_Dialog(20, 4) = ""
        B1634_Dialog(20, 5) = ""
        '
        ' 21
        B1634_Dialog(21, 1) = ""
        ' Position 0021 references only B0002, so column 1 stays empty and the heat-treatment note
        ' sits in column 2. Position 0023 in row 23 follows the same pattern.
        B1634_Dialog(21, 2) = "(2)At temperatures above 538°C, use only if the material is heat treated by heating to a minimum temperature of 1095°C."
        B1634_Dialog(21, 3) = ""
        B1634_Dialog(21, 4) = ""
        B1634_Dialog(21, 5) = ""
        B1634_Dialog(22, 1) = "(1)Not to be used over 538°C"
        B1634_Dialog(22, 2) = ""
        B1634_Dialog(22, 3) = ""
        B1634_Dialog(22, 4) = ""
        B1634_Dialog(22, 5) = ""
        B1634_Dialog(23, 1) = ""
        B1634_Dialog(23, 2) = "(2)At temperatures above 538°C, use only if the material is heat treated by heating to a minimum temperature of 1095°C."
        B1634_Dialog(23, 3) = ""
        B1634_Dialog(23, 4) = ""
        B1634_Dialog(23, 5) = ""
    End Sub

    ''' <summary>
    ''' Writes the same 24 mdialog rows and the same B1634_Dialog grid (rows 0 to 23, columns 1 to
    ''' 5) as P0028V02DialogBelegenWerkstoffe. The differences are position 0015, which here gets
    ''' table "2.2?" and the value "*455", its note in row 15, and the wording of note 4 for
    ''' positions 0003 and 0005. The mdialog rows and notes should come from the same routine so
    ''' that each "*" value matches its note text.
    ''' </summary>
    Public Sub P0028V03DialogBelegenWerkstoffe(ByRef mdialog(,) As String, ByRef B1634_Dialog(,) As String)
        Utility_ErrPos = "01:P0028DialogBelegenWerkstoffe" '
        ' Material              Temp-Romm  Temp-Wand   Temp-Wand   Temp-Wand  |Pos
        ' B16.34 ANSI
        ' 1
        mdialog(1, 50) = "A 105               ~1.1?      |0000*3E33^B0001|B0002"
        mdialog(1, 51) = "A 216 WCB           ~1.1?      |0001*3E33^B0001"
        ' 2
        mdialog(1, 52) = "A 182 F11 CL.2      ~1.9?      |0002*3E33^B0001|B0002"
        mdialog(1, 53) = "A 217 WC6           ~1.9?      |0003*595 ^B0001|B0003|B0004"
        ' 5
        mdialog(1, 54) = "A 182 F22 CL.3      ~1.10?     |0004*3E33^B0001"
        mdialog(1, 55) = "A 217 WC9           ~1.10?     |0005*595 ^B0002|B0003|B0004"
        mdialog(1, 56) = "A 182 F91           ~1.15?     |0006*3E33"
        ' 15
        mdialog(1, 57) = "A 217 C12A          ~1.15?     |0007*3E33^B0001"
        ' 17
        mdialog(1, 58) = "A 182 F12 CL.2      ~1.17?     |0008*3E33^B0001|B0002"
        ' 19
        mdialog(1, 59) = "A 182 F92           ~1.18?     |0009*3E33^B0001"
        ' 8
        mdialog(1, 60) = "A 182 F304          ~2.1?      |0010*3E33^B0001"
        mdialog(1, 61) = "A 351 CF3           ~2.1?      |0011*3E33^B0001"
        ' 9
        mdialog(1, 62) = "A 182 F304H         ~2.1?      |0012*3E33"
        mdialog(1, 63) = "A 351 CF8           ~2.1?      |0013*3E33^B0001"
        ' 10
        mdialog(1, 64) = "A 182 F316          ~2.2?      |0014*3E33^B0001"
        mdialog(1, 65) = "A 182 F316H         ~2.2?      |0016*3E33"
        ' The next row is A 351 CF3M at position 0015. In this routine it carries "~2.2?" and
        ' "*455 ^B0001", and B1634_Dialog(15,1) below states the same 455°C.
        mdialog(1, 66) = "A 351 CF8M          ~2.2?      |0017*3E33^B0001"
        ' 11
        mdialog(1, 67) = "A 351 CF3M          ~2.2?      |0015*455 ^B0001"
        ' 13
        mdialog(1, 68) = "A 182 F304L         ~2.3?      |0018*425 ^B0001"
        mdialog(1, 69) = "A 182 F316L         ~2.3?      |0019*3E33"
        ' 20
        mdialog(1, 70) = "A 182 F321          ~2.4?      |0020*538 ^B0001"
        mdialog(1, 71) = "A 182 F321H         ~2.4?      |0021*3E33^B0002"
        ' 21
        mdialog(1, 72) = "A 182 F347          ~2.5?      |0022*538 ^B0001"
        mdialog(1, 73) = "A 182 F347H         ~2.5?      |0023*3E33^B0002"
        'Textbuffer
        ' 1
        B1634_Dialog(0, 1) = "(1)Upon prolonged exposure to temperature above 425°C, the carbide phase of steel may be converted to graphite." & Utility_NL & _
                            "   Permissible, but not recommended for prolonged usage above 425°C."
        B1634_Dialog(0, 2) = "(2)Only killed steel shall be used above 455°C"
        B1634_Dialog(0, 3) = ""
        B1634_Dialog(0, 4) = ""
        B1634_Dialog(0, 5) = ""
        B1634_Dialog(1, 1) = "(1)Upon prolonged exposure to temperature above 425°C, the carbide phase of steel may be converted to graphite." & Utility_NL & _
                            "   Permissible, but not recommended for prolonged usage above 425°C."
        B1634_Dialog(1, 2) = ""
        B1634_Dialog(1, 3) = ""
        B1634_Dialog(1, 4) = ""
        B1634_Dialog(1, 5) = ""
        ' 2
        B1634_Dialog(2, 1) = "(1)Use normalized and temperatured material only."
        B1634_Dialog(2, 2) = "(2)Permissible, but not recommended for prolonged use above 595°C."
        B1634_Dialog(2, 3) = ""
        B1634_Dialog(2, 4) = ""
        B1634_Dialog(2, 5) = ""
        B1634_Dialog(3, 1) = "(1)Use normalized and temperatured material only."
        B1634_Dialog(3, 2) = ""
        B1634_Dialog(3, 3) = "(3)Not to be used over 595°C"
        B1634_Dialog(3, 4) = "(4)The deliberate addition of any element not listed in ASTM A 217, Table 1 is prohibited, except that calcium (Ca) and manganese (Mn) may be added for deoxidation."
        B1634_Dialog(3, 5) = ""
        ' 5
        B1634_Dialog(4, 1) = "(1)Permissible, but not recommended for prolonged use above 595°C."
        B1634_Dialog(4, 2) = ""
        B1634_Dialog(4, 3) = ""
        B1634_Dialog(4, 4) = ""
        B1634_Dialog(4, 5) = ""
        B1634_Dialog(5, 1) = ""
        B1634_Dialog(5, 2) = "(2)Use normalized and temperatured material only."
        B1634_Dialog(5, 3) = "(3)Not to be used over 595°C"
        B1634_Dialog(5, 4) = "(4)The deliberate addition of any element not listed in ASTM A 217, Table 1 is prohibited, except that calcium (Ca) and manganese (Mn) may be added for deoxidation."
        B1634_Dialog(5, 5) = ""
        B1634_Dialog(6, 1) = ""
        B1634_Dialog(6, 2) = ""
        B1634_Dialog(6, 3) = ""
        B1634_Dialog(6, 4) = ""
        B1634_Dialog(6, 5) = ""
        B1634_Dialog(7, 1) = "(1)The deliberate addition of any element not listed in ASTM A 217, Table 1 is prohibited, except that Ca and Mg may be added for deoxidation."
        B1634_Dialog(7, 2) = ""
        B1634_Dialog(7, 3) = ""
        B1634_Dialog(7, 4) = ""
        B1634_Dialog(7, 5) = ""
        ' 15
        B1634_Dialog(8, 1) = "(1)Use normalized and temperatured material only."
        B1634_Dialog(8, 2) = "(2)Permissible, but not recommended for prolonged use above 595°C."
        B1634_Dialog(8, 3) = ""
        B1634_Dialog(8, 4) = ""
        B1634_Dialog(8, 5) = ""
        ' 17
        B1634_Dialog(9, 1) = "(1)Application above 620°C is limited to tubing of maximum outside diameter of 88.9 mm."
        B1634_Dialog(9, 2) = ""
        B1634_Dialog(9, 3) = ""
        B1634_Dialog(9, 4) = ""
        B1634_Dialog(9, 5) = ""
        '
        ' 8
        B1634_Dialog(10, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(10, 2) = ""
        B1634_Dialog(10, 3) = ""
        B1634_Dialog(10, 4) = ""
        B1634_Dialog(10, 5) = ""
        B1634_Dialog(11, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(11, 2) = ""
        B1634_Dialog(11, 3) = ""
        B1634_Dialog(11, 4) = ""
        B1634_Dialog(11, 5) = ""
        ' 9
        B1634_Dialog(12, 1) = ""
        B1634_Dialog(12, 2) = ""
        B1634_Dialog(12, 3) = ""
        B1634_Dialog(12, 4) = ""
        B1634_Dialog(12, 5) = ""
        B1634_Dialog(13, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(13, 2) = ""
        B1634_Dialog(13, 3) = ""
        B1634_Dialog(13, 4) = ""
        B1634_Dialog(13, 5) = ""
        ' 10
        B1634_Dialog(14, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(14, 2) = ""
        B1634_Dialog(14, 3) = ""
        B1634_Dialog(14, 4) = ""
        B1634_Dialog(14, 5) = ""
        ' 11
        B1634_Dialog(15, 1) = "(3)Not to be used over 455°C"
        ' Row 15 belongs to position 0015, and its column 1 text restates the "*455" value of that
        ' mdialog row; columns 2 to 5 stay empty.
        B1634_Dialog(15, 2) = ""
        B1634_Dialog(15, 3) = ""
        B1634_Dialog(15, 4) = ""
        B1634_Dialog(15, 5) = ""
        B1634_Dialog(16, 1) = ""
        B1634_Dialog(16, 2) = ""
        B1634_Dialog(16, 3) = ""
        B1634_Dialog(16, 4) = ""
        B1634_Dialog(16, 5) = ""
        ' 13
        B1634_Dialog(17, 1) = "(1)At temperatures above 538°C, use only when the carbon content is 0.04% or higher."
        B1634_Dialog(17, 2) = ""
        B1634_Dialog(17, 3) = ""
        B1634_Dialog(17, 4) = ""
        B1634_Dialog(17, 5) = ""
        B1634_Dialog(18, 1) = "(1)Not to be used over 425°C"
        B1634_Dialog(18, 2) = ""
        B1634_Dialog(18, 3) = ""
        B1634_Dialog(18, 4) = ""
        B1634_Dialog(18, 5) = ""
        ' 20
        B1634_Dialog(19, 1) = ""
        B1634_Dialog(19, 2) = ""
        B1634_Dialog(19, 3) = ""
        B1634_Dialog(19, 4) = ""
        B1634_Dialog(19, 5) = ""
        B1634_Dialog(20, 1) = "(1)Not to be used over 538°C"
        B1634_Dialog(20, 2) = ""
        B1634_Dialog(20, 3) = ""
        B1634_Dialog(20, 4) = ""
        B1634_Dialog(20, 5) = ""
        ' 21
        B1634_Dialog(21, 1) = ""
        B1634_Dialog(21, 2) = "(2)At temperatures above 538°C, use only if the material is heat treated by heating to a minimum temperature of 1095°C."
        B1634_Dialog(21, 3) = ""
        B1634_Dialog(21, 4) = ""
        B1634_Dialog(21, 5) = ""
        ' 22
        B1634_Dialog(22, 1) = "(1)Not to be used over 538°C"
        B1634_Dialog(22, 2) = ""
        B1634_Dialog(22, 3) = ""
        B1634_Dialog(22, 4) = ""
        B1634_Dialog(22, 5) = ""
        B1634_Dialog(23, 1) = ""
        B1634_Dialog(23, 2) = "(2)At temperatures above 538°C, use only if the material is heat treated by heating to a minimum temperature of 1095°C."
        B1634_Dialog(23, 3) = ""
        B1634_Dialog(23, 4) = ""
        B1634_Dialog(23, 5) = ""
    End Sub
    '###############################################################################################################
    Public Sub P0083DialogBelegenWerkstoffe(ByRef mdialog(,) As String)
        ' Fills mdialog rows 50 to 58 with nine EN material entries. Each entry has the material
        ' number with a group in parentheses, the group code again after "~" at a fixed column,
        ' and a four-digit position after "|". Positions are out of row order: row 55 (1.7379) is
        ' 0008 and row 58 (1.4922) is 0007, so consumers must read the number after "|". mdialog
        ' must reach at least index (1, 58).
        Utility_ErrPos = "01:P0083DialogBelegenWerkstoffe" '
        ' Pos-Nr
        mdialog(1, 50) = "1.0460    (Gruppe 3E0)                            ~3E0       |0000" ' P250GH (C22.8)
        mdialog(1, 51) = "1.0619    (Gruppe 3E0)                            ~3E0       |0001"
        mdialog(1, 52) = "1.5415    (Gruppe 4E0)                            ~4E0       |0002"
        mdialog(1, 53) = "1.7335    (Gruppe 5E0)                            ~5E0       |0003"
        mdialog(1, 54) = "1.7357    (Gruppe 5E0)                            ~5E0       |0004"
        mdialog(1, 55) = "1.7379    (Gruppe 6E0)                            ~6E0       |0008"
        mdialog(1, 56) = "1.7380    (Gruppe 6E0)                            ~6E0       |0005"
        mdialog(1, 57) = "1.7383    (Gruppe 6E0)                            ~6E0       |0006"
        mdialog(1, 58) = "1.4922    (Gruppe 9E0)                            ~9E0       |0007"
    End Sub

    ''' <summary>
    ''' Turns one material key into a full designation, specification text, table name, flags,
    ''' action keywords and temperature limit, all returned ByRef. code chooses a duration suffix
    ''' for EN specifications: "ET" adds " 100000Std", "ZT" adds " 10000Std", and "SS", "DS" or any
    ''' other code add nothing. Only Einsatzgranze_MaxTemp_GrdC is reset on entry. For an unknown
    ''' key every other output keeps the caller's value, and EN entries never write tabname.
    ''' </summary>
    Public Sub P0080AufbereitenWstnrSpezbz(ByVal code As String, ByRef wstnr As String, ByRef spezbz As String, ByRef MitVgwst As Integer, ByRef MitSpezbz As Integer, ByRef Aktion As String, ByRef tabname As String, ByRef Einsatzgranze_MaxTemp_GrdC As Single)
        Utility_ErrPos = "01:AufbereitenWstnrSpezbz" '
        ' Einsatzgranze_MaxTemp_GrdC
        Dim wstbez As String = wstnr
        ' This is the starting limit, kept unless a branch lowers it; in this routine only F316
        ' sets a real value (538). 3.0E+33 lies far above any temperature, so every real
        ' temperature compares below it.
        Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        Dim st As String = ""
        If code = "ET" Then st = " 100000Std"
        If code = "ZT" Then st = " 10000Std"
        If code = "SS" Then st = ""
        If code = "DS" Then st = ""
        ' MitSpezbz is an Integer, so True is stored as -1, the same value used for MitVgwst. The
        ' False entries at the end store 0.
        If wstbez = "A-105" Then wstnr = "SA-105 /A (#O)" : spezbz = "ASME SECVIII DIV1" : tabname = "1.1? " : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "F12" Then wstnr = "SA-182 F12-2 /A (#O)" : spezbz = "ASME SECVIII DIV1" : tabname = "1.17? " : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "F22" Then wstnr = "SA-182 F22-3 /A (#O)" : spezbz = "ASME SECVIII DIV1" : tabname = "1.10?" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        ' Among the ASME keys, F91, F316 and B16 return MitVgwst -1, while A-105, F12, F22 and F92
        ' return 0.
        If wstbez = "F91" Then wstnr = "SA-182 F91 /A (#O)" : spezbz = "ASME SECVIII DIV1" : tabname = "1.15?" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "F92" Then wstnr = "SA-182 F92 /B (#O)" : spezbz = "ASME SECVIII DIV1" : tabname = "1.18?" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "F316" Then wstnr = "SA-182 F316 /A (#O)" : spezbz = "ASME SECVIII DIV1" : tabname = "2.2? " : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT" : Einsatzgranze_MaxTemp_GrdC = 538.0#
        If wstbez = "B16" Then wstnr = "SA-193 B16 /A (O)" : spezbz = "ASME SECVIII DIV1" : tabname = "" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        ' Worked example: code = "ET" and wstnr = "1.0460" return wstnr "EN 1.0460 /A (#)", spezbz
        ' "EN 12516-2 100000Std", MitVgwst -1, MitSpezbz -1 and Aktion "ZMAT ZMPT RP2AT RMEHT".
        ' tabname is not written and keeps the caller's value.
        If wstbez = "1.0460" Then wstnr = "EN 1.0460 /A (#)" : spezbz = "EN 12516-2" & st : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.7335" Then wstnr = "EN 1.7335 /A (#)" : spezbz = "EN 12516-2" & st : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.5415" Then wstnr = "EN 1.5415 /A (#)" : spezbz = "EN 12516-2" & st : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.7380" Then wstnr = "EN 1.7383 /A (#)" : spezbz = "EN 12516-2" & st : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4922" Then wstnr = "EN 1.4922 /A (#)" : spezbz = "EN 12516-2" & st : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.6368" Then wstnr = "EN 1.6368 /A (#)" : spezbz = "EN 12516-2" & st : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4903" Then wstnr = "EN 1.4903 /A (#)" : spezbz = "EN 12516-2" & st : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.0425" Then wstnr = "EN 1.0425 /A (-)" : spezbz = "EN 12516-2" & st : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4550" Then wstnr = "EN 1.4550 /B (#)" : spezbz = "EN 12516-2" & st : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4905" Then wstnr = "EN 1.4905 /A (O#)" : spezbz = "EN 12516-2" & st : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4901" Then wstnr = "EN 1.4901 /A (=)" : spezbz = "EN 12516-2" & st : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        ' Some EN entries, such as this one and 1.4027, 1.4541 and 1.4571, append no duration
        ' suffix. Their spezbz stays "EN 12516-2" whatever code holds, while the other EN entries
        ' use the " & st" form.
        If wstbez = "1.4910" Then wstnr = "EN 1.4910 /A (#)" : spezbz = "EN 12516-2" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4313" Then wstnr = "EN 1.4317 /A (@)" : spezbz = "EN 12516-2" & st : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4027" Then wstnr = "DIN 1.4027 /A (@)" : spezbz = "EN 12516-2" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4541" Then wstnr = "EN 1.4541 /B (#)" : spezbz = "EN 12516-2" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If wstbez = "1.4571" Then wstnr = "EN 1.4571 /B (#)" : spezbz = "EN 12516-2" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        ' This entry and the four below it write an empty spezbz, MitSpezbz 0 and the shorter
        ' action list "RP2AT RMEHT". Four of them (A4, 1.7709, 1.4923, 1.7225) are keys that
        ' P0080GruppenWstnrCode offers when the code is "SS" or "DS".
        If wstbez = "1.4122" Then wstnr = "EN 1.4122 QT750 /A (O)" : spezbz = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT" ' 01.08.2008
        If wstbez = "A4" Then wstnr = "EN A2/A4-70 /A (O)" : spezbz = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT"
        If wstbez = "1.7709" Then wstnr = "EN 1.7709 /A (O)" : spezbz = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT"
        If wstbez = "1.4923" Then wstnr = "EN 1.4923-I /A (O)" : spezbz = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT"
        If wstbez = "1.7225" Then wstnr = "EN 1.7225 /A (O)" : spezbz = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT"
    End Sub
    '
    Public Sub P0080GruppenWstnrCode(ByVal GroupBox4 As System.Windows.Forms.GroupBox, ByVal woher As String, ByVal pos As Integer, ByVal wstnr As String, ByRef kon As String)
        'woher  pos-nummer   wstnr	 kon                 gerufen von P0081AllAuswahlliste
        '02.11.2005
        Dim i As Integer, wst As String
        ' Has two modes, chosen by woher. "KON-ANSI-CLASS" only sets kon, and "DATEN" only fills
        ' the four combo boxes for row pos inside GroupBox4. Any other woher leaves both kon and
        ' the controls unchanged.
        Dim s1 As String
        Dim s2 As String
        Dim s3 As String
        Dim s4 As String
        ' The combo variables start as Nothing and are set only by the name search below. If
        ' GroupBox4 has no control with the expected name, that variable stays Nothing and reading
        ' its .Text throws a NullReferenceException.
        Dim ctrg As Control = Nothing
        Dim combo2 As ComboBox = Nothing
        Dim combo3 As ComboBox = Nothing
        Dim combo4 As ComboBox = Nothing
        Dim combo5 As ComboBox = Nothing
        ' C2_a holds 23 material keys and S_C2_D five more, each padded to 10 characters with
        ' spaces. S_C3_a, S_C4_a and S_C5_a hold the code, group and flag choices, and each starts
        ' with "**". The padding is removed with Trim or RTrim wherever an entry is compared or
        ' added.
        Dim C2_a(22) As String
        Dim S_C2_D(4) As String
        Dim S_C3_a(4) As String
        Dim S_C4_a(9) As String
        Dim S_C5_a(9) As String
        Utility_ErrPos = "01:P0080WstnrCodeGruppen" '----------------------------------------------------------------------------------------------------------------------

        C2_a(0) = "1.0460    "     ' P250 GH 
        C2_a(1) = "1.7335    "     ' 13CRMO4-5
        C2_a(2) = "1.5415    "     ' 16MO3
        C2_a(3) = "1.7380    "     'ALT 10CRMO9-10
        C2_a(4) = "1.4922    "     'ALT X20CRMOV121 
        C2_a(5) = "1.4541    "     ' X6CRNITI181 Neu
        C2_a(6) = "1.4571    "     'X6CRNIMOTI17-12-2 Neu
        C2_a(7) = "1.6368    "     '15NICUMONB5      Neu
        C2_a(8) = "1.4903    "     'X10CRMOVNB9-1
        C2_a(9) = "1.0425    "     '- P265 GH 
        C2_a(10) = "1.4550    "    'X6CRNINB18-10 Neu
        C2_a(11) = "1.4905    "    'X11CRMOWVNB9-1-1 Neu
        C2_a(12) = "1.4901    "    'X10CRWMOVNB9-2
        C2_a(13) = "1.4910    "    'X3CRNIMOBN17-13-3
        C2_a(14) = "1.4313    "
        C2_a(15) = "1.4027    "
        C2_a(16) = "1.4122    "    ' 04.10.2005
        C2_a(17) = "A-105     "         ' A-105
        C2_a(18) = "F12       "         ' F12
        C2_a(19) = "F22       "         ' F22
        C2_a(20) = "F316      "
        C2_a(21) = "F91       "         ' F91
        C2_a(22) = "F92       "

        S_C2_D(0) = "A4        "
        S_C2_D(1) = "1.7709    "
        S_C2_D(2) = "1.4923    "
        S_C2_D(3) = "B16       "
        S_C2_D(4) = "1.7225    "

        ' combo3_51 TEMPERACODE-K NUR EN - Hinterprogramme
        ' kon = "-"  dann dürfen keine ASME - Werkstoffdaten aktiviert werden

        S_C3_a(0) = "**"  ' pos-nummer
        ' These are the code values tested elsewhere in this module. "ET" and "ZT" choose a
        ' duration suffix in the Aufbereiten routines, and "SS" or "DS" switch the material list
        ' below.
        S_C3_a(1) = "ET"
        S_C3_a(2) = "ZT"
        S_C3_a(3) = "SS"
        S_C3_a(4) = "DS"
        ' combo4_51 GRUPPEN-K FormHärter
        S_C4_a(0) = "**"
        S_C4_a(1) = "10"
        S_C4_a(2) = "20"
        S_C4_a(3) = "30"
        S_C4_a(4) = "40"
        S_C4_a(5) = "50"
        S_C4_a(6) = "60"
        S_C4_a(7) = "70"
        S_C4_a(8) = "80"
        S_C4_a(9) = "90"

        ' combo5_51 ZERTPFLICHTKENNZEICHEN
        S_C5_a(0) = "**"
        S_C5_a(1) = "10"
        S_C5_a(2) = "20"
        S_C5_a(3) = "30"
        S_C5_a(4) = "40"
        S_C5_a(5) = "50"
        S_C5_a(6) = "60"
        S_C5_a(7) = "70"
        S_C5_a(8) = "80"
        S_C5_a(9) = "90"

        If woher = "KON-ANSI-CLASS" Then
            ' InStr matches substrings, so wstnr only needs to contain the key: "SA-182 F22-3 /A
            ' (#O)" contains "F22" and sets kon. The six checks cover only C2_a(17) to C2_a(22),
            ' the ASME keys. EN numbers never change kon, and kon keeps its incoming value when
            ' nothing matches.
            If InStr(Trim(wstnr), Trim(C2_a(17))) > 0 Then
                ' A-105 
                kon = "-"
            End If
            If InStr(Trim(wstnr), Trim(C2_a(18))) > 0 Then
                ' F12
                kon = "-"
            End If
            If InStr(Trim(wstnr), Trim(C2_a(19))) > 0 Then
                ' F22
                kon = "-"
            End If
            If InStr(Trim(wstnr), Trim(C2_a(20))) > 0 Then
                ' F316
                kon = "-"
            End If
            If InStr(Trim(wstnr), Trim(C2_a(21))) > 0 Then
                ' F91
                kon = "-"
            End If
            If InStr(Trim(wstnr), Trim(C2_a(22))) > 0 Then
                ' F92
                kon = "-"
            End If
        End If

        If woher = "DATEN" Then
            ' Scans only the controls directly inside GroupBox4, not nested ones, and keeps the
            ' last control whose upper-cased name equals combo2_pos to combo5_pos. For example,
            ' pos = 51 looks for COMBO2_51 to COMBO5_51. CType throws an InvalidCastException if a
            ' control with one of those names is not a ComboBox.
            For Each ctrg In GroupBox4.Controls
                wst = ctrg.Name.ToUpper
                s1 = "combo2_" & pos
                s2 = "combo3_" & pos
                s3 = "combo4_" & pos
                s4 = "combo5_" & pos
                ' Both sides are upper-cased before the comparison, so designer names in any
                ' letter case match.
                If UCase(s1) = wst Then combo2 = CType(ctrg, ComboBox)
                If UCase(s2) = wst Then combo3 = CType(ctrg, ComboBox)
                If UCase(s3) = wst Then combo4 = CType(ctrg, ComboBox)
                If UCase(s4) = wst Then combo5 = CType(ctrg, ComboBox)
            Next

            ' The current texts are read before any items are added, and each list below skips the
            ' entry equal to that text, so the shown value is not offered twice. Items.Add appends
            ' to whatever the combo already holds and does not clear it.
            s1 = combo2.Text
            s2 = combo3.Text
            s3 = combo4.Text
            s4 = combo5.Text
            ' The material list depends on the code combo. "SS" or "DS" (any case, trimmed) offers
            ' the five S_C2_D keys, and any other text offers the 23 C2_a keys. Example: combo3
            ' showing "ds" and combo2 showing "B16" adds A4, 1.7709, 1.4923 and 1.7225.
            If UCase(Trim(s2)) = "SS" Or UCase(Trim(s2)) = "DS" Then
                For i = 0 To UBound(S_C2_D)
                    If RTrim(S_C2_D(i)) <> RTrim(s1) Then combo2.Items.Add(RTrim(S_C2_D(i)))
                Next
            Else
                For i = 0 To UBound(C2_a)
                    If RTrim(C2_a(i)) <> RTrim(s1) Then combo2.Items.Add(RTrim(C2_a(i)))
                Next
            End If

            ' These comparisons use only RTrim and are case-sensitive, unlike the SS/DS test
            ' above. "**" is the first entry added unless it is the current text.
            For i = 0 To UBound(S_C3_a)
                If RTrim(S_C3_a(i)) <> RTrim(s2) Then combo3.Items.Add(RTrim(S_C3_a(i)))
            Next
            For i = 0 To UBound(S_C4_a)
                If RTrim(S_C4_a(i)) <> RTrim(s3) Then combo4.Items.Add(RTrim(S_C4_a(i)))
            Next
            For i = 0 To UBound(S_C5_a)
                If RTrim(S_C5_a(i)) <> RTrim(s4) Then combo5.Items.Add(RTrim(S_C5_a(i)))
            Next
        End If
        C2_a = Nothing
        S_C2_D = Nothing
        S_C3_a = Nothing
        S_C4_a = Nothing
        S_C5_a = Nothing
    End Sub

    ''' <summary>
    ''' Fills the housing, connection and drain combos for one series. When aktion is empty, it then
    ''' selects the items whose two-digit codes match the given numbers. aktion is trimmed and
    ''' upper-cased, so only an empty or all-blank string counts as empty. Any other aktion keeps
    ''' the housing list but still rebuilds the other two lists and skips the selection. A
    ''' GewaehlteSerie outside 1 to 4 leaves all three Items lists as they are, though the selection
    ''' still runs when aktion is empty.
    ''' </summary>
    Public Sub P0101DatenWSTNR(ByVal gehaeuse As ComboBox, ByVal anschluss As ComboBox, ByVal entwaesserung As ComboBox, ByVal aktion As String, ByVal GewaehlteSerie As Integer, ByVal WSTNRGehaeuse As Integer, ByVal WSTNRAnschluss As Integer, ByVal WSTNREntwaesserung As Integer)
        ' Combo's Gehaeuse, Anschluss, Entwaesserung mit Daten belegen
        ' 28.07.2008 Mechanische Festigkeit der Entleerungsstutzen
        '### 18.04.2013 ###################################################
        ' Combo's Gehaeuse, Anschluss, Entwaesserung mit Daten belegen
        '###################################################################################
        Utility_ErrPos = "01:P0101DatenWSTNR" '
        aktion = Trim(UCase(aktion))
        ' Series 2 and series 1 build identical lists. The housing code, from 0 to 3, decides the
        ' connection and drain choices; a WSTNRGehaeuse outside 0 to 3 leaves both dependent lists
        ' cleared and empty.
        If GewaehlteSerie = 2 Then
            '### 18.04.2013 ###################################################
            If aktion = "" Then
                ' The housing list is rebuilt only when aktion is empty. Otherwise the current
                ' housing items and selection stay, while the dependent lists below are
                ' regenerated.
                gehaeuse.Items.Clear()
                gehaeuse.Items.Add("1.0619 , GP240GH (GSC-25) (EN)                                               |00")
                gehaeuse.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |01")
                gehaeuse.Items.Add("A216WCB                                                                      |02")
                gehaeuse.Items.Add("A217WC6                                                                      |03")
            End If
            ' Clearing also drops the current connection selection. When aktion is non-empty,
            ' nothing in this routine selects an item again.
            anschluss.Items.Clear()
            ' An item's code after "|" numbers the entries within its own list only, so the same
            ' code means a different material under each housing. Code 01 is 1.5415 for housing 00
            ' but 1.7383 for housing 01.
            If WSTNRGehaeuse = 0 Then
                anschluss.Items.Add("1.0460 , P250GH (C22.8) (EN)                                                 |00")
                anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |01")
            ElseIf WSTNRGehaeuse = 1 Then
                anschluss.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                anschluss.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 2 Then
                anschluss.Items.Add("A105                                                                         |00")
                anschluss.Items.Add("A182F1                                                                       |01")
            ElseIf WSTNRGehaeuse = 3 Then
                anschluss.Items.Add("A182F12                                                                      |00")
                anschluss.Items.Add("A182F22                                                                      |01")
                anschluss.Items.Add("A182F1                                                                       |02")
            End If
            '
            entwaesserung.Items.Clear()
            ' For each housing code in this series, the drain list holds exactly the same items as
            ' the connection list.
            If WSTNRGehaeuse = 0 Then
                entwaesserung.Items.Add("1.0460 , P250GH (C22.8) (EN)                                                 |00") ' 28.07.2008
                entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |01") ' 28.07.2008
            ElseIf WSTNRGehaeuse = 1 Then
                entwaesserung.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                entwaesserung.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 2 Then
                entwaesserung.Items.Add("A105                                                                         |00")
                entwaesserung.Items.Add("A182F1                                                                       |01")
            ElseIf WSTNRGehaeuse = 3 Then
                entwaesserung.Items.Add("A182F12                                                                      |00")
                entwaesserung.Items.Add("A182F22                                                                      |01")
                entwaesserung.Items.Add("A182F1                                                                       |02")
            End If
        End If
        '
        If GewaehlteSerie = 1 Then
            '### 18.04.2013 ###################################################
            If aktion = "" Then
                gehaeuse.Items.Clear()
                gehaeuse.Items.Add("1.0619 , GP240GH (GSC-25) (EN)                                               |00")
                gehaeuse.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |01")
                gehaeuse.Items.Add("A216WCB                                                                      |02")
                gehaeuse.Items.Add("A217WC6                                                                      |03")
                '### 18.04.2013 ###################################################
            End If
            anschluss.Items.Clear()
            If WSTNRGehaeuse = 0 Then
                anschluss.Items.Add("1.0460 , P250GH (C22.8) (EN)                                                 |00")
                anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |01")
            ElseIf WSTNRGehaeuse = 1 Then
                anschluss.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                anschluss.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 2 Then
                anschluss.Items.Add("A105                                                                         |00")
                anschluss.Items.Add("A182F1                                                                       |01")
            ElseIf WSTNRGehaeuse = 3 Then
                anschluss.Items.Add("A182F12                                                                      |00")
                anschluss.Items.Add("A182F22                                                                      |01")
                anschluss.Items.Add("A182F1                                                                       |02")
            End If
            '
            entwaesserung.Items.Clear()
            If WSTNRGehaeuse = 0 Then
                entwaesserung.Items.Add("1.0460 , P250GH (C22.8) (EN)                                                 |00") ' 28.07.2008
                entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |01") ' 28.07.2008
            ElseIf WSTNRGehaeuse = 1 Then
                entwaesserung.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                entwaesserung.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 2 Then
                entwaesserung.Items.Add("A105                                                                         |00")
                entwaesserung.Items.Add("A182F1                                                                       |01")
            ElseIf WSTNRGehaeuse = 3 Then
                entwaesserung.Items.Add("A182F12                                                                      |00")
                entwaesserung.Items.Add("A182F22                                                                      |01")
                entwaesserung.Items.Add("A182F1                                                                       |02")
            End If
        End If
        '
        If GewaehlteSerie = 3 Then
            '### 18.04.2013 ###################################################
            If aktion = "" Then
                ' Series 3 and 4 offer only housings 01 and 03 and keep those codes, so list index
                ' and code differ: index 0 carries code 01. With WSTNRGehaeuse 0 or 2, the
                ' connection and drain lists stay empty.
                gehaeuse.Items.Clear()
                gehaeuse.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |01")
                gehaeuse.Items.Add("A217WC6                                                                      |03")
                '### 18.04.2013 ###################################################
            End If
            anschluss.Items.Clear()
            If WSTNRGehaeuse = 1 Then
                anschluss.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                anschluss.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 3 Then
                anschluss.Items.Add("A182F12                                                                      |00")
                anschluss.Items.Add("A182F22                                                                      |01")
                anschluss.Items.Add("A182F1                                                                       |02")
            End If
            '
            entwaesserung.Items.Clear()
            If WSTNRGehaeuse = 1 Then
                entwaesserung.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00") ' 28.07.2008
                entwaesserung.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01") ' 28.07.2008
                entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02") ' 28.07.2008
            ElseIf WSTNRGehaeuse = 3 Then
                entwaesserung.Items.Add("A182F12                                                                      |00")
                entwaesserung.Items.Add("A182F22                                                                      |01")
                entwaesserung.Items.Add("A182F1                                                                       |02")
            End If
        End If
        '
        If GewaehlteSerie = 4 Then
            '### 18.04.2013 ###################################################
            If aktion = "" Then
                gehaeuse.Items.Clear()
                gehaeuse.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |01")
                gehaeuse.Items.Add("A217WC6                                                                      |03")
            End If
            anschluss.Items.Clear()
            If WSTNRGehaeuse = 1 Then
                anschluss.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                anschluss.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 3 Then
                anschluss.Items.Add("A182F12                                                                      |00")
                anschluss.Items.Add("A182F22                                                                      |01")
                anschluss.Items.Add("A182F1                                                                       |02")
            End If
            '
            entwaesserung.Items.Clear()
            If WSTNRGehaeuse = 1 Then
                entwaesserung.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                entwaesserung.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 3 Then
                entwaesserung.Items.Add("A182F12                                                                      |00")
                entwaesserung.Items.Add("A182F22                                                                      |01")
                entwaesserung.Items.Add("A182F1                                                                       |02")
            End If
        End If
        '
        If aktion = "" Then
            ' Selection steps SelectedIndex through the list and reads each item's code from
            ' characters 79–80 with Mid and Val, stopping at the first match. If no item matches,
            ' the last item stays selected; an empty list leaves the selection untouched. An item
            ' shorter than 79 characters reads as code 0. Each assignment raises the combo's
            ' SelectedIndexChanged event, so handlers see every item passed on the way.
            Dim i As Integer
            Dim sel As String
            For i = 0 To gehaeuse.Items.Count - 1
                gehaeuse.SelectedIndex = i
                sel = gehaeuse.SelectedItem.ToString
                ' Example: with housing items coded 01 and 03 (series 3) and WSTNRGehaeuse = 3,
                ' index 0 reads 1 and index 1 reads 3. The loop exits with index 1 selected.
                If Val(Mid(sel, 79, 2)) = WSTNRGehaeuse Then Exit For
            Next
            For i = 0 To anschluss.Items.Count - 1
                anschluss.SelectedIndex = i
                sel = anschluss.SelectedItem.ToString
                If Val(Mid(sel, 79, 2)) = WSTNRAnschluss Then Exit For
            Next
            For i = 0 To entwaesserung.Items.Count - 1
                entwaesserung.SelectedIndex = i
                sel = entwaesserung.SelectedItem.ToString
                If Val(Mid(sel, 79, 2)) = WSTNREntwaesserung Then Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the same housing lists as P0101DatenWSTNR and uses the same selection. Series 1, 3
    ''' and 4 add connection entries coded 10 that name the housing material itself. Series 1 also
    ''' adds a drain entry "-/-" coded 11 under every housing, and series 2 matches the older
    ''' routine exactly.
    ''' </summary>
    Public Sub P0101V03DatenWSTNR(ByVal woher As String, ByVal Gehaeuse As ComboBox, ByVal Anschluss As ComboBox, ByVal Entwaesserung As ComboBox, ByVal aktion As String, ByVal GewaehlteSerie As Integer, ByVal WSTNRGehaeuse As Integer, ByVal WSTNRAnschluss As Integer, ByVal WSTNREntwaesserung As Integer)
        ' 25.05.2015 
        ' Belegen der Combos mit Daten
        '###################################################################################
        Utility_ErrPos = "01:P0101DatenWSTNR" '
        ' As in P0101DatenWSTNR, only an empty or all-blank aktion rebuilds the housing list and
        ' runs the selection at the end.
        aktion = Trim(UCase(aktion))
        If GewaehlteSerie = 2 Then
            '### 18.04.2013 ###################################################
            If aktion = "" Then
                Gehaeuse.Items.Clear()
                Gehaeuse.Items.Add("1.0619 , GP240GH (GSC-25) (EN)                                               |00")
                Gehaeuse.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |01")
                Gehaeuse.Items.Add("A216WCB                                                                      |02")
                Gehaeuse.Items.Add("A217WC6                                                                      |03")
            End If
            Anschluss.Items.Clear()
            If WSTNRGehaeuse = 0 Then
                Anschluss.Items.Add("1.0460 , P250GH (C22.8) (EN)                                                 |00")
                Anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |01")
            ElseIf WSTNRGehaeuse = 1 Then
                Anschluss.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                Anschluss.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                Anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 2 Then
                Anschluss.Items.Add("A105                                                                         |00")
                Anschluss.Items.Add("A182F1                                                                       |01")
            ElseIf WSTNRGehaeuse = 3 Then
                Anschluss.Items.Add("A182F12                                                                      |00")
                Anschluss.Items.Add("A182F22                                                                      |01")
                Anschluss.Items.Add("A182F1                                                                       |02")
            End If
            '
            Entwaesserung.Items.Clear()
            If WSTNRGehaeuse = 0 Then
                Entwaesserung.Items.Add("1.0460 , P250GH (C22.8) (EN)                                                 |00") ' 28.07.2008
                Entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |01") ' 28.07.2008
            ElseIf WSTNRGehaeuse = 1 Then
                Entwaesserung.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                Entwaesserung.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                Entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 2 Then
                Entwaesserung.Items.Add("A105                                                                         |00")
                Entwaesserung.Items.Add("A182F1                                                                       |01")
            ElseIf WSTNRGehaeuse = 3 Then
                Entwaesserung.Items.Add("A182F12                                                                      |00")
                Entwaesserung.Items.Add("A182F22                                                                      |01")
                Entwaesserung.Items.Add("A182F1                                                                       |02")
            End If
        End If
        '
        If GewaehlteSerie = 1 Then
            '### 18.04.2013 ###################################################
            If aktion = "" Then
                Gehaeuse.Items.Clear()
                Gehaeuse.Items.Add("1.0619 , GP240GH (GSC-25) (EN)                                               |00")
                Gehaeuse.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |01")
                Gehaeuse.Items.Add("A216WCB                                                                      |02")
                Gehaeuse.Items.Add("A217WC6                                                                      |03")
                '### 18.04.2013 ###################################################
            End If
            Anschluss.Items.Clear()
            If WSTNRGehaeuse = 0 Then
                ' Code 10 lies outside the 00–02 range of the other entries, so WSTNRAnschluss =
                ' 10 selects the housing material itself.
                Anschluss.Items.Add("1.0619 , GP240GH (GSC-25) (EN)                                               |10")
                Anschluss.Items.Add("1.0460 , P250GH (C22.8) (EN)                                                 |00")
                Anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |01")
            ElseIf WSTNRGehaeuse = 1 Then
                Anschluss.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |10")
                Anschluss.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                Anschluss.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                Anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 2 Then
                ' With this list, WSTNRAnschluss = 10 stops at index 0 and WSTNRAnschluss = 1
                ' stops at index 1. A value of 0 has no matching item, so the last item remains
                ' selected.
                Anschluss.Items.Add("A216WCB                                                                      |10") '04.10.2016 WCS ALT A105 
                Anschluss.Items.Add("A105                                                                         |01")
                Anschluss.Items.Add("A182F1                                                                       |02")
                Anschluss.Items.Add("A216WCB                                                                      |10")
            ElseIf WSTNRGehaeuse = 3 Then
                Anschluss.Items.Add("A217WC6                                                                      |10") ' 04.10.2016 ALT A182F12
                Anschluss.Items.Add("A182F12                                                                      |00")
                Anschluss.Items.Add("A182F22                                                                      |01")
                Anschluss.Items.Add("A182F1                                                                       |02")
            End If
            '
            Entwaesserung.Items.Clear()
            If WSTNRGehaeuse = 0 Then
                Entwaesserung.Items.Add("1.0460 , P250GH (C22.8) (EN)                                                 |00") ' 28.07.2008
                Entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |01") ' 28.07.2008
                ' The "-/-" entry coded 11 gives the drain a choice outside the material codes;
                ' WSTNREntwaesserung = 11 selects it under any housing in series 1.
                Entwaesserung.Items.Add("-/-                                                                          |11") ' 28.07.2008
            ElseIf WSTNRGehaeuse = 1 Then
                Entwaesserung.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                Entwaesserung.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                Entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
                Entwaesserung.Items.Add("-/-                                                                          |11") ' 28.07.2008
            ElseIf WSTNRGehaeuse = 2 Then
                Entwaesserung.Items.Add("A105                                                                         |00")
                Entwaesserung.Items.Add("A182F1                                                                       |01")
                Entwaesserung.Items.Add("-/-                                                                          |11") ' 28.07.2008
            ElseIf WSTNRGehaeuse = 3 Then
                Entwaesserung.Items.Add("A182F12                                                                      |00")
                Entwaesserung.Items.Add("A182F22                                                                      |01")
                Entwaesserung.Items.Add("A182F1                                                                       |02")
                Entwaesserung.Items.Add("-/-                                                                          |11") ' 28.07.2008
            End If
        End If
        '
        If GewaehlteSerie = 3 Then
            '### 18.04.2013 ###################################################
            If aktion = "" Then
                Gehaeuse.Items.Clear()
                Gehaeuse.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |01")
                Gehaeuse.Items.Add("A217WC6                                                                      |03")
                '### 18.04.2013 ###################################################
            End If
            Anschluss.Items.Clear()
            If WSTNRGehaeuse = 1 Then
                Anschluss.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                Anschluss.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                Anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
                ' In series 3 the code-10 housing material comes last under housing 01 but first
                ' under housing 03. Because selection searches by code, its position only changes
                ' the display order.
                Anschluss.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |10")
            ElseIf WSTNRGehaeuse = 3 Then
                Anschluss.Items.Add("A217WC6                                                                      |10")
                Anschluss.Items.Add("A182F12                                                                      |00")
                Anschluss.Items.Add("A182F22                                                                      |01")
                Anschluss.Items.Add("A182F1                                                                       |02")
            End If
            '
            Entwaesserung.Items.Clear()
            If WSTNRGehaeuse = 1 Then
                Entwaesserung.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00") ' 28.07.2008
                Entwaesserung.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01") ' 28.07.2008
                Entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02") ' 28.07.2008
            ElseIf WSTNRGehaeuse = 3 Then
                Entwaesserung.Items.Add("A182F12                                                                      |00")
                Entwaesserung.Items.Add("A182F22                                                                      |01")
                Entwaesserung.Items.Add("A182F1                                                                       |02")
            End If
        End If
        '
        If GewaehlteSerie = 4 Then
            '### 18.04.2013 ###################################################
            If aktion = "" Then
                Gehaeuse.Items.Clear()
                Gehaeuse.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |01")
                Gehaeuse.Items.Add("A217WC6                                                                      |03")
            End If
            Anschluss.Items.Clear()
            If WSTNRGehaeuse = 1 Then
                Anschluss.Items.Add("1.7357 , G17CrMo5-5 (EN)                                                     |10")
                Anschluss.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                Anschluss.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                Anschluss.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 3 Then
                Anschluss.Items.Add("A217WC6                                                                      |10")
                Anschluss.Items.Add("A182F12                                                                      |00")
                Anschluss.Items.Add("A182F22                                                                      |01")
                Anschluss.Items.Add("A182F1                                                                       |02")
            End If
            '
            Entwaesserung.Items.Clear()
            If WSTNRGehaeuse = 1 Then
                Entwaesserung.Items.Add("1.7335 , 13CrMo4-5 (EN)                                                      |00")
                Entwaesserung.Items.Add("1.7383 , 11CrMo9-10 (EN)                                                     |01")
                Entwaesserung.Items.Add("1.5415 , 16Mo3 (EN)                                                          |02")
            ElseIf WSTNRGehaeuse = 3 Then
                Entwaesserung.Items.Add("A182F12                                                                      |00")
                Entwaesserung.Items.Add("A182F22                                                                      |01")
                Entwaesserung.Items.Add("A182F1                                                                       |02")
            End If
        End If
        '
        If aktion = "" Then
            ' Selection works as in P0101DatenWSTNR: the first item whose characters 79–80 equal
            ' the requested code is chosen, otherwise the last item.
            Dim i As Integer
            Dim sel As String
            For i = 0 To Gehaeuse.Items.Count - 1
                Gehaeuse.SelectedIndex = i
                sel = Gehaeuse.SelectedItem.ToString
                If Val(Mid(sel, 79, 2)) = WSTNRGehaeuse Then Exit For
            Next
            For i = 0 To Anschluss.Items.Count - 1
                Anschluss.SelectedIndex = i
                sel = Anschluss.SelectedItem.ToString
                If Val(Mid(sel, 79, 2)) = WSTNRAnschluss Then Exit For
            Next
            For i = 0 To Entwaesserung.Items.Count - 1
                Entwaesserung.SelectedIndex = i
                sel = Entwaesserung.SelectedItem.ToString
                If Val(Mid(sel, 79, 2)) = WSTNREntwaesserung Then Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reduces the selected list row to its material key. It then returns the designation (wstnr1),
    ''' material name (dinbez), specification, table name, material code MC, flags, action keywords
    ''' and temperature limit. Every ByRef output is reset first, so an unknown key returns empty
    ''' strings, zero flags and 3.0E+33, with wstnr holding only the trimmed key.
    ''' </summary>
    Public Sub P0102V02AufbereitenWstnrSpezbz(ByVal armaturenserie As String, ByRef wstnr As String, ByRef wstnr1 As String, ByRef dinbez As String, ByRef spezbz As String, ByRef tabname As String, ByRef MC As String, ByVal code As String, ByRef MitVgwst As Integer, ByRef MitSpezbz As Integer, ByRef Aktion As String, ByRef Einsatzgranze_MaxTemp_GrdC As Single)
        'Wichtig
        ' Max Temperatur an Einsatzgrenze z.B. 538 Grd C    Einsatzgranze_MaxTemp_GrdC
        ' Serie 3 impliziert Serie 4
        ' wstnr Raumtemp.
        ' wstnr1 Max.-Temperatur
        ' ---------------------------------------
        '
        ' 03.06.2005 NEU Serie 3    
        ' modifiziert für Serien 1, 2, 3 , 4
        ' !!! 30.07.2004 Welle F22 statt A-182 F22 CL.2 A-199 T22  CL.3
        '
        ' aufbereiten Spalte Werkstoffauswahl
        '############################################################################
        Utility_ErrPos = "01:P0102V02AufbereitenWstnrSpezbz" '
        tabname = ""
        ' The key is the first 10 characters, trimmed, which fits the rows built by
        ' P0102V02GruppenWstnrCode. "F321H      -/-" gives "F321H", and "1.0460     P250GH" gives
        ' "1.0460". A key longer than 10 characters would be cut and match nothing.
        Dim s As String = Trim(Mid(wstnr, 01, 10))
        wstnr = s
        wstnr1 = ""
        spezbz = ""
        dinbez = ""
        MC = ""
        MitVgwst = 0
        MitSpezbz = 0
        Aktion = ""
        ' 3.0E+33 stays unless a branch lowers it. In this routine only F321 and F347 set 538;
        ' their H grades keep 3.0E+33.
        Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        Dim st As String = ""
        ' Duration suffix for EN specifications: "ET" gives " 100000Std", "ZT" gives " 10000Std",
        ' and any other code gives none. Only entries built with " & st" use it.
        If code = "ET" Then st = " 100000Std"
        If code = "ZT" Then st = " 10000Std"
        ' Each line tests s, not wstnr, so the H-grade lines that reassign wstnr do not affect
        ' later tests. The keys are distinct, so at most one line fires.
        If s = "A-105" Then wstnr1 = "SA-105 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.1? " : MC = "51" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F22" Then wstnr1 = "SA-182 F22-3 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.10?" : MC = "63" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F91" Then wstnr1 = "SA-182 F91 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.15?" : MC = "80" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        '
        If s = "F92" Then wstnr1 = "SA-182 F92 /B (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.18?" : MC = "84" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F12" Then wstnr1 = "SA-182 F12-2 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.17?" : MC = "60" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F316" Then wstnr1 = "SA-182 F316 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "2.2? " : MC = "68" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        ' The H grades rewrite wstnr to the base grade but keep their own MC (X2, X3, X1), so
        ' wstnr and MC together still tell, say, F316 and F316H apart. Example: s = "F316H"
        ' returns wstnr "F316", wstnr1 "SA-182 F316 /A (#O)" and MC "X2".
        If s = "F316H" Then wstnr = "F316" : wstnr1 = "SA-182 F316 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "2.2? " : MC = "X2" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F321" Then wstnr1 = "SA-182 F321 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "2.4? " : MC = "67" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 538.0#
        If s = "F321H" Then wstnr = "F321" : wstnr1 = "SA-182 F321 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "2.4? " : MC = "X3" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F347" Then wstnr1 = "SA-182 F347 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "2.5? " : MC = "81" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 538.0#
        If s = "F347H" Then wstnr = "F347" : wstnr1 = "SA-182 F347 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "2.5? " : MC = "X1" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        '
        If s = "1.0460" Then wstnr1 = "EN 1.0460 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "P250GH (C22.8)" : MC = "01" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        ' EN lines do not set tabname, which stays empty from the reset. Example: code "ZT" with s
        ' = "1.7335" returns spezbz "EN 12516-2 10000Std", dinbez "13CrMo4-5", MC "10", MitVgwst
        ' -1, MitSpezbz -1 and Aktion "ZMAT".
        If s = "1.7335" Then wstnr1 = "EN 1.7335 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "13CrMo4-5" : MC = "10" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.5415" Then wstnr1 = "EN 1.5415 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "16Mo3" : MC = "11" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.7380" Then wstnr1 = "EN 1.7383 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "11CrMo9-10" : MC = "13" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.7383" Then wstnr1 = "EN 1.7383 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "11CrMo9-10" : MC = "13" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"

        If s = "1.4922" Then wstnr1 = "EN 1.4922 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "X20CrMoV12-1" : MC = "15" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4903" Then wstnr1 = "EN 1.4903 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "X10CrMoVNb9-1" : MC = "30" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        '
        If s = "1.4550" Then wstnr1 = "EN 1.4550 /B (#)" : spezbz = "EN 12516-2" : dinbez = "X6CrNiNb18-10" : MC = "31" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4905" Then wstnr1 = "EN 1.4905 /A (O#)" : spezbz = "EN 12516-2" & st : dinbez = "X11CrMoWVNb9-1-1" : MC = "32" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4901" Then wstnr1 = "EN 1.4901 /B (O#)" : spezbz = "EN 12516-2" : dinbez = "X10CrWMoVNb9-2" : MC = "34" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4910" Then wstnr1 = "EN 1.4910 /A (#)" : spezbz = "EN 12516-2" : dinbez = "X3CrNiMoBN17-13-3" : MC = "35" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4541" Then wstnr1 = "EN 1.4541 /B (#)" : spezbz = "EN 12516-2" : dinbez = "X6CrNiTi18-10" : MC = "17" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4571" Then wstnr1 = "EN 1.4571 /B (#)" : spezbz = "EN 12516-2" : dinbez = "X6CrNiMoTi17-12-2" : MC = "18" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.6368" Then wstnr1 = "EN 1.6368 /A (#)" : spezbz = "EN 12516-2" : dinbez = "15NiCuMoNb5" : MC = "19" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        ' Entries without a specification return MitSpezbz 0 (False) and Aktion "RP2AT RMEHT"
        ' instead of "ZMAT". 1.4027 keeps a specification but still uses the shorter action list.
        If s = "A4" Then wstnr1 = "EN A2/A4-70 /A (O)" : spezbz = "" : dinbez = "" : MC = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT"
        If s = "1.7709" Then wstnr1 = "EN 1.7709 /A (O)" : spezbz = "" : dinbez = "21CrMoV5-7" : MC = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT"
        If s = "1.4923" Then wstnr1 = "EN 1.4923-I /A (O)" : spezbz = "" : dinbez = "X22CrMoV12-1" : MC = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT"
        If s = "1.4313" Then wstnr1 = "EN 1.4317 /A (@)" : spezbz = "EN 12516-2" & st : dinbez = "GX4CrNi13-4" : MC = "" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4027" Then wstnr1 = "DIN 1.4027 /A (@)" : spezbz = "EN 12516-2" : dinbez = "GX20Cr14" : MC = "" : MitVgwst = 0 : MitSpezbz = True : Aktion = "RP2AT RMEHT"
        If s = "1.7225" Then wstnr1 = "EN 1.7225 /A (O)" : spezbz = "" : dinbez = "42CrMo4" : MC = "" : MitVgwst = 0 : MitSpezbz = False : Aktion = "RP2AT RMEHT"
        '
        Utility_ErrPos = "99:P0102V02AufbereitenWstnrSpezbz"
    End Sub

    ''' <summary>
    ''' Uses the same reset-and-lookup scheme as P0102V02AufbereitenWstnrSpezbz and covers every key
    ''' listed by P0104GruppenWstnrCode, including the cast grades A-216 WCB, A-217 WC6, A-217 WC9,
    ''' 1.0619 and 1.7357. The 10-character cut fits the 9-character key "A-217 WC6".
    ''' </summary>
    Public Sub P0104AufbereitenWstnrSpezbz(ByVal armaturenserie As String, ByRef wstnr As String, ByRef wstnr1 As String, ByRef dinbez As String, ByRef spezbz As String, ByRef tabname As String, ByRef MC As String, ByVal code As String, ByRef MitVgwst As Integer, ByRef MitSpezbz As Integer, ByRef Aktion As String, ByRef Einsatzgranze_MaxTemp_GrdC As Single)
        'Wichtig
        ' Max Temperatur an Einsatzgrenze z.B. 538 Grd C    Einsatzgranze_MaxTemp_GrdC
        Dim s As String = ""
        Dim st As String = ""
        '
        ' 03.06. 2005 Neu SERIE 3
        ' modifiziert für Serien 3, 4, 1, 2
        ' aufbereiten Spalte Werkstoffauswahl
        '####################################################################################
        Utility_ErrPos = "01:P0104AufbereitenWstnrSpezbz" '
        tabname = ""
        ' Trimming after the cut at 10 characters removes the padding between key and description.
        ' For example, "A-216 WCB  Carbon Steel" becomes "A-216 WCB", and the space inside the key
        ' stays.
        s = Trim(Mid(wstnr, 01, 10))
        wstnr = s
        wstnr1 = ""
        spezbz = ""
        dinbez = ""
        MC = ""
        MitVgwst = 0
        MitSpezbz = 0
        Aktion = ""
        Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        st = ""
        If code = "ET" Then st = " 100000Std"
        If code = "ZT" Then st = " 10000Std"
        If s = "A-105" Then wstnr1 = "SA-105 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.1? " : MC = "51" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "A-216 WCB" Then wstnr1 = "SA-216 WCB /A (@)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.1? " : MC = "51" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        ' The cast grades A-217 WC6 and A-217 WC9 lower the limit to 595; every other key in this
        ' routine keeps 3.0E+33.
        If s = "A-217 WC6" Then wstnr1 = "SA-217 WC6 /A (@)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.9? " : MC = "60" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 595.0#
        If s = "F22" Then wstnr1 = "SA-182 F22-3 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.10?" : MC = "63" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "A-217 WC9" Then wstnr1 = "SA-217 WC9 /A (@)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.10?" : MC = "63" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 595.0#
        If s = "F91" Then wstnr1 = "SA-182 F91 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.15?" : MC = "80" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F12" Then wstnr1 = "SA-182 F12-2 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.17?" : MC = "60" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        '
        If s = "1.0460" Then wstnr1 = "EN 1.0460 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "P250GH (C22.8)" : MC = "01" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        ' The cast EN grades 1.0619 and 1.7357 share their MC (01 and 10) with the wrought grade
        ' listed just before them. They have MitVgwst 0 where those wrought grades have -1.
        If s = "1.0619" Then wstnr1 = "EN 1.0619 /A (@)" : spezbz = "EN 12516-2" : dinbez = "GP240GH (GSC-25)" : MC = "01" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.7335" Then wstnr1 = "EN 1.7335 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "13CrMo4-5" : MC = "10" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.7357" Then wstnr1 = "EN 1.7357 /A (@)" : spezbz = "EN 12516-2" & st : dinbez = "G17CrMo5-5" : MC = "10" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.5415" Then wstnr1 = "EN 1.5415 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "16Mo3" : MC = "11" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.7380" Then wstnr1 = "EN 1.7383 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "11CrMo9-10" : MC = "13" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4922" Then wstnr1 = "EN 1.4922 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "X20CrMoV12-1" : MC = "15" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.6368" Then wstnr1 = "EN 1.6368 /A (#)" : spezbz = "EN 12516-2" : dinbez = "15NiCuMoNb5" : MC = "19" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4903" Then wstnr1 = "EN 1.4903 /A (#)" : spezbz = "EN 12516-2" & st : dinbez = "X10CrMoVNb9-1" : MC = "30" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        ' 1.0425 keeps the longer action list "ZMAT ZMPT RP2AT RMEHT" and an empty MC. 1.7709 has
        ' no specification and returns MitSpezbz 0.
        If s = "1.0425" Then wstnr1 = "EN 1.0425 /A (-)" : spezbz = "EN 12516-2" & st : dinbez = "P265GH (HII)" : MC = "" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT ZMPT RP2AT RMEHT"
        If s = "1.7709" Then wstnr1 = "EN 1.7709 /A (O)" : spezbz = "" : dinbez = "21CrMoV5-7" : MC = "" : MitVgwst = 0 : MitSpezbz = 0 : Aktion = "RP2AT RMEHT"
        '
        Utility_ErrPos = "99:P0104AufbereitenWstnrSpezbz"
    End Sub

    ''' <summary>
    ''' Lookup with a 20-character key, so longer names such as "DIN EN WB36" (11 characters)
    ''' survive the cut. Outputs are reset as in the other Aufbereiten routines. st stays empty, so
    ''' EN specifications never get a duration suffix, whatever code holds.
    ''' </summary>
    Public Sub P0107AufbereitenWstnrSpezbz(ByVal armaturenserie As String, ByRef wstnr As String, ByRef wstnr1 As String, ByRef dinbez As String, ByRef spezbz As String, ByRef tabname As String, ByRef MC As String, ByVal code As String, ByRef MitVgwst As Integer, ByRef MitSpezbz As Integer, ByRef Aktion As String, ByRef Einsatzgranze_MaxTemp_GrdC As Single)
        'Serie PL     
        ' Max Temperatur an Einsatzgrenze z.B. 538 Grd C    Einsatzgranze_MaxTemp_GrdC
        ' aufbereiten Spalte Werkstoffauswahl
        Dim s As String = ""
        Dim st As String = ""
        '################################################################
        Utility_ErrPos = "01:P0107AufbereitenWstnrSpezbz" '
        tabname = ""
        ' Example: a row starting "DIN EN WB36" followed by padding becomes "DIN EN WB36", which
        ' returns the same designation and MC 19 as key 1.6368.
        s = Trim(Mid(wstnr, 01, 20))
        wstnr = s
        wstnr1 = ""
        spezbz = ""
        dinbez = ""
        MC = ""
        MitVgwst = 0
        MitSpezbz = 0
        Aktion = ""
        Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        st = ""
        If s = "A-105" Then wstnr1 = "SA-105 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.1? " : MC = "51" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "WCB" Then wstnr1 = "SA-216 WCB /A (@)" : spezbz = "ASME SECVIII DIV1" : tabname = "1.1?" : MC = "51" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        ' WC6 is the only key in this routine that lowers the limit, to 595. The WCB and WC6 lines
        ' do not assign dinbez, which is already empty from the reset.
        If s = "WC6" Then wstnr1 = "SA-217 WC6 /A (@)" : spezbz = "ASME SECVIII DIV1" : tabname = "1.9?" : MC = "60" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 595.0#
        ' F and P spellings of the same grade return identical outputs. "P22" and "F22" both
        ' return "SA-182 F22-3 /A (#O)", table "1.10?" and MC "63".
        If s = "F22" Or s = "P22" Then wstnr1 = "SA-182 F22-3 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.10?" : MC = "63" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F91" Or s = "P91" Then wstnr1 = "SA-182 F91 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.15?" : MC = "80" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F12" Or s = "P12" Then wstnr1 = "SA-182 F12-2 /A (#O)" : spezbz = "ASME SECVIII DIV1" : dinbez = "" : tabname = "1.17?" : MC = "60" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "F92" Or s = "P92" Then wstnr1 = "SA-182 F92 /B (#O)" : spezbz = "ASME SECVIII DIV1" : tabname = "1.18?" : MC = "84" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        If s = "DIN EN WB36" Then wstnr1 = "EN 1.6368 /A (#)" : spezbz = "EN 12516-2" : dinbez = "15NiCuMoNb5" : tabname = "" : MC = "19" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT" : Einsatzgranze_MaxTemp_GrdC = 3.0E+33
        '
        If s = "1.0460" Then wstnr1 = "EN 1.0460 /A (#)" : spezbz = "EN 12516-2" : dinbez = "P250GH (C22.8)" : MC = "01" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.7335" Then wstnr1 = "EN 1.7335 /A (#)" : spezbz = "EN 12516-2" : dinbez = "13CrMo4-5" : MC = "10" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.5415" Then wstnr1 = "EN 1.5415 /A (#)" : spezbz = "EN 12516-2" : dinbez = "16Mo3" : MC = "11" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.7383" Then wstnr1 = "EN 1.7383 /A (#)" : spezbz = "EN 12516-2" : dinbez = "11CrMo9-10" : MC = "13" : MitVgwst = -1 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4903" Then wstnr1 = "EN 1.4903 /A (#)" : spezbz = "EN 12516-2" : dinbez = "X10CrMoVNb9-1" : MC = "30" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.4901" Then wstnr1 = "EN 1.4901 /B (O#)" : spezbz = "EN 12516-2" : dinbez = "X10CrWMoVNb9-2" : MC = "34" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        If s = "1.6368" Then wstnr1 = "EN 1.6368 /A (#)" : spezbz = "EN 12516-2" : dinbez = "15NiCuMoNb5" : MC = "19" : MitVgwst = 0 : MitSpezbz = True : Aktion = "ZMAT"
        '
    End Sub

    ''' <summary>
    ''' Fills three list boxes: LB1_0 with 14 EN material rows, LB1_1 with 11 ASME rows, and LB1_2
    ''' with the three dialog strings in order, clearing each list first. Each row puts the key in
    ''' the first 10 characters, which is the part P0102V02AufbereitenWstnrSpezbz cuts and trims. A
    ''' description follows, then "|" with a four-digit position and, on most rows, a one-letter J/N
    ''' flag after "~".
    ''' </summary>
    Public Sub P0102V02GruppenWstnrCode(ByVal woher As String, ByVal LB1_0 As ListBox, ByVal LB1_1 As ListBox, ByVal LB1_2 As ListBox, ByVal dialog1 As String, ByVal dialog2 As String, ByVal dialog3 As String)

        Dim i As Integer
        Dim LB1_A(13) As String
        Dim LB1_D(10) As String
        Utility_ErrPos = "01:P0102V02GruppenWstnrCode" '
        ' Werkstoffe für Kolben- und Rohrvorschub
        LB1_A(0) = "1.0460     P250GH (C22.8)                |0000~J" ' A 105
        ' Positions after "|" are out of array order: 1.7383 at index 4 carries 0012 and 1.6368 at
        ' index 8 carries 0011. A selection must therefore be mapped through that number, not the
        ' list index.
        LB1_A(1) = "1.7335     13CrMo4-5                     |0001~J" ' A 182 F11 CL.2
        LB1_A(2) = "1.5415     16Mo3                         |0002~J" '
        LB1_A(3) = "1.7380     10CrMo910                     |0003~J" ' A 182 F22 CL.3
        LB1_A(4) = "1.7383     11CrMo9-10                    |0012~J" ' A 182 F22 CL.3
        LB1_A(5) = "1.4922     X20CrMoV12-1                  |0004~J" ' A 182 F91
        LB1_A(6) = "1.4541     X6CrNiTi18-10                 |0005~N" ' A 182 F321
        LB1_A(7) = "1.4571     X6CrNiMoTi17-12-2             |0006~N" ' A 182 F316
        LB1_A(8) = "1.6368     15NiCuMoNb5                   |0011~N"
        LB1_A(9) = "1.4903     X10CrMoVNb9-1                 |0007~J" ' A 182 F91
        LB1_A(10) = "1.4550     X6CrNiNb18-10                 |0008~N" ' A 182 F321
        LB1_A(11) = "1.4905     X11CrMoWVNb9-1-1              |0009~J" ' A 182 F91
        LB1_A(12) = "1.4901     X10CrWMoVNb9-2                |0013-J" ' A 182 F91
        LB1_A(13) = "1.4910     X3CrNiMoBN17-13-3             |0010~N" ' A 182 F316

        ' ASME rows use the same column layout. The H grades carry "-/-" as their description and
        ' positions 0007 to 0009, after the base grades; for example F321H is 0007 and F321 is
        ' 0003.
        LB1_D(0) = "A-105      Carbon Steel                  |0000~N" ' A 105
        LB1_D(1) = "F12        1Cr-½Mo                       |0001~N" ' A 182 F11 CL.2
        LB1_D(2) = "F22        2¼Cr-1Mo                      |0002~N" ' A 182 F22 CL.3
        LB1_D(3) = "F321       18Cr-10Ni-Ti                  |0003~N" ' A 182 F321
        LB1_D(4) = "F321H      -/-                           |0007~N" ' A 182 F321
        LB1_D(5) = "F316       16Cr-12Ni-2Mo                 |0004~N" ' A 182 F316
        LB1_D(6) = "F316H      -/-                           |0008~N"
        LB1_D(7) = "F91        9Cr-1Mo-V                     |0005~N" ' A 182 F91
        LB1_D(8) = "F92        9Cr-2W                        |0010~N"
        LB1_D(9) = "F347       18Cr-10Ni-Cb                  |0006~N"
        LB1_D(10) = "F347H      -/-                           |0009~N"


        ' Each list is cleared before it is filled, so every call leaves exactly these rows rather
        ' than adding to the old ones.
        LB1_0.Items.Clear()

        For i = 0 To UBound(LB1_A)
            LB1_0.Items.Add(LB1_A(i))
        Next
        LB1_1.Items.Clear()
        LB1_2.Items.Clear()
        For i = 0 To UBound(LB1_D)
            LB1_1.Items.Add(LB1_D(i))
        Next
        ' An empty string still counts as an item, so LB1_2 ends with three entries when all three
        ' dialog strings are set.
        LB1_2.Items.Add(dialog1)
        LB1_2.Items.Add(dialog2)
        LB1_2.Items.Add(dialog3)

        LB1_A = Nothing
        LB1_D = Nothing
        '
        Utility_ErrPos = "99:P0102V02GruppenWstnrCode"
        '
    End Sub
    ''' <summary>
    ''' Fills the three lists like P0102V02GruppenWstnrCode but with a different material set: nine
    ''' EN rows and seven ASME rows, including cast grades. Each row adds a "&gt;" and six j/n
    ''' letters after the flag. LB1_2 receives only dialog1 and dialog2.
    ''' </summary>
    Public Sub P0104GruppenWstnrCode(ByVal woher As String, ByVal LB1_0 As ListBox, ByVal LB1_1 As ListBox, ByVal LB1_2 As ListBox, ByVal dialog1 As String, ByVal dialog2 As String, ByVal dialog3 As String)
        '
        ' Kugelabsperrventile P0104 
        Dim i As Integer
        Dim LB1_A(8) As String
        Dim LB1_D(6) As String
        Utility_ErrPos = "01:P0104GruppenWstnrCode" '
        ' Row layout: the key in the first 10 characters (read by P0104AufbereitenWstnrSpezbz), a
        ' description, the "|" position, the "~" flag, then ">" and six j/n letters. In both
        ' arrays the positions follow array order, from 0000 upwards.
        LB1_A(0) = "1.0460     P250GH (C22.8)                |0000~J>jnnnnn" ' A 105
        LB1_A(1) = "1.0619     GP240GH (GSC-25)              |0001~N>nnnnjn" ' A 216 WCB
        LB1_A(2) = "1.7335     13CrMo4-5                     |0002~J>jnnnnn" ' A 182 F11 CL.2
        LB1_A(3) = "1.7357     G17CrMo5-5                    |0003~J>nnnnjn" ' A 217 WC6
        LB1_A(4) = "1.5415     16Mo3                         |0004~J>jnnnnn"
        LB1_A(5) = "1.7380     10CrMo910                     |0005~J>jnnnnn" ' A 182 F22 CL.3
        LB1_A(6) = "1.4922     X20CrMoV12-1                  |0006~J>jnnnnn"
        LB1_A(7) = "1.6368     15NiCuMoNb5                   |0007~N>jnnnnn"
        LB1_A(8) = "1.4903     X10CrMoVNb9-1                 |0008~J>jnnnnn"


        LB1_D(0) = "A-105      Carbon Steel                  |0000~N>jnnnnn" ' A 105
        LB1_D(1) = "F12        1Cr-½Mo                       |0001~N>jnnnnn" ' A 182 F11 CL.2
        LB1_D(2) = "F22        2¼Cr-1Mo                      |0002~N>jnnnnn" ' A 182 F22 CL.3
        LB1_D(3) = "F91        9Cr-1Mo-V                     |0003~N>jnnnnn" ' A 182 F91
        ' The cast ASME keys "A-216 WCB" and "A-217 WC6" contain a space. The trimming in
        ' P0104AufbereitenWstnrSpezbz keeps that space, so the lookup compares against the same
        ' nine-character text.
        LB1_D(4) = "A-216 WCB  Carbon Steel                  |0004~N>nnnjnj" ' A 216 WCB
        LB1_D(5) = "A-217 WC6  1¼Cr-½Mo                      |0005~N>nnnjnj" ' A 217 WC6
        LB1_D(6) = "A-217 WC9  2¼Cr-1Mo                      |0006~N>nnnjnn" ' A 217 WC9
        ' Clearing LB1_0, LB1_1 and LB1_2 before adding keeps repeated calls from stacking rows.
        LB1_0.Items.Clear()

        For i = 0 To UBound(LB1_A)
            LB1_0.Items.Add(LB1_A(i))
        Next
        LB1_1.Items.Clear()
        LB1_2.Items.Clear()
        For i = 0 To UBound(LB1_D)
            LB1_1.Items.Add(LB1_D(i))
        Next
        LB1_2.Items.Add(dialog1)
        LB1_2.Items.Add(dialog2)

        LB1_A = Nothing
        LB1_D = Nothing
        '
    End Sub
End Module
