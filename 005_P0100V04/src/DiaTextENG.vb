' Fills the module's English interface text in one pass: the two title variables, the
' two-dimensional MDIALOG table keyed by dialog group and entry number, the BDIALOG message list,
' two IDIALOG lines and the info28dialog method notes. DialogBelegenENG only assigns strings. It
' reads Utility_Diverses to pick one of two title pairs, and reads Utility_ModulVersionKomplett
' and Utility_NL while building texts, so those must hold their values before it runs. The titles
' are set first because MDIALOG(1, 1) is built from them further down. Every key is a literal
' index, and any key this routine does not write keeps whatever it held before the call.
Imports System.Math
Partial Module DiaText

    ''' <summary>
    ''' Runs straight through, with the title choice as its only branch. Calling it again rewrites
    ''' every key with the same literal texts. The exceptions are MDIALOG(0, 3) and MDIALOG(1, 1),
    ''' which are rebuilt from the version and title values current at that call, so a later change
    ''' to those values shows only after the routine runs again.
    ''' </summary>
    Public Sub DialogBelegenENG()
        'MENÜ BELEGEN -------------------------------------------------------------------
        On Error Resume Next
        ' Because of On Error Resume Next above, any assignment that raises is skipped without
        ' notice and the remaining texts still load. An example is an index past the declared
        ' bounds of one of the tables. A wrong key therefore fails silently here and shows up only
        ' as a missing or stale text.
        Utility_ModulTitel = P0100V04EngTitel0
        Utility_ModulTitel1 = P0100V04EngTitel1
        ' The default title pair set just above is replaced only when Utility_Diverses compares
        ' equal to "[SEP]". Any other value keeps the first pair. Both titles change together, so
        ' the pair always comes from the same source.
        If Utility_Diverses = "[SEP]" Then
            Utility_ModulTitel = P0109V04EngTitel0
            Utility_ModulTitel1 = P0109V04EngTitel1
        End If

        '-------------------------------------------------------------------
        'Masterdialog ( Bildliste )
        '-------------------------------------------------------------------

        '0 = Control

        'Button
        MDIALOG(0, 0) = "Click here to show a larger sketch for improved readability"
        ' Group 0 holds texts for controls shared by the whole module: toolbar hints, print
        ' captions and progress labels. Each entry is found only by its pair of indices, so moving
        ' a text to another key changes which control shows it.
        MDIALOG(0, 1) = "Document"
        MDIALOG(0, 2) = "Status of calculation"
        ' The version is appended when this line runs, not when the text is shown. If
        ' Utility_ModulVersionKomplett is empty at this point, the label ends right after the
        ' colon.
        MDIALOG(0, 3) = "Unique module designation , Version:" & Utility_ModulVersionKomplett
        MDIALOG(0, 4) = "T=Module was changed."

        ' Keys 10 to 23 are a consecutive run of button hints. Keys 5 to 9 in this group are not
        ' written here and keep their previous contents.
        MDIALOG(0, 10) = "End module"
        MDIALOG(0, 11) = "Load data document"
        MDIALOG(0, 12) = "Save data document"
        MDIALOG(0, 13) = "Create Microsoft WORD-document for the current data document"
        MDIALOG(0, 14) = "Basics and history of this module"
        MDIALOG(0, 15) = "Global settings, valid for all modules"
        MDIALOG(0, 16) = "Print Microsoft WORD-Document"

        MDIALOG(0, 17) = "Start calculation"
        MDIALOG(0, 18) = "Show Microsoft WORD-Document"
        MDIALOG(0, 19) = "Database: Show list of materials"
        MDIALOG(0, 20) = "Database: Show list of specifications"
        MDIALOG(0, 21) = "Create and show a temporary WORD-document (no saving)"
        MDIALOG(0, 22) = "EXCEL output, create Excel lists of all existing safety valves in the current data folder"
        MDIALOG(0, 23) = "About Welvenor GmbH"

        ' Key 30 stands alone, with keys 24 to 29 left unwritten, so a loop over this group would
        ' meet unassigned entries between 23 and 30.
        MDIALOG(0, 30) = "FAQ and background information (know database)"

        ' Keys 50 to 52 pair a leave action with backward and forward steps through the design
        ' phases.
        MDIALOG(0, 50) = "Leave function"
        MDIALOG(0, 51) = "One Design Step Back"
        MDIALOG(0, 52) = "One Design Step forward"


        'WORD Formular
        MDIALOG(0, 250) = "WORD printout"
        ' Keys 251 to 260 number the sheets 1 to 10 in key order, so the sheet number equals the
        ' key minus 250: key 255 reads sheet 5.
        MDIALOG(0, 251) = "Data sheet  1"
        MDIALOG(0, 252) = "Data sheet  2"
        MDIALOG(0, 253) = "Data sheet  3"
        MDIALOG(0, 254) = "Data sheet  4"
        MDIALOG(0, 255) = "Data sheet  5"
        MDIALOG(0, 256) = "Data sheet  6"
        MDIALOG(0, 257) = "Data sheet  7"
        MDIALOG(0, 258) = "Data sheet  8"
        MDIALOG(0, 259) = "Data sheet  9"
        MDIALOG(0, 260) = "Data sheet  10"
        ' Utility_NL is inserted between sentences, and a doubled Utility_NL leaves an empty line.
        ' The whole explanation is still one table entry, so any place that shows it must allow
        ' several lines.
        MDIALOG(0, 261) = "The WORD output may consist of two sheets (Default). 'Sheet 1' and 'Sheet 2' are selected." & Utility_NL &
                       "Depending on the marking, only 'sheet 1' or 'Sheet 2' can be created." & Utility_NL & Utility_NL &
                          "The setting is stored and used until changed." & Utility_NL &
                          "The stored setting is also used in the WORD output from the management interface (BABSY32)."
        ' Assigning empty strings, rather than skipping these keys, clears anything earlier code
        ' may have left in them each time the routine runs.
        MDIALOG(0, 262) = ""
        MDIALOG(0, 263) = ""
        MDIALOG(0, 264) = "EFFECTIVE AREA calculation"

        ' Keys 300 to 306 label the progress display of document creation. Keys 305 and 306 are
        ' cleared to empty in the same way as 262 and 263.
        MDIALOG(0, 300) = "Creating the Word document ..."
        MDIALOG(0, 301) = "Action"
        MDIALOG(0, 302) = "Data sheet 1"
        MDIALOG(0, 303) = "Data sheet 2"
        MDIALOG(0, 304) = "EFFECTIVE AREA calculation, Data sheet 1"
        MDIALOG(0, 305) = ""
        MDIALOG(0, 306) = ""




        '--------------------------------------------------------------------------
        'Fehlerliste (unnütz)

        'Für WORD --> Aussagen
        BDIALOG(1) = "Head loss coefficient inlet may be maximum 100                           "
        ' Entries 1 to 30 are padded with trailing spaces after the text, and markers such as [W1
        ' bar], [W2 bar], [W1 %] and [W1 °C] stay literal inside them. This routine replaces none
        ' of those markers.
        BDIALOG(2) = "Head loss coefficient outlet may be maximum 100                          "

        BDIALOG(3) = "Valve not useable (medium,back pressure/temperature)                     "
        BDIALOG(4) = "Set pressure [W1 bar] too low, minimum [W2 bar]                          "
        BDIALOG(5) = "Set pressure [W1 bar] too high, maximum [W2 bar]                         "
        BDIALOG(6) = "Pipe at inletless then 90 % of valve inlet                               "
        BDIALOG(7) = "Pipe at outlet less then 90 % of valve outlet                            "
        BDIALOG(8) = "Back pressure too high (15% without,50% with bellow)                     "
        BDIALOG(9) = "Back pressure [W1 bar] too high                                          "
        BDIALOG(10) = "No useable valve found, please contact Welvenor                           "
        BDIALOG(11) = "The diagram limits for KSH values acc. ASME have been exceeded           "
        ' Keys 12 and 15 carry identical text, so editing one does not change the other.
        BDIALOG(12) = "Pressure and/or temperature are wrong for superheated steam              "

        BDIALOG(13) = "No solution of iteration                                                 "
        BDIALOG(14) = "The diagram limits for x-value have been exceeded                        "
        BDIALOG(15) = "Pressure and/or temperature are wrong for superheated steam              "

        ' Keys 16 and 26, and likewise 17 and 27, repeat the same two messages word for word under
        ' separate keys.
        BDIALOG(16) = "Qualification acc. VDTÜV 966 only above [W1 bar]                         "
        BDIALOG(17) = "Qualification acc. VDTÜV 966 only up to [W1 bar]                         "
        BDIALOG(18) = "Error from steamtable program                                            "
        BDIALOG(19) = "Only pressure or temperature possible                                    "
        BDIALOG(20) = "Flow difference of [W1 %] was tolerated                                  "
        BDIALOG(21) = "Set pressure outside limits of VdTÜV 100/2 [W1 bar] to [W2 bar]          "
        BDIALOG(22) = "Set pressure below limit of ASME VIII. Minimum [W1 bar]                  "
        BDIALOG(23) = "The maximum pressure is [W1 bar]                                         "
        BDIALOG(24) = "The maximum is temperarur [W1 °C]                                        "
        BDIALOG(25) = "Pressure and/or temperature wrong, Boiling temperature [W1 °C]           "
        BDIALOG(26) = "Qualification acc. VDTÜV 966 only above [W1 bar]                         "
        BDIALOG(27) = "Qualification acc. VDTÜV 966 only up to [W1 bar]                         "
        BDIALOG(28) = "No Qualification acc. VDTÜV 966 available                                "
        BDIALOG(29) = "The diagram limits for EN ISO 4126  have been exceeded                   "
        BDIALOG(30) = "The diagram limits for KSC values acc. ASME have been exceeded           "

        ' From key 96 on, the messages are not space-padded and use the markers # and ~ instead of
        ' bracketed ones. Keys 31 to 95 are not written by this routine.
        BDIALOG(96) = "Math.Error : No solution is possible (reason: calculated massflow)"
        BDIALOG(97) = "Pressure loss at inlet too large       : # > ~"
        BDIALOG(98) = "Math.Error : No solution of iteration"
        BDIALOG(99) = "Material code is not useable (pressures and/or temperatures)"
        BDIALOG(100) = "Construction (Bonnet) can not be used with the selected medium"
        ' The comparison sign is part of each fixed text: key 101 says # < ~ and key 102 says # >
        ' ~. The wording therefore depends on which key is chosen, not on the values put in the
        ' markers.
        BDIALOG(101) = "Set pressure too small :  # < ~"
        BDIALOG(102) = "Set pressure acc.to API 526 too high :  # > ~"
        ' Keys 103, 104 and 105 hold the same sentence. They differ only in their key.
        BDIALOG(103) = "Back pressure acc.to API 526 too high :  # > ~"
        BDIALOG(104) = "Back pressure acc.to API 526 too high :  # > ~"
        BDIALOG(105) = "Back pressure acc.to API 526 too high :  # > ~"
        BDIALOG(106) = "Connection pipe at inlet is less than 90 % of the valve inlet"
        BDIALOG(107) = "Connection pipe at inlet is lett than 90 % of the valve inlet"
        BDIALOG(108) = "Constant Back pressure exists"
        ' Keys 109 and 110 repeat the same message. The extra spaces before the colon line the
        ' marker up with key 97 and key 114.
        BDIALOG(109) = "Constant Back pressure too high       :  # > ~"
        BDIALOG(110) = "Constant Back pressure too high       :  # > ~"
        BDIALOG(111) = "Variable Back pressure exists"
        BDIALOG(112) = "Variable Back pressure exists"
        BDIALOG(113) = "Variable Back pressure too high       :  # > ~"
        BDIALOG(114) = "Calculated Back pressure too high     :  # > ~"
        BDIALOG(115) = "Calculated Back pressure too high     :  # > ~"
        BDIALOG(116) = "Calculated Back pressure too high     :  # > ~"
        BDIALOG(117) = "Set pressure is not available in API 526"
        BDIALOG(118) = "Back pressure is not available in API 526"
        BDIALOG(119) = "Back pressure is not available in API 526"
        BDIALOG(120) = "Back pressure is not available in API 526"
        ' Keys 121 and 122 are the low and high temperature limits, with the sign in the text
        ' flipped between them.
        BDIALOG(121) = "Temperature too low    :  # < ~"
        BDIALOG(122) = "Temperature too high   :  # > ~"
        BDIALOG(123) = "Set pressure too high  :  # > ~"
        BDIALOG(124) = "Set pressure too large :  # > ~"
        BDIALOG(125) = "Set pressure does not exist in database"
        BDIALOG(126) = "Back pressure too high :  # > ~"
        BDIALOG(127) = "Back pressure does not exist in database"

        ' From 126 to 137 the keys come in pairs, even key then odd key: a too-high message
        ' followed by a does-not-exist message. For example, 128 is too high and 129 does not
        ' exist.
        BDIALOG(128) = "Back pressure too high :  # > ~"
        BDIALOG(129) = "Back pressure does not exist in database"

        BDIALOG(130) = "Back pressure too high :  # > ~"
        BDIALOG(131) = "Back pressure does not exist in database"

        ' Only keys 132, 134 and 136 add the literal suffix (pawirk > pamax). Their partner keys
        ' 133, 135 and 137 keep the plain text.
        BDIALOG(132) = "Back pressure too high :  # > ~ (pawirk > pamax)"
        BDIALOG(133) = "Back pressure does not exist in database"

        BDIALOG(134) = "Back pressure too high :  # > ~ (pawirk > pamax)"
        BDIALOG(135) = "Back pressure does not exist in database"

        BDIALOG(136) = "Back pressure too high :  # > ~ (pawirk > pamax)"
        BDIALOG(137) = "Back pressure does not exist in database"

        ' Keys 138 and 139 both hold the same too-high temperature text.
        BDIALOG(138) = "Temperature too high   :  # > ~"
        BDIALOG(139) = "Temperature too high   :  # > ~"

        '------------------------------
        ''Für Fenster FNtestclass160ErrorMelden
        IDIALOG(0, 0) = "The medium is NOT superheated steam."
        ' The two IDIALOG lines form one notice in two parts, key 0 and then key 1.
        IDIALOG(0, 1) = "It is converted to saturated steam."
        '--------------------------------------------------------------------


        ' 1 = Gesamt
        MDIALOG(1, 0) = "Beta-Version V4.xx" & Utility_NL & "The module is still in development." & Utility_NL &
                        "All results must be verified until release." & Utility_NL & Utility_NL &
                        "All errors discovered report to" & Utility_NL &
                        "Welvenor GmbH , Department TRD"
        ' Built from the titles chosen at the top, so it depends on that step having run first.
        ' For example, with Utility_Diverses equal to "[SEP]" the heading becomes
        ' P0109V04EngTitel0 followed by a space and P0109V04EngTitel1 in square brackets.
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        MDIALOG(1, 2) = "Description/ID"
        MDIALOG(1, 3) = "Free text, e.g. name of some parts, ..."
        ' Keys 4 to 6 hold the literal FREI rather than an empty string. Code that tests for empty
        ' text will treat them as filled.
        MDIALOG(1, 4) = "FREI"
        MDIALOG(1, 5) = "FREI"
        MDIALOG(1, 6) = "FREI"
        MDIALOG(1, 7) = "Assortment , Calculation method," & Utility_NL & "Specification , ..."

        ' Keys 7 to 15 label the design phases in order. Key 14 uses Utility_NL to split its
        ' caption over two lines.
        MDIALOG(1, 8) = "Determination of pipes"
        MDIALOG(1, 9) = "FREI"
        MDIALOG(1, 10) = "Data for calculation"
        MDIALOG(1, 11) = "Valve selection"
        MDIALOG(1, 12) = "Lift limitation"
        MDIALOG(1, 13) = "Final valve desgin"
        MDIALOG(1, 14) = "Output options" & Utility_NL & "(Valve design is finished)"
        MDIALOG(1, 15) = "Final calculation, supplement valve description/ID, accessories, etc. .."

        MDIALOG(1, 16) = "Assortment, calculation method, specification, medium, noise level and additional statements"
        MDIALOG(1, 17) = "Determination of pipes"
        ' Key 18 sits between the phase descriptions of keys 16 to 22 but holds an unrelated
        ' notice. A loop over 16 to 22 would include it.
        MDIALOG(1, 18) = "There are permission problems, so the current calculation will be deleted."
        MDIALOG(1, 19) = "Data for calculation"
        MDIALOG(1, 20) = "Selection of the desired valve"
        MDIALOG(1, 21) = "Lift limitation"
        MDIALOG(1, 22) = "Selecting the template for the Word Document, etc. .."


        ' Keys 23 and 24 form a two-part prompt, a statement and then a question. Keys 26 to 28
        ' follow the same pattern after the title in key 25.
        MDIALOG(1, 23) = "Noise calculation is enabled, but no calculation method was chosen."
        MDIALOG(1, 24) = "Do you want to continue?"


        MDIALOG(1, 25) = "Create new empty module"
        MDIALOG(1, 26) = "A record is still active."
        MDIALOG(1, 27) = "Please save, otherwise you will lose all data."
        MDIALOG(1, 28) = "Do you want to continue?"

        ' Two markers appear in one text: # before the percent sign and ~ at the end. The routine
        ' fills neither.
        MDIALOG(1, 29) = "Excess pressure for the chosen specification should be # % or a minimum of ~"

        ' Keys 30 to 36 are separate status sentences, one per condition.
        MDIALOG(1, 30) = "Data was entered into the module."
        MDIALOG(1, 31) = "EFFECTIVE AREA calculation is required."
        MDIALOG(1, 32) = "No valve was selected."
        MDIALOG(1, 33) = "Determination of pipes is not complete."
        MDIALOG(1, 34) = "Data for calculation are not complete."
        MDIALOG(1, 35) = "Lift limitation is not complete."
        MDIALOG(1, 36) = "Final design of the selected valve is not finished."

        MDIALOG(1, 37) = "Reading and evaluating the valve database ..."
        ' One entry spanning two lines through Utility_NL.
        MDIALOG(1, 38) = "You have changed your Word template." & Utility_NL &
                         "Please remember that your existing Word document must be newly created including the changes."

        ' Keys 39 to 45 hold the project header captions in this order: customer, plant, quote,
        ' enquiry, inspection, delivery date, tag. Group 35 stores the same captions in a
        ' different order.
        MDIALOG(1, 39) = "Customer"
        MDIALOG(1, 40) = "Plant / Project"
        MDIALOG(1, 41) = "Quote / Job number"
        MDIALOG(1, 42) = "Enquiry / Order number"
        MDIALOG(1, 43) = "Inspection"
        MDIALOG(1, 44) = "Delivery date"
        MDIALOG(1, 45) = "Tag Number"


        ' Multi-line notice joined with Utility_NL. Keys 46 to 73 of this group are not written
        ' here.
        MDIALOG(1, 74) = "The data file you have chosen has been saved with a more current version of this module." & Utility_NL &
                         "Please use the more current version."

        ' Key 99 wraps the # marker in parentheses next to the word Valves, so the number replaces
        ' only the marker.
        MDIALOG(1, 98) = "Piece "
        MDIALOG(1, 99) = "(# Valves)"
        ' Keys 100 to 107 pad each label so the colon falls in the same column. The lines stack as
        ' an aligned block in a fixed-width font, with # for the value and * after it.
        MDIALOG(1, 100) = "Required orifice area              : # *"
        MDIALOG(1, 101) = "Existing orifice area              : # *"
        MDIALOG(1, 102) = "Using coeff. of discharge          : # *"
        MDIALOG(1, 103) = "Calculated massflow                : # *"
        MDIALOG(1, 104) = "Actual massflow                    : # *"
        MDIALOG(1, 105) = "Calculated volumeflow              : # *"
        MDIALOG(1, 106) = "Actual volumeflow                  : # *"
        MDIALOG(1, 107) = "Corresponding flow coeff.          : # *"

        MDIALOG(1, 150) = "Result of EFFECTIVE AREA calculation"
        ' Keys 151 to 153 align their colons in a column different from that of keys 100 to 107,
        ' so the two blocks do not line up with each other.
        MDIALOG(1, 151) = "A  eff. (Without values)                 : # *"
        MDIALOG(1, 152) = "Ao req. (A eff. / flow coeff.)           : # *"
        MDIALOG(1, 153) = "Do req. (DDiameter from area Ao req.)    : # *"

        MDIALOG(1, 154) = "Valve description/ID"
        MDIALOG(1, 155) = "Valve manufacturer"

        ' 2 = Auswahlbox 1
        MDIALOG(2, 1) = "Assortment, calculation method, specification, medium, noise level calculation and Additional statements"
        ' Key 2 holds FREI, and keys 22 to 25 do too, with key 25 written FREi with a lowercase i.
        ' A case-sensitive test for FREI does not match key 25.
        MDIALOG(2, 2) = "FREI"
        MDIALOG(2, 3) = "Specification"
        MDIALOG(2, 4) = "Medium"
        MDIALOG(2, 5) = "Excess pressure"

        MDIALOG(2, 6) = "Assortment"
        MDIALOG(2, 7) = "V-Stamp"
        MDIALOG(2, 8) = "UV-Stamp"
        MDIALOG(2, 9) = "Print the UV-Stamp on the output page"
        MDIALOG(2, 10) = "Multiple selections possible"

        MDIALOG(2, 11) = "Noise level"
        MDIALOG(2, 12) = "or at least"
        MDIALOG(2, 13) = "FREI"

        ' Each entry ends in a two-digit code padded to the right edge. Here the codes follow the
        ' keys, code = key minus 13: key 14 ends 01, key 21 ends 08.
        MDIALOG(2, 14) = "API 520       -  > 12.2008                        01"
        MDIALOG(2, 15) = "API 520,FIRE    -> 12.2008                        02"
        MDIALOG(2, 16) = "ASME VIII       ->                                03"
        MDIALOG(2, 17) = "AD2000-A2       -> 09.2010                        04"
        MDIALOG(2, 18) = "TRD 421         -> 12.1998                        05"
        MDIALOG(2, 19) = "BS 6759         -> 1984                           06"
        MDIALOG(2, 20) = "EN ISO 4126     -> 07.2013                        07"
        MDIALOG(2, 21) = "ASME I          ->                                08"

        MDIALOG(2, 22) = "FREI"
        MDIALOG(2, 23) = "FREI"
        MDIALOG(2, 24) = "FREI"
        MDIALOG(2, 25) = "FREi"

        ' The trailing codes do not follow key order. Key 31 ends in 04 while key 33 ends in 02,
        ' so the code cannot be derived from the key in this block.
        MDIALOG(2, 30) = "GAS                                               01"
        MDIALOG(2, 31) = "LIQUID (not for flashing liquids)                 04"
        MDIALOG(2, 32) = "TWO PHASE FLOW                                    05"
        MDIALOG(2, 33) = "SATURATED STEAM                                   02"
        MDIALOG(2, 34) = "SUPERHEATED STEAM                                 03"
        MDIALOG(2, 35) = "WATER (with flashing)                             06"


        MDIALOG(2, 37) = "Additional statements"
        MDIALOG(2, 38) = "Remarks"
        ' Split over two lines with Utility_NL.
        MDIALOG(2, 39) = "The Input in 'Additional statements' is used to identify the valve," & Utility_NL &
                         "but are NOT printed."
        ' Keys 40 to 42 are three short labels. The extra spaces inside each one line up the comma
        ' or the colon across them.
        MDIALOG(2, 40) = "VDMA 24422 , 01.89"
        MDIALOG(2, 41) = "API  521   , 01.07"
        MDIALOG(2, 42) = "ISO  4126-9:2008(E)"


        'Valvedesign
        MDIALOG(2, 300) = "No certificat                         | ANSI-connection | API 526 vom 02.1984    |07"
        ' Each entry has four fields separated by | and ends in a two-digit code. Padding inside
        ' the fields keeps the | separators in the same columns. The codes are not in key order:
        ' key 300 ends 07 and key 304 ends 01.
        MDIALOG(2, 301) = "No certificat                         | ANSI-connection | API 526 vom 04.2009    |08"
        MDIALOG(2, 302) = "No certificat                         | DIN -connection |                        |09"
        MDIALOG(2, 303) = "No certificat                         | ANSI-connection |                        |14"
        MDIALOG(2, 304) = "National board certificat             | ANSI-connection | API 526 vom 02.1984    |01"
        MDIALOG(2, 305) = "National board certificat             | ANSI-connection | API 526 vom 04.2009    |02"
        MDIALOG(2, 306) = "VdTÜV type test                       | ANSI-connection | API 526 vom 02.1984    |03"
        MDIALOG(2, 307) = "VdTÜV type test                       | ANSI-connection | API 526 vom 04.2009    |04"
        MDIALOG(2, 308) = "VdTÜV type test                       | DIN -connection |                        |05"
        MDIALOG(2, 309) = "VdTÜV type test                       | ANSI-connection |                        |13"
        MDIALOG(2, 310) = "Britisch standard BS 6759             | ANSI-connection | API 526 from 02.1984   |10"
        MDIALOG(2, 311) = "Britisch standard BS 6759             | ANSI-connection | API 526 from 04.2009   |11"
        MDIALOG(2, 312) = "Britisch standard BS 6759             | DIN -connection |                        |12"
        ' Key 313 leaves its second and third fields blank but keeps the separators, so it splits
        ' into the same four fields as the other rows.
        MDIALOG(2, 313) = "EFFECTIVE AREA calculation            |                 |                        |06"
        MDIALOG(2, 314) = "Relief Valve SEP                      | ANSI-connection |                        |15"
        MDIALOG(2, 315) = "Relief Valve SEP (ASME I certified)   | ANSI-connection |                        |16"

        ' 3 = Auswahlbox 2
        MDIALOG(3, 1) = "Data for calculation"
        ' Group 3 is the input form for one medium type. Keys 2 to 11 are field captions, key 12
        ' names the medium, and keys 13 to 16 cover the medium description lookup.
        MDIALOG(3, 2) = "Set pressure"
        MDIALOG(3, 3) = "Const. superimposed back pressure"
        MDIALOG(3, 4) = "Var. superimposed back pressure"
        MDIALOG(3, 5) = "Temperature"
        MDIALOG(3, 6) = "Mass-flow"
        MDIALOG(3, 7) = "Volume-flow"
        MDIALOG(3, 8) = "Molecular weight"
        MDIALOG(3, 9) = "Specific gravity"
        MDIALOG(3, 10) = "Isentropic coefficient"
        MDIALOG(3, 11) = "Compressibility factor"
        MDIALOG(3, 12) = "Medium : GAS"

        MDIALOG(3, 13) = "Medium description"
        MDIALOG(3, 14) = "Material values"
        MDIALOG(3, 15) = "Medium description , Free Text or select from Database"
        MDIALOG(3, 16) = "Read material values from the database"

        MDIALOG(3, 17) = "Pressure for Sizing"
        ' Keys 17 and 18 pair a caption with its check message. The same pair sits at keys 17 and
        ' 18 in groups 4, 5, 6 and 28.
        MDIALOG(3, 18) = "'Pressure for Sizing' must not smaller than 'Set pressure'."

        MDIALOG(3, 19) = "Built-up back pressure"
        MDIALOG(3, 20) = "Molares Normvolumen"

        MDIALOG(3, 21) = "FREI"

        ' A single rule message at key 22. Keys 19 and 20 are captions and key 21 holds FREI.
        MDIALOG(3, 22) = "The constant back pressure must be greater than 0 (zero)for the pressure unit entered."

        ' Keys 23 to 26 are the inlet and outlet design captions. Groups 4, 5 and 6 use the same
        ' keys, while group 28 uses 13 to 16 for them.
        MDIALOG(3, 23) = "Design pressure at inlet"
        MDIALOG(3, 24) = "Design temperature at inlet"
        MDIALOG(3, 25) = "Design pressure at outlet"
        MDIALOG(3, 26) = "Design temperature at outlet"
        MDIALOG(3, 27) = "Design data for calculating the strength at the inlet and outlet"
        MDIALOG(3, 28) = "Data for calculation"
        MDIALOG(3, 29) = "Data for medium"

        ' Keys 50 to 62 use the same layout in groups 3, 4, 5, 6 and 28, so the same second index
        ' reaches the matching caption in each: key 61 is Calculate everywhere.
        MDIALOG(3, 50) = "A eff."
        MDIALOG(3, 51) = "Ao req."
        MDIALOG(3, 52) = "Do req."
        ' Group 3's key 53 is worded differently from key 53 in groups 4, 5, 6 and 28, even though
        ' all five sit at the same key.
        MDIALOG(3, 53) = "= Without parameters such as Kb, back pressure, ..."
        MDIALOG(3, 54) = "= A eff. / flow coeff."
        MDIALOG(3, 55) = "= Diameter from area Ao req."
        MDIALOG(3, 56) = "flow coeff."
        MDIALOG(3, 57) = "EFFECTIVE AREA calculation (Input)"
        MDIALOG(3, 58) = "EFFECTIVE AREA calculation (Results)"

        MDIALOG(3, 59) = "Valve description/ID"
        MDIALOG(3, 60) = "Valve manufacturer"

        MDIALOG(3, 61) = "Calculate"
        MDIALOG(3, 62) = "Start EFFECTIVE AREA calculation"

        ' 4 = Auswahlbox 3
        MDIALOG(4, 1) = "Data for calculation"
        ' Group 4 does not write key 5. Compared with group 3, keys 9 to 11 and 13 to 16 hold FREI
        ' here.
        MDIALOG(4, 2) = "Set pressure"
        MDIALOG(4, 3) = "Const. superimposed back pressure"
        MDIALOG(4, 4) = "Var. superimposed back pressure"
        MDIALOG(4, 6) = "Mass-flow"
        MDIALOG(4, 7) = "Design data for calculating the strength at the inlet and outlet"
        MDIALOG(4, 8) = "Data for calculation"
        MDIALOG(4, 9) = "FREI"
        MDIALOG(4, 10) = "FREI"
        MDIALOG(4, 11) = "FREI"
        ' Key 12 names the medium of this form. Groups 3, 4, 5 and 6 each keep their medium name
        ' at key 12.
        MDIALOG(4, 12) = "Medium : SATURATED STEAM"

        MDIALOG(4, 13) = "FREI"
        MDIALOG(4, 14) = "FREI"
        MDIALOG(4, 15) = "FREI"
        MDIALOG(4, 16) = "FREI"

        MDIALOG(4, 17) = "Pressure for Sizing"
        MDIALOG(4, 18) = "'Pressure for Sizing' must not smaller than 'Set pressure'."

        MDIALOG(4, 19) = "Built-up back pressure"
        MDIALOG(4, 20) = "FREI"

        MDIALOG(4, 21) = "FREI"
        MDIALOG(4, 22) = "FREI"

        MDIALOG(4, 23) = "Design pressure at inlet"
        MDIALOG(4, 24) = "Design temperature at inlet"
        MDIALOG(4, 25) = "Design pressure at outlet"
        MDIALOG(4, 26) = "Design temperature at outlet"


        MDIALOG(4, 50) = "A eff."
        MDIALOG(4, 51) = "Ao req."
        MDIALOG(4, 52) = "Do req."
        MDIALOG(4, 53) = "= Without values like Kb, built-up back pressure ..."
        MDIALOG(4, 54) = "= A eff. / flow coeff."
        MDIALOG(4, 55) = "= Diameter from area Ao req."
        MDIALOG(4, 56) = "flow coeff."
        MDIALOG(4, 57) = "EFFECTIVE AREA calculation (Input)"
        MDIALOG(4, 58) = "EFFECTIVE AREA calculation (Results)"

        MDIALOG(4, 59) = "Valve description/ID"
        MDIALOG(4, 60) = "Valve manufacturer"

        MDIALOG(4, 61) = "Calculate"
        MDIALOG(4, 62) = "Start EFFECTIVE AREA calculation"

        ' 5 = Auswahlbox 4
        MDIALOG(5, 1) = "Data for calculation"
        MDIALOG(5, 2) = "Set pressure"
        MDIALOG(5, 3) = "Const. superimposed back pressure"
        MDIALOG(5, 4) = "Var. superimposed back pressure"
        MDIALOG(5, 5) = "Temperature"
        MDIALOG(5, 6) = "Mass-flow"
        ' Key 7 holds the design-data heading in groups 4 and 5, while groups 3 and 6 keep it at
        ' key 27.
        MDIALOG(5, 7) = "Design data to calculation the Strength at the inletand outlet"
        MDIALOG(5, 8) = "Data for calculation"
        MDIALOG(5, 9) = "FREI"
        MDIALOG(5, 10) = "FREI"
        MDIALOG(5, 11) = "FREI"
        MDIALOG(5, 12) = "Medium : SUPERHEATED STEAM"

        MDIALOG(5, 13) = "FREI"
        MDIALOG(5, 14) = "FREI"
        MDIALOG(5, 15) = "FREI"
        MDIALOG(5, 16) = "FREI"

        MDIALOG(5, 17) = "Pressure for Sizing"
        MDIALOG(5, 18) = "'Pressure for Sizing' must not smaller than 'Set pressure'."

        MDIALOG(5, 19) = "Built-up back pressure"
        MDIALOG(5, 20) = "FREI"

        MDIALOG(5, 21) = "FREI"
        MDIALOG(5, 22) = "FREI"

        MDIALOG(5, 23) = "Design pressure at inlet"
        MDIALOG(5, 24) = "Design temperature at inlet"
        MDIALOG(5, 25) = "Design pressure at outlet"
        MDIALOG(5, 26) = "Design temperature at outlet"

        MDIALOG(5, 50) = "A eff."
        MDIALOG(5, 51) = "Ao req."
        MDIALOG(5, 52) = "Do req."
        MDIALOG(5, 53) = "= Without values like Kb, built-up back pressure ..."
        MDIALOG(5, 54) = "= A eff. / flow coeff."
        MDIALOG(5, 55) = "= Diameter from area Ao req."
        MDIALOG(5, 56) = "flow coeff."
        MDIALOG(5, 57) = "EFFECTIVE AREA calculation (Input)"
        MDIALOG(5, 58) = "EFFECTIVE AREA calculation (Results)"

        MDIALOG(5, 59) = "Valve description/ID"
        MDIALOG(5, 60) = "Valve manufacturer"

        MDIALOG(5, 61) = "Calculate"
        MDIALOG(5, 62) = "Start EFFECTIVE AREA calculation"

        ' 6 = Auswahlbox 5
        MDIALOG(6, 1) = "Data for calculation"
        MDIALOG(6, 2) = "Set pressure"
        MDIALOG(6, 3) = "Const. superimposed back pressure"
        MDIALOG(6, 4) = "Var. superimposed back pressure"
        MDIALOG(6, 5) = "Temperature"
        MDIALOG(6, 6) = "Mass-flow"
        MDIALOG(6, 7) = "Volume-flow"
        MDIALOG(6, 8) = "Density"
        MDIALOG(6, 9) = "Specific gravity"
        MDIALOG(6, 10) = "Viscosity"
        MDIALOG(6, 11) = "Boiling pressure (noise level)"
        ' Group 6 replaces molecular weight and the other gas captions with density, viscosity and
        ' boiling pressure at keys 8 to 11.
        MDIALOG(6, 12) = "Medium : FLIQUID (not for flashing liquids)"

        MDIALOG(6, 13) = "Medium description"
        MDIALOG(6, 14) = "Medium descrp."
        MDIALOG(6, 15) = "Medium description , Free Text or select from Database"
        MDIALOG(6, 16) = "Read medium description from the database"

        MDIALOG(6, 17) = "Pressure for Sizing"
        MDIALOG(6, 18) = "'Pressure for Sizing' must not smaller than 'Set pressure'."

        ' Keys 19 to 22 are two either-or pairs, each stated from both sides: density or gravity,
        ' and mass or volume flow. Key 21 and key 22 note that 0.0 has a special meaning.
        MDIALOG(6, 19) = "Density or specific gravity is required"
        MDIALOG(6, 20) = "Specific gravity or density is requiredn"
        MDIALOG(6, 21) = "Mass-flow or volume-flow is required (0.0=thermal expansion valve)"
        MDIALOG(6, 22) = "Volume-flow or mass-flow is required (0.0=thermal expansion valve)"

        MDIALOG(6, 23) = "Design pressure at inlet"
        MDIALOG(6, 24) = "Design temperature at inlet"
        MDIALOG(6, 25) = "Design pressure at outlet"
        MDIALOG(6, 26) = "Design temperature at outlet"
        MDIALOG(6, 27) = "Design data for calculating the strength at the inlet and outlet"
        MDIALOG(6, 28) = "Data for calculation"
        MDIALOG(6, 29) = "Data for medium"

        ' In this group the built-up back pressure caption moves to key 30, because keys 19 to 22
        ' are taken by the either-or messages. Groups 3, 4, 5 and 28 keep it at key 19.
        MDIALOG(6, 30) = "Built-up back pressure"

        MDIALOG(6, 50) = "A eff."
        MDIALOG(6, 51) = "Ao req."
        MDIALOG(6, 52) = "Do req."
        MDIALOG(6, 53) = "= Without values like Kb, built-up back pressure ..."
        MDIALOG(6, 54) = "= A eff. / flow coeff."
        MDIALOG(6, 55) = "= Diameter from area Ao req."
        MDIALOG(6, 56) = "flow coeff."
        MDIALOG(6, 57) = "EFFECTIVE AREA calculation (Input)"
        MDIALOG(6, 58) = "EFFECTIVE AREA calculation (Results)"

        MDIALOG(6, 59) = "Valve description/ID"
        MDIALOG(6, 60) = "Valve manufacturer"

        MDIALOG(6, 61) = "Calculate"
        MDIALOG(6, 62) = "Start EFFECTIVE AREA calculation"

        ' 7 = Auswahlbox 6
        MDIALOG(7, 0) = "S-API Special Product"
        ' Group 7 mixes unrelated captions: product names at keys 0, 1 and 49, dimension headings,
        ' connection choices and nominal sizes. Keys 40 to 46 hold FREI.
        MDIALOG(7, 1) = "SM (Mini-S) Special Product"
        MDIALOG(7, 2) = "Manual Input"

        MDIALOG(7, 3) = "Selected Valve"
        MDIALOG(7, 4) = "Dimensions and weights"
        MDIALOG(7, 5) = "Connection"
        MDIALOG(7, 6) = "Construction"
        MDIALOG(7, 7) = "Piece"
        MDIALOG(7, 8) = "Valve Typ"
        MDIALOG(7, 9) = "Design"
        MDIALOG(7, 10) = "Pressure Class"

        MDIALOG(7, 11) = "Orifice"
        MDIALOG(7, 12) = "Outlet"
        MDIALOG(7, 13) = "Inlet"

        MDIALOG(7, 14) = "Weight"
        MDIALOG(7, 15) = "Inlet"
        MDIALOG(7, 16) = "Outlet"
        MDIALOG(7, 17) = "Connection Type"
        MDIALOG(7, 18) = "Nominal diameter"
        MDIALOG(7, 19) = "Class / Flange PN"
        MDIALOG(7, 20) = "Flange design"

        MDIALOG(7, 21) = "Orifice"
        MDIALOG(7, 22) = "Bellows"
        MDIALOG(7, 23) = "Cap"
        MDIALOG(7, 24) = "Seat"

        ' Each connection choice ends with | and a two-letter tag inside the same string. Padding
        ' places the | in one column for keys 25 to 28 and 38 to 39.
        MDIALOG(7, 25) = "Loose Flange / Flange         |FF"
        MDIALOG(7, 26) = "Thread  / Thread              |GG"
        MDIALOG(7, 27) = "Loose Flange / Thread         |FG"
        MDIALOG(7, 28) = "Thread / Flange               |GF"

        MDIALOG(7, 29) = "Dimensional drawing : Inlet / Outlet"

        MDIALOG(7, 30) = "Reset all changes made"
        MDIALOG(7, 31) = "All changes made were placed on the results of the selected valve."

        MDIALOG(7, 32) = "Text information for the selected thread"
        MDIALOG(7, 33) = "Information for the thread (if selected)"

        MDIALOG(7, 34) = "Adjusting ring"
        MDIALOG(7, 35) = "Seat"
        MDIALOG(7, 36) = "Cap"

        MDIALOG(7, 37) = "Inlet flange"

        ' Keys 38 and 39 continue the list of connection choices from keys 25 to 28, with the same
        ' column layout.
        MDIALOG(7, 38) = "Fixed Flange / Flange         |XF"
        MDIALOG(7, 39) = "Fixed Flange / Thread         |XG"

        MDIALOG(7, 40) = "FREI"
        MDIALOG(7, 41) = "FREI"
        MDIALOG(7, 42) = "FREI"
        MDIALOG(7, 43) = "FREI"
        MDIALOG(7, 44) = "FREI"
        MDIALOG(7, 45) = "FREI"
        MDIALOG(7, 46) = "FREI"

        MDIALOG(7, 47) = "Class"
        MDIALOG(7, 48) = "Flange PN"
        MDIALOG(7, 49) = "S-DIN Special Product"


        'API
        MDIALOG(7, 110) = " 25"
        MDIALOG(7, 111) = " 40"
        MDIALOG(7, 112) = " 50"
        MDIALOG(7, 113) = " 65"
        MDIALOG(7, 114) = " 80"
        MDIALOG(7, 115) = "100"
        MDIALOG(7, 116) = "150"
        MDIALOG(7, 117) = "200"
        ' Keys 118 to 125 are set to empty, giving this size list a fixed run of 16 keys, 110 to
        ' 125, of which the first 8 are filled.
        MDIALOG(7, 118) = ""
        MDIALOG(7, 119) = ""
        MDIALOG(7, 120) = ""
        MDIALOG(7, 121) = ""
        MDIALOG(7, 122) = ""
        MDIALOG(7, 123) = ""
        MDIALOG(7, 124) = ""
        MDIALOG(7, 125) = ""
        'EN
        MDIALOG(7, 126) = " 40"
        MDIALOG(7, 127) = " 50"
        MDIALOG(7, 128) = " 65"
        MDIALOG(7, 129) = " 80"
        MDIALOG(7, 130) = "100"
        MDIALOG(7, 131) = "150"
        MDIALOG(7, 132) = "200"
        MDIALOG(7, 133) = "250"
        MDIALOG(7, 134) = "300"
        MDIALOG(7, 135) = ""
        MDIALOG(7, 136) = ""
        MDIALOG(7, 137) = ""
        MDIALOG(7, 138) = ""
        MDIALOG(7, 139) = ""
        MDIALOG(7, 140) = ""
        MDIALOG(7, 141) = ""

        ' 8 = Auswahlbox 8
        MDIALOG(8, 1) = "Valve Selection"
        ' Group 8 covers valve selection: series and bonnet choices, list column headings, filter
        ' settings and status lines.
        MDIALOG(8, 2) = "S-Series"
        MDIALOG(8, 3) = "S-Series + Maxi-S-Series"
        MDIALOG(8, 4) = "O = Open Bonnet"
        MDIALOG(8, 5) = "C = Closed Bonnet"
        MDIALOG(8, 6) = "B = Balanced Bellows"

        MDIALOG(8, 7) = "Valve"
        MDIALOG(8, 8) = "Piece"
        MDIALOG(8, 9) = "Position"
        MDIALOG(8, 10) = "Calculated mass-flow"
        MDIALOG(8, 11) = "Usage"
        MDIALOG(8, 12) = "Optimum <- proposed by the program"
        MDIALOG(8, 13) = "Optimum"

        MDIALOG(8, 14) = "Mini-S-Series (SM)"
        MDIALOG(8, 15) = "VSE/VSR-Series"

        MDIALOG(8, 16) = "Information for the design of all valve series"
        MDIALOG(8, 17) = "Designed valve contains ERROR's"
        MDIALOG(8, 18) = " (Designed valve description/ID)"
        MDIALOG(8, 19) = " (SP-Valve description/ID)"
        MDIALOG(8, 20) = "Maxi-S-Series"

        MDIALOG(8, 21) = "Settings"
        MDIALOG(8, 22) = "Valves are useable"
        MDIALOG(8, 23) = "Valve use is limited"
        MDIALOG(8, 24) = "Valves with warnings"
        MDIALOG(8, 25) = "Valves with errors"

        ' Two-line message joined with Utility_NL.
        MDIALOG(8, 26) = "The user has already chosen a valve." & Utility_NL &
                         "this is not currently displayed in the lists (Change Settings)."

        MDIALOG(8, 27) = "Data folder does not exist"

        MDIALOG(8, 39) = "SEP-Series -> "

        MDIALOG(8, 40) = "The user has not chosen a valve."
        ' Keys 41 and 42 hold the same text, and so do keys 104 and 105.
        MDIALOG(8, 41) = "(ANSI B16.5)"
        MDIALOG(8, 42) = "(ANSI B16.5)"

        MDIALOG(8, 43) = "Valve with and without adjusting ring possible"
        MDIALOG(8, 44) = "Valve only with adjusting ring possible"
        MDIALOG(8, 45) = "Valve only without adjusting ring possible"

        MDIALOG(8, 46) = "The user has chosen this valve."
        MDIALOG(8, 47) = "Selected valve displays warnings, but is accepted anywayd."

        MDIALOG(8, 48) = "Selected valve displays Errors and is therefore not accepted."
        MDIALOG(8, 49) = "Sizing was with 'Determination of pipes' created"

        ' Keys 50 to 53 end in an arrow followed by a space, and key 39 has the same ending.
        MDIALOG(8, 50) = "S-Series (API) -> "
        MDIALOG(8, 51) = "S-Series (DIN) -> "
        MDIALOG(8, 52) = "VSE/VSR-Series -> "
        MDIALOG(8, 53) = "SM-Series (Mini-S) -> "

        ' One message for each of the three bonnet constructions, in the same order as keys 4 to
        ' 6.
        MDIALOG(8, 54) = "Open Bonnet : Program could not find a usable valve"
        MDIALOG(8, 55) = "Closed Bonnet : Program could not find a usable valve"
        MDIALOG(8, 56) = "Balanced Bellows : Program could not find a usable valve"
        MDIALOG(8, 57) = "Designed valve contains warnings"

        MDIALOG(8, 58) = "For the chosen assortment, there are no valves in this series"

        MDIALOG(8, 59) = "Complete valve series could not be calculated (Tip : Show Data for calculation)"
        MDIALOG(8, 60) = "Selected valve displays errors, but is acceptied anyway."

        MDIALOG(8, 61) = "Designed valve use is limited"
        MDIALOG(8, 62) = "Selected Valve has limited use, but is accepted anyway."

        MDIALOG(8, 90) = "FREI"
        ' Keys 91 to 95 begin with a space and an equals sign, so each forms the right-hand part
        ' of a label/value pair.
        MDIALOG(8, 91) = " = PN "
        MDIALOG(8, 92) = " = Class "
        MDIALOG(8, 93) = " = Open Bonnet"
        MDIALOG(8, 94) = " = Closed Bonnet"
        MDIALOG(8, 95) = " = Balanced Bellows"

        ' Keys 96 to 101 pad their labels so the colons line up. Keys 171 and 172 use the same
        ' idea without padding, so they do not align with this block.
        MDIALOG(8, 96) = "Construction   : "
        MDIALOG(8, 97) = "Pressure Class : "
        MDIALOG(8, 98) = "DN-Inlet       : "
        MDIALOG(8, 99) = "DN-Outlet      : "
        MDIALOG(8, 100) = "PN-Inlet       : "
        MDIALOG(8, 101) = "PN-Outlet      : "

        MDIALOG(8, 102) = "H=Height pressure"
        MDIALOG(8, 103) = "T=Disc spring"

        MDIALOG(8, 104) = "(ANSI B16.47)"
        MDIALOG(8, 105) = "(ANSI B16.47)"

        MDIALOG(8, 106) = "S-Series"
        MDIALOG(8, 107) = "Type"

        MDIALOG(8, 108) = "Relief Valve SEP"
        ' Two-line message joined with Utility_NL.
        MDIALOG(8, 109) = "The existing calculation must be deleted. " & Utility_NL & "Reason: The database with the valve data has been revised."

        MDIALOG(8, 110) = " (Welding End)"

        ' Keys 150 to 154 carry the number prefixes 0, 1, 2, 4 and 5, skipping 3. The prefix
        ' equals the key minus 150 only up to key 152: key 153 carries 4 and key 154 carries 5.
        MDIALOG(8, 150) = "0 = Closed Bonnet"
        MDIALOG(8, 151) = "1 = Open Bonnet"
        MDIALOG(8, 152) = "2 = Closed Bonnet"
        MDIALOG(8, 153) = "4 = Closed Bonnet , Weight loaded"
        MDIALOG(8, 154) = "5 = Balanced Bellows"

        MDIALOG(8, 155) = "Valve"
        MDIALOG(8, 156) = "Piece"
        MDIALOG(8, 157) = "Position"
        MDIALOG(8, 158) = "Calculated MassFlow"
        MDIALOG(8, 159) = "Usage"
        MDIALOG(8, 160) = "Optimum"

        ' Keys 161 to 165 follow the same five constructions in the same order as keys 150 to 154.
        MDIALOG(8, 161) = "VSE0 Closed Bonnet : Program could not find a usable valve"
        MDIALOG(8, 162) = "VSE1/VSR1 Open Bonnet : Program could not find a usable valve"
        MDIALOG(8, 163) = "VSE2/VSR2 Closed Bonnet : Program could not find a usable valve"
        MDIALOG(8, 164) = "VSE4 Closed Bonnet : Program could not find a usable valve"
        MDIALOG(8, 165) = "VSE5/VSR5 Closed Bonnet (Bellows) : Program could not find a usable valve"

        ' Keys 166 to 170 give the right-hand texts for the same five constructions in the same
        ' order. Keys 166 and 168 differ only in a space before the parenthesis.
        MDIALOG(8, 166) = " = Closed Bonnet (Spring loaded)"
        MDIALOG(8, 167) = " = Open Bonnet (Spring loaded)"
        MDIALOG(8, 168) = " = Closed Bonnet(Spring loaded)"

        MDIALOG(8, 169) = " = Closed Bonnet (Weight loaded)"

        MDIALOG(8, 170) = " = Closed Bonnet (Bellows , Spring loaded)"
        MDIALOG(8, 171) = "Construction : "
        MDIALOG(8, 172) = "Pressure group : "

        ' 9 = Auswahlbox 9
        MDIALOG(9, 1) = "S-Series (API)"
        MDIALOG(9, 2) = "Piece"
        ' Keys 3, 4, 25, 26 and 29 are padded so their colons line up, and each ends in a colon
        ' and a space.
        MDIALOG(9, 3) = "Seat is not possible, temperature too high or too low    : "
        MDIALOG(9, 4) = "InletFlange for selected Pressure Class not allowed      : "
        ' XX% stays literal here. This routine puts no number in its place.
        MDIALOG(9, 5) = "Adjusting blowdown to XX%"
        MDIALOG(9, 6) = "Blowdown <= XX%"
        MDIALOG(9, 7) = "Valve WITH adjusting ring"
        MDIALOG(9, 8) = "Valve WITHOUT adjusting ring"
        MDIALOG(9, 9) = "Orifice = "
        MDIALOG(9, 10) = "Selected Valve"
        MDIALOG(9, 11) = "Nominal diameter Inlet/ Outlet"
        MDIALOG(9, 12) = "Construction = "
        MDIALOG(9, 13) = "Orifice Area = "
        MDIALOG(9, 14) = "Seat"
        MDIALOG(9, 15) = "Cap"
        MDIALOG(9, 16) = "Inlet flange"
        MDIALOG(9, 17) = "Pressure Class = "
        MDIALOG(9, 18) = "Valve Series = "
        ' The marker letter named in this caption differs by series: group 34 names R for valves
        ' with a ring, and group 39 names both E and R.
        MDIALOG(9, 19) = "Marker for Adjusting ring (L=Valve WITHOUT adjusting ring)"
        MDIALOG(9, 20) = "Material code"
        MDIALOG(9, 21) = "Accessories"
        MDIALOG(9, 22) = "Reading and evaluating the valve database"
        MDIALOG(9, 23) = "No Material code selected."
        MDIALOG(9, 24) = "Do you want to continue?"
        MDIALOG(9, 25) = "Material code for this construction can not used (Bonnet): "
        MDIALOG(9, 26) = "Material code has been tested and is not useable         : "
        MDIALOG(9, 27) = "Close Info"
        MDIALOG(9, 28) = "Display Information"
        MDIALOG(9, 29) = "Accessories are not useable                              : "
        MDIALOG(9, 30) = "Selected accessories cannot be combined with the inlet flange."

        ' Keys 31 and 44 describe right-click behaviour for materials and for accessories
        ' respectively.
        MDIALOG(9, 31) = "CLICK right mouse button = Materials are transferred to the data-entry fields and can be changed"
        MDIALOG(9, 32) = "Use the materials entered manually"
        MDIALOG(9, 33) = "There was no material code entered."


        MDIALOG(9, 34) = "Material code"
        ' Keys 35 to 40 are the part captions Body to Spring. Groups 30, 34 and 39 hold the same
        ' six texts at the same keys, while group 33 changes key 36 and leaves 38 to 40 empty.
        MDIALOG(9, 35) = "Body"
        MDIALOG(9, 36) = "Bonnet"
        MDIALOG(9, 37) = "Inlet nozzle"
        MDIALOG(9, 38) = "Disc"
        MDIALOG(9, 39) = "Bellows"
        MDIALOG(9, 40) = "Spring"
        MDIALOG(9, 41) = "Marker for material code"

        MDIALOG(9, 42) = "Final design could not be completed."

        ' The # marker stands inside the sentence, and the text on either side stays fixed.
        MDIALOG(9, 43) = "Input accessories number # has already been assigned as a standard accessory number."
        MDIALOG(9, 44) = "CLICK right mouse button = Accessories are transferred to the data-entry fields and can be changed"

        MDIALOG(9, 45) = "FREI"
        MDIALOG(9, 46) = "FREI"
        MDIALOG(9, 47) = "FREI"
        MDIALOG(9, 48) = "FREI"


        MDIALOG(9, 49) = "Special Product, accessories are not useable, but is accepted anyway : "
        MDIALOG(9, 50) = "Special Product"

        MDIALOG(9, 51) = "Bellows in special design required."

        MDIALOG(9, 52) = "Special Product :"
        ' Keys 52 to 61 make up one multi-line notice, one sentence fragment per key. Key 60
        ' starts with a space and key 61 is empty.
        MDIALOG(9, 53) = "All data is displayed as permitted and selectable."
        MDIALOG(9, 54) = "Material code, accessories, seat, cap and flange."
        MDIALOG(9, 55) = "Manual changes to the valve description/ID or the dimensions"
        MDIALOG(9, 56) = "or to the connection or in the construction have been made."
        MDIALOG(9, 57) = "If you have made changes that affect the materials,"
        MDIALOG(9, 58) = "then you must make the material assignment manually."
        MDIALOG(9, 59) = "Before the special product feature is activated, the accessories must have been chosen."
        MDIALOG(9, 60) = " This is no longer possible after activation of the special product."
        MDIALOG(9, 61) = ""
        MDIALOG(9, 62) = "WARNING"
        ' Keys 62 and 63 form a warning heading and its text.
        MDIALOG(9, 63) = "For a pressure above 150 bar, the O-ring can destroyed upon valve operation."

        MDIALOG(9, 64) = "Special Product, Material code are not useable, but is accepted anyway : "
        MDIALOG(9, 65) = "Special Product = Valve manually edited"

        MDIALOG(9, 66) = "Special Product, The following logic checks have not been made :"
        MDIALOG(9, 67) = "- Is inletflange in combination with selected accessorie possible"
        MDIALOG(9, 68) = "- Is outlet flange in combination with selected accessorie possible"
        MDIALOG(9, 69) = "- Pressure range for seat"

        MDIALOG(9, 70) = ""
        MDIALOG(9, 71) = ""
        MDIALOG(9, 72) = ""
        MDIALOG(9, 73) = ""

        ' Keys 100 and 101 are placed after the 1 to 73 block. Groups 30, 34 and 39 use the same
        ' two keys for the same notes.
        MDIALOG(9, 100) = "Pressure reducing factors for bellows # material does not exist."
        MDIALOG(9, 101) = "In manual material input, bellow reduction is not made"

        ' 10 = Auswahlbox 10
        MDIALOG(10, 1) = "Properties of materials"
        ' Group 10 holds the column captions of the medium property list, keys 2 to 7, and two
        ' take-over hints, keys 8 and 9.
        MDIALOG(10, 2) = "Medium description"
        MDIALOG(10, 3) = "Chemical formula"
        MDIALOG(10, 4) = "Molecular weight"
        MDIALOG(10, 5) = "Isentropic coefficient"
        MDIALOG(10, 6) = "Compressibility factor"
        MDIALOG(10, 7) = "Norm Condition"


        MDIALOG(10, 8) = "Medium data is taken over into the form for the 'Data for Calculation'"
        ' Key 9 is key 8 with a DBLCLICK prefix, so the two can be used separately.
        MDIALOG(10, 9) = "DBLCLICK = Medium data is taken over into the form for the 'Data for Calculation'"

        ' 13 = Auswahlbox 13
        MDIALOG(13, 1) = "Valve Calculation is finished (Output Options, Remarks, etc. ..)"

        ' Group 13 holds the output options: language, form, extra switches, area units and the
        ' closing notice.
        MDIALOG(13, 2) = "Output language"


        MDIALOG(13, 3) = "Output form"
        MDIALOG(13, 4) = "Standard"
        MDIALOG(13, 5) = "Specification sheet"
        MDIALOG(13, 6) = "EFFECTIVE AREA calculation"
        MDIALOG(13, 7) = "FREI"
        MDIALOG(13, 8) = "FREI"

        MDIALOG(13, 9) = "Other output options"
        MDIALOG(13, 10) = "Without dimensions"
        MDIALOG(13, 11) = "Without Material codes"
        MDIALOG(13, 12) = "Back to Top"
        MDIALOG(13, 13) = "Remarks"
        MDIALOG(13, 14) = ""
        MDIALOG(13, 15) = ""

        MDIALOG(13, 16) = "Output unit for orifice area"
        ' Keys 17 to 19 are the three unit choices, and keys 20 to 22 explain them.
        MDIALOG(13, 17) = "mm²"
        MDIALOG(13, 18) = "in² (Inch)"
        MDIALOG(13, 19) = "Automatically"
        ' ChrW(&H200B) is the Unicode zero-width space. The two copies are invisible when shown
        ' but still count in the string's length and in comparisons.
        MDIALOG(13, 20) = "In ASME Code and API, the output is made " & ChrW(&H200B) & ChrW(&H200B) & "in in². Otherwise in the calculated units."
        MDIALOG(13, 21) = "The calculated units are converted to in²."
        MDIALOG(13, 22) = "The output is printed in the calculated units."


        ' Keys 100 to 102 form a three-line completion notice. Keys 103 to 110 are cleared to
        ' empty.
        MDIALOG(13, 100) = "Valve design is complete."
        MDIALOG(13, 101) = "Go back to the top and save the calculation"
        MDIALOG(13, 102) = "or create a WORD Document."
        MDIALOG(13, 103) = ""
        MDIALOG(13, 104) = ""
        MDIALOG(13, 105) = ""
        MDIALOG(13, 106) = ""
        MDIALOG(13, 107) = ""
        MDIALOG(13, 108) = ""
        MDIALOG(13, 109) = ""
        MDIALOG(13, 110) = ""

        ' 21 = Auswahlbox 21
        MDIALOG(21, 1) = "Determination of pipes"
        ' Group 21 holds the pipe-data captions, keys 3 to 12, a zero-diameter note at key 20, and
        ' the entry-shape choices from key 50 on.
        MDIALOG(21, 2) = "Determination of pipes"
        MDIALOG(21, 3) = "Inlet"
        MDIALOG(21, 4) = "Outlet"
        MDIALOG(21, 5) = "Pipe diameter"
        MDIALOG(21, 6) = "Length of straight pipe"
        MDIALOG(21, 7) = "Vessel connection"
        MDIALOG(21, 8) = "Number of 45° bends"
        MDIALOG(21, 9) = "Number of 90° bends"
        MDIALOG(21, 10) = "Number of Y-pipes"
        MDIALOG(21, 11) = "Number of T-pieces 90°"
        MDIALOG(21, 12) = "Additional fittings"
        ' Three lines joined with Utility_NL in one entry.
        MDIALOG(21, 20) = "Enter 0 (zero) pipe diameter." & Utility_NL &
                          "This has the following effect: the pipe diameter will be set to the size of the calculated" & Utility_NL &
                          "valve during the valve selection phase (4th design phase)"

        ' Keys 50 to 53 list four choices, with the none choice first at key 50.
        MDIALOG(21, 50) = "- NO -"
        MDIALOG(21, 51) = "Well rounded"
        MDIALOG(21, 52) = "Chamfered"
        MDIALOG(21, 53) = "Sharp-edged"

        ' 27 = Auswahlbox 27
        MDIALOG(27, 1) = "Lift limitation"
        ' Group 27 holds the lift limitation form. Keys 20 to 25 are result lines with a # marker
        ' for the value.
        MDIALOG(27, 2) = "Lift limitation"
        MDIALOG(27, 3) = "Required mass-flow"
        MDIALOG(27, 4) = "Calculated total mass-flow (unblocked)"
        MDIALOG(27, 5) = "Required volume-flow"
        MDIALOG(27, 6) = "Calculated total volume-flow (unblocked)"
        MDIALOG(27, 7) = "Calculation Info"
        MDIALOG(27, 8) = "Inputs for calculating the lift limitation"
        MDIALOG(27, 9) = "Mass-flow"
        MDIALOG(27, 10) = "Volume-flow"
        MDIALOG(27, 11) = "Input is required"
        MDIALOG(27, 12) = "Calculate"
        MDIALOG(27, 13) = "Piece"
        MDIALOG(27, 14) = "Default lift limitation"
        MDIALOG(27, 15) = "Mass-flow or lift is required"
        MDIALOG(27, 16) = "Volume-flow or lift is required"
        MDIALOG(27, 17) = "Input Mass-flow, see Data for Calculation"
        MDIALOG(27, 18) = "Input Volume-flow, see Data for Calculation"
        MDIALOG(27, 19) = ""
        ' # comes before mm in the text, so only the number goes in the marker.
        MDIALOG(27, 20) = "Calculated Lift limitation is # mm"
        MDIALOG(27, 21) = "Minimal calculated Lift limitation is not smaller than 1.00 mm"
        MDIALOG(27, 22) = "Low adjustable Lift limitation : # mm"
        MDIALOG(27, 23) = "High adjustable Lift limitation : # mm"
        MDIALOG(27, 24) = "Calculated Mass-flow is #"
        MDIALOG(27, 25) = "Calculated Volume-flow is #"
        MDIALOG(27, 26) = "Lift limitation acc.to specifications set to 1 mm."
        MDIALOG(27, 27) = "FREI"
        MDIALOG(27, 28) = "FREI"

        ' The text mentions the 4th line. This routine only stores the text.
        MDIALOG(27, 29) = "Please note, that any information  in 4th line will be overwritten with system information."

        ' Keys 30 and 31 form one sentence split across two keys. Key 31 holds a # marker for a
        ' length in mm.
        MDIALOG(27, 30) = "Lift limitation should according to regulation not be executed"
        MDIALOG(27, 31) = "to a value smaller than 30% of the nominal lift (# mm)."

        ' 28 = B Bild
        MDIALOG(28, 1) = "Data for calculation"
        ' Group 28 uses a layout different from groups 3 to 6 for keys 8 to 16. Keys 8 to 10 are
        ' method and section captions.
        MDIALOG(28, 2) = "Set pressure"
        MDIALOG(28, 3) = "Const. superimposed back pressure"
        MDIALOG(28, 4) = "Var. superimposed back pressure"
        MDIALOG(28, 5) = "Temperature"
        MDIALOG(28, 6) = "Mass-flow"
        MDIALOG(28, 7) = "Volume-flow"
        MDIALOG(28, 8) = "Calculation method: flashing"
        MDIALOG(28, 9) = "Pressures"
        MDIALOG(28, 10) = "Temperature"
        MDIALOG(28, 11) = "FREI"
        MDIALOG(28, 12) = "Medium : WATER with flashing"

        ' The design captions sit at keys 13 to 16 here, not at 23 to 26 as in groups 3 to 6.
        MDIALOG(28, 13) = "Design pressure at inlet"
        MDIALOG(28, 14) = "Design temperature at inlet"
        MDIALOG(28, 15) = "Design pressure at outlet"
        MDIALOG(28, 16) = "Design temperature at outlet"

        MDIALOG(28, 17) = "Pressure for Sizing"
        MDIALOG(28, 18) = "'Pressure for Sizing' must not smaller than 'Set pressure'."

        MDIALOG(28, 19) = "Built-up back pressure"


        ' The trailing codes 01 to 05 follow key order, code = key minus 19. They also match the
        ' first index of the info28dialog rows at the end: key 22 ends 03, and info28dialog(3, n)
        ' holds the notes of that same method.
        MDIALOG(28, 20) = "SVDB 602 01.1982                                            01"
        MDIALOG(28, 21) = "API 520 03.1993                                             02"
        MDIALOG(28, 22) = "API 520 01.2000                                             03"
        MDIALOG(28, 23) = "VdTÜV 100/2 07.1998                                         04"
        MDIALOG(28, 24) = "ASME VIII Appendix 11                                       05"

        ' Keys 30 and 31 in this group hold the two headings that groups 3 and 6 keep at keys 27
        ' and 28.
        MDIALOG(28, 30) = "Design data for calculating the strength at the inlet and outlet"
        MDIALOG(28, 31) = "Data for calculation"
        MDIALOG(28, 50) = "A eff."
        MDIALOG(28, 51) = "Ao req."
        MDIALOG(28, 52) = "Do req."
        MDIALOG(28, 53) = "= Without values like Kb, built-up back pressure ..."
        MDIALOG(28, 54) = "= A eff. / flow coeff."
        MDIALOG(28, 55) = "= Diameter from area Ao req."
        MDIALOG(28, 56) = "flow coeff."
        MDIALOG(28, 57) = "EFFECTIVE AREA calculation (Input)"
        MDIALOG(28, 58) = "EFFECTIVE AREA calculation (Results)"

        MDIALOG(28, 59) = "Valve description/ID"
        MDIALOG(28, 60) = "Valve manufacturer"

        MDIALOG(28, 61) = "Calculate"
        MDIALOG(28, 62) = "Start EFFECTIVE AREA calculation"


        'SM Series
        MDIALOG(30, 1) = "SM-Serie (Mini-S)"
        MDIALOG(30, 2) = "Piece"
        MDIALOG(30, 3) = "Seat is not possible, temperature too high or too low    : "
        MDIALOG(30, 4) = "FREI"
        MDIALOG(30, 5) = "FREI"
        MDIALOG(30, 6) = "FREI"
        MDIALOG(30, 7) = "FREI"
        MDIALOG(30, 8) = "FREI"
        MDIALOG(30, 9) = "Orifice = "
        MDIALOG(30, 10) = "Selected Valve"
        MDIALOG(30, 11) = "FREI"
        MDIALOG(30, 12) = "Construction = "
        MDIALOG(30, 13) = "Orifice Area = "
        MDIALOG(30, 14) = "Seat"
        MDIALOG(30, 15) = "Cap"
        MDIALOG(30, 16) = "Inlet flange"
        MDIALOG(30, 17) = "Pressure Class = "
        MDIALOG(30, 18) = "Valve Series = "
        MDIALOG(30, 19) = "FREI"
        MDIALOG(30, 20) = "Material code"
        MDIALOG(30, 21) = "Accessories"
        MDIALOG(30, 22) = "Reading and evaluating the valve database"
        MDIALOG(30, 23) = "No Material code has been selected."
        MDIALOG(30, 24) = "Do you want to continue?"
        MDIALOG(30, 25) = "Material code for this construction can not used (Bonnet): "
        MDIALOG(30, 26) = "Material code has been tested and is not useable         : "
        MDIALOG(30, 27) = "Close Info"
        MDIALOG(30, 28) = "Display Information"
        MDIALOG(30, 29) = "Accessories are not useable                              : "
        MDIALOG(30, 30) = "Selected Accessories cannot be combined with the inlet flange."

        MDIALOG(30, 31) = "CLICK right mouse button = Materials are transferred into the data-entry field and can be changed"
        MDIALOG(30, 32) = "Use materials entered manually"
        MDIALOG(30, 33) = "There was no material code entered."

        MDIALOG(30, 34) = "Material code"
        MDIALOG(30, 35) = "Body"
        MDIALOG(30, 36) = "Bonnet"
        MDIALOG(30, 37) = "Inlet nozzle"
        MDIALOG(30, 38) = "Disc"
        MDIALOG(30, 39) = "Bellows"
        MDIALOG(30, 40) = "Spring"
        MDIALOG(30, 41) = "Marker for material code"

        MDIALOG(30, 42) = "Final design could not be completed."

        MDIALOG(30, 43) = "Input accessories number # has already been assigned as a standard accessory number."
        MDIALOG(30, 44) = "CLICK right mouse button = Accessories are transferred into data-entry field and can be changed"

        ' Keys 45 to 48 repeat the inlet and outlet captions of group 39's keys 45 to 48, except
        ' that key 46 here reads only Inlet.
        MDIALOG(30, 45) = "Inlet flange"
        MDIALOG(30, 46) = "Inlet "
        MDIALOG(30, 47) = "Outlet flange"
        MDIALOG(30, 48) = "Outlet threaded connection"

        MDIALOG(30, 49) = "Special Product, Accessories are not useable, but is accepted anyway: "
        MDIALOG(30, 50) = "Special Product"

        MDIALOG(30, 51) = "Bellows in special design required."

        MDIALOG(30, 52) = "Special Product :"
        MDIALOG(30, 53) = "All data displayed as permitted and selectable."
        MDIALOG(30, 54) = "Material code, accessories, seat, cap and flange."
        MDIALOG(30, 55) = "Manual changes to the valve description/ID or the dimensions"
        MDIALOG(30, 56) = "or the connection or in the construction have been made."
        MDIALOG(30, 57) = "If you have made changes that affect the materials,"
        MDIALOG(30, 58) = "you must make the material assignment manually."
        MDIALOG(30, 59) = "Before the special product feature is activated, the accessories must have been chosen."
        MDIALOG(30, 60) = "This is no longer possible after activation of the special product."
        MDIALOG(30, 61) = ""
        MDIALOG(30, 62) = "WARNING"
        MDIALOG(30, 63) = "For a pressure above 150 bar, the O-ring can be destroyed upon valve operation."

        MDIALOG(30, 64) = "Special Product, material code is not useable, but is accepted anyway: "
        MDIALOG(30, 65) = "Special Product = Valve manually edited"

        MDIALOG(30, 66) = "Special Product, The following logic checks are not done :"
        MDIALOG(30, 67) = "- Current inlet flange in combination with selected accessory is possible"
        MDIALOG(30, 68) = "- Current outlet flange in combination with selected accessory is possible"
        MDIALOG(30, 69) = "- Pressure range for seat"

        ' Keys 70 to 72 form an attention notice with a heading and two sentences. Key 73 is
        ' empty, where groups 9, 34 and 39 leave 70 to 73 empty or FREI.
        MDIALOG(30, 70) = "Attention"
        MDIALOG(30, 71) = "You have changed one or both connection forms from a flange to a threaded connection or vice versa."
        MDIALOG(30, 72) = "The selection of new material cannot be made automatically, and must be edited manually."
        MDIALOG(30, 73) = ""
        ' Key 80 falls outside the 1 to 73 block and is set only in this group.
        MDIALOG(30, 80) = "Disc holder"

        MDIALOG(30, 100) = "Pressure reducing factors for Bellows # material does not exist."
        MDIALOG(30, 101) = "In manual material input, bellow reducing is not made."


        ' 33 = Auswahlbox 33
        MDIALOG(33, 1) = "Relief Valve Series SEP"
        MDIALOG(33, 2) = "Piece"
        MDIALOG(33, 3) = "FREI"
        MDIALOG(33, 4) = "FREI"
        MDIALOG(33, 5) = "FREI"
        MDIALOG(33, 6) = "Blowdown <= XX%"
        MDIALOG(33, 7) = "FREI"
        MDIALOG(33, 8) = "FREI"
        MDIALOG(33, 9) = "Orifice = "
        MDIALOG(33, 10) = "Selected Valve"
        MDIALOG(33, 11) = "FREI"
        MDIALOG(33, 12) = "FREI"
        MDIALOG(33, 13) = "Orifice Area = "
        MDIALOG(33, 14) = "Seat"
        ' Key 15 holds a single space, not an empty string, so a test for empty text treats it as
        ' filled.
        MDIALOG(33, 15) = " "
        MDIALOG(33, 16) = "Inlet flange"
        MDIALOG(33, 17) = "FREI"
        MDIALOG(33, 18) = "Valve Series = "
        MDIALOG(33, 19) = "FREI"
        MDIALOG(33, 20) = "Material code"
        MDIALOG(33, 21) = "Valve Design / Accessories"
        MDIALOG(33, 22) = "Reading and evaluating the valve database"
        MDIALOG(33, 23) = "No material code has been selected."
        MDIALOG(33, 24) = "Do you want to continue?"
        MDIALOG(33, 25) = "Material code for this construction can not used (Bonnet): "
        MDIALOG(33, 26) = "Material code has been tested and is not useable         : "
        MDIALOG(33, 27) = "Close Info"
        MDIALOG(33, 28) = "Display Information"
        MDIALOG(33, 29) = "Accessories are not useable                              : "
        MDIALOG(33, 30) = "FREI"
        MDIALOG(33, 31) = "CLICK right mouse button = Materials are transferred into the data-entry field and can be changed"
        MDIALOG(33, 32) = "Use materials enterd manually"
        MDIALOG(33, 33) = "There was no material code entered."
        MDIALOG(33, 34) = "Material code"

        MDIALOG(33, 35) = "Body"
        ' Key 36 reads Yoke here instead of Bonnet. Keys 38 to 40 are empty, so only three part
        ' captions are in use in this group.
        MDIALOG(33, 36) = "Yoke"
        MDIALOG(33, 37) = "Inlet nozzle"

        MDIALOG(33, 38) = ""
        MDIALOG(33, 39) = ""
        MDIALOG(33, 40) = ""

        MDIALOG(33, 41) = "Marker for material code"
        MDIALOG(33, 42) = "Final design was not completed."
        MDIALOG(33, 43) = "Input accessories number # has already been assigned as a standard accessory number."

        MDIALOG(33, 44) = "CLICK right mouse button = Accessories are transferred into data-entry field and can be changed"

        MDIALOG(33, 45) = "FREI"

        MDIALOG(33, 46) = "FREI"
        MDIALOG(33, 47) = "FREI"
        MDIALOG(33, 48) = "FREI"
        MDIALOG(33, 49) = "Special Product, Accessories are not useable, but are accepted : "
        MDIALOG(33, 50) = "Special Product"

        MDIALOG(33, 51) = "FREI"

        MDIALOG(33, 52) = "Special Product :"
        MDIALOG(33, 53) = "All data is displayed as permitted and selectable."
        MDIALOG(33, 54) = "Material code, accessories, seat, cap and flange."
        MDIALOG(33, 55) = "Manual changes to the valve description/ID or the dimensions"
        MDIALOG(33, 56) = "or the connection or in the construction have been made."
        MDIALOG(33, 57) = "If you have made changes that affect the materials,"
        MDIALOG(33, 58) = "you must make the material assignment manually."
        MDIALOG(33, 59) = "Before the special product feature is activated, the accessories must have been chosen."
        MDIALOG(33, 60) = "This is no longer possible after activation of the special product."
        MDIALOG(33, 61) = ""
        MDIALOG(33, 62) = "FREI"

        MDIALOG(33, 63) = "FREI"
        MDIALOG(33, 64) = "Special Product, material code is not useable, but is accepted anyway : "
        MDIALOG(33, 65) = "Special Product = Valve manually edited"
        MDIALOG(33, 66) = "Special Product, The following logical checks have not been done :"
        MDIALOG(33, 67) = "- Current inlet flange in combination with selected accessory is possible"
        MDIALOG(33, 68) = "- Current outlet flange in combination with selected accessory is possible"
        MDIALOG(33, 69) = "- Pressure range for seat"

        MDIALOG(33, 70) = ""
        MDIALOG(33, 71) = ""
        MDIALOG(33, 72) = ""
        MDIALOG(33, 73) = ""

        MDIALOG(33, 100) = "FREI"
        MDIALOG(33, 101) = "FREI"
        ' Keys 102 to 106 exist only in this group. Keys 100 and 101 hold FREI.
        MDIALOG(33, 102) = "Fail Safe Status"
        MDIALOG(33, 103) = "Pneumatic"
        MDIALOG(33, 104) = "Compressed air supply"
        MDIALOG(33, 105) = "Lifting above set pressure"
        MDIALOG(33, 106) = "There was no pneumatics are calculated. Therefore, the largest pneumatic is selected from the list."

        ' 34 = Auswahlbox 34
        MDIALOG(34, 1) = "S-Series (DIN)"
        MDIALOG(34, 2) = "Piece"
        MDIALOG(34, 3) = "Seat is not possible, temperature too high or too low    : "
        MDIALOG(34, 4) = "FREI"
        MDIALOG(34, 5) = "Adjusting blowdown to XX%"
        MDIALOG(34, 6) = "Blowdown <= XX%"
        MDIALOG(34, 7) = "Valve WITH adjusting ring"
        MDIALOG(34, 8) = "Valve WITHOUT adjusting ring"
        MDIALOG(34, 9) = "Orifice = "
        MDIALOG(34, 10) = "Selected Valve"
        ' Key 11 mixes two languages in one text. It is stored as it is.
        MDIALOG(34, 11) = "to define/noch festzulegen"
        MDIALOG(34, 12) = "Construction = "
        MDIALOG(34, 13) = "Orifice Area = "
        MDIALOG(34, 14) = "Seat"
        MDIALOG(34, 15) = "Cap"
        MDIALOG(34, 16) = "Inlet flange"
        MDIALOG(34, 17) = "Pressure Class = "
        MDIALOG(34, 18) = "Valve Series = "
        MDIALOG(34, 19) = "Marker for Adjusting ring (R=Valve WITH adjusting ring)"
        MDIALOG(34, 20) = "Material code"
        MDIALOG(34, 21) = "Accessories"
        MDIALOG(34, 22) = "Reading and evaluating the valve database"
        MDIALOG(34, 23) = "No material code has been selected."
        MDIALOG(34, 24) = "Do you want to continue?"
        MDIALOG(34, 25) = "Material code for this construction can not used (Bonnet): "
        MDIALOG(34, 26) = "Material code has been tested and is not useable         : "
        MDIALOG(34, 27) = "Close Info"
        MDIALOG(34, 28) = "Display Information"
        MDIALOG(34, 29) = "Accessories are not useable                              : "

        MDIALOG(34, 31) = "CLICK right mouse button = Materials are transferred into the data-entry field and can be changed"
        MDIALOG(34, 32) = "Use materials enterd manually"
        MDIALOG(34, 33) = "There was no material code entered."
        MDIALOG(34, 34) = "Material code"
        MDIALOG(34, 35) = "Body"
        MDIALOG(34, 36) = "Bonnet"
        MDIALOG(34, 37) = "Inlet nozzle"
        MDIALOG(34, 38) = "Disc"
        MDIALOG(34, 39) = "Bellows"
        MDIALOG(34, 40) = "Spring"
        MDIALOG(34, 41) = "Marker for material code"
        MDIALOG(34, 42) = "Final design was not completed."
        MDIALOG(34, 43) = "Input accessories number # has already been assigned as a standard accessory number."
        MDIALOG(34, 44) = "CLICK right mouse button = Accessories are transferred into data-entry field and can be changed"
        MDIALOG(34, 45) = "FREI"
        MDIALOG(34, 46) = "FREI"
        MDIALOG(34, 47) = "FREI"
        MDIALOG(34, 48) = "FREI"
        MDIALOG(34, 49) = "Special Product, Accessories are not useable, but are accepted : "
        MDIALOG(34, 50) = "Special Product"
        MDIALOG(34, 51) = "Bellows in special design required."
        MDIALOG(34, 52) = "Special Product :"
        MDIALOG(34, 53) = "All data is displayed as permitted and selectable."
        MDIALOG(34, 54) = "Material code, accessories, seat, cap and flange."
        MDIALOG(34, 55) = "Manual changes to the valve description/ID or the dimensions"
        MDIALOG(34, 56) = "or the connection or in the construction have been made."
        MDIALOG(34, 57) = "If you have made changes that affect the materials,"
        MDIALOG(34, 58) = "you must make the material assignment manually."
        MDIALOG(34, 59) = "Before the special product feature is activated, the accessories must have been chosen."
        MDIALOG(34, 60) = "This is no longer possible after activation of the special product."
        MDIALOG(34, 61) = ""
        MDIALOG(34, 62) = "WARNING"
        MDIALOG(34, 63) = "For a pressure above 150 bar, the O-ring could be destroyed upon valve operation."

        MDIALOG(34, 64) = "Special Product, material code is not useable, but is accepted anyway : "
        MDIALOG(34, 65) = "Special Product = Valve manually edited"

        MDIALOG(34, 66) = "Special Product, The following logical checks have not been done :"
        MDIALOG(34, 67) = "- Current inlet flange in combination with selected accessory is possible"
        MDIALOG(34, 68) = "- Current outlet flange in combination with selected accessory is possible"
        MDIALOG(34, 69) = "- Pressure range for seat"

        MDIALOG(34, 70) = ""
        MDIALOG(34, 71) = ""
        MDIALOG(34, 72) = ""
        MDIALOG(34, 73) = ""
        MDIALOG(34, 100) = "Pressure reducing factors for Bellows # material does not exist."
        MDIALOG(34, 101) = "In manual material input, bellow reducing is not made"

        ' 35 = Auswahlbox 35
        MDIALOG(35, 1) = "EXCEL-Output , BABSY32 Safety Valves"
        MDIALOG(35, 2) = "The following error occurred."
        MDIALOG(35, 3) = "Error"
        ' Keys 4 and 5 hold the Yes and No button captions for this dialog.
        MDIALOG(35, 4) = "Yes"
        MDIALOG(35, 5) = "No"
        MDIALOG(35, 6) = "To list creation module must be marked."
        MDIALOG(35, 7) = "Excel template is not available."
        MDIALOG(35, 8) = "INFO"
        MDIALOG(35, 9) = "EXCEL result lists have been created successfully"



        ' The column headings run in a fixed order from key 10. Repeated words are kept under
        ' separate keys so that each column has its own entry.
        MDIALOG(35, 10) = "Data file"
        MDIALOG(35, 11) = "Tag number"
        MDIALOG(35, 12) = "Modul designation"
        MDIALOG(35, 13) = "Valve description/ID"
        MDIALOG(35, 14) = "Piece"
        MDIALOG(35, 15) = "Specification"
        MDIALOG(35, 16) = "Code"
        MDIALOG(35, 17) = "Connection"
        MDIALOG(35, 18) = "Bonnet/Adjusting ring"

        MDIALOG(35, 19) = "Fluid"
        MDIALOG(35, 20) = "Fluid condition"
        MDIALOG(35, 21) = "Molecular weight"
        ' Keys 22 and 27 both read Specific gravity, and keys 45 and 50 both read Coeff. of
        ' discharge.
        MDIALOG(35, 22) = "Specific gravity"
        MDIALOG(35, 23) = "Isentropic coefficient"
        MDIALOG(35, 24) = "Compressibility factor"
        MDIALOG(35, 25) = "Steam fraction"
        MDIALOG(35, 26) = "Density"
        MDIALOG(35, 27) = "Specific gravity"
        MDIALOG(35, 28) = "Viscosity"
        MDIALOG(35, 29) = "Design pressure inlet"
        MDIALOG(35, 30) = "Design temperature inlet"
        MDIALOG(35, 31) = "Design pressure outlet"
        MDIALOG(35, 32) = "Design temperature outlet"
        MDIALOG(35, 33) = "Temperature"
        MDIALOG(35, 34) = "Required mass-flow"
        MDIALOG(35, 35) = "Required volume-flow"
        MDIALOG(35, 36) = "Set pressure"
        MDIALOG(35, 37) = "Cold diff. test pressure"
        MDIALOG(35, 38) = "Const. superimposed back pressure"
        MDIALOG(35, 39) = "Var. superimposed back pressure"
        MDIALOG(35, 40) = "Excess pressure"
        MDIALOG(35, 41) = "Adjusting blowdown"
        MDIALOG(35, 42) = "flow coeff."
        MDIALOG(35, 43) = "Required orifice area"
        MDIALOG(35, 44) = "Selected orifice area"
        MDIALOG(35, 45) = "Coeff. of discharge"
        ' Keys 46 to 49 are two identical pairs, calculated and actual capacity repeated.
        MDIALOG(35, 46) = "Calculated capacity"
        MDIALOG(35, 47) = "Actual capacity"
        MDIALOG(35, 48) = "Calculated capacity"
        MDIALOG(35, 49) = "Actual capacity"

        MDIALOG(35, 50) = "Coeff. of discharge"
        MDIALOG(35, 51) = "At % excess pressure"

        MDIALOG(35, 52) = "Max. head loss coeff. inlet"
        MDIALOG(35, 53) = "Lift limitation to"

        MDIALOG(35, 54) = "Orifice"
        MDIALOG(35, 55) = "Bellows"
        MDIALOG(35, 56) = "Cap"
        MDIALOG(35, 57) = "Seat"
        MDIALOG(35, 58) = "Assortment"
        MDIALOG(35, 59) = "Valve Type"

        MDIALOG(35, 60) = "Pipe diameter inlet"
        MDIALOG(35, 61) = "Pipe diameter outlet"
        MDIALOG(35, 62) = "Head loss coeff. inlet"
        MDIALOG(35, 63) = "Head loss coeff. outlet"


        ' Keys 64 to 70 describe the inlet pipe and 71 to 77 the outlet pipe in the same order.
        ' Keys 64 and 71 carry no side suffix.
        MDIALOG(35, 64) = "Length of straight pipe"
        MDIALOG(35, 65) = "Vessel connection Inlet"
        MDIALOG(35, 66) = "Number of 45° bends inlet"
        MDIALOG(35, 67) = "Number of 90° bends inlet"
        MDIALOG(35, 68) = "Number of Y-pipes inlet"
        MDIALOG(35, 69) = "Number of T-pieces 90° inlet"
        MDIALOG(35, 70) = "Additional fittings inlet"

        MDIALOG(35, 71) = "Length of straight pipe"
        MDIALOG(35, 72) = "Vessel connection outlet"
        MDIALOG(35, 73) = "Number of 45° bends outlet"
        MDIALOG(35, 74) = "Number of 90° bends outlet"
        MDIALOG(35, 75) = "Number of Y-pipes outlet"
        MDIALOG(35, 76) = "Number of T-pieces 90° outlet"
        MDIALOG(35, 77) = "Additional fittings outlet"

        MDIALOG(35, 78) = "Pressure loss at inlet"
        MDIALOG(35, 79) = "Pressure loss info"
        MDIALOG(35, 80) = "Max. Head loss coeff. inlet"
        MDIALOG(35, 81) = "Head loss coeff. info"
        MDIALOG(35, 82) = "max. LE/DE inlet"
        MDIALOG(35, 83) = "max. LE inlet"

        MDIALOG(35, 84) = "Excess pressure at inlet"
        MDIALOG(35, 85) = "Excess pressure at outlet"
        MDIALOG(35, 86) = "Reaction force inlet"
        MDIALOG(35, 87) = "Reaction force outlet"

        MDIALOG(35, 88) = "Connection Inlet"
        MDIALOG(35, 89) = "Nominal diameter inlet"
        MDIALOG(35, 90) = "Class inlet"
        MDIALOG(35, 91) = "Flange design inlet"
        MDIALOG(35, 92) = "Connection outlet"
        MDIALOG(35, 93) = "Nominal diameter outlet"
        MDIALOG(35, 94) = "Class outlet"
        MDIALOG(35, 95) = "Flange design Outlet"
        MDIALOG(35, 96) = "Thread inlet"
        MDIALOG(35, 97) = "Thread outlet"

        MDIALOG(35, 98) = "Material code"
        MDIALOG(35, 99) = "Body"
        MDIALOG(35, 100) = "Bonnet"
        MDIALOG(35, 101) = "Inlet nozzle"
        MDIALOG(35, 102) = "Disc"
        MDIALOG(35, 103) = "Bellows"
        MDIALOG(35, 104) = "Spring"
        MDIALOG(35, 105) = "Inlet flange"
        MDIALOG(35, 106) = "Inlet threaded connection"
        MDIALOG(35, 107) = "Outlet flange"
        MDIALOG(35, 108) = "Outlet threaded connection"
        MDIALOG(35, 109) = "Disc holder"

        ' Keys 110 to 119 alternate units: even keys are the inch or pound headings, odd keys the
        ' mm or kg headings. Key 112 is B in inch and key 113 is B in mm.
        MDIALOG(35, 110) = "Dimension A inch"
        MDIALOG(35, 111) = "Dimension A mm"
        MDIALOG(35, 112) = "Dimension B inch"
        MDIALOG(35, 113) = "Dimension B mm"
        MDIALOG(35, 114) = "Dimension C inch"
        MDIALOG(35, 115) = "Dimension C mm"
        MDIALOG(35, 116) = "Dimension S inch"
        MDIALOG(35, 117) = "Dimension S mm"
        MDIALOG(35, 118) = "Weight lbs"
        MDIALOG(35, 119) = "Weight kg"
        MDIALOG(35, 120) = "Dimension H1"

        MDIALOG(35, 121) = "Calculated"
        MDIALOG(35, 122) = "Assortment"
        MDIALOG(35, 123) = "A effiktive"
        MDIALOG(35, 124) = "Ao required"
        MDIALOG(35, 125) = "Do required"

        ' Keys 126 to 131 hold digit strings, not numbers, so they compare and sort as text.
        MDIALOG(35, 126) = "115"
        MDIALOG(35, 127) = "116"
        MDIALOG(35, 128) = "117"
        MDIALOG(35, 129) = "118"
        MDIALOG(35, 130) = "119"
        MDIALOG(35, 131) = "120"

        ' Keys 200 to 204 are button and label texts. Keys 203 and 204 end in a colon and space.
        MDIALOG(35, 200) = "Select All"
        MDIALOG(35, 201) = "Delete All"
        MDIALOG(35, 202) = "Create result list"
        MDIALOG(35, 203) = "All data for valve series : "
        MDIALOG(35, 204) = "Current valve is : "

        ' Same header captions as group 1's keys 39 to 44, but in the order quote, plant,
        ' customer, enquiry, inspection, delivery date. The same second index therefore names
        ' different fields in the two groups.
        MDIALOG(35, 205) = "Quote / Job number"
        MDIALOG(35, 206) = "Plant / Project"
        MDIALOG(35, 207) = "Customer"
        MDIALOG(35, 208) = "Enquiry / Order number"
        MDIALOG(35, 209) = "Inspection"
        MDIALOG(35, 210) = "Delivery date"

        ' Keys 211 to 245 are cleared to empty each time this routine runs.
        MDIALOG(35, 211) = ""
        MDIALOG(35, 212) = ""
        MDIALOG(35, 213) = ""
        MDIALOG(35, 214) = ""
        MDIALOG(35, 215) = ""
        MDIALOG(35, 216) = ""
        MDIALOG(35, 217) = ""
        MDIALOG(35, 218) = ""
        MDIALOG(35, 219) = ""
        MDIALOG(35, 220) = ""
        MDIALOG(35, 221) = ""
        MDIALOG(35, 222) = ""
        MDIALOG(35, 223) = ""
        MDIALOG(35, 224) = ""
        MDIALOG(35, 225) = ""
        MDIALOG(35, 226) = ""
        MDIALOG(35, 227) = ""
        MDIALOG(35, 228) = ""
        MDIALOG(35, 229) = ""
        MDIALOG(35, 230) = ""
        MDIALOG(35, 231) = ""
        MDIALOG(35, 232) = ""
        MDIALOG(35, 233) = ""
        MDIALOG(35, 234) = ""
        MDIALOG(35, 235) = ""
        MDIALOG(35, 236) = ""
        MDIALOG(35, 237) = ""

        MDIALOG(35, 238) = ""
        MDIALOG(35, 239) = ""
        MDIALOG(35, 240) = ""
        MDIALOG(35, 241) = ""
        MDIALOG(35, 242) = ""
        MDIALOG(35, 243) = ""
        MDIALOG(35, 244) = ""
        MDIALOG(35, 245) = ""


        ' 39 = Auswahlbox 39
        MDIALOG(39, 1) = "VSE/VSR-Series"
        MDIALOG(39, 2) = "Piece"
        MDIALOG(39, 3) = "FREI"
        MDIALOG(39, 4) = "FREI"
        MDIALOG(39, 5) = "Adjusting blowdown to XX%"
        MDIALOG(39, 6) = "Blowdown <= XX%"
        MDIALOG(39, 7) = "Valve WITH adjusting ring"
        MDIALOG(39, 8) = "Valve WITHOUT adjusting ring"
        MDIALOG(39, 9) = "Orifice = "
        MDIALOG(39, 10) = "Selected valve"
        ' Key 11 holds a message here. Groups 9 and 30 use key 11 for a caption or FREI, and group
        ' 34 uses it for its mixed-language text.
        MDIALOG(39, 11) = "Chosen material code has not been mathmatically tested : "
        MDIALOG(39, 12) = "Construction = "
        MDIALOG(39, 13) = "Orifice Area  = "
        MDIALOG(39, 14) = "FREI"
        MDIALOG(39, 15) = "FREI"
        MDIALOG(39, 16) = "FREI"
        MDIALOG(39, 17) = "Pressure class at the inlet"
        MDIALOG(39, 18) = "Valve series (intern) = "
        ' This caption names two marker letters, where groups 9 and 34 each name one.
        MDIALOG(39, 19) = "Marker for adjusting ring (E=Valve WITHOUT adjusting ring , R=Valve WITH adjusting ring)"
        MDIALOG(39, 20) = "Material code"
        MDIALOG(39, 21) = "Accessories"
        MDIALOG(39, 22) = "Reading and evaluating the valve database"
        MDIALOG(39, 23) = "No material code selected."
        MDIALOG(39, 24) = "Do you want to continue?"
        MDIALOG(39, 25) = "Material code for this construction cannot be used (Bonnet): "
        MDIALOG(39, 26) = "Material code has been tested and is not useable           : "
        MDIALOG(39, 27) = "Close info"
        MDIALOG(39, 28) = "Display information"
        MDIALOG(39, 29) = "FREI"
        MDIALOG(39, 30) = "FREI"

        MDIALOG(39, 31) = "CLICK right mouse button = Materials are transferred to the data-entry field and can be changed"
        MDIALOG(39, 32) = "Use material entered manually"
        MDIALOG(39, 33) = "There was no material code entered."
        MDIALOG(39, 34) = "Material code"
        MDIALOG(39, 35) = "Body"
        MDIALOG(39, 36) = "Bonnet"
        MDIALOG(39, 37) = "Inlet nozzle"
        MDIALOG(39, 38) = "Disc"
        MDIALOG(39, 39) = "Bellows"
        MDIALOG(39, 40) = "Spring"
        MDIALOG(39, 41) = "Marker for material code"
        MDIALOG(39, 42) = "Final design has not been completed."
        MDIALOG(39, 43) = "Input accessories number # has already been assigned as a standard accessory number."

        MDIALOG(39, 44) = "CLICK right mouse button = Accessories are transferred in data-entry fields and can be changed"
        MDIALOG(39, 45) = "Inlet flange"
        MDIALOG(39, 46) = "Inlet threaded connection"
        MDIALOG(39, 47) = "Outlet flange"
        MDIALOG(39, 48) = "Outlet threaded connection"

        MDIALOG(39, 49) = "Special Product, Accessories are not useable, but are accepted : "
        MDIALOG(39, 50) = "Special Product"

        MDIALOG(39, 51) = "Bellows in special design required."
        MDIALOG(39, 52) = "FREI"
        MDIALOG(39, 53) = "FREI"
        MDIALOG(39, 54) = "FREI"
        MDIALOG(39, 55) = "FREI"
        MDIALOG(39, 56) = "FREI"
        MDIALOG(39, 57) = "FREI"
        MDIALOG(39, 58) = "FREI"
        MDIALOG(39, 59) = "FREI"
        MDIALOG(39, 60) = "FREI"
        MDIALOG(39, 61) = "FREI"
        MDIALOG(39, 62) = "FREI"
        MDIALOG(39, 63) = "FREI"
        MDIALOG(39, 64) = "Special Product, Material code is not useable, but is accepted : "
        MDIALOG(39, 65) = "Special Product = Valve manually edited"
        MDIALOG(39, 66) = "FREI"
        MDIALOG(39, 67) = "FREI"
        MDIALOG(39, 68) = "FREI"
        MDIALOG(39, 69) = "FREI"
        MDIALOG(39, 70) = "FREI"
        MDIALOG(39, 71) = "FREI"
        MDIALOG(39, 72) = "FREI"
        MDIALOG(39, 73) = "FREI"

        ' Keys 100 and 101 match those of groups 9, 30 and 34.
        MDIALOG(39, 100) = "Pressure reducing factors for Bellows # material does not exist."
        MDIALOG(39, 101) = "In manual material input bellow reducing is not made"



        '--------------------------------------------------------------------
        '--Info

        '28 = Info 28 Dialog zu Back Pressure Calculation
        'Back Pressure Calculation (Schweizer)
        info28dialog(1, 0) = "Caculation method acc. 'Schweizer Verein für Druckbehälterüberwachung'."
        ' Each method gets exactly five lines, second index 0 to 4, and unused lines are set to
        ' empty. The first index 1 to 5 matches the trailing codes 01 to 05 of MDIALOG(28, 20) to
        ' MDIALOG(28, 24).
        info28dialog(1, 1) = "(SVDB) Vorschrift 602 Rev. 01.1982 Kapitel 14.3.3.2"
        info28dialog(1, 2) = ""
        info28dialog(1, 3) = ""
        info28dialog(1, 4) = ""

        'Back Pressure Calculation (API 520)
        info28dialog(2, 0) = "API 520 vom 03.1993"
        ' Row 2 has only its heading line. Its other four lines are cleared.
        info28dialog(2, 1) = ""
        info28dialog(2, 2) = ""
        info28dialog(2, 3) = ""
        info28dialog(2, 4) = ""


        'Back Pressure Calculation (API 520 Omega)
        info28dialog(3, 0) = "Caculation method acc. 'API Standard 520'."
        info28dialog(3, 1) = "(API 520)Seventh Edition January 2000 Chapter D.2.2"
        info28dialog(3, 2) = "Also known as Omega-Method."
        info28dialog(3, 3) = ""
        info28dialog(3, 4) = ""


        'Back Pressure Calculation (VdTÜV 100/2)
        info28dialog(4, 0) = "Caculation method acc. 'Verband der Technischen Überwachungs-Vereine'."
        info28dialog(4, 1) = "(VdTÜV) Merkblatt 100/2 07.1998"
        info28dialog(4, 2) = "Method only used for Saturated Condition."
        info28dialog(4, 3) = "Used for set pressure 4 to 150 bar abs."
        info28dialog(4, 4) = ""

        'Back Pressure Calculation (ASME VIII)
        info28dialog(5, 0) = "Caculation method acc. 'The American Society of Mechanical Engineers'."
        ' Row 5 uses three lines, like row 3. The routine ends after this row.
        info28dialog(5, 1) = "(ASME) Section VIII Appendix 11"
        info28dialog(5, 2) = "Method only used for Saturated Water."
        info28dialog(5, 3) = ""
        info28dialog(5, 4) = ""
    End Sub

End Module
