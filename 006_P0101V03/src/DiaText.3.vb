' Fills the shared MDIALOG text table with the English texts for this module's user interface.
' First index 0 holds form-wide tooltips, captions and messages. First index 1 holds data-sheet
' dialog texts, popup entries, bar-separated valve variant records and printout labels. The two
' module title globals are set first because MDIALOG(1, 1) is built from their current values
' later in the same call. The records 100 to 120 and 190 to 210 are assigned in full before four
' image fields are appended to them, so calling the Sub again rebuilds identical text instead of
' appending twice.
Partial Module DiaText

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its only effect is writing the two title globals and
    ''' the MDIALOG slots, so a slot read before this runs holds whatever was stored there earlier.
    ''' </summary>
    Sub DialogBelegenENG()

        ' An assignment that raises an error, for example an index outside MDIALOG's bounds, is
        ' skipped and execution continues with the next line, so one failing slot does not stop
        ' the remaining slots from being filled.
        On Error Resume Next

        ' Both titles must be assigned before MDIALOG(1, 1) is composed below, because that
        ' caption concatenates their values at that moment. Moving these two lines further down
        ' would embed the previous titles.
        Utility_ModulTitel = P0101V03EngTitel0
        Utility_ModulTitel1 = P0101V03EngTitel1

        '------- Guid formularweit --------------------------------------------------
        MDIALOG(0, 0) = "Click here to show a larger sketch for improved readability"
        ' Slot 0 above and slots 1 to 4 are form-wide tooltips and status captions. Row 0 is
        ' indexed by fixed numbers, so a text's index must not change while its wording can.
        MDIALOG(0, 1) = "Document"
        MDIALOG(0, 2) = "Status of calculation"
        ' The version text is concatenated once, when this Sub runs, so the tooltip shows the
        ' value Utility_ModulVersionKomplett held at that moment and does not follow later changes
        ' until the Sub is called again.
        MDIALOG(0, 3) = "Unique module designation , Version:" & Utility_ModulVersionKomplett
        MDIALOG(0, 4) = "T=Module was changed."
        ' Indexes 10 to 23 and 30 are toolbar and menu tooltips. Indexes 5 to 9 and 24 to 29 are
        ' not assigned here, so those slots keep whatever they held before this call.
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
        MDIALOG(0, 30) = "FAQ and background information (know database)"

        '------- Berechnung ----------------------------------------------------------------    
        MDIALOG(0, 100) = "Berechnungsdaten konnen nicht ermittelt werden."
        ' Slot 98 is written after slot 100 in the source. The order is irrelevant because each
        ' index is a separate slot; both are calculation-failure messages.
        MDIALOG(0, 98) = "Berechnung konnte nicht durchgeführt werden"

        '------- Menubezeichnungen zusätzlich benennen 200 - 299 ---------------------------
        MDIALOG(0, 200) = "Check Valve with welding end"
        ' Slots 200 to 202 label the three connection variants. The same three texts appear in
        ' field 4 of the variant records further down, paired there with the connection letters S,
        ' D and A.
        MDIALOG(0, 201) = "Check Valve with DIN-flange"
        MDIALOG(0, 202) = "Check Valve with ANSI-flange"

        ' Slots 203 to 206 label four actuator choices in the same order as popup entries 80 to
        ' 83. Each popup entry is a 24-character label, then 100 blanks from Space(100), then a
        ' bar and a four-digit code from 0000 to 0003. The bar is therefore character 125 and the
        ' code occupies characters 126 to 129.
        MDIALOG(0, 203) = "Actuator NORBRO"
        MDIALOG(0, 204) = "Actuator ELOMatic"
        MDIALOG(0, 205) = "Actuator FAHLKE"
        MDIALOG(0, 206) = "Actuator BETTIS"
        ' ChrW inserts the character by its Unicode code point, so this label does not depend on
        ' how the source bytes are decoded. MDIALOG(1, 340) at the end is built the same way.
        MDIALOG(0, 207) = "Zus" & ChrW(228) & "tzliche Berechnungsdaten"

        '------------------WORD-------------------------------
        MDIALOG(0, 250) = "WORD printout"
        ' Slots 250 to 263 are the printout sheet selection texts. Slots 251 to 260 name ten
        ' selectable sheets and slot 261 is the help text shown with them.
        MDIALOG(0, 251) = "Data sheet 1"
        MDIALOG(0, 252) = "Data sheet 2"
        MDIALOG(0, 253) = "Diagram 'Open Angle'"
        MDIALOG(0, 254) = "Diagram 'Zeta'"

        MDIALOG(0, 255) = "Sheet 5"
        MDIALOG(0, 256) = "Sheet 6"
        MDIALOG(0, 257) = "Sheet 7"
        MDIALOG(0, 258) = "Sheet 8"
        MDIALOG(0, 259) = "Sheet 9"
        MDIALOG(0, 260) = "Sheet 10"
        ' Utility_NL separates the lines of this help. The doubled Utility_NL before "This
        ' selection" produces an empty line, giving six text lines in two paragraphs.
        MDIALOG(0, 261) = "By clicking the check boxes, you can choose the" & Utility_NL &
                          "sheets your WORD printout is to consist of." & Utility_NL &
                          "Per default, 'Sheet 1', 'Sheet 2' and 'Sheet 3' are chosen." & Utility_NL &
                          Utility_NL & "This selection remains valid until you change it." & Utility_NL &
                          "The saved selection will be used for creating the" & Utility_NL &
                          "WORD printout directly from Babsy32 as well."
        MDIALOG(0, 262) = ""
        MDIALOG(0, 263) = ""

        ' Slots 300 to 306 are used while the printout document is created. Slot 300 is a progress
        ' caption, slot 301 a heading, and slots 302 to 305 repeat the sheet names from 251 to 254
        ' with slightly different wording.
        MDIALOG(0, 300) = "Creating the Word document ..."
        MDIALOG(0, 301) = "Action"
        MDIALOG(0, 302) = "Data sheet 1"
        MDIALOG(0, 303) = "Data sheet 2"
        MDIALOG(0, 304) = "Diagram Open Angle"
        MDIALOG(0, 305) = "Diagram Zeta-Value"
        MDIALOG(0, 306) = ""

        '--------- Dialogboxen zusätzlich benennen mit 100-xxx in 100er Schritten -------
        '--------- Text muss unter UTF-8 gespeichert werden --------

        '------- Datenblatt -------------------------
        MDIALOG(1, 1) = Utility_ModulTitel & " [" & Utility_ModulTitel1 & "]"
        ' Slot 1 above joins the two titles as first title, a blank, then the second title in
        ' square brackets; with titles A and B it reads "A [B]". Field captions of the data sheet
        ' follow from here on.
        MDIALOG(1, 2) = "Project Description"
        MDIALOG(1, 3) = "Free text, e.g. name of some parts, ..."
        MDIALOG(1, 4) = "Plant"
        MDIALOG(1, 5) = "Result of the calculation :"

        MDIALOG(1, 6) = "Offer Number"
        MDIALOG(1, 7) = "Commission Number"
        MDIALOG(1, 8) = "Order Number"
        MDIALOG(1, 9) = "Turbine Number"

        MDIALOG(1, 10) = "Offer Position"
        MDIALOG(1, 11) = "Commission Position"

        MDIALOG(1, 12) = "Connection Material"
        MDIALOG(1, 13) = "Body Material"
        MDIALOG(1, 14) = "Welding End"

        MDIALOG(1, 15) = "Joint Form"
        MDIALOG(1, 16) = "Drain Connection [NxO]"

        MDIALOG(1, 17) = "Flange"
        ' Slots 18 to 21 name the types 803, 803 old series, 801 and 802. These numbers also start
        ' field 2 of the record blocks 100 to 120, 130 to 141, 160 to 161 and 190 to 210.
        MDIALOG(1, 18) = "Type 803"
        MDIALOG(1, 19) = "Type 803 (Old Series)"
        MDIALOG(1, 20) = "Type 801"
        MDIALOG(1, 21) = "Type 802"
        MDIALOG(1, 22) = "Valve typ/Project data"
        MDIALOG(1, 23) = "Operating Data"
        MDIALOG(1, 24) = "Dimensions and weights"

        MDIALOG(1, 25) = "Seat-ø"

        MDIALOG(1, 26) = "Actuator Brand"

        MDIALOG(1, 27) = "Inlet diameter [DN]"
        MDIALOG(1, 28) = "Operating Pressure [pb]"
        MDIALOG(1, 29) = "Operating Temp. [tb]"
        MDIALOG(1, 30) = "Flow Capacity [qm]"
        ' Slots 31/32 and 33/34 are separate pairs with near-identical captions, so editing one
        ' pair's wording leaves the other pair unchanged.
        MDIALOG(1, 31) = "Dessign Pressure [pa]"
        MDIALOG(1, 32) = "Dessign Temperature [ta]"
        MDIALOG(1, 33) = "Dessign Pressutre [pa]"
        MDIALOG(1, 34) = "Dessign Temperature [ta]"
        MDIALOG(1, 35) = "Service Data"

        MDIALOG(1, 36) = "Design Data (max. Long Term)"
        MDIALOG(1, 37) = "Design  Data (max. Short Term)"
        MDIALOG(1, 38) = "Turbine overload"

        MDIALOG(1, 39) = "Design Data"
        MDIALOG(1, 40) = "Permitted Loads / Termal Expansion "
        MDIALOG(1, 41) = "Drain Connection Material"
        MDIALOG(1, 42) = "Calculation Method"
        MDIALOG(1, 43) = "Cydania"
        MDIALOG(1, 44) = "Welvenor measurement data"

        ' Utility_NL splits this message after the first sentence, so it shows as two lines.
        MDIALOG(1, 45) = "Medium is WATER." & Utility_NL & "No check valve can be designed."
        MDIALOG(1, 46) = "A check valve must be designed before the dimensions and weights can be changed."

        ' Slots 47 to 49 and 65 to 67 are short group captions; slots 49 and 67 carry the same
        ' word under different indexes.
        MDIALOG(1, 47) = "Type"
        MDIALOG(1, 48) = "Actuator"
        MDIALOG(1, 49) = "Connection"

        MDIALOG(1, 50) = "Measuring Transmitter"
        ' Slots 51 and 52 form one warning pair: the first states the condition and the second
        ' says what the printout shows instead.
        MDIALOG(1, 51) = "Opening angle is greater than 60 ° (degrees)"
        MDIALOG(1, 52) = "On the printout, 60 (degrees) is displayed"

        MDIALOG(1, 53) = "WORD-printout for the swing check valves Type 803 (old series) is not available." & Utility_NL &
                         "This type is only present for recalculation purposes."

        MDIALOG(1, 54) = "CLICK = Activate/Deactivate the function to change the dimensions and weights"
        MDIALOG(1, 55) = "Change dimensions and weight"

        ' Slots 56 and 57 caption the two weight values, with and without actuator. Slots 46 and
        ' 58 are the messages that refuse dimension editing, with slots 54 and 55 as the toggle
        ' texts.
        MDIALOG(1, 56) = "Weight with Actuator"
        MDIALOG(1, 57) = "Weight without Actuator"

        MDIALOG(1, 58) = "Functions to change the dimension and weights for Type 803 (old series) are not available."

        MDIALOG(1, 59) = "CLICK = inserts the material into the data-entry field"

        ' Slots 60 and 62 are each built from two literals joined across a line continuation, so
        ' each ends up as a single line with one blank at the join. The text "10.000" uses a dot
        ' as digit grouping.
        MDIALOG(1, 60) = "Turbine idle run allowed for max. 15 hours for each incident. Max. 80 h/year " &
                         "and max 10.000 hours in the lifetime of the turbine."

        MDIALOG(1, 61) = "1000 Hours"

        MDIALOG(1, 62) = "In case of Turbine trip up to the response of the safety valves " &
                         "allowed at individual incidents up to 1 min during 1% of the lifetime."

        ' Slots 63, 64 and 68 are messages for a missing valve selection or missing data for the
        ' chosen DN.
        MDIALOG(1, 63) = "Check Valve-DN and selected actuator are not provided."

        MDIALOG(1, 64) = "No valve selected."
        MDIALOG(1, 65) = "Project"
        MDIALOG(1, 66) = "Materials"
        MDIALOG(1, 67) = "Connection"
        MDIALOG(1, 68) = "Data for the selected DN are not available"

        ' Slots 69 to 79 hold one help text split one line per slot. The sentence in slot 71
        ' continues in slot 72, so these slots must stay contiguous and in this order.
        MDIALOG(1, 69) = "The dimensions and weights for the check valve designed can be changed here."
        MDIALOG(1, 70) = "On the printout the original data will then be replaced by the changed data."
        MDIALOG(1, 71) = "The changed dimensions and weights will be used for the designe of each check valve ,"
        MDIALOG(1, 72) = "until the checkmark has been removed from the checkbox."
        MDIALOG(1, 73) = ""
        ' Slot 74 is the heading for the tip in slots 75 and 76. Slots 78 and 79 repeat the
        ' deletion warning that slots 325 and 326 give for the load-case fields.
        MDIALOG(1, 74) = "Tip"
        MDIALOG(1, 75) = "If the same dimensions and weights are continuously changed for the same check valve design"
        MDIALOG(1, 76) = "then this check valve should be added to the standard database (Standard/TO-Blatt)."
        MDIALOG(1, 77) = ""
        MDIALOG(1, 78) = "When a data-entry field or checkbox is activated/deactivated,"
        MDIALOG(1, 79) = "an existing check valve design will be deleted."

        '------- Popupmenu -------------------------
        '---------- Norbro ---------------
        MDIALOG(1, 80) = "Norbro                  " & Space(100) & "|0000"

        '---------- Elomatic --------------
        MDIALOG(1, 81) = "ELOmatic                " & Space(100) & "|0001"

        '---------- Fahlke ---------------
        MDIALOG(1, 82) = "Fahlke                  " & Space(100) & "|0002"

        '---------- Bettis ---------------
        MDIALOG(1, 83) = "Bettis                  " & Space(100) & "|0003"

        '------- Kleine Bilder -------------------------
        MDIALOG(1, 93) = "Incluctive transmitter LEFT, view in the direction of inlet"
        ' Slots 93 to 99 describe small orientation pictures. Slots 96 to 99 (actuator left or
        ' right, alone or with a transmitter opposite) are the same four left/right combinations
        ' the variant records below encode as 001 to 004 in field 8.
        MDIALOG(1, 94) = "Incluctive transmitter RIGHT, view in the direction of inlet"

        MDIALOG(1, 95) = ""

        MDIALOG(1, 96) = "Actuator LEFT, view in the direction of inlet"
        MDIALOG(1, 97) = "Actuator LEFT and incluctive transmitter RIGHT, view in the direction of inlet"
        MDIALOG(1, 98) = "Actuator RIGHT, view in the direction of inlet"
        MDIALOG(1, 99) = "Actuator RIGHT and incluctive transmitter LEFT, view in the direction of inlet"

        '------------------- ohne Antrieb --------------------------------------   (BAUREIHE 803)
        MDIALOG(1, 100) = "J|803-330   |without Actuator    |welding end    |               |0001|Swing Check Valve   |000|P0101V03_n803_m1.png  |S|N|N|R|" _
                        & "P0101V03_n803_m1.png  |P0101V03_n803_m1.png  |P0101V03_n803_m1.png  "

        ' Slots 100 to 120 each hold one bar-separated record for a type 803 variant. Before the
        ' appends further down, each record has 16 fields: a J or N flag, type number, actuator
        ' text, connection text, TGS text, sequence number 0001 to 0021, valve kind text and a
        ' three-digit code. These are followed by an image name, connection letter S/D/A, actuator
        ' letter N/L/R, TGS side letter N/L/R, the letter R and three image names. Text fields are
        ' padded with blanks to fixed widths, for example "welding end" plus four blanks makes 15
        ' characters.
        MDIALOG(1, 101) = "J|803-331L  |without Actuator    |welding end    |TGS 40, left   |0002|Swing Check Valve   |006|P0101V03_n803_m6.png  |S|N|L|R|" _
                        & "P0101V03_n803_m6.png  |P0101V03_n803_m6.png  |P0101V03_n803_m6.png  "

        MDIALOG(1, 102) = "J|803-331R  |without Actuator    |welding end    |TGS 40, right  |0003|Swing Check Valve   |005|P0101V03_n803_m3.png  |S|N|R|R|" _
                        & "P0101V03_n803_m3.png  |P0101V03_n803_m3.png  |P0101V03_n803_m3.png  "

        ' In this block field 1 is J exactly for the welding-end records, those with S in field
        ' 10, and N for all flange records.
        MDIALOG(1, 103) = "N|803-330   |without Actuator    |DIN-flange     |               |0004|Swing Check Valve   |000|P0101V03_n803_m1_d.png|D|N|N|R|" _
                        & "P0101V03_n803_m1_d.png|P0101V03_n803_m1_d.png|P0101V03_n803_m1_d.png"

        ' Field 8 follows from fields 11 and 12. The pairs map as N,N to 000; L,N to 001; L,R to
        ' 002; R,N to 003; R,L to 004; N,R to 005; and N,L to 006. This record has N and L, hence
        ' 006.
        MDIALOG(1, 104) = "N|803-331L  |without Actuator    |DIN-flange     |TGS 40, left   |0005|Swing Check Valve   |006|P0101V03_n803_m6_d.png|D|N|L|R|" _
                        & "P0101V03_n803_m6_d.png|P0101V03_n803_m6_d.png|P0101V03_n803_m6_d.png"

        MDIALOG(1, 105) = "N|803-331R  |without Actuator    |DIN-flange     |TGS 40, right  |0006|Swing Check Valve   |005|P0101V03_n803_m3_d.png|D|N|R|R|" _
                        & "P0101V03_n803_m3_d.png|P0101V03_n803_m3_d.png|P0101V03_n803_m3_d.png"

        ' Each DIN or ANSI record repeats the welding-end record of the same variant. It differs
        ' only in the connection text, the letter D or A in field 10, the sequence number, the
        ' flag and the _d or _a suffix on every image name.
        MDIALOG(1, 106) = "N|803-330   |without Actuator    |ANSI-flange    |               |0007|Swing Check Valve   |000|P0101V03_n803_m1_a.png|A|N|N|R|" _
                        & "P0101V03_n803_m1_a.png|P0101V03_n803_m1_a.png|P0101V03_n803_m1_a.png"

        MDIALOG(1, 107) = "N|803-331L  |without Actuator    |ANSI-flange    |TGS 40, left   |0008|Swing Check Valve   |006|P0101V03_n803_m6_a.png|A|N|L|R|" _
                        & "P0101V03_n803_m6_a.png|P0101V03_n803_m6_a.png|P0101V03_n803_m6_a.png"

        MDIALOG(1, 108) = "N|803-331R  |without Actuator    |ANSI-flange    |TGS 40, right  |0009|Swing Check Valve   |005|P0101V03_n803_m3_a.png|A|N|R|R|" _
                        & "P0101V03_n803_m3_a.png|P0101V03_n803_m3_a.png|P0101V03_n803_m3_a.png"

        '------------------- mit Antrieb - Stellung triebwerk links --------------------------------------         (BAUREIHE 803)
        MDIALOG(1, 109) = "J|803-332L  |Actuator, left      |welding end    |               |0010|Swing Check Valve   |001|P0101V03_n803_m2.png  |S|L|N|R|" _
                        & "P0101V03_n803_m2.png  |P0101V03_n803_m2.png  |P0101V03_n803_m2.png  "

        ' With the actuator on the left, the TGS text names no side, but the side letter in field
        ' 12 is R, opposite the actuator. The actuator-right records carry L there instead.
        MDIALOG(1, 110) = "J|803-333LR |Actuator, left      |welding end    |TGS 40         |0011|Swing Check Valve   |002|P0101V03_n803_m4.png  |S|L|R|R|" _
                        & "P0101V03_n803_m4.png  |P0101V03_n803_m4.png  |P0101V03_n803_m4.png  "

        MDIALOG(1, 111) = "N|803-332L  |Actuator, left      |DIN-flange     |               |0012|Swing Check Valve   |001|P0101V03_n803_m2_d.png|D|L|N|R|" _
                        & "P0101V03_n803_m2_d.png|P0101V03_n803_m2_d.png|P0101V03_n803_m2_d.png"

        MDIALOG(1, 112) = "N|803-333LR |Actuator, left      |DIN-flange     |TGS 40         |0013|Swing Check Valve   |002|P0101V03_n803_m4_d.png|D|L|R|R|" _
                        & "P0101V03_n803_m4_d.png|P0101V03_n803_m4_d.png|P0101V03_n803_m4_d.png"

        MDIALOG(1, 113) = "N|803-332L  |Actuator, left      |ANSI-flange    |               |0014|Swing Check Valve   |001|P0101V03_n803_m2_a.png|A|L|N|R|" _
                        & "P0101V03_n803_m2_a.png|P0101V03_n803_m2_a.png|P0101V03_n803_m2_a.png"

        MDIALOG(1, 114) = "N|803-333LR |Actuator, left      |ANSI-flange    |TGS 40         |0015|Swing Check Valve   |002|P0101V03_n803_m4_a.png|A|L|R|R|" _
                        & "P0101V03_n803_m4_a.png|P0101V03_n803_m4_a.png|P0101V03_n803_m4_a.png"

        '------------------- mit Antrieb - Stellung triebwerk rechts --------------------------------------       (BAUREIHE 803)
        MDIALOG(1, 115) = "J|803-332R  |Actuator, right     |welding end    |               |0016|Swing Check Valve   |003|P0101V03_n803_m5.png  |S|R|N|R|" _
                        & "P0101V03_n803_m5.png  |P0101V03_n803_m5.png  |P0101V03_n803_m5.png  "

        MDIALOG(1, 116) = "J|803-333RL |Actuator, right     |welding end    |TGS 40         |0017|Swing Check Valve   |004|P0101V03_n803_m7.png  |S|R|L|R|" _
                        & "P0101V03_n803_m7.png  |P0101V03_n803_m7.png  |P0101V03_n803_m7.png  "

        MDIALOG(1, 117) = "N|803-332R  |Actuator, right     |DIN-flange     |               |0018|Swing Check Valve   |003|P0101V03_n803_m5_d.png|D|R|N|R|" _
                        & "P0101V03_n803_m5_d.png|P0101V03_n803_m5_d.png|P0101V03_n803_m5_d.png"

        MDIALOG(1, 118) = "N|803-333RL |Actuator, right     |DIN-flange     |TGS 40         |0019|Swing Check Valve   |004|P0101V03_n803_m7_d.png|D|R|L|R|" _
                        & "P0101V03_n803_m7_d.png|P0101V03_n803_m7_d.png|P0101V03_n803_m7_d.png"

        MDIALOG(1, 119) = "N|803-332R  |Actuator, right     |ANSI-flange    |               |0020|Swing Check Valve   |003|P0101V03_n803_m5_a.png|A|R|N|R|" _
                        & "P0101V03_n803_m5_a.png|P0101V03_n803_m5_a.png|P0101V03_n803_m5_a.png"

        MDIALOG(1, 120) = "N|803-333RL |Actuator, right     |ANSI-flange    |TGS 40         |0021|Swing Check Valve   |004|P0101V03_n803_m7_a.png|A|R|L|R|" _
                        & "P0101V03_n803_m7_a.png|P0101V03_n803_m7_a.png|P0101V03_n803_m7_a.png"

        ' These appends must run after all base records are assigned, because each one
        ' concatenates onto the slot's current value. Run earlier, the later base assignment would
        ' overwrite the appended fields. Afterwards each record 100 to 120 has 20 fields.
        MDIALOG(1, 100) = MDIALOG(1, 100) & "|P0101V03_n803_m11.png  |P0101V03_n803_m11.png  |P0101V03_n803_m11.png  |P0101V03_n803_m11.png  "
        MDIALOG(1, 101) = MDIALOG(1, 101) & "|P0101V03_n803_m16.png  |P0101V03_n803_m16.png  |P0101V03_n803_m16.png  |P0101V03_n803_m16.png  "
        ' Each appended name is the base image number of field 9 prefixed with 1, keeping any _d
        ' or _a suffix. For example, slot 102 has base m3 and receives four copies of m13.
        MDIALOG(1, 102) = MDIALOG(1, 102) & "|P0101V03_n803_m13.png  |P0101V03_n803_m13.png  |P0101V03_n803_m13.png  |P0101V03_n803_m13.png  "
        MDIALOG(1, 103) = MDIALOG(1, 103) & "|P0101V03_n803_m11_d.png|P0101V03_n803_m11_d.png|P0101V03_n803_m11_d.png|P0101V03_n803_m11_d.png"
        MDIALOG(1, 104) = MDIALOG(1, 104) & "|P0101V03_n803_m16_d.png|P0101V03_n803_m16_d.png|P0101V03_n803_m16_d.png|P0101V03_n803_m16_d.png"
        MDIALOG(1, 105) = MDIALOG(1, 105) & "|P0101V03_n803_m13_d.png|P0101V03_n803_m13_d.png|P0101V03_n803_m13_d.png|P0101V03_n803_m13_d.png"
        MDIALOG(1, 106) = MDIALOG(1, 106) & "|P0101V03_n803_m11_a.png|P0101V03_n803_m11_a.png|P0101V03_n803_m11_a.png|P0101V03_n803_m11_a.png"
        MDIALOG(1, 107) = MDIALOG(1, 107) & "|P0101V03_n803_m16_a.png|P0101V03_n803_m16_a.png|P0101V03_n803_m16_a.png|P0101V03_n803_m16_a.png"
        MDIALOG(1, 108) = MDIALOG(1, 108) & "|P0101V03_n803_m13_a.png|P0101V03_n803_m13_a.png|P0101V03_n803_m13_a.png|P0101V03_n803_m13_a.png"
        MDIALOG(1, 109) = MDIALOG(1, 109) & "|P0101V03_n803_m12.png  |P0101V03_n803_m12.png  |P0101V03_n803_m12.png  |P0101V03_n803_m12.png  "
        MDIALOG(1, 110) = MDIALOG(1, 110) & "|P0101V03_n803_m14.png  |P0101V03_n803_m14.png  |P0101V03_n803_m14.png  |P0101V03_n803_m14.png  "
        MDIALOG(1, 111) = MDIALOG(1, 111) & "|P0101V03_n803_m12_d.png|P0101V03_n803_m12_d.png|P0101V03_n803_m12_d.png|P0101V03_n803_m12_d.png"
        MDIALOG(1, 112) = MDIALOG(1, 112) & "|P0101V03_n803_m14_d.png|P0101V03_n803_m14_d.png|P0101V03_n803_m14_d.png|P0101V03_n803_m14_d.png"
        MDIALOG(1, 113) = MDIALOG(1, 113) & "|P0101V03_n803_m12_a.png|P0101V03_n803_m12_a.png|P0101V03_n803_m12_a.png|P0101V03_n803_m12_a.png"
        MDIALOG(1, 114) = MDIALOG(1, 114) & "|P0101V03_n803_m14_a.png|P0101V03_n803_m14_a.png|P0101V03_n803_m14_a.png|P0101V03_n803_m14_a.png"
        MDIALOG(1, 115) = MDIALOG(1, 115) & "|P0101V03_n803_m15.png  |P0101V03_n803_m15.png  |P0101V03_n803_m15.png  |P0101V03_n803_m15.png  "
        MDIALOG(1, 116) = MDIALOG(1, 116) & "|P0101V03_n803_m17.png  |P0101V03_n803_m17.png  |P0101V03_n803_m17.png  |P0101V03_n803_m17.png  "
        MDIALOG(1, 117) = MDIALOG(1, 117) & "|P0101V03_n803_m15_d.png|P0101V03_n803_m15_d.png|P0101V03_n803_m15_d.png|P0101V03_n803_m15_d.png"
        MDIALOG(1, 118) = MDIALOG(1, 118) & "|P0101V03_n803_m17_d.png|P0101V03_n803_m17_d.png|P0101V03_n803_m17_d.png|P0101V03_n803_m17_d.png"
        MDIALOG(1, 119) = MDIALOG(1, 119) & "|P0101V03_n803_m15_a.png|P0101V03_n803_m15_a.png|P0101V03_n803_m15_a.png|P0101V03_n803_m15_a.png"
        MDIALOG(1, 120) = MDIALOG(1, 120) & "|P0101V03_n803_m17_a.png|P0101V03_n803_m17_a.png|P0101V03_n803_m17_a.png|P0101V03_n803_m17_a.png"

        '********************
        '*** Baureihe 803 ***
        '*** Old Series  ***
        '------------------- Ohne Antrieb --------------------------------------       (BAUREIHE 803)
        MDIALOG(1, 130) = "J|803-331   |without Actuator    |welding end    |               |0001|Swing Check Valve   |000|P0101V03_a803_bild1.png |S|N|N|R|" _
                        & "P0101V03_a803_bild1.png|P0101V03_a803_bild1.png|P0101V03_a803_bild1.png"

        ' The old-series records 130 to 141 use the same 16-field layout, restart the sequence at
        ' 0001 to 0012, have J in every flag field and repeat one type number per actuator group.
        ' No fields are appended to them.
        MDIALOG(1, 131) = "J|803-331   |without Actuator    |welding end    |TGS 40, right  |0002|Swing Check Valve   |005|P0101V03_a803_bild3.png |S|N|R|R|" _
                        & "P0101V03_a803_bild3.png|P0101V03_a803_bild3.png|P0101V03_a803_bild3.png"

        MDIALOG(1, 132) = "J|803-331   |without Actuator    |DIN-flange     |               |0003|Swing Check Valve   |000|P0101V03_a803_bild5.png |D|N|N|R|" _
                        & "P0101V03_a803_bild5.png|P0101V03_a803_bild5.png|P0101V03_a803_bild5.png"

        MDIALOG(1, 133) = "J|803-331   |without Actuator    |DIN-flange     |TGS 40, right  |0004|Swing Check Valve   |005|P0101V03_a803_bild7.png |D|N|R|R|" _
                        & "P0101V03_a803_bild7.png|P0101V03_a803_bild7.png|P0101V03_a803_bild7.png"

        ' In the old series the ANSI records reuse the DIN images, bild5 and bild7 here and bild6
        ' and bild8 for the actuator records, so only the letter A and the connection text tell
        ' them apart.
        MDIALOG(1, 134) = "J|803-331   |without Actuator    |ANSI-flange    |               |0005|Swing Check Valve   |000|P0101V03_a803_bild5.png |A|N|N|R|" _
                        & "P0101V03_a803_bild5.png|P0101V03_a803_bild5.png|P0101V03_a803_bild5.png"

        MDIALOG(1, 135) = "J|803-331   |without Actuator    |ANSI-flange    |TGS 40, right  |0006|Swing Check Valve   |005|P0101V03_a803_bild7.png |A|N|R|R|" _
                        & "P0101V03_a803_bild7.png|P0101V03_a803_bild7.png|P0101V03_a803_bild7.png"

        '------------------- mit Antrieb - Stellung triebwerk links --------------------------------------       (BAUREIHE 803)
        MDIALOG(1, 136) = "J|803-332   |Actuator, left      |welding end    |               |0007|Swing Check Valve   |001|P0101V03_a803_bild2.png |S|L|N|R|" _
                        & "P0101V03_a803_bild2.png|P0101V03_a803_bild2.png|P0101V03_a803_bild2.png"

        ' As in the new series, an actuator-left record with TGS carries code 002 and side letter
        ' R.
        MDIALOG(1, 137) = "J|803-332   |Actuator, left      |welding end    |TGS 40         |0008|Swing Check Valve   |002|P0101V03_a803_bild4.png |S|L|R|R|" _
                        & "P0101V03_a803_bild4.png|P0101V03_a803_bild4.png|P0101V03_a803_bild4.png"

        MDIALOG(1, 138) = "J|803-332   |Actuator, left      |DIN-flange     |               |0009|Swing Check Valve   |001|P0101V03_a803_bild6.png |D|L|N|R|" _
                        & "P0101V03_a803_bild6.png|P0101V03_a803_bild6.png|P0101V03_a803_bild6.png"

        MDIALOG(1, 139) = "J|803-332   |Actuator, left      |DIN-flange     |TGS 40         |0010|Swing Check Valve   |002|P0101V03_a803_bild8.png |D|L|R|R|" _
                        & "P0101V03_a803_bild8.png|P0101V03_a803_bild8.png|P0101V03_a803_bild8.png"

        MDIALOG(1, 140) = "J|803-332   |Actuator, left      |ANSI-flange    |               |0011|Swing Check Valve   |001|P0101V03_a803_bild6.png |A|L|N|R|" _
                        & "P0101V03_a803_bild6.png|P0101V03_a803_bild6.png|P0101V03_a803_bild6.png"

        MDIALOG(1, 141) = "J|803-332   |Actuator, left      |ANSI-flange    |TGS 40         |0012|Swing Check Valve   |002|P0101V03_a803_bild8.png |A|L|R|R|" _
                        & "P0101V03_a803_bild8.png|P0101V03_a803_bild8.png|P0101V03_a803_bild8.png"

        '-------------- Doppelisolationsventil (801 mit Antrieb)   --------------------------
        MDIALOG(1, 160) = "J|801-254   |Actuator, left      |welding end    |               |0010|Stellklappe         |001" _
                        & "|P0101V03_801_m1.png    |S|L|N|S|P0101V03_801_m1.png    |P0101V03_801_m3.png    |P0101V03_801_m3.png   "

        ' Records 160 and 161 have "Stellklappe" in field 7 and S in field 13 where the
        ' check-valve records have R. Their sequence numbers 0010 and 0016 equal those of the
        ' welding-end actuator records at 109 and 115. Their last two image fields name m3 or m4
        ' while field 9 names m1 or m2. They receive no appended fields.
        MDIALOG(1, 161) = "J|801-255   |Actuator, right     |welding end    |               |0016|Stellklappe         |003" _
                        & "|P0101V03_801_m2.png    |S|R|N|S|P0101V03_801_m2.png    |P0101V03_801_m4.png    |P0101V03_801_m4.png   "

        '------------------- ohne Antrieb --------------------------------------  (BAUREIHE 802)
        MDIALOG(1, 190) = "N|802-      |without Actuator    |welding end    |               |0001|Swing Check Valve   |000|P0101V03_802_m1.png    |S|N|N|R|" _
                        & "P0101V03_802_m1.png    |P0101V03_802_m1.png    |P0101V03_802_m1.png    "

        ' The 802 records repeat the 21-record layout, sequence numbers and codes of 100 to 120.
        ' Here all nine records without an actuator carry N in field 1, including the welding-end
        ' ones; only 199, 200, 205 and 206 carry J.
        MDIALOG(1, 191) = "N|802-      |without Actuator    |welding end    |TGS 40, left   |0002|Swing Check Valve   |006|P0101V03_802_m6.png    |S|N|L|R|" _
                        & "P0101V03_802_m6.png    |P0101V03_802_m6.png    |P0101V03_802_m6.png    "

        MDIALOG(1, 192) = "N|802-      |without Actuator    |welding end    |TGS 40, right  |0003|Swing Check Valve   |005|P0101V03_802_m3.png    |S|N|R|R|" _
                        & "P0101V03_802_m3.png    |P0101V03_802_m3.png    |P0101V03_802_m3.png    "

        MDIALOG(1, 193) = "N|802-      |without Actuator    |DIN-flange     |               |0004|Swing Check Valve   |000|P0101V03_802_m1_d.png  |D|N|N|R|" _
                        & "P0101V03_802_m1_d.png  |P0101V03_802_m1_d.png  |P0101V03_802_m1_d.png  "

        MDIALOG(1, 194) = "N|802-      |without Actuator    |DIN-flange     |TGS 40, left   |0005|Swing Check Valve   |006|P0101V03_802_m6_d.png  |D|N|L|R|" _
                        & "P0101V03_802_m6_d.png  |P0101V03_802_m6_d.png  |P0101V03_802_m6_d.png  "

        MDIALOG(1, 195) = "N|802-      |without Actuator    |DIN-flange     |TGS 40, right  |0006|Swing Check Valve   |005|P0101V03_802_m3_d.png  |D|N|R|R|" _
                        & "P0101V03_802_m3_d.png  |P0101V03_802_m3_d.png  |P0101V03_802_m3_d.png  "

        MDIALOG(1, 196) = "N|802-      |without Actuator    |ANSI-flange    |               |0007|Swing Check Valve   |000|P0101V03_802_m1_a.png  |A|N|N|R|" _
                        & "P0101V03_802_m1_a.png  |P0101V03_802_m1_a.png  |P0101V03_802_m1_a.png  "

        MDIALOG(1, 197) = "N|802-      |without Actuator    |ANSI-flange    |TGS 40, left   |0008|Swing Check Valve   |006|P0101V03_802_m6_a.png  |A|N|L|R|" _
                        & "P0101V03_802_m6_a.png  |P0101V03_802_m6_a.png  |P0101V03_802_m6_a.png  "

        MDIALOG(1, 198) = "N|802-      |without Actuator    |ANSI-flange    |TGS 40, right  |0009|Swing Check Valve   |005|P0101V03_802_m3_a.png  |A|N|R|R|" _
                        & "P0101V03_802_m3_a.png  |P0101V03_802_m3_a.png  |P0101V03_802_m3_a.png  "

        '------------------- mit Antrieb - Stellung triebwerk links --------------------------------------      (BAUREIHE 802)
        MDIALOG(1, 199) = "J|802-254L  |Actuator, left      |welding end    |               |0010|Swing Check Valve   |001|P0101V03_802_m2.png    |S|L|N|R|" _
                        & "P0101V03_802_m2.png    |P0101V03_802_m2.png    |P0101V03_802_m2.png    "

        MDIALOG(1, 200) = "J|802-254LR |Actuator, left      |welding end    |TGS 40         |0011|Swing Check Valve   |002|P0101V03_802_m4.png    |S|L|R|R|" _
                        & "P0101V03_802_m4.png    |P0101V03_802_m4.png    |P0101V03_802_m4.png    "

        ' The type number in field 2 keeps its L or LR suffix across connection variants, so the
        ' welding-end, DIN and ANSI records of one actuator layout share it.
        MDIALOG(1, 201) = "N|802-254L  |Actuator, left      |DIN-flange     |               |0012|Swing Check Valve   |001|P0101V03_802_m2_d.png  |D|L|N|R|" _
                        & "P0101V03_802_m2_d.png  |P0101V03_802_m2_d.png  |P0101V03_802_m2_d.png  "

        MDIALOG(1, 202) = "N|802-254LR |Actuator, left      |DIN-flange     |TGS 40         |0013|Swing Check Valve   |002|P0101V03_802_m4_d.png  |D|L|R|R|" _
                        & "P0101V03_802_m4_d.png  |P0101V03_802_m4_d.png  |P0101V03_802_m4_d.png  "

        MDIALOG(1, 203) = "N|802-254L  |Actuator, left      |ANSI-flange    |               |0014|Swing Check Valve   |001|P0101V03_802_m2_a.png  |A|L|N|R|" _
                        & "P0101V03_802_m2_a.png  |P0101V03_802_m2_a.png  |P0101V03_802_m2_a.png  "

        MDIALOG(1, 204) = "N|802-254LR |Actuator, left      |ANSI-flange    |TGS 40         |0015|Swing Check Valve   |002|P0101V03_802_m4_a.png  |A|L|R|R|" _
                        & "P0101V03_802_m4_a.png  |P0101V03_802_m4_a.png  |P0101V03_802_m4_a.png  "

        '------------------- mit Antrieb - Stellung triebwerk rechts --------------------------------------     (BAUREIHE 802)
        MDIALOG(1, 205) = "J|802-255R  |Actuator, right     |welding end    |               |0016|Swing Check Valve   |003|P0101V03_802_m5.png    |S|R|N|R|" _
                        & "P0101V03_802_m5.png    |P0101V03_802_m5.png    |P0101V03_802_m5.png    "

        MDIALOG(1, 206) = "J|802-255RL |Actuator, right     |welding end    |TGS 40         |0017|Swing Check Valve   |004|P0101V03_802_m7.png    |S|R|L|R|" _
                        & "P0101V03_802_m7.png    |P0101V03_802_m7.png    |P0101V03_802_m7.png    "

        MDIALOG(1, 207) = "N|802-255R  |Actuator, right     |DIN-flange     |               |0018|Swing Check Valve   |003|P0101V03_802_m5_d.png  |D|R|N|R|" _
                        & "P0101V03_802_m5_d.png  |P0101V03_802_m5_d.png  |P0101V03_802_m5_d.png  "

        MDIALOG(1, 208) = "N|802-255RL |Actuator, right     |DIN-flange     |TGS 40         |0019|Swing Check Valve   |004|P0101V03_802_m7_d.png  |D|R|L|R|" _
                        & "P0101V03_802_m7_d.png  |P0101V03_802_m7_d.png  |P0101V03_802_m7_d.png  "

        MDIALOG(1, 209) = "N|802-255R  |Actuator, right     |ANSI-flange    |               |0020|Swing Check Valve   |003|P0101V03_802_m5_a.png  |A|R|N|R|" _
                        & "P0101V03_802_m5_a.png  |P0101V03_802_m5_a.png  |P0101V03_802_m5_a.png  "

        MDIALOG(1, 210) = "N|802-255RL |Actuator, right     |ANSI-flange    |TGS 40         |0021|Swing Check Valve   |004|P0101V03_802_m7_a.png  |A|R|L|R|" _
                        & "P0101V03_802_m7_a.png  |P0101V03_802_m7_a.png  |P0101V03_802_m7_a.png  "


        ' Same append rule as for 100 to 120, for example slot 190 has base m1 and gains m11.
        ' After this every record 190 to 210 has 20 fields, while 130 to 141 and 160 to 161 keep
        ' 16.
        MDIALOG(1, 190) = MDIALOG(1, 190) & "|P0101V03_802_m11.png  |P0101V03_802_m11.png  |P0101V03_802_m11.png  |P0101V03_802_m11.png  "
        MDIALOG(1, 191) = MDIALOG(1, 191) & "|P0101V03_802_m16.png  |P0101V03_802_m16.png  |P0101V03_802_m16.png  |P0101V03_802_m16.png  "
        MDIALOG(1, 192) = MDIALOG(1, 192) & "|P0101V03_802_m13.png  |P0101V03_802_m13.png  |P0101V03_802_m13.png  |P0101V03_802_m13.png  "
        MDIALOG(1, 193) = MDIALOG(1, 193) & "|P0101V03_802_m11_d.png|P0101V03_802_m11_d.png|P0101V03_802_m11_d.png|P0101V03_802_m11_d.png"
        MDIALOG(1, 194) = MDIALOG(1, 194) & "|P0101V03_802_m16_d.png|P0101V03_802_m16_d.png|P0101V03_802_m16_d.png|P0101V03_802_m16_d.png"
        MDIALOG(1, 195) = MDIALOG(1, 195) & "|P0101V03_802_m13_d.png|P0101V03_802_m13_d.png|P0101V03_802_m13_d.png|P0101V03_802_m13_d.png"
        MDIALOG(1, 196) = MDIALOG(1, 196) & "|P0101V03_802_m11_a.png|P0101V03_802_m11_a.png|P0101V03_802_m11_a.png|P0101V03_802_m11_a.png"
        MDIALOG(1, 197) = MDIALOG(1, 197) & "|P0101V03_802_m16_a.png|P0101V03_802_m16_a.png|P0101V03_802_m16_a.png|P0101V03_802_m16_a.png"
        MDIALOG(1, 198) = MDIALOG(1, 198) & "|P0101V03_802_m13_a.png|P0101V03_802_m13_a.png|P0101V03_802_m13_a.png|P0101V03_802_m13_a.png"
        MDIALOG(1, 199) = MDIALOG(1, 199) & "|P0101V03_802_m12.png  |P0101V03_802_m12.png  |P0101V03_802_m12.png  |P0101V03_802_m12.png  "
        MDIALOG(1, 200) = MDIALOG(1, 200) & "|P0101V03_802_m14.png  |P0101V03_802_m14.png  |P0101V03_802_m14.png  |P0101V03_802_m14.png  "
        MDIALOG(1, 201) = MDIALOG(1, 201) & "|P0101V03_802_m12_d.png|P0101V03_802_m12_d.png|P0101V03_802_m12_d.png|P0101V03_802_m12_d.png"
        MDIALOG(1, 202) = MDIALOG(1, 202) & "|P0101V03_802_m14_d.png|P0101V03_802_m14_d.png|P0101V03_802_m14_d.png|P0101V03_802_m14_d.png"
        MDIALOG(1, 203) = MDIALOG(1, 203) & "|P0101V03_802_m12_a.png|P0101V03_802_m12_a.png|P0101V03_802_m12_a.png|P0101V03_802_m12_a.png"
        MDIALOG(1, 204) = MDIALOG(1, 204) & "|P0101V03_802_m14_a.png|P0101V03_802_m14_a.png|P0101V03_802_m14_a.png|P0101V03_802_m14_a.png"
        MDIALOG(1, 205) = MDIALOG(1, 205) & "|P0101V03_802_m15.png  |P0101V03_802_m15.png  |P0101V03_802_m15.png  |P0101V03_802_m15.png  "
        MDIALOG(1, 206) = MDIALOG(1, 206) & "|P0101V03_802_m17.png  |P0101V03_802_m17.png  |P0101V03_802_m17.png  |P0101V03_802_m17.png  "
        MDIALOG(1, 207) = MDIALOG(1, 207) & "|P0101V03_802_m15_d.png|P0101V03_802_m15_d.png|P0101V03_802_m15_d.png|P0101V03_802_m15_d.png"
        MDIALOG(1, 208) = MDIALOG(1, 208) & "|P0101V03_802_m17_d.png|P0101V03_802_m17_d.png|P0101V03_802_m17_d.png|P0101V03_802_m17_d.png"
        MDIALOG(1, 209) = MDIALOG(1, 209) & "|P0101V03_802_m15_a.png|P0101V03_802_m15_a.png|P0101V03_802_m15_a.png|P0101V03_802_m15_a.png"
        MDIALOG(1, 210) = MDIALOG(1, 210) & "|P0101V03_802_m17_a.png|P0101V03_802_m17_a.png|P0101V03_802_m17_a.png|P0101V03_802_m17_a.png"

        '******** Ausdruck WORD - Datenblatt *******************************
        MDIALOG(1, 249) = "Without EXCEL is a calculation not possible !"

        ' Slots 249 to 256 are data-sheet texts for the printout. Slot 249 is a message shown when
        ' the calculation cannot run, and slots 252 and 253 are input-validation messages for load
        ' cases.
        MDIALOG(1, 250) = "Load case description"
        MDIALOG(1, 251) = "Calculation Data"

        MDIALOG(1, 252) = "Please activate at least one load case."

        MDIALOG(1, 253) = "Please complete your input for load case X."

        MDIALOG(1, 254) = "Based on Dessign Temperature (Long term)"

        ' Slots 255 and 256 repeat the diagram names from row 0 under row-1 indexes.
        MDIALOG(1, 255) = "Diagram Open Angle" 'Diagramm Öffnung
        MDIALOG(1, 256) = "Diagram Zeta-Value" 'Zeta-Wert Diagramm

        ' The labels 298 to 309, 327 and 329 are padded so that ": " starts at character 29. For
        ' example "Medium" (6 characters) plus 22 blanks reaches 28, and "Zeta-Value (based on
        ' Inlet)" (27) plus one blank does too, so the values printed after them line up in one
        ' column.
        MDIALOG(1, 297) = "Load Case "
        MDIALOG(1, 298) = "DN-Inlet                    : "
        MDIALOG(1, 299) = "DN-Seat diameter            : "

        ' The four medium lines sit at 328 and at 300 to 302. Their source order does not matter
        ' because each index is a separate slot.
        MDIALOG(1, 328) = "Medium                      : -/-"
        MDIALOG(1, 300) = "Medium                      : Saturated Steam"
        MDIALOG(1, 301) = "Medium                      : Superheated Steam"
        MDIALOG(1, 302) = "Medium                      : Water"

        MDIALOG(1, 303) = "Density                     : "
        MDIALOG(1, 304) = "Opening Angle               : "
        MDIALOG(1, 305) = "Pressure Drop               : "
        MDIALOG(1, 306) = "Velocity Inlet              : "
        MDIALOG(1, 307) = "Velocity Seat               : "
        MDIALOG(1, 308) = "Zeta-Value (based on Inlet) : "
        MDIALOG(1, 309) = "Zeta-Value (based on Seat)  : "

        MDIALOG(1, 327) = "Mass flow at 10° (degrees)  : "
        MDIALOG(1, 329) = "Deviation in Percent +/-    : "

        ' Column headers 310 to 313 put the quantity name on the first line and its symbol with
        ' unit on the second, joined by Utility_NL. Slots 315 to 317 do the same for the three
        ' displacements.
        MDIALOG(1, 310) = "Axial Force " & Utility_NL & "Fax [kN]"
        MDIALOG(1, 311) = "Radial Force " & Utility_NL & "Q [kN]"
        MDIALOG(1, 312) = "Bending Moment " & Utility_NL & "Mb [Nm]"
        MDIALOG(1, 313) = "Torsional Moment" & Utility_NL & "Md [Nm]"

        MDIALOG(1, 314) = "Permitted Loads"

        ' The Greek capital delta is a literal character here, unlike the ChrW calls used for the
        ' other non-ASCII letters in this Sub.
        MDIALOG(1, 315) = "ΔX" & Utility_NL & "[mm]"
        MDIALOG(1, 316) = "ΔY" & Utility_NL & "[mm]"
        MDIALOG(1, 317) = "ΔZ" & Utility_NL & "[mm]"

        MDIALOG(1, 318) = "Termal Expansion of Terminal Points Related to Coordinate System"

        MDIALOG(1, 319) = "Inlet Connection"
        MDIALOG(1, 320) = "Outlet Connection"
        MDIALOG(1, 321) = "Drain Connection"

        ' Slots 322 to 326 form one help text. The sentence in slot 322 continues into slot 323,
        ' so the slots must stay in order.
        MDIALOG(1, 322) = "The entries made here will be shown on the printout,"
        MDIALOG(1, 323) = "and saved with the design calculation until they are deleted."

        MDIALOG(1, 324) = ""
        MDIALOG(1, 325) = "When a data-entry field is changed or deleted,"
        MDIALOG(1, 326) = "an existing check valve design will be deleted."

        ' Slots 330 to 332 hold one sentence each of a three-sentence warning about opening angles
        ' below 10 degrees, the same angle named in label 327.
        MDIALOG(1, 330) = "The load case leads to an opening angle of the non-return-valve of less than 10°."
        MDIALOG(1, 331) = "This can cause oscillations of the opening angle (chattering)."
        MDIALOG(1, 332) = "It is recommended to adjust the operating conditions or to select a smaller seat diameter."

        '------- Grafiken -------------------------
        MDIALOG(1, 340) = "CLICK = Gro" & ChrW(223) & "e Skizze mit Baumassen anzeigen."
    End Sub
End Module
