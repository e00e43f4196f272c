' Fills the shared two-dimensional table UDIALOG with English interface texts, where the first
' index selects a dialog group and the second an entry within it. It first runs three other
' routines of this module, then assigns the groups below in order. Where a cell is written both by
' one of those routines and here, the value assigned here is the one that stays, because it comes
' later. Cells this routine never assigns keep whatever they held before it ran. Runtime errors
' are suppressed for the whole routine, so a failing statement skips one assignment instead of
' ending the run.
Partial Public Module Utility

    '**********************************************************************************************
    'Strings für die Dialoge in ENGLISH bereitstellen.  
    ' Parameter: keine 
    '**********************************************************************************************
    Public Sub UTILITYDialogBelegen_ENG()

        ' From here on a runtime error never reaches the caller: the failing statement is skipped
        ' and execution continues with the next one. For example, an index beyond the bounds
        ' UDIALOG was dimensioned with leaves that one cell unchanged and the routine goes on. An
        ' unhandled error inside one of the three calls below ends that routine at the failing
        ' point, and execution resumes here at the statement after the call. A missing text
        ' therefore shows up only as a cell that kept its previous value.
        On Error Resume Next

        ' The three helper routines run before any direct assignment. If one of them writes a cell
        ' that is also assigned further down, the later assignment below replaces its value.
        ' Moving these calls after the block would reverse that precedence.
        UTILITYDialogBelegenWAPR_SPEZBZ_DICBEZ_ENG()

        ' Runs after the routine above and before the one below, so if two of these calls write
        ' the same cell, the value from the call that runs later is the one the block below finds.
        UTILITYDialogWarnungen_ENG()

        ' The name carries two language tags but is called as it stands. It is the last of the
        ' three calls, so anything it writes can still be replaced by the assignments that follow.
        UTILITYDialogAntriebe_DEU_ENG()


        '*********************************************************************************************** 
        'Messages in UDIALOG(0,0 bis N) werden angesiedelt im MDI-PARENT
        '**********************************************************************************************
        ' *** 0 *** Messages, die übergreifend/allgem. gültig sind.
        UDIALOG(0, 0) = "Error"
        ' Several captions in row 0 appear more than once as separate cells. "Error" is at 0 and
        ' 76, "Info" at 1 and 79, and "OK" at 75 and 99. Changing one of them leaves its twin
        ' untouched, so a wording change must be made in every cell that should change.
        UDIALOG(0, 1) = "Info"
        UDIALOG(0, 2) = "The document you search for already exists."
        UDIALOG(0, 3) = "An internal error occurred during the buildup of the global interface."
        ' Multi-line entries are built with + between String operands, which in this language
        ' concatenates them. Each such entry is therefore one value with Utility_NL between its
        ' parts, not a list of separate lines.
        UDIALOG(0, 4) = "An internal error occurred while initialising the" +
            Utility_NL + "paths to folders inside the network at Welvenor."
        UDIALOG(0, 5) = "An internal error occurred while determining the drives in the network."
        UDIALOG(0, 6) = "Please enter a numerical value."
        ' Entry 7 stops after the colon that introduces the admissible range. The range values
        ' themselves are not part of the stored text.
        UDIALOG(0, 7) = "Your have entered a value outside the admissible range." +
            Utility_NL + " Please enter a value inside the range:"
        ' Entry 8 is a fragment that ends right after the dot and has no closing parenthesis. It
        ' only forms a complete filter description once further text is appended to it.
        UDIALOG(0, 8) = "Data files (*."
        UDIALOG(0, 9) = "The following error occurred:"
        UDIALOG(0, 10) = "The program is not able to delete the WORD-file."
        UDIALOG(0, 11) = "The program is not able to overwrite The WORD-file."
        UDIALOG(0, 12) = "The file you want to open is in a wrong format."
        UDIALOG(0, 13) = "The file you want to open does not exist."
        UDIALOG(0, 14) = "The program is not able to read the file."
        UDIALOG(0, 15) = "The locking of the  existing WORD-file failed. This is an internal error."
        UDIALOG(0, 16) = "The locking of the existing file failed. This is an internal error."
        ' Entries 17 to 19 are short button captions. Row 1 holds Yes and No again at 251 and 252,
        ' but in the opposite order: here No is 18 and Yes is 19, there Yes is 251 and No is 252.
        UDIALOG(0, 17) = "New"
        UDIALOG(0, 18) = "No"
        UDIALOG(0, 19) = "Yes"
        ' Entry 20 ends with a trailing Utility_NL and contains no question, while entry 21 holds
        ' the question on its own. Entry 22 instead carries the question inside the same string,
        ' after a line made of a single space. The two variants are built differently, so edits to
        ' one do not carry over to the other.
        UDIALOG(0, 20) = "There are unsaved data in this module." + Utility_NL +
            "If you close it now, these data will be lost." + Utility_NL
        UDIALOG(0, 21) = "Do you really want to close this module?"
        UDIALOG(0, 22) = "There are unsaved data in this module." + Utility_NL +
            "If you open another data file now, these data are lost." + Utility_NL +
            " " + Utility_NL +
            "Do you really want to close this module?"
        UDIALOG(0, 23) = "The file you chose for opening is the current file and thus already opened."
        UDIALOG(0, 24) = "The program is not able to fill the module record. This is an internal error."
        UDIALOG(0, 25) = "The required Word template does not exist. The Word file was not created."
        UDIALOG(0, 26) = "The WORD file is accessed by another program. It can not be opened."
        ' Entries 27 to 44 are separate status and error texts for report creation. Entries 39 and
        ' 42 carry identical wording, so they can be told apart only by their index.
        UDIALOG(0, 27) = "Any further processing of the document was aborted."
        UDIALOG(0, 28) = "A WORD file with the given name already exists."
        UDIALOG(0, 29) = "This WORD file is a custom printout and will NOT be deleted."
        UDIALOG(0, 30) = "The program is not able to write the module record. This is an internal error."
        UDIALOG(0, 31) = "A file with the specified name already exists."
        UDIALOG(0, 32) = "If you continue, this file will be deleted."
        UDIALOG(0, 33) = "Do you want to continue?"
        UDIALOG(0, 34) = "The program is not able to create the WORD file, as either" +
            Utility_NL + "no data file is opened or the calculation is not finished."
        UDIALOG(0, 35) = "Please finish at first the calculation inside this module."
        ' Entry 37 is a warning while entry 29 is a refusal about the same kind of custom
        ' printout. Keep the two distinct: they differ in whether deletion goes ahead.
        UDIALOG(0, 36) = "Please save at first the data in this module."
        UDIALOG(0, 37) = "This Word file is a custom printout and will be deleted, if you continue."
        UDIALOG(0, 38) = "An internal error occurred while copying the WORD template."
        UDIALOG(0, 39) = "An internal error occurred while creating the WORD file."
        UDIALOG(0, 40) = "An internal error occurred while creating the WORD object."
        UDIALOG(0, 41) = "An internal error occurred while synchronising the data file and the WORD file."
        UDIALOG(0, 42) = "An internal error occurred while creating the WORD file."
        UDIALOG(0, 43) = "For further information, please read the log file."
        UDIALOG(0, 44) = "The WORD file was successfully created."
        UDIALOG(0, 45) = "Error: Sketch missing."
        UDIALOG(0, 46) = "Please enter a value greater than 0 (Zero)."
        UDIALOG(0, 47) = "The program is not able to perform the update."
        UDIALOG(0, 48) = "Update folder: "
        UDIALOG(0, 49) = "Application folder: "
        UDIALOG(0, 50) = "The update folder contains a newer version of the module than the application folder."
        UDIALOG(0, 51) = "The data base containing the material information is missing."
        UDIALOG(0, 52) = "The data base containing the specification information is missing."
        UDIALOG(0, 53) = "There is no saved active WORD file."
        UDIALOG(0, 54) = "The active WORD-file does not exist."
        UDIALOG(0, 55) = "An internal error ocurred while printing the active WORD file."
        UDIALOG(0, 56) = "An internal error occurred while displaying the active WORD file."
        UDIALOG(0, 57) = "An internal error occurred while calculating the material data."
        UDIALOG(0, 58) = "An internal error occurred in the calculation."
        UDIALOG(0, 59) = "To avoid data loss in your open WORD files, all open WORD files MUST be closed when working with Babsy32."
        UDIALOG(0, 60) = "A necessary module-DLL is missing. This is an internal error."
        UDIALOG(0, 61) = "Reading material data..."
        UDIALOG(0, 62) = "Reading specification data.."
        UDIALOG(0, 63) = "The EXCEL-object could not be created or is missing. This is an internal error."
        UDIALOG(0, 64) = "An error occurred while processing the EXCEL object."
        UDIALOG(0, 65) = "Database specification information is not available."
        ' Entry 66 contains the literal characters # and %. Nothing in this routine substitutes
        ' them, so they are stored exactly as written and any replacement must happen where the
        ' text is used. Translations should keep both markers.
        UDIALOG(0, 66) = "In your Windows settings for your display,you use another font size than 'Normal'. This can lead to unexpected behaviour forsome of the input masks. (# %)"
        UDIALOG(0, 67) = "The program is not able to find a runtime file which is necessary for this module. This is an internal error."
        UDIALOG(0, 68) = "Module can not be calculated." + Utility_NL +
            "Needed runtime file(s) for this module is missing."
        UDIALOG(0, 69) = "Error getting thread data."
        UDIALOG(0, 70) = "Read sealing data..."
        UDIALOG(0, 71) = "Error occurred during the reporting of the sealing data."
        UDIALOG(0, 72) = "Error occurred during the new designation of material."
        UDIALOG(0, 73) = "Error occurred during the new designation of the specification."
        UDIALOG(0, 74) = "Error occurred during the new designation of the sealing."
        ' Entries 75 to 82, together with 99 and 100, pair short captions with longer explanations
        ' of result symbols. For example, 81 is the caption "Warning" and 82 describes the warning
        ' symbol.
        UDIALOG(0, 75) = "OK"
        UDIALOG(0, 76) = "Error"
        UDIALOG(0, 77) = "Symbol for an admissible result."
        UDIALOG(0, 78) = "Symbol for a false result."
        UDIALOG(0, 79) = "Info"
        UDIALOG(0, 80) = "Symbol for an information regarding the calculation"
        UDIALOG(0, 81) = "Warning"
        UDIALOG(0, 82) = "Symbol for a warning regarding the calculation"
        UDIALOG(0, 83) = "The module can not be started."
        UDIALOG(0, 84) = "One of the necessary data bases is missing."
        UDIALOG(0, 85) = "The file to rename does not exist."
        UDIALOG(0, 86) = "The new file already exists."
        UDIALOG(0, 87) = "You can save data files only in and in subfolders of:"
        ' Entries 88 and 89 each contain the markers # and X as plain characters. As with the
        ' other marked entries, this routine stores them unchanged.
        UDIALOG(0, 88) = "Current data folder # is not below the following folder level X and is adjusted so"
        UDIALOG(0, 89) = "The uppermost data folder # is missing. The folder X is now set to be the uppermost folder."
        UDIALOG(0, 90) = "Microsoft WORD could not be found on this computer."
        UDIALOG(0, 91) = "It is not possible to create or print a WORD file from Babsy."
        UDIALOG(0, 92) = "Resource file with additional text is missing."
        UDIALOG(0, 93) = "The WORD template does not exist in the language your have chosen." +
            Utility_NL + "The language of your WORD file is set to german."
        UDIALOG(0, 94) = "There is a new revision of this module, please do not use this old revision!"
        UDIALOG(0, 95) = "This module is outdated, please use it in special cases only."
        UDIALOG(0, 96) = "Internal documents ID does not match this module"
        ' Future und Current State sind Überschriften in einem Dialog 97 und 98
        UDIALOG(0, 97) = "Future state : "   'Überschrift in einem Dialog
        UDIALOG(0, 98) = "Current state : "   'Überschrift in einem Dialog
        UDIALOG(0, 99) = "OK"
        UDIALOG(0, 100) = "Symbol for an partially admissible result"
        UDIALOG(0, 101) = "DUMMY WORD document not provided."
        UDIALOG(0, 102) = "Please register at first completely in Notes"
        UDIALOG(0, 103) = "The e-mail was sucessfully sent."
        UDIALOG(0, 104) = "Notes could not be initialised." + Utility_NL +
            "Probably, Notes is not installed on this PC."
        ' Entry 105 holds two markers, * and #, in that order. Any code that fills them in relies
        ' on both being present in the translated text.
        UDIALOG(0, 105) = "The user * owns this module. You (#) do not own this module"
        UDIALOG(0, 106) = "Click here to enlarge or shrink the results box (in the case of complete calculations only)"
        UDIALOG(0, 107) = "Microsoft EXCEL could not be found on this computer."
        UDIALOG(0, 108) = "The program is not able to read the dialog data for printing."
        UDIALOG(0, 109) = "A necessary template for a part of the WORD printout does not exist."
        UDIALOG(0, 110) = "A necessary template for a part of the WORD printout does not exist in the language you have chosen." +
            Utility_NL + "Instead, the german version of this template is used."
        UDIALOG(0, 111) = "It is not admissible to create subfolders with this function."
        ' Entry 112 spans three lines and puts its markers # and * inside single quotes. The
        ' quotes are part of the stored value.
        UDIALOG(0, 112) = "The decimal symbol '#' currently used is not the common one ('*')" + Utility_NL +
            "for your regional settings. Control or change your settings in the" + Utility_NL +
            "control panel or use the current decimal symbol for your input."
        UDIALOG(0, 113) = "The customized WORD printout is currently prepared for display: "
        UDIALOG(0, 114) = "An internal error occurred while creating the global valve data list."
        UDIALOG(0, 115) = "The current file has been changed. If you open another file, your unsaved changes are lost." +
            Utility_NL +
            "Do you really want to open another file?"
        UDIALOG(0, 116) = "New link was created:"
        UDIALOG(0, 117) = "The saved WORD document does not match with the current calculation. Save the current calculation, and then create a new WORD document."
        ' Entry 118 contains the marker X where a file name belongs. It is stored unchanged like
        ' the other markers.
        UDIALOG(0, 118) = "The record has been successfully written to file X."
        UDIALOG(0, 119) = "Do you want to write the data to an XML file?"
        UDIALOG(0, 120) = "You are about to open a data file from an older version." +
            Utility_NL + "Only the input data will be loaded, the results must be recomputed." +
            Utility_NL + Utility_NL + "Do you want to proceed?"
        ' Entry 121 is the last one assigned in row 0, so 122 is the next unused index here.
        UDIALOG(0, 121) = "An XML file con not be written with this module."

        '*********************************************************************************************** 
        ' *** 1 *** Optionsmaske
        '**********************************************************************************************    
        UDIALOG(1, 0) = "Options"
        ' Row 1 is sparse. It runs contiguously from 0 to 168, skips 169, continues from 170 to
        ' 177, then has 200, 210 to 215, and 249 to 260. Every index in the gaps is left as it was
        ' before this routine ran.
        UDIALOG(1, 1) = "General"
        UDIALOG(1, 2) = "System information"
        ' Language names in row 1 sit at 3, 4, 49 to 53, 111, 162 and 250. No single contiguous
        ' range of row 1 covers them all, unlike row 7, where they run from 1 to 10.
        UDIALOG(1, 3) = "German"
        UDIALOG(1, 4) = "English/USA"
        UDIALOG(1, 5) = "User"
        UDIALOG(1, 6) = "User interface language"
        UDIALOG(1, 7) = "Name"
        UDIALOG(1, 8) = "Saves your changes and leaves the function."
        UDIALOG(1, 9) = "These changes take effect only after a restart of BABSY32."
        UDIALOG(1, 10) = "Owner information : Show dialogue, if the data set to modify does not belong to the user."
        UDIALOG(1, 11) = "Last folder : Show only the last modified folder."
        UDIALOG(1, 12) = "Module groups : show only the first module group in the expanded display mode ..."
        UDIALOG(1, 13) = "Printout language"
        UDIALOG(1, 14) = "Languages"
        UDIALOG(1, 15) = "Settings"
        UDIALOG(1, 16) = "Info"
        UDIALOG(1, 17) = "Your language change takes effect only after you have restarted this module."
        UDIALOG(1, 18) = "Program parameters"
        UDIALOG(1, 19) = "The function useable for presenting the data file must be repeated, in order to activate the changes"
        ' The angle brackets in entries 20, 47 and 60 are literal characters of the text. Entries
        ' 47 and 60 hold the same string in separate cells.
        UDIALOG(1, 20) = "<none>"
        UDIALOG(1, 21) = "What"
        UDIALOG(1, 22) = "Value"
        UDIALOG(1, 23) = "This setting defines the default language for all WORD-files. The language of existing WORD-files remains unchanged. If you want to change the language of an existing WORD file, you have to create this WORD file again."
        UDIALOG(1, 24) = "WORD file, footer"
        UDIALOG(1, 25) = "Created"
        UDIALOG(1, 26) = "Approved"
        UDIALOG(1, 27) = "Offer/Commission"
        UDIALOG(1, 28) = "Doc-No."
        UDIALOG(1, 29) = "User name in network"
        UDIALOG(1, 30) = "Your input from above will be included into all WORD files you create from now on. You can change your input any time." +
            Utility_NL + "You can suppress the footer by deactivating the checkbox 'Include footer in the WORD file'."
        UDIALOG(1, 31) = "The printout language you selected applies from" +
            Utility_NL + "now on to all newly created WORD files." +
            Utility_NL + "Already existing WORD files remain unchanged."
        ' Entries 32 and 33 name attributes inside single quotes. These are part of the displayed
        ' text only; nothing here reads those attributes.
        UDIALOG(1, 32) = "Input refers to the number of days since creation of the folders (attribute 'GetCreateTime')"
        UDIALOG(1, 33) = "Input refers to the number of days since the last write access to the folders (attribute 'GetLastWriteTime')"
        UDIALOG(1, 34) = "Select new uppermost data folder"
        UDIALOG(1, 35) = "Display mode for folders (Tab 'Existing files')"
        UDIALOG(1, 36) = "Number of days"
        UDIALOG(1, 37) = "Show the dialogue regarding footers everytime a WORD file is created"
        UDIALOG(1, 38) = "Include footer in the WORD file"
        UDIALOG(1, 39) = "If marked, then all of the text fields marked above will be copied into every WORD document."
        UDIALOG(1, 40) = "Please insert a numerical value." + Utility_NL +
            "Your input is set to # days."
        UDIALOG(1, 41) = "The previous data folder continues to be used."
        ' Entry 42 is a heading. Entries 43 to 47, then 58 and 62, hold the status labels that can
        ' appear under it, spread over two ranges of indices.
        UDIALOG(1, 42) = "LoginStatus"
        UDIALOG(1, 43) = "Administrator"
        UDIALOG(1, 44) = "PowerUser (administrator with sightly restricted rights)"
        UDIALOG(1, 45) = "User with restricted rights"
        UDIALOG(1, 46) = "Guest"
        UDIALOG(1, 47) = "<unknown>"
        UDIALOG(1, 48) = "User name in the Welvenor intranet"
        UDIALOG(1, 49) = "Russian"
        UDIALOG(1, 50) = "Swedish"
        UDIALOG(1, 51) = "Bulgarisch"
        UDIALOG(1, 52) = "French"
        UDIALOG(1, 53) = "Spanish"
        UDIALOG(1, 54) = "Data pool"
        ' Entry 55 ends with an open bracket and "Now: " but no closing bracket. Complete the text
        ' by appending the current value and the bracket after it.
        UDIALOG(1, 55) = "Files currently used by the program  [Now: "
        UDIALOG(1, 56) = "Network"
        UDIALOG(1, 57) = "User name in network"
        UDIALOG(1, 58) = "Dictator (Extended rights)"
        UDIALOG(1, 59) = "Username"
        UDIALOG(1, 60) = "<unknown>"
        UDIALOG(1, 61) = "Name of the domain"
        UDIALOG(1, 62) = "Dictator (temporary)"
        UDIALOG(1, 63) = "Extended privileges are temporarily deactivated for development purposes."
        UDIALOG(1, 64) = "Extended privileges are temporarily activated for development purposes."
        UDIALOG(1, 65) = "Program path"
        UDIALOG(1, 66) = "Default KomDaten"
        UDIALOG(1, 67) = "Current KomDaten"
        UDIALOG(1, 68) = "Path to system folders"
        UDIALOG(1, 69) = "Path to folder 'DATEN'"
        UDIALOG(1, 70) = "Registered at"
        UDIALOG(1, 71) = "Sequential number"
        UDIALOG(1, 72) = "Date of Expiration"
        UDIALOG(1, 73) = "Path to material database"
        ' Entries 74 and 75 begin with a space, which remains part of each value. Each reads as a
        ' continuation rather than a standalone sentence.
        UDIALOG(1, 74) = " (PC is also useable in the Welvenor network)"
        UDIALOG(1, 75) = " (PC is also useable locally)"
        UDIALOG(1, 76) = "System file"
        ' Entries 77 to 79 each hold a heading line and an explanation joined by Utility_NL. The
        ' count of 20 folders in entry 79 is only wording; nothing in this routine sets or checks
        ' that number.
        UDIALOG(1, 77) = "Display mode 'Display all folders (default)':" + Utility_NL +
            "All folders which have been created before at least the number of days specified ago are displayed in blue color."
        UDIALOG(1, 78) = "Display mode : 'Hide old folders':" + Utility_NL +
            "All folders which have been created before at least the number of days you have specified are hidden."
        UDIALOG(1, 79) = "Display mode 'Display the most recent 20 folders only':" + Utility_NL +
            "Only the 20 most recent folders the user has modified, are displayed. The number of days you specified is ignored in this mode."
        UDIALOG(1, 80) = "File name"
        UDIALOG(1, 81) = "User name in network"
        UDIALOG(1, 82) = "User name"
        UDIALOG(1, 83) = "Lock date"
        UDIALOG(1, 84) = "MaterialPfad (Local)"
        ' The installed-version labels are spread over 85, 87, 92 to 95, 116, 167 and 168. Entries
        ' 86 and 90 are short result words, and 90 begins with a space before its equals sign.
        UDIALOG(1, 85) = "Office XP installed (registry entry)"
        UDIALOG(1, 86) = "is installed"
        UDIALOG(1, 87) = "Office 2007 installed (path taken from the registry)"
        UDIALOG(1, 88) = "System font Normal (96Dpi)"
        UDIALOG(1, 89) = "Required version of .NET framework"
        UDIALOG(1, 90) = " = not installed"
        UDIALOG(1, 91) = "Version of the .NET frame work installed"
        UDIALOG(1, 92) = "Office 95 installed (path taken from the registry)"
        UDIALOG(1, 93) = "Office 97 installed (path taken from the registry)"
        UDIALOG(1, 94) = "Office 2000 installed (path taken from the registry)"
        UDIALOG(1, 95) = "Office 2003 installed (path taken from the registry)"
        UDIALOG(1, 96) = "Extended functionality"
        UDIALOG(1, 97) = "Update path (local)"
        UDIALOG(1, 98) = "PC name"
        UDIALOG(1, 99) = "Operating system (OSVersion)"
        UDIALOG(1, 100) = "Default Module"
        UDIALOG(1, 101) = "Decimal symbol (current)"
        UDIALOG(1, 102) = "Decimal symbol (default)"
        UDIALOG(1, 103) = "and display the second module group in the expanded disply mode "
        UDIALOG(1, 104) = "HomePfadInfo : shows information when you are NOT in you own home-folder"
        UDIALOG(1, 105) = "In addition, display a dialog box"
        UDIALOG(1, 106) = "Language of operating system (UICurrentCulture)"
        UDIALOG(1, 107) = "Language (CurrentCulture)"
        UDIALOG(1, 108) = "Display mode 1"
        UDIALOG(1, 109) = "Display mode 2"
        UDIALOG(1, 110) = "Symbol size (in percent) in the list under the index tab 'Module'."
        UDIALOG(1, 111) = "Czech"
        UDIALOG(1, 112) = "LOG-Files"
        UDIALOG(1, 113) = "Working area (Pixel)"
        UDIALOG(1, 114) = "Resolution (Pixel)"
        UDIALOG(1, 115) = "Operating system (OSFullName)"
        UDIALOG(1, 116) = "Office 2010 installed (path taken from the registry)"
        UDIALOG(1, 117) = "Loaded Framework Version"
        UDIALOG(1, 118) = "Program path: Drive Type"
        UDIALOG(1, 119) = "Program path: Total Size"
        UDIALOG(1, 120) = "Program path: Available Free Space"
        UDIALOG(1, 121) = "Show window wirh updatei nformationen"
        UDIALOG(1, 122) = "Show start window of BABSY32"
        UDIALOG(1, 123) = "Show start window of each module"
        UDIALOG(1, 124) = "Operating system (OSBitness)"
        UDIALOG(1, 125) = "Process (ProcessBitness)"
        UDIALOG(1, 126) = "Current HomeKomDaten"
        UDIALOG(1, 127) = "Warranty"
        UDIALOG(1, 128) = "Update path (Net)"
        UDIALOG(1, 129) = "Automatic network update"
        UDIALOG(1, 130) = "Expanded network update BABSY32 program package"
        UDIALOG(1, 131) = "Start : "
        UDIALOG(1, 132) = "----- Beginning Extended Network Update"
        UDIALOG(1, 133) = "ERROR > File not found : "
        UDIALOG(1, 134) = "ERROR > Read the SetupINI"
        UDIALOG(1, 135) = "ERROR Read [GLOBAL]"
        UDIALOG(1, 136) = "ERROR Read [ErlaubteModule]"
        UDIALOG(1, 137) = "ERROR Read "
        UDIALOG(1, 138) = "Current modul : "
        ' Indices that hold the literal text FREI are filled, not left unset. The same text
        ' appears at (2,7), (4,31) and (8,21).
        UDIALOG(1, 139) = "FREI"
        UDIALOG(1, 140) = "FREI"
        UDIALOG(1, 141) = "FREI"
        UDIALOG(1, 142) = "FREI"
        UDIALOG(1, 143) = "----- End Extended Network Update"
        UDIALOG(1, 144) = "** End Extended Network Update"
        UDIALOG(1, 145) = "** You can close the mask with 'X' now"
        UDIALOG(1, 146) = "Network path # is not or no longer available"
        ' Entries 146 and 147 each contain the marker # as a plain character. Entry 146 has the
        ' same wording as (26,5), but the two are separate cells.
        UDIALOG(1, 147) = "The last update of the network was carried out on #. Please check your network connection and the connection is restored BABSY32 new start."
        UDIALOG(1, 148) = "You have access to the file server from Welvenor." + Utility_NL +
            "Your registration will be prepared and at a later date" + Utility_NL +
            "is the update of BABSY32 automatic."
        UDIALOG(1, 149) = ""
        UDIALOG(1, 150) = "   File can not be deleted :"
        ' Entries 151 to 159 form a framed block. Slashes at 151 and backslashes at 152 open it,
        ' backslashes at 158 and slashes at 159 close it in mirrored order, and the message sits
        ' in 153 to 157. A backslash has no escape meaning in a string literal of this language,
        ' so every backslash is stored as written.
        UDIALOG(1, 151) = "////////////////////////////////////////////////////////////////////////"
        UDIALOG(1, 152) = "\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\"
        UDIALOG(1, 153) = "Attention"
        UDIALOG(1, 154) = "It was performed an update of one or more files."
        UDIALOG(1, 155) = "After the complete start of BABSY32 close it back to it"
        UDIALOG(1, 156) = "immediately to start anew."
        UDIALOG(1, 157) = "The update is now complete."
        UDIALOG(1, 158) = "\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\"
        UDIALOG(1, 159) = "////////////////////////////////////////////////////////////////////////"
        ' Entries 160 and 161 are labels for local temporary folders. Entries 164 to 166 label
        ' registry-related values.
        UDIALOG(1, 160) = "UserTempDir (Local)"
        UDIALOG(1, 161) = "Babsy32TempDir (Local)"
        UDIALOG(1, 162) = "Dutch"
        UDIALOG(1, 163) = "Every time when you start looking for updates on Welvenor hompage"
        UDIALOG(1, 164) = "Last Install (Registry Entry)"
        UDIALOG(1, 165) = "Registy Key"
        UDIALOG(1, 166) = "ProxyAddresses"
        UDIALOG(1, 167) = "Office 2013 installed (path taken from the registry)"
        UDIALOG(1, 168) = "Office 2016 installed (path taken from the registry)"
        ' Entries 170 to 177 form a second framed block, symmetric around its middle. The rule of
        ' hash signs sits at 170 and 177, the repeated warning word at 171 and 176, and empty text
        ' at 172 and 175. Entry 173, which carries the marker X, and entry 174 hold the message.
        UDIALOG(1, 170) = "#####################################################################"
        UDIALOG(1, 171) = "ATTENTION ATTENTION ATTENTION ATTENTION ATTENTION ATTENTION ATTENTION"
        UDIALOG(1, 172) = ""
        UDIALOG(1, 173) = "Deleting the file X could not be performed."
        UDIALOG(1, 174) = "Try deleting the file manually."
        UDIALOG(1, 175) = ""
        UDIALOG(1, 176) = "ATTENTION ATTENTION ATTENTION ATTENTION ATTENTION ATTENTION ATTENTION"
        UDIALOG(1, 177) = "#####################################################################"

        ' Entry 200 stands alone after the gap that follows 177. Its two sentences are joined by
        ' Utility_NL.
        UDIALOG(1, 200) = "If selected, only the last data file which was worked on will be evaluated and displayed when the BABSY32 program is started ." +
            Utility_NL + "This permits a faster start-up phase for the program when the amount of data is very large.."
        ' Entries 210 to 215 label system identification values. Entry 215 ends in a run of
        ' trailing spaces that are kept in the stored value, so its length includes them.
        UDIALOG(1, 210) = "OperationsSystem (Environment)"
        UDIALOG(1, 211) = "OperationsSystem (Computer)"
        UDIALOG(1, 212) = "HardwareId (HID)"
        UDIALOG(1, 213) = "SecurityId (SID)"
        UDIALOG(1, 214) = "OperationsSystem (Registrierungseintrag)"
        UDIALOG(1, 215) = "Änderungsdatum der Programmdatei        "

        ' Entry 249 ends with a trailing space after its last word. The name of the target
        ' language is not part of the stored text.
        UDIALOG(1, 249) = "Selected expression language does not exist, WORD templates still have to be translated." + Utility_NL +
            "From Deutch to "
        UDIALOG(1, 250) = "Polish"
        UDIALOG(1, 251) = "Yes"
        UDIALOG(1, 252) = "No"
        ' Entries 253 to 260 are labels for update sources, setup sizes and permission flags, each
        ' in its own cell.
        UDIALOG(1, 253) = "Update via Internet"
        UDIALOG(1, 254) = "Update via Welvenor network"
        UDIALOG(1, 255) = "Small Setup"
        UDIALOG(1, 256) = "Complete Setup"
        UDIALOG(1, 257) = "May use test material"
        UDIALOG(1, 258) = "May edit material DB"
        UDIALOG(1, 259) = "May create"
        UDIALOG(1, 260) = "May check"

        '*********************************************************************************************** 
        'Messages in UDIALOG(2,0 bis N) werden angesiedelt im MDI-PARENT
        ' *** 2 *** Basis und History-Maske
        '**********************************************************************************************   
        UDIALOG(2, 0) = "Module basics and history"
        ' Entry 1 ends with a colon and a space, leaving room for a file name to be appended after
        ' it.
        UDIALOG(2, 1) = "File not found: "
        UDIALOG(2, 2) = "Module identifyer"
        UDIALOG(2, 3) = "Module name"
        UDIALOG(2, 4) = "Operating system"
        UDIALOG(2, 5) = "Module basics"
        UDIALOG(2, 6) = "History"
        UDIALOG(2, 7) = "FREI"
        UDIALOG(2, 8) = "Leave function"
        '*********************************************************************************************** 
        'Messages in UDIALOG(3,0 bis N) werden angesiedelt im MDI-PARENT
        ' *** 3 *** MaterialListe
        '**********************************************************************************************    
        UDIALOG(3, 0) = "Material list"
        ' Rows 3 and 4 follow the same scheme. Indices 0 to 9 and 30 to 35 play matching roles in
        ' both, so for example 8 asks for a search term and 9 reports a failed search in each row.
        UDIALOG(3, 1) = "Exit function"
        UDIALOG(3, 2) = "Material groups"
        UDIALOG(3, 3) = "Search material"
        UDIALOG(3, 4) = "Materials for the group"
        UDIALOG(3, 5) = "Search upwards"
        UDIALOG(3, 6) = "Search downwards"
        UDIALOG(3, 7) = "Click to start the search"
        UDIALOG(3, 8) = "Please enter a search term."
        UDIALOG(3, 9) = "The material you search for does not exist."
        ' Entries 10 to 15 share one layout: a label padded with spaces, then a vertical bar and a
        ' two-digit number, here 01 to 05 and 12. Row 4 uses the same layout at 10 and 11 with 01
        ' and 05, but a shorter padding, so the bar sits at a different column there. Keep the bar
        ' and the two digits when editing a label.
        UDIALOG(3, 10) = "All current materials                                                                |01"
        UDIALOG(3, 11) = "Current materail for bodies, flanges                                                 |02"
        UDIALOG(3, 12) = "Current material for screws                                                          |03"
        UDIALOG(3, 13) = "Current material for stems                                                           |04"
        UDIALOG(3, 14) = "Current material for springs                                                         |05"
        UDIALOG(3, 15) = "Revised material                                                                     |12"
        UDIALOG(3, 30) = "Search direction within the list with the existing material for the group"
        UDIALOG(3, 31) = "Manufacturing form of the marked material"
        UDIALOG(3, 32) = "Existing material groups"
        UDIALOG(3, 33) = "Existing material for the marked material group "
        UDIALOG(3, 34) = "Enter the material searched, also incomplete(match code) , case sensitive."
        UDIALOG(3, 35) = "Acceptance of the marked material"
        UDIALOG(3, 36) = "Manufacturing form: "
        UDIALOG(3, 37) = "Determination of the quenched and tempered wall thickness"
        ' Entries 45 to 49 each end with one symbol character in parentheses: @, -, =, # and O.
        ' Entry 50 has none.
        UDIALOG(3, 45) = "Castings (@)"
        UDIALOG(3, 46) = "Sheet metal (-)"
        UDIALOG(3, 47) = "Pipe (=)"
        UDIALOG(3, 48) = "Forgings (#)"
        UDIALOG(3, 49) = "Steel bar material(O)"
        UDIALOG(3, 50) = "Wire"
        '*********************************************************************************************** 
        'Messages in UDIALOG(4,0 bis N) werden angesiedelt im MDI-PARENT
        ' *** 4 *** SpezifikationsListe
        '**********************************************************************************************     
        UDIALOG(4, 0) = "Specifications list"
        UDIALOG(4, 1) = "Exit function"
        UDIALOG(4, 2) = "Specifications groups"
        UDIALOG(4, 3) = "Search specification"
        UDIALOG(4, 4) = "Specifications for the groups"
        UDIALOG(4, 5) = "Search upwards"
        ' Row 4 repeats several captions from row 3 word for word at the same indices, for example
        ' 5 and 6 for the search directions. They are separate cells and must be changed
        ' separately.
        UDIALOG(4, 6) = "Search downwards"
        UDIALOG(4, 7) = "Click to start the search"
        UDIALOG(4, 8) = "Please enter a search term."
        UDIALOG(4, 9) = "The specification you search for does not exist."
        UDIALOG(4, 10) = "All valid specifications                                        |01"
        UDIALOG(4, 11) = "All revised specifications                                      |05"
        UDIALOG(4, 30) = "Search direction within the list with the current specifications for the groups"
        UDIALOG(4, 31) = "FREI"
        UDIALOG(4, 32) = "Current specification groups"
        UDIALOG(4, 33) = "Current specifications for the marked specification groups"
        UDIALOG(4, 34) = "Enter the searched specification, also incomplete (match code) , case sensitive."
        UDIALOG(4, 35) = "Acceptance of the marked specification"
        '*********************************************************************************************** 
        'Messages in UDIALOG(5,0 bis N) werden angesiedelt im MDI-PARENT
        ' *** 5 *** Warmeldungsmaske
        '**********************************************************************************************      
        UDIALOG(5, 0) = "Modul-Warnings"
        UDIALOG(5, 1) = "Exit function"
        UDIALOG(5, 2) = "The following warnings occurred in the module:"
        '*********************************************************************************************** 
        ' *** 7 *** Für alle Ausgabesprache
        '**********************************************************************************************              
        UDIALOG(7, 0) = "Output language: "
        ' Row 7 lists languages contiguously from 1 to 10, and "Unknown" sits at 100, so 11 to 99
        ' stay unassigned. Row 22 uses the same order shifted by one: German is 1 here and 2
        ' there, and Polish is 10 here and 11 there.
        UDIALOG(7, 1) = "German"
        UDIALOG(7, 2) = "English"
        UDIALOG(7, 3) = "Russian"
        UDIALOG(7, 4) = "Swedish"
        UDIALOG(7, 5) = "Bulgarian"
        UDIALOG(7, 6) = "French"
        UDIALOG(7, 7) = "Spanish"
        UDIALOG(7, 8) = "Czech"
        UDIALOG(7, 9) = "Dutch"
        UDIALOG(7, 10) = "Polish"
        UDIALOG(7, 100) = "Unknown"
        UDIALOG(7, 101) = "Additional module descriptions (User input from module)"
        '*********************************************************************************************** 
        ' *** 8 *** PdfOptions
        '**********************************************************************************************
        UDIALOG(8, 0) = "PDF options"
        ' Row 8 is sparse, with 14, 28 to 49, 52 to 59, 61 to 97 and 109 to 147 left unassigned.
        ' Entries 98 to 108 match (10,98) to (10,108) word for word, but each row holds its own
        ' copy.
        UDIALOG(8, 1) = "Exit function to abort the creation of a pdf-file."
        UDIALOG(8, 2) = "The report has not be marked as 'tested'."
        UDIALOG(8, 3) = "The report is marked as 'tested'."
        UDIALOG(8, 4) = "Create pdf report"
        UDIALOG(8, 5) = "Currently the WORD-Report has the following entries (out of  *.DOC) ..."
        UDIALOG(8, 6) = "The WORD-Report was created by (out of data file) ..."
        UDIALOG(8, 7) = "The WORD-Report was tested by(out of data file) ..."
        UDIALOG(8, 8) = "Created"
        UDIALOG(8, 9) = "Approved"
        UDIALOG(8, 10) = "Date"
        UDIALOG(8, 11) = "Offer/Commission"
        UDIALOG(8, 12) = "Doc. No."
        UDIALOG(8, 13) = "Take in the PDF report"
        UDIALOG(8, 15) = "Wording"
        UDIALOG(8, 16) = "See info-text below"
        UDIALOG(8, 17) = "Right-click on the mouse to change the date of creation"
        UDIALOG(8, 18) = "CLICK = All selected setting will be copied into a temporary WORD-Report and then the PDF-report will be created"
        UDIALOG(8, 19) = "Info"
        UDIALOG(8, 20) = "The WORD-Report is not marked as 'tested' " +
            Utility_NL + "Should the PDF-Report be created and saved anyway?"
        UDIALOG(8, 21) = "FREI"
        UDIALOG(8, 22) = "Change date"
        ' Entry 23 names the expected date format as literal letters within the text. This routine
        ' only stores the wording; no input is checked here.
        UDIALOG(8, 23) = "Enter a new date of creation." + Utility_NL +
            "You must use the format TT.MM.JJ."
        UDIALOG(8, 24) = "Report"
        UDIALOG(8, 25) = "Provide a new report identification."
        UDIALOG(8, 26) = "Modul"
        UDIALOG(8, 27) = "Provide a new modul identification."
        ' Entries 50 and 60 carry nearly the same wording and differ only in one space before the
        ' checkbox name. Entry 51 covers the case of empty data.
        UDIALOG(8, 50) = "If you want to copy the data into the PDF-Report, you must activate the checkbox  'Copy into PDF-Report'."
        UDIALOG(8, 51) = "If you want to copy the empty data (Blank) into the PDF-Report, you must activate the checkbox'Copy into PDF-Report'."
        UDIALOG(8, 60) = "If you want to copy the data into the PDF-Report, you must activate the checkbox'Copy into PDF-Report'."
        UDIALOG(8, 98) = "Temporary WORD-Report : "
        UDIALOG(8, 99) = "Analysis is finished !"
        UDIALOG(8, 100) = "Analyze WORD-Report"
        UDIALOG(8, 101) = "Textfield 'Created' found"
        UDIALOG(8, 102) = "Textfield 'Created' not found"
        UDIALOG(8, 103) = "Textfield 'Tested' found"
        UDIALOG(8, 104) = "Textfield 'Tested' not found"
        UDIALOG(8, 105) = "Textfield 'Quote/Job Number' found"
        UDIALOG(8, 106) = "Textfield 'Quote/Job Number' not found"
        UDIALOG(8, 107) = "Textfield 'Docu-Nr.' found"
        UDIALOG(8, 108) = "Textfield 'Docu-Nr.' not found"
        UDIALOG(8, 148) = "No action has been selected"
        UDIALOG(8, 149) = "Finished!"
        UDIALOG(8, 150) = "Edit WORD-Report"
        '*********************************************************************************************** 
        ' *** 9 *** Word-Eigenschaften
        '**********************************************************************************************
        UDIALOG(9, 0) = "Properties"
        UDIALOG(9, 1) = "Exit function"
        UDIALOG(9, 2) = "What"
        UDIALOG(9, 3) = "Value"
        UDIALOG(9, 4) = "The program is not able to find Microsoft WORD on this computer." +
            Utility_NL + "Therefore, it can display standard information only."
        '*********************************************************************************************** 
        ' *** 10 *** TestOptions
        '**********************************************************************************************
        UDIALOG(10, 0) = "Test options(only useable during the creation of a PDF-Report )"
        ' Row 10 starts with the same kind of caption at 0 and exit text at 1 as the other dialog
        ' rows. Its indices 5 to 12 follow the entry layout of row 8, but with "Tested" at 9 where
        ' row 8 has "Approved", and with different texts for 11 and 12.
        UDIALOG(10, 1) = "Leave function. Selected actions will not be carried out."
        UDIALOG(10, 2) = "You created the report and can therefore not sign-off as the tester."
        UDIALOG(10, 3) = "New test data(will be copied into the data file) ..."
        UDIALOG(10, 4) = "Copy test data"
        UDIALOG(10, 5) = "Currently the WORD-Report had the following entries(out of *.DOC) ..."
        UDIALOG(10, 6) = "The WORD-Report was created by (out of data file) ..."
        UDIALOG(10, 7) = "The WORD-Report was tested by (out of data file) ..."
        UDIALOG(10, 8) = "Created"
        UDIALOG(10, 9) = "Tested"
        UDIALOG(10, 10) = "Date"
        UDIALOG(10, 11) = "Quote/Job Number"
        UDIALOG(10, 12) = "Docu-Nr."
        UDIALOG(10, 13) = "Systax error in the creation date"
        UDIALOG(10, 14) = "Syntax error in the test date"
        UDIALOG(10, 15) = "Finished !"
        UDIALOG(10, 16) = "Error"
        UDIALOG(10, 17) = "Report was successfully marked as tested"
        UDIALOG(10, 18) = "<Empty>"
        UDIALOG(10, 19) = "Compare the date of the data file and the WORD-Report"
        ' Entry 20 is followed by a gap up to 96. Entries 96 and 97 end with a colon and a space,
        ' like 98, so a file name can follow them.
        UDIALOG(10, 20) = "WORD-Report is a special print-out and will remain as such"
        UDIALOG(10, 21) = "CLICK = copy test data into the data file of the selected WORD-Reports"
        UDIALOG(10, 96) = "Data files  : "
        UDIALOG(10, 97) = "WORD-Report : "
        UDIALOG(10, 98) = "Temporary WORD-Report : "
        UDIALOG(10, 99) = "Analysis is finished !"
        UDIALOG(10, 100) = "Analyze WORD-Report"
        UDIALOG(10, 101) = "Textfield 'Created' found"
        UDIALOG(10, 102) = "Textfield 'Created' not found"
        UDIALOG(10, 103) = "Textfield 'Tested' found"
        UDIALOG(10, 104) = "Textfield 'Tested' not found"
        UDIALOG(10, 105) = "Textfield 'Quote/Job Number' found"
        UDIALOG(10, 106) = "Textfield 'Quote/Job Number' not found"
        UDIALOG(10, 107) = "Textfield 'Docu-Nr.' found"
        UDIALOG(10, 108) = "Textfield 'Docu-Nr.' not found"
        ' Entries 150 to 152 form a short three-line notice: a heading followed by two sentences
        ' in separate cells.
        UDIALOG(10, 150) = "CAUTION"
        UDIALOG(10, 151) = "Textfield 'Created' and/or 'Tested' were not found."
        UDIALOG(10, 152) = "These fields could not be filled during the creation of the PDF-Reports ."
        '*********************************************************************************************** 
        ' *** 11 *** Skizzen
        '**********************************************************************************************
        UDIALOG(11, 0) = "Sketch with entered values"
        UDIALOG(11, 1) = "Exit function"
        UDIALOG(11, 2) = "Disc spring diagram"
        UDIALOG(11, 3) = "Flow parameters diagram"
        UDIALOG(11, 4) = "Tapered body section"
        '*********************************************************************************************** 
        ' *** 12 *** Fenster mit Update-Info
        '**********************************************************************************************
        UDIALOG(12, 0) = "Update-Info"
        ' Rows 12 and 13 both use the same back-to-menu text at 1 in separate cells. In row 13,
        ' entries 13 to 16 are set to empty text, so they are assigned but display nothing.
        UDIALOG(12, 1) = "Back to main menue"
        UDIALOG(12, 2) = "The following modules were updated or added:"
        '*********************************************************************************************** 
        ' *** 13 *** Fenster für wichtige NEWS
        '**********************************************************************************************
        UDIALOG(13, 0) = "BABSY32 News"
        UDIALOG(13, 1) = "Back to main menue"
        UDIALOG(13, 2) = "The file containing the Babsy news is missing:"
        UDIALOG(13, 3) = "Date"
        UDIALOG(13, 4) = "About"
        UDIALOG(13, 5) = "File name"
        UDIALOG(13, 6) = "Please double click to obtain additional information (if existent)"
        UDIALOG(13, 7) = "Unread news"
        UDIALOG(13, 8) = "Read news"
        UDIALOG(13, 9) = "The following error occurred:"
        UDIALOG(13, 10) = "Please double click on the news topics to obtain additional information (if existent)."
        UDIALOG(13, 11) = "By double clicking, the news is marked as read at the same time."
        UDIALOG(13, 12) = "Mark any news as read."
        UDIALOG(13, 13) = ""
        UDIALOG(13, 14) = ""
        UDIALOG(13, 15) = ""
        UDIALOG(13, 16) = ""
        '*********************************************************************************************** 
        ' *** 14 *** Fenster zur Neuanmeldung
        '**********************************************************************************************
        UDIALOG(14, 0) = "Registration"
        UDIALOG(14, 1) = "Back to main menue"
        ' Entry 2 ends with a trailing Utility_NL. The numbered steps from 5 to 15 sit in separate
        ' cells; step 6 spans 10 and 11, and 12 holds a single space between them and step 7.
        UDIALOG(14, 2) = "To register or to re-register please send registration code listed" + Utility_NL +
                        "by e-mail to the Welvenor GmbH." + Utility_NL
        UDIALOG(14, 3) = "Registration code"
        UDIALOG(14, 4) = "Send the registration code by e-mail"
        UDIALOG(14, 5) = "1.) Mark the whole code"
        UDIALOG(14, 6) = "2.) Click with the right mouse button on the marked text"
        UDIALOG(14, 7) = "3.) Choose from the popup menu the item 'Copy'"
        UDIALOG(14, 8) = "4.) Switch to your e-mail program (e.g. Outlook)"
        UDIALOG(14, 9) = "5.) Open a new e-mail"
        UDIALOG(14, 10) = "6.) As topic please choose"
        UDIALOG(14, 11) = "'BABSY32-Registration'."
        UDIALOG(14, 12) = " "
        UDIALOG(14, 13) = "7.) Paste the registration code your have already copied as text in the e-mail."
        UDIALOG(14, 14) = "8.) Please add your address, e-mail address and phone number to the e-mail."
        UDIALOG(14, 15) = "9.) Send the mail to"
        UDIALOG(14, 16) = " babsy.support@mail.example"
        ' Entries 17 to 19 are empty. The second step list, at 32 to 34, restarts its numbering at
        ' 1.
        UDIALOG(14, 17) = ""
        UDIALOG(14, 18) = ""
        UDIALOG(14, 19) = ""
        UDIALOG(14, 20) = "You will receive as fast as possible your activation key."
        UDIALOG(14, 21) = "Your personal data will be used only to inform you about updates."
        UDIALOG(14, 22) = "These data will NOT be passed to others."
        UDIALOG(14, 25) = "BABSY32 registration:"
        UDIALOG(14, 30) = "Activation key"
        UDIALOG(14, 31) = "Please insert the activation key you have received by e-mail here."
        UDIALOG(14, 32) = "1.) Mark the whole activation key in the e-mail and copy it to the clipboard."
        UDIALOG(14, 33) = "2.) Click with the right mouse button on the text field for the activation key."
        UDIALOG(14, 34) = "3.) Choose from the popup menu the item 'Paste'."
        UDIALOG(14, 35) = ""
        UDIALOG(14, 36) = "When you leave the licence screen, your copy of Babsy32 will be activated."
        UDIALOG(14, 37) = "After a restart of Babsy32, the program is ready to use."
        UDIALOG(14, 50) = "New registration after the expiry"
        ' Entries 50 and 51 cover re-registration after expiry. Entries 100 to 103 are the related
        ' status messages, and 103 carries the marker X where a date belongs.
        UDIALOG(14, 51) = "Your copy of Babsy32 has expired.." +
            Utility_NL + "You have to reactivate Babsy32. Please send the registration code below to Welvenor Aktiengesellschaft by e-mail."
        UDIALOG(14, 100) = "Your copy of BABSY32 has expired." + Utility_NL +
           "please start the main module of Babsy32 and re-register."
        UDIALOG(14, 101) = "The activation failed." + Utility_NL +
           "Please ask for a new activation key at Welvenor Aktiengesellschaft." + Utility_NL +
           "This can be done in the main module of Babsy32."
        UDIALOG(14, 102) = "Your copy of BABSY32 only has the default privileges."
        UDIALOG(14, 103) = "Your elevated privileges expire on X. Then you only have the default privileges."
        '*********************************************************************************************** 
        ' *** 15 *** Info-Fenster
        '**********************************************************************************************
        UDIALOG(15, 0) = "About"
        UDIALOG(15, 1) = "Leave function"

        ' Entries 2 and 3 are multi-line paragraphs joined by Utility_NL, so each one is stored as
        ' a single value.
        UDIALOG(15, 2) = "Development and production of high-quality" + Utility_NL +
             "valves for conventional and nuclear power plants." + Utility_NL +
             "Safety valves for energy- and process business."

        UDIALOG(15, 3) = "All products are subject to continuous development" + Utility_NL +
             "and improvement. Welvenor reserves the right" + Utility_NL +
             "to change design and material without" + Utility_NL +
             "prior notice."

        UDIALOG(15, 4) = "Welvenor GmbH"
        UDIALOG(15, 5) = "Engineering"
        ' Contact entries come in groups of six: a heading, a name, two contact lines and two
        ' empty cells. The heading at 10 is followed by the name at 11, the lines at 12 and 13,
        ' and blanks at 14 and 15, and the next heading is at 16. The groups start at 10, 16, 22,
        ' 28, 34 and 48, so 40 to 47 are left unassigned.
        UDIALOG(15, 10) = "If there are questions regarding layout or calculation, please contact"
        UDIALOG(15, 11) = "Dipl.-Ing. Anna Becker"
        UDIALOG(15, 12) = "Phone: +49 (0) 1234 / 567 001"
        UDIALOG(15, 13) = "E-Mail: Anna.Becker@mail.example"
        UDIALOG(15, 14) = ""
        UDIALOG(15, 15) = ""
        UDIALOG(15, 16) = "If there are questions regarding hard- and software, please contact"
        UDIALOG(15, 17) = "Thomas Wagner"
        UDIALOG(15, 18) = "Phone: +49 (0) 1234 / 567 002"
        UDIALOG(15, 19) = "E-Mail: Thomas.Wagner@mail.example"
        UDIALOG(15, 20) = ""
        UDIALOG(15, 21) = ""
        UDIALOG(15, 22) = "If there are questions regarding layout or calculation, please contact"
        UDIALOG(15, 23) = "Dipl.-Ing. Peter Schmidt"
        UDIALOG(15, 24) = "Phone: +49 (0) 1234 / 567 003"
        UDIALOG(15, 25) = "E-Mail: Peter.Schmidt@mail.example"
        UDIALOG(15, 26) = ""
        UDIALOG(15, 27) = ""
        UDIALOG(15, 28) = "If there are questions regarding layout or calculation of Safety Valves, please contact"
        UDIALOG(15, 29) = "Dr.-Ing. Klaus Fischer"
        UDIALOG(15, 30) = "Phone: +49 (0) 1234 / 567 004"
        UDIALOG(15, 31) = "E-Mail: Klaus.Fischer@mail.example"
        UDIALOG(15, 32) = ""
        UDIALOG(15, 33) = ""
        UDIALOG(15, 34) = "If there are questions regarding layout or calculation of Control Valves (BABSY4CV), please contact"
        UDIALOG(15, 35) = "Dr. Maria Weber"
        UDIALOG(15, 36) = "Phone: +49 (0) 1234 / 567 005"
        UDIALOG(15, 37) = "E-Mail: Maria.Weber@mail.example"
        UDIALOG(15, 38) = ""
        UDIALOG(15, 39) = ""
        UDIALOG(15, 48) = "If there are questions regarding layout or calculation of Safety Valves, please contact"
        UDIALOG(15, 49) = "Dip.-Ing. Jonas Richter"
        UDIALOG(15, 50) = "Phone: +49 (0) 1234 / 567 006"
        UDIALOG(15, 51) = "E-Mail: Jonas.Richter@mail.example"
        UDIALOG(15, 52) = ""
        UDIALOG(15, 53) = ""
        '*********************************************************************************************** 
        ' *** 16 *** Einheiten im Modul
        '**********************************************************************************************
        UDIALOG(16, 0) = "Units in module"
        UDIALOG(16, 1) = "Leave Function and incur the desired unit"
        UDIALOG(16, 2) = "Unit"
        UDIALOG(16, 3) = "Remark"
        UDIALOG(16, 4) = "Value"
        UDIALOG(16, 5) = "The desired unit is incurred in the main program by a double click."

        '*********************************************************************************************** 
        ' *** 17 *** Messages in UDIALOG(17,0 bis N) werden angesiedelt im MDI-PARENT
        '**********************************************************************************************   
        UDIALOG(17, 1) = "OK"
        UDIALOG(17, 2) = "Abort"

        '*********************************************************************************************** 
        ' *** 18 *** Fenster SendDialog
        '**********************************************************************************************
        UDIALOG(18, 0) = "Send"
        ' Entry 4 states a limit of four attachments as wording only; this routine enforces
        ' nothing. Entries 2 and 6 hold the same word in separate cells.
        UDIALOG(18, 1) = "Leave function"
        UDIALOG(18, 2) = "About"
        UDIALOG(18, 3) = "Please specify the recipient."
        UDIALOG(18, 4) = "At most four attachments are possible."

        UDIALOG(18, 5) = "Send to"
        UDIALOG(18, 6) = "About"
        UDIALOG(18, 7) = "Text"
        UDIALOG(18, 8) = "Attachment"
        UDIALOG(18, 9) = "Send"

        UDIALOG(18, 10) = "Error"
        UDIALOG(18, 11) = "The following error occurred:"

        UDIALOG(18, 12) = "E-Mail with Lotus Notes"
        UDIALOG(18, 13) = "Network short message"

        UDIALOG(18, 14) = "No short message was sent."
        UDIALOG(18, 15) = "The short message was successfully sent."
        UDIALOG(18, 16) = "Sender:"

        ' Entry 17 begins with a number followed by an equals sign. The whole line is stored as
        ' literal text.
        UDIALOG(18, 17) = "2273 = The name of the recippient could not be figured out."
        UDIALOG(18, 18) = "The recipient can be contacted."


        '*********************************************************************************************** 
        ' *** 19 *** Messages für FAQ.exe
        '**********************************************************************************************
        UDIALOG(19, 0) = "FAQ , Frequently asked questions"
        ' Entry 11 is empty text, placed between the hint at 10 and the missing-folder message at
        ' 12.
        UDIALOG(19, 1) = "Back to main menue"
        UDIALOG(19, 2) = "Document"
        UDIALOG(19, 3) = "Designation"
        UDIALOG(19, 4) = "Topic"
        UDIALOG(19, 5) = "The table of contents is missing."
        UDIALOG(19, 6) = "Please double click to obtain additional information."
        UDIALOG(19, 7) = "The document on the topic you have chosen is missing."
        UDIALOG(19, 8) = "The following error occurred:"
        UDIALOG(19, 9) = "Knowledge base"
        UDIALOG(19, 10) = "Please double click on a line to obtain more information on a specific topic."
        UDIALOG(19, 11) = ""
        UDIALOG(19, 12) = "Folder with documents not available."

        '*********************************************************************************************** 
        ' *** 20 *** zu Cranksh
        '**********************************************************************************************
        UDIALOG(20, 0) = "Quotient r/te lies outside of the table (0.25<=r/te<=100)."
        UDIALOG(20, 1) = "Quotient Te2/te lies outside of the table(1<=Te2/te<=8)."
        UDIALOG(20, 2) = "ERROR > Cycle temperature outside of the diagram (20 to 600°C)"
        UDIALOG(20, 3) = "ERROR > Crack cycles-to-failure and stress variation range = 0 !"
        UDIALOG(20, 4) = "ERROR > Crack cycle-to-failure outside of the diagram (100 to 1000000)"
        UDIALOG(20, 5) = "ERROR > Stress variation range outside of the diagram !!"

        '*********************************************************************************************** 
        ' *** 21 *** EN-Druckklassen
        '**********************************************************************************************

        UDIALOG(21, 1) = "E:Material not in the EN-pressure class table"
        UDIALOG(21, 2) = "E:Pressure class not in the EN-pressure class table"
        UDIALOG(21, 3) = "E:Temperature not in the EN-pressure class table"
        UDIALOG(21, 4) = "E:No corresponding EN-pressure class found"
        UDIALOG(21, 5) = "I:Pressure lies X bar above the EN-pressure class #"
        UDIALOG(21, 9) = "E:Error in the designation of the pressure class"
        UDIALOG(21, 10) = "E:Database is missing"

        '*********************************************************************************************** 
        ' *** 22 *** AlleBabsyModulBeschreibungen
        '**********************************************************************************************

        UDIALOG(22, 0) = "Module description in all languages"
        UDIALOG(22, 1) = "Leave functions"
        UDIALOG(22, 2) = "German"
        UDIALOG(22, 3) = "English/USA"
        UDIALOG(22, 4) = "Russian"
        UDIALOG(22, 5) = "Swedish"
        UDIALOG(22, 6) = "Bulgarian"
        UDIALOG(22, 7) = "French"
        UDIALOG(22, 8) = "Spanish"
        UDIALOG(22, 9) = "Czech"
        UDIALOG(22, 10) = "Dutch"
        UDIALOG(22, 11) = "Polish"
        UDIALOG(22, 50) = "Entries made here for the module description in various languages "
        UDIALOG(22, 51) = "will be used in the WORD print-out of the module and in the contents page (see Options)."
        UDIALOG(22, 52) = "If the module description for the selected language not available, then the entry "
        UDIALOG(22, 53) = "out of the calculation mask will be used (if available)."
        UDIALOG(22, 54) = ""
        UDIALOG(22, 55) = ""
        UDIALOG(22, 56) = ""
        UDIALOG(22, 57) = ""
        UDIALOG(22, 58) = ""
        UDIALOG(22, 59) = ""
        UDIALOG(22, 60) = ""

        '*********************************************************************************************** 
        ' *** 23 *** ANSI-Druckklassen
        '**********************************************************************************************
        UDIALOG(23, 1) = "E:Material group is not considered in the ANSI-pressure class table"
        UDIALOG(23, 2) = "E:Class is not in the ANSI-pressure class table"
        UDIALOG(23, 3) = "E:Temperature is not in the ANSI-table"
        UDIALOG(23, 4) = "E:No corresponding ANSI-Class found"
        UDIALOG(23, 5) = "I:Pressure lies X bar above ANSI-Class #"
        UDIALOG(23, 6) = ""
        UDIALOG(23, 7) = ""
        UDIALOG(23, 9) = ""
        ' Index 9 was set to empty text on the previous line. This assignment replaces it, so only
        ' this text remains after the routine.
        UDIALOG(23, 9) = "E:Error in the designation of the pressure class"
        UDIALOG(23, 10) = "E:Database is missing."
        UDIALOG(23, 11) = "E:Fehler in der Subroutineanden"
        UDIALOG(23, 12) = "E:Class nicht gefunden"

        '*********************************************************************************************** 
        ' *** 24 *** DIN-Druckklassen
        '**********************************************************************************************
        UDIALOG(24, 1) = "E:Material not in the DIN-Pressure Class Table"
        UDIALOG(24, 2) = "E:Pressure class not in the DIN-Pressure Class Table"
        UDIALOG(24, 3) = "E:Temperature not in the DIN-Pressure Class Table"
        UDIALOG(24, 4) = "E:No correspoding DIN-pressure class found"
        UDIALOG(24, 5) = "I:Pressure lies X bar above DIN-pressure class #"
        UDIALOG(24, 9) = "E:Error in the designation of the pressure class"
        UDIALOG(24, 10) = "E:Database is missing."

        '*********************************************************************************************** 
        ' *** 25 *** VGWST
        '**********************************************************************************************
        UDIALOG(25, 1) = "Quenched and tempered wall thickness"
        UDIALOG(25, 2) = "VGWST [mm]"
        UDIALOG(25, 3) = "Valve type"
        UDIALOG(25, 4) = "Leave this function without copying the quenched and tempered wall thickness"
        UDIALOG(25, 5) = "Double click on the VGWST which should be copied into the module."
        UDIALOG(25, 6) = "Additional Information"
        UDIALOG(25, 7) = "Information for determining the quenched and tempered wall thickness according to EN 10222-1"

        '*********************************************************************************************** 
        ' *** 26 *** Babsy32Download
        '**********************************************************************************************
        UDIALOG(26, 1) = "BABSY32 Download"
        ' Entries 6 and 7 hold the markers #, * and &, which are stored unchanged. Entry 5 repeats
        ' the wording of (1,146) in a separate cell.
        UDIALOG(26, 2) = "File"
        UDIALOG(26, 3) = "Download"
        UDIALOG(26, 4) = "Cancel"
        UDIALOG(26, 5) = "Network path # is not or no longer available"
        UDIALOG(26, 6) = "Date compared with LastInstall=# and Archives=*"
        UDIALOG(26, 7) = "Date compared with &=# and Archives=*"
        ' Entry 10 contains a doubled Utility_NL, which leaves one empty line between its second
        ' and third sentences. Entry 11 reuses the last two lines of entry 10 after its own first
        ' line. Indices 8 and 9 are left unassigned.
        UDIALOG(26, 10) = "It is NOT a new version of the setup file on the Internet." + Utility_NL +
                          "If the setup file to be loaded anyway, follow the instructions." + Utility_NL + Utility_NL +
                          "Please download the setup archive, unzip it and start the included SETUP.EXE." + Utility_NL +
                          "Follow the instructions on the screen."
        UDIALOG(26, 11) = "It is a new version of the setup file on the Internet." + Utility_NL +
                          "Please download the setup archive, unzip it and start the included SETUP.EXE." + Utility_NL +
                          "Follow the instructions on the screen."

    End Sub


End Module
