' Fills the options dialog with the current settings and a read-only system report. Values come
' from shared Utility_ globals, from registry entries read through UtilityLeseVBREG and from INI
' files read through UTILITYLeseINIT. The only thing written back is a default print-language
' list, when that INI key is empty. The ListView LV1 is built row by row, and Counter2 holds the
' index of the last added row so each value can be attached to it as a subitem. Several groups and
' the statistics list LB1 are active only when Utility_ProgName matches one fixed executable name;
' otherwise the method returns early after enlarging LV1. Option Strict Off lets the method mix
' Integer and String freely, for example assigning numbers to Text properties and to dummy.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.win32
Imports P0100V04.Utility
Imports Microsoft.VisualBasic
imports System.Diagnostics.FileVersionInfo 

Partial Public Class Optionen
	Inherits System.Windows.Forms.Form
#Region "Form Optionen"
	''' <summary>
	''' Copies settings into the controls, builds the report rows in LV1 and, for the main
	''' executable with the ShowAll value set, lists statistics entries in LB1. The result is set to
	''' True at the start and not changed afterwards, so both return paths yield True. Call it once
	''' per form instance: the first seven LV1 rows are addressed by literal index, which assumes
	''' LV1 is empty on entry.
	''' </summary>
	Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean
		Dim Wert As String = ""
		' Wert1 first holds the numeric AnzeigeLast20 value and later acts as a per-entry flag in
		' the statistics loop. Counter and ArrayMax are reused as index and upper bound by all
		' three loops over split strings.
		Dim Wert1, Counter, ArrayMax As Integer
		' Wert3 becomes -1 only when the ShowAll registry value matches DynaPasswort; Counter2
		' tracks the LV1 row that receives the next subitem.
		Dim Wert3, Counter2 As Integer
        ' Despite its name, FensterOberflaeche is general scratch text: registry values, yes/no
        ' labels and composed row text all pass through it, and each block assigns it before using
        ' it.
        Dim FensterOberflaeche As String = ""
        Dim Office95 As String = ""
		Dim Office97 As String = ""
		Dim Office2000 As String = ""
		Dim OfficeXP As String = ""
		Dim Office2003 As String = ""
		Dim Office2007 As String = ""
        Dim Office2010 As String = ""
        Dim Office2013 As String = ""
        Dim Office2016 As String = ""

        Dim Excel As String = ""
		Dim Word As String = ""
		Dim PowerPoint As String = ""
		Dim Access As String = ""
		Dim Outlook As String = ""
        ' dummy1, dummy2 and dummy are scratch strings for INI section, file path and key names,
        ' and for composed row text; under Option Strict Off dummy also takes the Integer GB
        ' counts from CInt.
        Dim dummy1 As String = ""
        Dim dummy2 As String = ""
        Dim dummy As String = ""
		Dim LastLoadofBABSY32 As String = ""
        ' Holds the pieces of the print-language list and, later, of the statistics text; both are
        ' split on "|".
        Dim DataStrings() As String
        ' Filled by UTILITYCheckForSmallFonts and then shown in the resolution row.
        Dim FENSTERBreite, FENSTERHoehe As Integer
        Dim DateiZeit As String

        ' Stores a position tag in the shared Utility_ErrPos before any other work is done.
        Utility_ErrPos = "01:FormMitWertenBelegen"
		' Set once here; nothing in the method assigns the result again.
		FormMitWertenBelegen = True
		' Normalised to trimmed uppercase, so callers may pass the value in any case and with
		' padding.
		woher = Trim(woher.ToUpper())

		'Benutzer Daten
		Text0_0.Text = Trim(Utility_Benutzer(0))
		' Utility_Benutzer must hold at least four entries (indices 0 to 3), or these assignments
		' throw before any other part of the form is filled.
		Text0_1.Text = Trim(Utility_Benutzer(1))
		Text0_2.Text = Trim(Utility_Benutzer(2))
		Text0_3.Text = Trim(Utility_Benutzer(3))

		'Fussfeldauslesen
        UTILITYLeseWORDFussFeld("OptionenBelegen")

		'Fusstextfeld
		Text1_0.Text = Trim(Utility_WORDFussFeld(0))
		' Utility_WORDFussFeld is read directly after the UTILITYLeseWORDFussFeld call, so that
		' call has to stay ahead of these four assignments; indices 0 to 3 must exist.
		Text1_1.Text = Trim(Utility_WORDFussFeld(1))
		Text1_2.Text = Trim(Utility_WORDFussFeld(2))
		Text1_3.Text = Trim(Utility_WORDFussFeld(3))

		'Archiv
		Text2_0.Text = UTILITY_AnzahlTageFuerArchivierung
		' Only the values 1 and 2 select a button; any other value leaves both RB1 and RB2 as the
		' designer set them.
		If UTILITY_AnzahlTageAktion = 1 Then RB1.Checked = True
		If UTILITY_AnzahlTageAktion = 2 Then RB2.Checked = True

        'kennung für BABSY32 oder BABDOS
        If UCase(Trim(Utility.Utility_ProgName)) = "BABSY32.EXE" Then
            ' UCase and Trim make the name test case-insensitive and ignore padding, so "
            ' babsy32.exe" also enables the group.
            GroupBox8.Enabled = True
        Else
            GroupBox8.Enabled = False
        End If


        'Anzeige des Programms (letzten 20 oder alle)
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "AnzeigeLast20", "0", Wert)
        ' Val turns the registry text into a number, so "1" gives 1, while a missing entry
        ' (default "0") or non-numeric text gives 0 and selects RB3; values other than 0 and 1
        ' check neither button.
        Wert1 = Val(Wert)
        If Wert1 = 0 Then RB3.Checked = True
        If Wert1 = 1 Then RB4.Checked = True
        ' Shows the numeric value itself, converted to text implicitly under Option Strict Off.
        LabelLast20.Text = Wert1

        'kennung für BABSY32 oder BABDOS
        If UCase(Trim(Utility.Utility_ProgName)) = "BABSY32.EXE" Then
            ' Same name test as for GroupBox8: GroupBox26 is usable only under the main
            ' executable.
            GroupBox26.Enabled = True
        Else
            GroupBox26.Enabled = False
        End If


        'Kennung der Office-Applications nur für BABSY32
        'Office95
        Office95 = UTILITYOfficeInstallPath(MSOfficeVersion.Office95)
		' An empty install path is replaced by the marker "nv."; the report below adds a row for a
		' version only when its variable differs from that marker. The same pattern repeats for
		' every version in MSOfficeVersion.
		If Office95.Length > 0 Then
		Else
			Office95 = "nv."
		End If

		'Office97
        Office97 = UTILITYOfficeInstallPath(MSOfficeVersion.Office97)
		If Office97.Length > 0 Then
		Else
			Office97 = "nv."
		End If

		'Office2000
        Office2000 = UTILITYOfficeInstallPath(MSOfficeVersion.Office2000)
		If Office2000.Length > 0 Then
		Else
			Office2000 = "nv."
		End If

		'OfficeXP
        OfficeXP = UTILITYOfficeInstallPath(MSOfficeVersion.OfficeXP)
		If OfficeXP.Length > 0 Then
		Else
			OfficeXP = "nv."
		End If

		'Office2003
        Office2003 = UTILITYOfficeInstallPath(MSOfficeVersion.Office2003)
		If Office2003.Length > 0 Then
		Else
			Office2003 = "nv."
		End If

		'Office2007
        Office2007 = UTILITYOfficeInstallPath(MSOfficeVersion.Office2007)
		If Office2007.Length > 0 Then
		Else
			Office2007 = "nv."
		End If

		'Office2010
        Office2010 = UTILITYOfficeInstallPath(MSOfficeVersion.Office2010)
		If Office2010.Length > 0 Then
		Else
			Office2010 = "nv."
		End If

		'Office2013
        Office2013 = UTILITYOfficeInstallPath(MSOfficeVersion.Office2013)
		If Office2013.Length > 0 Then
		Else
			Office2013 = "nv."
		End If

		'Office2016
        Office2016 = UTILITYOfficeInstallPath(MSOfficeVersion.Office2016)
        If Office2016.Length > 0 Then
        Else
            Office2016 = "nv."
        End If

        'Excel
        Excel = "nv."
        ' A detected component gets the installed label plus its version from
        ' Utility_EXCELVersionAusEXCEL, e.g. label + " [V " + version + "]"; otherwise the text
        ' stays "nv.". MSWord follows the same pattern on the next check.
        If UTILITYOfficeAppInstalled(MSOfficeComponent.MSExcel) Then Excel = UDIALOG(1, 86) & " [V " & Utility_EXCELVersionAusEXCEL & "]"

        'Word
        Word = "nv."
        If UTILITYOfficeAppInstalled(MSOfficeComponent.MSWord) Then Word = UDIALOG(1, 86) & " [V " & Utility_WORDVersionAusWORD & "]"

        'PowerPoint
        PowerPoint = "nv."
        ' MSPowerPoint, MSAccess and MSOutlook show only the installed label, with no version
        ' part.
        If UTILITYOfficeAppInstalled(MSOfficeComponent.MSPowerPoint) Then PowerPoint = UDIALOG(1, 86)

        'Access
        Access = "nv."
        If UTILITYOfficeAppInstalled(MSOfficeComponent.MSAccess) Then Access = UDIALOG(1, 86)

        'Outlook
        Outlook = "nv."
        If UTILITYOfficeAppInstalled(MSOfficeComponent.MSOutlook) Then Outlook = UDIALOG(1, 86)


        'Letzter Installationstermin
        Try
            ' "-/-" is shown when LastInstall is missing, blank or the read throws; the empty
            ' Catch keeps this default.
            LastLoadofBABSY32 = "-/-"
            UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "LastInstall", "", Wert)
            ' Only a non-blank value replaces the default, and it is stored trimmed.
            If Trim(Wert) <> "" Then LastLoadofBABSY32 = Trim(Wert)
        Catch
        End Try

        'Prüfung wann letzter Zugriff auf die wichtigen Dateien war
        DateienImZugriff()


        '#####################################################################################


        '############################################
        '####VERSIONSDATEN AUF DEM DISPLAY ZEIGEN####
        '############################################

        Try

            '##### Eintrag #####
            LV1.Items.Add(UDIALOG(1, 18), 1) 'Eintrag Start von
            ' Rows 0 to 6 are addressed by literal index, so their Add order must not change; a
            ' blank command line shows a dialog text instead of an empty cell.
            If Trim(Utility_Kommandozeile) <> "" Then
                LV1.Items(0).SubItems.Add(Utility_Kommandozeile)
            Else
                LV1.Items(0).SubItems.Add(UDIALOG(1, 20))
            End If

            '##### Eintrag #####
            LV1.Items.Add(UDIALOG(1, 42), 1) 'Eintrag Benutzerrechte
            ' User_LogInState is called again for each branch until one matches; any state not
            ' listed falls through to the unknown-state label.
            If User_LogInState() = USER_PRIV.USER_PRIV_ADMIN Then
                LV1.Items(1).SubItems.Add(UDIALOG(1, 43)) 'ADMIN
            ElseIf User_LogInState() = USER_PRIV.USER_PRIV_POWERUSER Then
                LV1.Items(1).SubItems.Add(UDIALOG(1, 44)) 'POWERUSER
            ElseIf User_LogInState() = USER_PRIV.USER_PRIV_USER Then
                LV1.Items(1).SubItems.Add(UDIALOG(1, 45)) 'USER
            ElseIf User_LogInState() = USER_PRIV.USER_PRIV_GUEST Then
                LV1.Items(1).SubItems.Add(UDIALOG(1, 46)) 'GUEST
            Else
                LV1.Items(1).SubItems.Add(UDIALOG(1, 47)) 'UNKNOWNSTATE
            End If


            '##### Eintrag #####
            LV1.Items.Add(UDIALOG(1, 56), 1) 'Eintrag NetzWerk / Firmenserver
            ' With the network flag set, the NetzWerk2 value is appended after a dialog prefix;
            ' without it, NetzWerk1 is read only to look for the marker tag.
            If Utility_WelvenorNetz = True Then
                UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "NetzWerk2", "", FensterOberflaeche)
                dummy = ""
                If Trim(FensterOberflaeche) <> "" Then dummy = UDIALOG(1, 75) & " " & FensterOberflaeche
                LV1.Items(2).SubItems.Add("WelvenorNetz" & dummy)
            Else
                UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "NetzWerk1", "", FensterOberflaeche)
                dummy = ""
                ' UCase makes the tag test case-insensitive; the marker may appear anywhere in the
                ' value, and InStr returns 0 when it is absent.
                If InStr(UCase(FensterOberflaeche), "<WELVENORNETZ>") > 0 Then
                    dummy = UDIALOG(1, 74)
                End If
                LV1.Items(2).SubItems.Add(UDIALOG(1, 60) & dummy)
            End If


            '##### Eintrag #####
            LV1.Items.Add(UDIALOG(1, 57), 1) 'Eintrag NT-Domäne
            ' Rows 3 to 6 need no condition, so their indices stay fixed whatever the earlier
            ' branches did.
            LV1.Items(3).SubItems.Add(Utility_NWUserName)


            '##### Eintrag #####
            LV1.Items.Add(UDIALOG(1, 59), 1) 'Eintrag USER-Name
            LV1.Items(4).SubItems.Add(Utility_UserName)


            '##### Eintrag #####
            LV1.Items.Add(UDIALOG(1, 61), 1) 'Eintrag Domainname
            LV1.Items(5).SubItems.Add(Utility_UserDomainName)


            '##### Eintrag #####
            LV1.Items.Add(UDIALOG(1, 98), 1) 'Eintrag PCName/FNR
            LV1.Items(6).SubItems.Add(Utility_PCName & " (FNR:" & Utility_Festplattennummer & ")")

            ' From here on, rows are counted because some are optional; Counter2 must equal the
            ' index of the row just added when its subitem is attached.
            Counter2 = 7

            '##### Eintrag #####
            If Utility_WelvenorNetz = True Then

                dummy2 = Utility_ProgPfadDaten & Utility_NWUserName & ".INI"
                ' "-/-" is the value when the key or the file is missing.
                UTILITYLeseINIT(dummy2, "ALLGEMEIN", "proxyAddresses______________", "-/-", Wert)
                LV1.Items.Add(UDIALOG(1, 166), 1) 'Eintrag e-Mail Adresse
                LV1.Items(7).SubItems.Add(Wert)
                ' The optional address row takes index 7, so the next free index moves to 8;
                ' without the flag Counter2 stays 7.
                Counter2 = 8

            End If

            '##### Eintrag #####
            If Utility_Diktator = -1 Then 'Eintrag Benutzerrechte
                ' -1 is the value of True in Visual Basic; only then are the two role rows added,
                ' each moving Counter2 on by one.
                LV1.Items.Add(UDIALOG(1, 58), 1) 'Eintrag Diktatorrechte
                LV1.Items(Counter2).SubItems.Add(UDIALOG(1, 251))
                Counter2 = Counter2 + 1

                '##### Eintrag temporär #####
                UtilityLeseVBREG("", "ENTWICKLUNG", "DiktatorTemporaer", "", FensterOberflaeche)
                LV1.Items.Add(UDIALOG(1, 62), 1) 'Eintrag Diktatorrechte temporär gesetzt
                ' The two tests exclude each other, so exactly one subitem is added: "1" gives the
                ' temporary label, anything else, including a missing value, gives the system
                ' label.
                If Trim(FensterOberflaeche) <> "1" Then LV1.Items(Counter2).SubItems.Add(UDIALOG(1, 64)) 'Diktator (System)
                If Trim(FensterOberflaeche) = "1" Then LV1.Items(Counter2).SubItems.Add(UDIALOG(1, 63)) 'Diktator (Temporär)
                Counter2 = Counter2 + 1

            End If

            '##### Eintrag Userupdate per Internet erlaubt?? #####
            If Utility_UserUpdateViaInternet = True Then
                ' Three outcomes: not allowed, allowed with the full scope when
                ' Utility_UserUpdateVollstaendig is set, or allowed with the reduced scope.
                If Utility_UserUpdateVollstaendig = True Then
                    FensterOberflaeche = UDIALOG(1, 256) 'Ja bis Systemverwalter
                Else
                    FensterOberflaeche = UDIALOG(1, 255) 'Ja bis Arbeitsgruppenleiter
                End If
            Else
                FensterOberflaeche = UDIALOG(1, 252) 'Nein
            End If

            LV1.Items.Add(UDIALOG(1, 253), 1) 'Update via Internet
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag Userupdate per Netzwerk erlaubt?? #####
            If Utility_UserUpdateViaNetzwerk = True Then
                ' Same yes/no dialog texts (251 and 252) as the permission rows that follow.
                FensterOberflaeche = UDIALOG(1, 251) 'Ja 
            Else
                FensterOberflaeche = UDIALOG(1, 252) 'Nein
            End If

            LV1.Items.Add(UDIALOG(1, 254), 1) 'Update via Netzwerk
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag Userdarf Testwerkstoffe bearbeiten?? #####
            If Utility_UserDarfTestwerkstoffe = True Then
                FensterOberflaeche = UDIALOG(1, 251) 'Ja 
            Else
                FensterOberflaeche = UDIALOG(1, 252) 'Nein
            End If

            ' The next four rows show permission flags with the same yes/no pattern; their labels
            ' come from dialog texts 257 to 260.
            LV1.Items.Add(UDIALOG(1, 257), 1)
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1


            '##### Eintrag Userdarf Materialdatenbank bearbeiten?? #####
            If Utility_UserDarfMaterialDBBearbeiten = True Then
                FensterOberflaeche = UDIALOG(1, 251) 'Ja 
            Else
                FensterOberflaeche = UDIALOG(1, 252) 'Nein
            End If

            LV1.Items.Add(UDIALOG(1, 258), 1)
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag Userdarf Neue Werkstoffe anlegen?? #####
            If Utility_UserDarfErstellen = True Then
                FensterOberflaeche = UDIALOG(1, 251) 'Ja 
            Else
                FensterOberflaeche = UDIALOG(1, 252) 'Nein
            End If

            LV1.Items.Add(UDIALOG(1, 259), 1)
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1


            '##### Eintrag Userdarf Neue Werkstoffe freigeben?? #####
            If Utility_UserDarfPruefen = True Then
                FensterOberflaeche = UDIALOG(1, 251) 'Ja 
            Else
                FensterOberflaeche = UDIALOG(1, 252) 'Nein
            End If

            LV1.Items.Add(UDIALOG(1, 260), 1)
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag #####
            If Utility_ErweitertDefault = True Then
                ' The two tests together always assign either "TRUE" or "FALSE", so no value left
                ' over from an earlier block can leak into this row.
                FensterOberflaeche = "TRUE"
            End If
            If Utility_ErweitertDefault = False Then
                FensterOberflaeche = "FALSE"
            End If


            LV1.Items.Add(UDIALOG(1, 100), 1) 'Eintrag Erweitert=T(True)/F(False)
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1


            '##### Eintrag #####
            If Trim(Utility_BABSY32_UNC_WelvenorNetz) <> "" Then
                ' A UNC setting made only of spaces counts as empty and shows "FALSE".
                FensterOberflaeche = "TRUE"
            End If

            If Trim(Utility_BABSY32_UNC_WelvenorNetz) = "" Then
                FensterOberflaeche = "FALSE"
            End If

            LV1.Items.Add(UDIALOG(1, 129), 1) 'Eintrag NT UNC-Strang Welvenor vorhanden T(True)/F(False)
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag letzter Install #####
            LV1.Items.Add(UDIALOG(1, 164), 1) 'letzter Voll-Install
            ' Uses the value read from LastInstall earlier, or "-/-".
            LV1.Items(Counter2).SubItems.Add(LastLoadofBABSY32)
            Counter2 = Counter2 + 1

            '##### Office Apps installiert?? #####

            '##### Eintrag Office95 installiert #####
            If Office95 <> "nv." Then
                ' The version rows appear only for detected versions, so anywhere from none to all
                ' nine may be added; every index from here on depends on that count.
                LV1.Items.Add(UDIALOG(1, 92), 1) 'Eintrag Office95 TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(Office95)
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag Office97 installiert #####
            If Office97 <> "nv." Then
                LV1.Items.Add(UDIALOG(1, 93), 1) 'Eintrag Office97 TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(Office97)
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag Office2000 installiert#####
            If Office2000 <> "nv." Then
                LV1.Items.Add(UDIALOG(1, 94), 1) 'Eintrag Office2000 TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(Office2000)
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag OfficeXP installiert #####
            If OfficeXP <> "nv." Then
                LV1.Items.Add(UDIALOG(1, 85), 1) 'Eintrag OfficeXP TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(OfficeXP)
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag Office2003 installiert #####
            If Office2003 <> "nv." Then
                LV1.Items.Add(UDIALOG(1, 95), 1) 'Eintrag Office2003 TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(Office2003)
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag Office2007 installiert #####
            If Office2007 <> "nv." Then
                LV1.Items.Add(UDIALOG(1, 87), 1) 'Eintrag Office2007 TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(Office2007)
                Counter2 = Counter2 + 1
            End If


            '##### Eintrag Office2010 installiert #####
            If Office2010 <> "nv." Then
                LV1.Items.Add(UDIALOG(1, 116), 1) 'Eintrag Office2010 TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(Office2010)
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag Office2013 installiert #####
            If Office2013 <> "nv." Then
                LV1.Items.Add(UDIALOG(1, 167), 1) 'Eintrag Office2013 TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(Office2013)
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag Office2016 installiert #####
            If Office2016 <> "nv." Then
                LV1.Items.Add(UDIALOG(1, 168), 1) 'Eintrag Office2016 TRUE/FALSE installiert
                LV1.Items(Counter2).SubItems.Add(Office2016)
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag Excel installiert #####
            LV1.Items.Add("Excel", 5)
            ' The component rows are always added, with images 4 to 8, and show "nv." when the
            ' component was not detected.
            LV1.Items(Counter2).SubItems.Add(Excel)
            Counter2 = Counter2 + 1


            '##### Eintrag Word installiert #####
            LV1.Items.Add("Word", 4)
            LV1.Items(Counter2).SubItems.Add(Word)
            Counter2 = Counter2 + 1

            '##### Eintrag PowerPoint installiert #####
            LV1.Items.Add("PowerPoint", 6)
            LV1.Items(Counter2).SubItems.Add(PowerPoint)
            Counter2 = Counter2 + 1

            '##### Eintrag Access installiert #####
            LV1.Items.Add("Access", 7)
            LV1.Items(Counter2).SubItems.Add(Access)
            Counter2 = Counter2 + 1


            '##### Eintrag Outlook installiert #####
            LV1.Items.Add("Outlook", 8)
            LV1.Items(Counter2).SubItems.Add(Outlook)
            Counter2 = Counter2 + 1


            '##### Eintrag Bildschirmauflösung zu klein #####
            If UTILITYCheckForSmallFonts("BABSY32", FENSTERBreite, FENSTERHoehe) = False Then
                ' Both branches add the same label and differ only in TRUE or FALSE; the two
                ' numbers are whatever the check left in FENSTERBreite and FENSTERHoehe, e.g.
                ' "TRUE (100% , 96 Dpi)".
                LV1.Items.Add(UDIALOG(1, 88), 1) 'Eintrag Bildschirmauflösung geprüft
                LV1.Items(Counter2).SubItems.Add("FALSE (" & FENSTERBreite & "% , " & FENSTERHoehe & " Dpi)")
                Counter2 = Counter2 + 1
            Else
                LV1.Items.Add(UDIALOG(1, 88), 1) 'Eintrag Bildschirmauflösung geprüft
                LV1.Items(Counter2).SubItems.Add("TRUE (" & FENSTERBreite & "% , " & FENSTERHoehe & " Dpi)") 'OK, Auflösung OK
                Counter2 = Counter2 + 1
            End If

            '##### Eintrag Displaylanguage #####
            LV1.Items.Add(UDIALOG(1, 106), 1) 'Eintrag verwendete Displaysprache
            LV1.Items(Counter2).SubItems.Add(Utility_DialogUserInterface)
            Counter2 = Counter2 + 1

            '##### Eintrag Darstellung #####
            LV1.Items.Add(UDIALOG(1, 107), 1) 'Eintrag verwendete Darstellungskultur
            LV1.Items(Counter2).SubItems.Add(Utility_DialogCurrentCulture)
            Counter2 = Counter2 + 1

            '##### Eintrag Dezimalzeichen #####
            LV1.Items.Add(UDIALOG(1, 101), 1) 'Eintrag angezeigtes Dezimalzeichen
            LV1.Items(Counter2).SubItems.Add(Utility_sdecimal)
            Counter2 = Counter2 + 1

            '##### Eintrag Dezimalzeichen soll #####
            LV1.Items.Add(UDIALOG(1, 102), 1) 'Eintrag Dezimalzeichen soll
            LV1.Items(Counter2).SubItems.Add(Utility_sdecimalsoll)
            Counter2 = Counter2 + 1


            '##### Eintrag .NET >= #####
            LV1.Items.Add(UDIALOG(1, 89), 1) 'Eintrag .NET Framework >=
            ' This is fixed text stating the minimum framework version, not a measured value; the
            ' next row shows the running runtime's own version.
            LV1.Items(Counter2).SubItems.Add("v4.5")
            Counter2 = Counter2 + 1
            '##### Eintrag .NET Framework usw. #####
            LV1.Items.Add(UDIALOG(1, 117), 1) 'Eintrag .NET Framework Version desk.
            ' Environment.Version reports the version of the common language runtime executing the
            ' program.
            LV1.Items(Counter2).SubItems.Add(System.Environment.Version.ToString())
            Counter2 = Counter2 + 1
            '##### Eintrag GetOsVersion #####
            LV1.Items.Add(UDIALOG(1, 99), 0) 'OS major version
            ' The system rows use image index 0 instead of 1.
            LV1.Items(Counter2).SubItems.Add(Utility_OSVersion)
            Counter2 = Counter2 + 1

            '##### Eintrag OsVersion Displayed #####
            LV1.Items.Add(UDIALOG(1, 115), 0) 'OS version displayed
            LV1.Items(Counter2).SubItems.Add(Utility_OSVersion1)
            Counter2 = Counter2 + 1

            '##### Eintrag OSBitness #####
            LV1.Items.Add(UDIALOG(1, 124), 0) 'OS bitness
            LV1.Items(Counter2).SubItems.Add(Utility_OSBitness)
            Counter2 = Counter2 + 1

            '##### Eintrag Process bitness #####
            LV1.Items.Add(UDIALOG(1, 125), 0) 'Process bitness
            LV1.Items(Counter2).SubItems.Add(Utility_ProcessBitness)
            Counter2 = Counter2 + 1

            '##### Eintrag Bildschirm Arbeitsfläche #####
            FensterOberflaeche = "X=" & Utility_Arbeitsflaeche.Width & ";Y=" & Utility_Arbeitsflaeche.Height
            LV1.Items.Add(UDIALOG(1, 113), 0)
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag Bildschirmradus #####
            FensterOberflaeche = "X=" & Utility_BildschirmBreite & ";Y=" & Utility_BildschirmHoehe
            LV1.Items.Add(UDIALOG(1, 114), 0)
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag Debug ##### 
            LV1.Items.Add(UDIALOG(1, 112), 1) 'Debug
            ' The two tests together always add exactly one subitem, TRUE or FALSE.
            If Utility_DebugLog = True Then
                LV1.Items(Counter2).SubItems.Add("TRUE")
            End If
            If Utility_DebugLog = False Then
                LV1.Items(Counter2).SubItems.Add("FALSE")
            End If
            Counter2 = Counter2 + 1


            '##### VBREG-Pfad #####
            LV1.Items.Add(UDIALOG(1, 165), 1)
            ' The replacement works on a copy in FensterOberflaeche, so Utility_VBREGProgInit
            ' keeps its full text; only the displayed path is shortened.
            FensterOberflaeche = Utility_VBREGProgInit
            UTILITYStringReplace("WelvenorAG", "...", FensterOberflaeche) 'VBREG-Name Kürzen
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1


            '##### WelvenorNetzwerk (Arbeitsgruppe)
            LV1.Items.Add(UDIALOG(1, 128), 2)
            ' Shows the UNC setting itself, which is empty when not configured.
            LV1.Items(Counter2).SubItems.Add(Utility_BABSY32_UNC_WelvenorNetz)
            Counter2 = Counter2 + 1


            '##### Eintrag Pfad zu Source #####
            LV1.Items.Add(UDIALOG(1, 97), 2) 'Eintrag Pfad zu Usernamensdatenbank
            LV1.Items(Counter2).SubItems.Add(Utility_SourcePfad)
            Counter2 = Counter2 + 1


            '##### Eintrag Pfad zu Utility_ProgPfad #####
            LV1.Items.Add(UDIALOG(1, 65), 2) 'Eintrag Pfad zu Babsyprogrammen (.prg,.exe,.xlt....)
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfad)
            Counter2 = Counter2 + 1


            '##### Eintrag Laufwerkstyp Utility_ProgPfad #####
            LV1.Items.Add(UDIALOG(1, 118), 1) 'Eintrag Laufwerkstyp pi_Drive_Typ
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfad_DriveType)
            Counter2 = Counter2 + 1


            '##### Laufwerksgröße Utility_ProgPfad_TotalSize #####
            LV1.Items.Add(UDIALOG(1, 119), 1) 'Gesamtgröße
            ' The byte count is divided by 1024 three times and rounded by CInt, e.g.
            ' "536870912000" gives 500 GB; CInt rounds halves to even, so 2.5 gives 2, and a
            ' non-numeric size gives 0.
            dummy = CInt(Val(Utility_ProgPfad_TotalSize) / 1024 / 1024 / 1024)
            LV1.Items(Counter2).SubItems.Add(dummy & " GB")
            Counter2 = Counter2 + 1


            '##### Freier Laufwerksplatz Utility_ProgPfad_AvailableFreeSpace #####
            LV1.Items.Add(UDIALOG(1, 120), 1) 'freier Speicherplatz
            ' Same conversion for the free space as for the total size above.
            dummy = CInt(Val(Utility_ProgPfad_AvailableFreeSpace) / 1024 / 1024 / 1024)
            LV1.Items(Counter2).SubItems.Add(dummy & " GB")
            Counter2 = Counter2 + 1


            '##### Eintrag Ursprünglicher Speicherort der Kompfad #####
            LV1.Items.Add(UDIALOG(1, 66), 2) 'Eintrag Pfad zu Kompfaddatei
            ' Default and current location are listed next to each other, so a difference shows
            ' that the current value was changed from the default.
            LV1.Items(Counter2).SubItems.Add(Utility_DefaultKomPfadDaten)
            Counter2 = Counter2 + 1


            '##### Eintrag aktueller Speicherort der Kompfad #####
            LV1.Items.Add(UDIALOG(1, 67), 2) 'Eintrag Pfad zu Kompfaddatei
            LV1.Items(Counter2).SubItems.Add(Utility_KomPfadDaten)
            Counter2 = Counter2 + 1

            '##### Eintrag Home-Dir der Kompfad #####
            LV1.Items.Add(UDIALOG(1, 126), 2) 'Home-Dir
            LV1.Items(Counter2).SubItems.Add(Utility_HomeKomPfadDaten)
            Counter2 = Counter2 + 1

            '##### Eintrag Pfad zu Utility_ProgPfadSystem #####
            LV1.Items.Add(UDIALOG(1, 68), 2) 'Eintrag Pfad zu Programm System(INI,BKA,STA.....)
            ' The six system-folder rows share the label of dialog text 68 and differ only in the
            ' path shown.
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfadSystem)
            Counter2 = Counter2 + 1

            '##### Eintrag Pfad zu Utility_ProgPfadSystemVorlagen #####
            LV1.Items.Add(UDIALOG(1, 68), 2) 'Eintrag Pfad zu Programm System(INI,BKA,STA.....)
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfadSystemVorlagen)
            Counter2 = Counter2 + 1

            '##### Eintrag Pfad zu Utility_ProgPfadSystemKennwerte #####
            LV1.Items.Add(UDIALOG(1, 68), 2) 'Eintrag Pfad zu Programm System(INI,BKA,STA.....)
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfadSystemKennwerte)
            Counter2 = Counter2 + 1


            '##### Eintrag Pfad zu Utility_ProgPfadSystemAntriebsdaten #####
            LV1.Items.Add(UDIALOG(1, 68), 2) 'Eintrag Pfad zu Programm System(INI,BKA,STA.....)
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfadSystemAntriebsdaten)
            Counter2 = Counter2 + 1


            '##### Eintrag Pfad zu Utility_ProgPfadSystemBilder #####
            LV1.Items.Add(UDIALOG(1, 68), 2) 'Eintrag Pfad zu Programm System(INI,BKA,STA.....)
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfadSystemBilder)
            Counter2 = Counter2 + 1

            '##### Eintrag Pfad zu Utility_ProgPfadSystemGrundlagen #####
            LV1.Items.Add(UDIALOG(1, 68), 2) 'Eintrag Pfad zu Programm System(INI,BKA,STA.....)
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfadSystemGrundlagen)
            Counter2 = Counter2 + 1

            '##### Eintrag Pfad zu Utility_ProgPfadSystemHilfe #####
            LV1.Items.Add(UDIALOG(1, 68), 2) 'Eintrag Pfad zu Programm System(INI,BKA,STA.....)
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfadSystemHilfe)
            Counter2 = Counter2 + 1


            '##### Eintrag Pfad zu Utility_WerkstoffDatenPfad #####
            LV1.Items.Add(UDIALOG(1, 73), 2)
            ' Image index 2 marks path rows, 1 general rows and 3 the database rows further down.
            LV1.Items(Counter2).SubItems.Add(Utility_WerkstoffDatenPfad)
            Counter2 = Counter2 + 1


            '##### Eintrag Pfad zu Utility_Lokal_WerkstoffDatenPfad #####
            LV1.Items.Add(UDIALOG(1, 84), 2) 'Eintrag Pfad zur lokalen Copy der Werkstoffdatenbank
            LV1.Items(Counter2).SubItems.Add(Utility_Lokal_WerkstoffDatenPfad)
            Counter2 = Counter2 + 1

            '##### Eintrag Pfad zu Utility_Lokal_UserTempDir #####
            LV1.Items.Add(UDIALOG(1, 160), 2) 'Eintrag Pfad zum Navigator(user\temp)
            LV1.Items(Counter2).SubItems.Add(Utility_Lokal_UserTempDir)
            Counter2 = Counter2 + 1

            '##### Eintrag Pfad zu Utility_Lokal_Babsy32TempDir #####
            LV1.Items.Add(UDIALOG(1, 161), 2) 'Eintrag Pfad zum Navigator(TempDir)
            LV1.Items(Counter2).SubItems.Add(Utility_Lokal_Babsy32TempDir)
            Counter2 = Counter2 + 1

            '##### Eintrag Pfad zu Utility_ProgPfadDaten #####
            LV1.Items.Add(UDIALOG(1, 69), 2) 'Eintrag Pfad zu Datenunterverzeichnis
            LV1.Items(Counter2).SubItems.Add(Utility_ProgPfadDaten)
            Counter2 = Counter2 + 1


            '##### Eintrag BabsyUserDB  #####
            LV1.Items.Add(UDIALOG(1, 76), 3)
            ' The three database rows share the label of dialog text 76.
            LV1.Items(Counter2).SubItems.Add(Utility_DatenbankBabsy32Prg)
            Counter2 = Counter2 + 1

            '##### Eintrag BabsyUserDB  #####
            LV1.Items.Add(UDIALOG(1, 76), 3)
            LV1.Items(Counter2).SubItems.Add(Utility_DatenbankBabsy32Xls)
            Counter2 = Counter2 + 1

            '##### Eintrag BabsyUserDB  #####
            LV1.Items.Add(UDIALOG(1, 76), 3)
            LV1.Items(Counter2).SubItems.Add(Utility_DatenbankBabsy32UserGrafikDat)
            Counter2 = Counter2 + 1

            '##### Eintrag Registrationsdatum #####
            LV1.Items.Add(UDIALOG(1, 70), 1) 'Eintrag Registriert bis
            FensterOberflaeche = UTILITY_Register_Datum
            ' An all-zero date is shown in dotted form; any other value is shown exactly as
            ' stored.
            If FensterOberflaeche = "00000000" Then FensterOberflaeche = "00.00.0000"
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag AblaufDatum #####
            LV1.Items.Add(UDIALOG(1, 72), 1) 'Eintrag Registrierungswerte gültig bis
            FensterOberflaeche = UTILITY_Register_AblaufDatum
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '##### Eintrag LizensierungsNummer #####
            LV1.Items.Add(UDIALOG(1, 71), 1) 'Eintrag Lizensierungsnummer
            FensterOberflaeche = UTILITY_Register_LNr
            LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
            Counter2 = Counter2 + 1

            '#####################################
            '#### OSVersion MajorVersionNumber ###
            '#####################################
            Dim lvi_currentosmajorversionnumber As New System.Windows.Forms.ListViewItem(UDIALOG(1, 210), 0)
            ' With UseItemStyleForSubItems set to False, the ListView honours the subitem's own
            ' colours and font; otherwise the subitem would take the item's style and the custom
            ' look would be lost.
            lvi_currentosmajorversionnumber.UseItemStyleForSubItems = False
            ' Row colours group the report: LightSeaGreen for these two OS version rows, Yellow
            ' for the registry version rows, Wheat for hardware ID and SID, White for the program
            ' row.
            lvi_currentosmajorversionnumber.BackColor = Color.LightSeaGreen
            FensterOberflaeche = Utility_OSVersion
            ' The value cell uses a fixed-width font at 8.25 points, with black text on the same
            ' background as the row.
            lvi_currentosmajorversionnumber.SubItems.Add(FensterOberflaeche, Color.Black, Color.LightSeaGreen, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_currentosmajorversionnumber})
            ' Clearing the local variable does not remove the row; LV1 keeps its own reference to
            ' the item.
            lvi_currentosmajorversionnumber = Nothing
            ' Counter2 is still advanced for rows added through AddRange, so later rows addressed
            ' by index stay aligned.
            Counter2 = Counter2 + 1
            '#####################################
            '#### OSVersion (angezeigt) ###
            '#####################################
            Dim lvi_currentosmajorversionnumber_1 As New System.Windows.Forms.ListViewItem(UDIALOG(1, 211), 0)
            lvi_currentosmajorversionnumber_1.UseItemStyleForSubItems = False
            lvi_currentosmajorversionnumber_1.BackColor = Color.LightSeaGreen
            FensterOberflaeche = Utility_OSVersion1
            lvi_currentosmajorversionnumber_1.SubItems.Add(FensterOberflaeche, Color.Black, Color.LightSeaGreen, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_currentosmajorversionnumber_1})
            lvi_currentosmajorversionnumber_1 = Nothing
            Counter2 = Counter2 + 1


            '#####################################
            '#### REGOSVersion ###
            '#####################################
            Dim lvi_ProductVersion As New System.Windows.Forms.ListViewItem(UDIALOG(1, 214), 0)
            lvi_ProductVersion.UseItemStyleForSubItems = False
            lvi_ProductVersion.BackColor = Color.Yellow
            ' The three registry parts are joined with dots, e.g. "10", "0" and "19045" give
            ' "10.0.19045"; the next three rows show the same parts on their own.
            FensterOberflaeche = Utility_REGOSVersion_major & "." & Utility_REGOSVersion_minor & "." & Utility_REGOSVersion_build
            lvi_ProductVersion.SubItems.Add(FensterOberflaeche, Color.Black, Color.Yellow, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_ProductVersion})
            lvi_ProductVersion = Nothing
            Counter2 = Counter2 + 1

            '#####################################
            '#### REGOSVersion CurrentMajorVersionNumber ###
            '#####################################
            Dim lvi_currentmajorversionnumber As New System.Windows.Forms.ListViewItem("   CurrentMajorVersionNumber", 0)
            ' The indented label text sets these detail rows visually under the combined version
            ' row.
            lvi_currentmajorversionnumber.UseItemStyleForSubItems = False
            lvi_currentmajorversionnumber.BackColor = Color.Yellow
            FensterOberflaeche = Utility_REGOSVersion_major
            lvi_currentmajorversionnumber.SubItems.Add(FensterOberflaeche, Color.Black, Color.Yellow, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_currentmajorversionnumber})
            lvi_currentmajorversionnumber = Nothing
            Counter2 = Counter2 + 1

            '#####################################
            '#### REGOSVersion CurrentMinorVersionNumber ###
            '#####################################
            Dim lvi_currentminorversionnumber As New System.Windows.Forms.ListViewItem("   CurrentMinorVersionNumber", 0)
            lvi_currentminorversionnumber.UseItemStyleForSubItems = False
            lvi_currentminorversionnumber.BackColor = Color.Yellow
            FensterOberflaeche = Utility_REGOSVersion_minor
            lvi_currentminorversionnumber.SubItems.Add(FensterOberflaeche, Color.Black, Color.Yellow, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_currentminorversionnumber})
            lvi_currentminorversionnumber = Nothing
            Counter2 = Counter2 + 1

            '#####################################
            '#### REGOSVersion CurrentBuild ###
            '#####################################
            Dim lvi_currentbuild As New System.Windows.Forms.ListViewItem("   CurrentBuild", 0)
            lvi_currentbuild.UseItemStyleForSubItems = False
            lvi_currentbuild.BackColor = Color.Yellow
            FensterOberflaeche = Utility_REGOSVersion_build
            lvi_currentbuild.SubItems.Add(FensterOberflaeche, Color.Black, Color.Yellow, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_currentbuild})
            lvi_currentbuild = Nothing
            Counter2 = Counter2 + 1

            '#####################################
            '#### REGOSVersion PRODUCTNAME ###
            '#####################################
            Dim lvi_productname As New System.Windows.Forms.ListViewItem("   ProductName", 0)
            lvi_productname.UseItemStyleForSubItems = False
            lvi_productname.BackColor = Color.Yellow
            ' Product name and Utility_WinVersion share one cell, the latter in parentheses.
            FensterOberflaeche = Utility_REGOSVersion_ProductName & " (" & Utility_WinVersion & ")"
            lvi_productname.SubItems.Add(FensterOberflaeche, Color.Black, Color.Yellow, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_productname})
            lvi_productname = Nothing
            Counter2 = Counter2 + 1

            '#####################################
            '#### REGOSVersion_Version###
            '#####################################
            Dim lvi_productversion_1 As New System.Windows.Forms.ListViewItem("   ProductVersion", 0)
            lvi_productversion_1.UseItemStyleForSubItems = False
            lvi_productversion_1.BackColor = Color.Yellow
            FensterOberflaeche = Utility_REGOSVersion
            lvi_productversion_1.SubItems.Add(FensterOberflaeche, Color.Black, Color.Yellow, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_productversion_1})
            lvi_productversion_1 = Nothing
            Counter2 = Counter2 + 1

            '#####################################
            '#### HardwareID ###
            '#####################################
            Dim lvi_hardwareID As New System.Windows.Forms.ListViewItem(UDIALOG(1, 212), 0)
            lvi_hardwareID.UseItemStyleForSubItems = False
            ' Hardware ID and SID are shown exactly as held in the shared globals.
            lvi_hardwareID.BackColor = Color.Wheat
            FensterOberflaeche = Utility_HardwareId
            lvi_hardwareID.SubItems.Add(FensterOberflaeche, Color.Black, Color.Wheat, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_hardwareID})
            lvi_hardwareID = Nothing
            Counter2 = Counter2 + 1

            '#####################################
            '#### SID ###
            '#####################################
            Dim lvi_SID As New System.Windows.Forms.ListViewItem(UDIALOG(1, 213), 0)
            lvi_SID.UseItemStyleForSubItems = False
            lvi_SID.BackColor = Color.Wheat
            FensterOberflaeche = Utility_SID
            lvi_SID.SubItems.Add(FensterOberflaeche, Color.Black, Color.Wheat, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_SID})
            lvi_SID = Nothing
            Counter2 = Counter2 + 1

            '######################################################
            '#### Babsy Programmversion und Datum  ###
            '######################################################
            DateiZeit = ""
            ' GetLastWriteTime looks up the file name in the folder of the running program. For a
            ' file that does not exist it returns a placeholder time in the year 1601 instead of
            ' throwing. The Date becomes text by implicit conversion, so its format follows the
            ' current culture.
            DateiZeit = System.IO.File.GetLastWriteTime(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, Utility_ProgName))

            Dim lvi_BABSY32 As New System.Windows.Forms.ListViewItem(UDIALOG(1, 215), 0)
            lvi_BABSY32.UseItemStyleForSubItems = False
            lvi_BABSY32.BackColor = Color.White
            ' The cell joins program name, full module version and file time with " - ".
            FensterOberflaeche = Utility_ProgName & " - " & Utility_ModulVersionKomplett & " - " & DateiZeit
            lvi_BABSY32.SubItems.Add(FensterOberflaeche, Color.Black, Color.White, New System.Drawing.Font("Courier New", 8.25!, FontStyle.Regular))
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi_BABSY32})
            lvi_BABSY32 = Nothing
            Counter2 = Counter2 + 1

            '################################################################
            '########## Checking for and displaying data from ini file with USB version
            '################################################################
            'Only if external on USB
            If Utility_ProgPfad_iDriveType = 2 Then

                ' Both conditions are needed: the drive-type test and the exact trimmed text "JA";
                ' "ja" in lowercase does not match.
                If Trim(Utility_BABSY32VonUSBGestartet_Erlaubt) = "JA" Then
                    'REgistrationDate
                    LV1.Items.Add(UDIALOG(1, 72) & " (USB)") 'Eintrag Registrierungswerte gültig bis
                    ' These two rows use Add without an image index, and their values come from
                    ' the USB settings globals.
                    FensterOberflaeche = Utility_BABSY32VonUSBGestartet_AblaufDatum
                    LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
                    Counter2 = Counter2 + 1


                    'Kommentar
                    LV1.Items.Add("Kommentar" & " (USB)") 'Eintrag Kommentar aus INI (Datei)
                    ' An exception anywhere in the report block skips its remaining rows, while
                    ' the rest of the method still runs because the Catch is empty.
                    FensterOberflaeche = Utility_BABSY32VonUSBGestartet_Kommentar
                    LV1.Items(Counter2).SubItems.Add(FensterOberflaeche)
                    Counter2 = Counter2 + 1


                End If

            End If

        Catch
        End Try

        '############################################
        '### displaytext check #################################
        '###########################################################

        'Fensteroberflächensprache auf deutsch stellen
        If Utility_Sprache = 1 Then RadioButton1.Checked = True

        'Fensteroberflächensprache auf englisch
        If Utility_Sprache = 2 Then RadioButton2.Checked = True

        '### Druckersprache Check ###
        'Defaultmäßig alle Felder schreibschützen
        RadioButton7.Enabled = False
        ' All twenty print-language buttons start disabled; the loop below enables only those the
        ' INI list offers.
        RadioButton8.Enabled = False
        RadioButton9.Enabled = False
        RadioButton10.Enabled = False
        RadioButton11.Enabled = False
        RadioButton12.Enabled = False
        RadioButton13.Enabled = False
        RadioButton14.Enabled = False
        RadioButton15.Enabled = False
        RadioButton16.Enabled = False
        RadioButton17.Enabled = False
        RadioButton18.Enabled = False
        RadioButton19.Enabled = False
        RadioButton20.Enabled = False
        RadioButton21.Enabled = False
        RadioButton22.Enabled = False
        RadioButton23.Enabled = False
        RadioButton24.Enabled = False
        RadioButton25.Enabled = False
        RadioButton26.Enabled = False

        'Checken welcher der Radiobuttons demnach auf TRUE Gesetzt werden kann und welche nicht
        If Utility_DruckSprache = 1 Then RadioButton7.Checked = True
        ' The value n selects RadioButton(n + 6), e.g. 1 gives RadioButton7 and 20 gives
        ' RadioButton26; a button may end up checked while it is disabled.
        If Utility_DruckSprache = 2 Then RadioButton8.Checked = True
        If Utility_DruckSprache = 3 Then RadioButton9.Checked = True
        If Utility_DruckSprache = 4 Then RadioButton10.Checked = True
        If Utility_DruckSprache = 5 Then RadioButton11.Checked = True
        If Utility_DruckSprache = 6 Then RadioButton12.Checked = True
        If Utility_DruckSprache = 7 Then RadioButton13.Checked = True
        If Utility_DruckSprache = 8 Then RadioButton14.Checked = True
        If Utility_DruckSprache = 9 Then RadioButton15.Checked = True
        If Utility_DruckSprache = 10 Then RadioButton16.Checked = True
        If Utility_DruckSprache = 11 Then RadioButton17.Checked = True
        If Utility_DruckSprache = 12 Then RadioButton18.Checked = True
        If Utility_DruckSprache = 13 Then RadioButton19.Checked = True
        If Utility_DruckSprache = 14 Then RadioButton20.Checked = True
        If Utility_DruckSprache = 15 Then RadioButton21.Checked = True
        If Utility_DruckSprache = 16 Then RadioButton22.Checked = True
        If Utility_DruckSprache = 17 Then RadioButton23.Checked = True
        If Utility_DruckSprache = 18 Then RadioButton24.Checked = True
        If Utility_DruckSprache = 19 Then RadioButton25.Checked = True
        If Utility_DruckSprache = 20 Then RadioButton26.Checked = True

        'Auslesen was angeboten wird
        dummy1 = UTILITY_VBREG_BABSY32_Init
        ' The INI section name is the same string used as the registry key in the UtilityLeseVBREG
        ' calls.
        dummy = "DruckSprachen"
        dummy2 = Utility_ProgPfadDaten & "BABSY32.INI"
        ' The list is read from the shared INI file in the data folder and trimmed before the
        ' empty test.
        UTILITYLeseINIT(dummy2, dummy1, dummy, "", Wert)
        Wert = Trim(Wert)
        If Wert = "" Then
            Wert = "1|2|"
            ' An empty list is written back to the INI file as "1|2|", so later reads find the
            ' default instead of an empty key.
            UTILITYSchreibeINIT(dummy2, dummy1, dummy, Wert)
        End If

        'Die Optionen die nicht vorhanden sind müssen immer funktionieren
        Wert = Wert & "10|" 'Deutsch

        'Wert gesplittet in die Feldnummern aufteilen
        DataStrings = Split(Wert, "|")

        'Anzahl Felder feststellen
        ArrayMax = UBound(DataStrings)

        'Das jeweils vorhandene Feld aktivieren.
        For Counter = 0 To ArrayMax
            ' Example: "1|2|" plus "10|" gives "1|2|10|", which splits into "1", "2", "10" and ""
            ' (UBound 3); this enables RadioButton7, 8 and 16, and the empty piece gives Val 0,
            ' which enables nothing.
            If Val(DataStrings(Counter)) = 1 Then RadioButton7.Enabled = True
            If Val(DataStrings(Counter)) = 2 Then RadioButton8.Enabled = True
            If Val(DataStrings(Counter)) = 3 Then RadioButton9.Enabled = True
            If Val(DataStrings(Counter)) = 4 Then RadioButton10.Enabled = True
            If Val(DataStrings(Counter)) = 5 Then RadioButton11.Enabled = True
            If Val(DataStrings(Counter)) = 6 Then RadioButton12.Enabled = True
            If Val(DataStrings(Counter)) = 7 Then RadioButton13.Enabled = True
            If Val(DataStrings(Counter)) = 8 Then RadioButton14.Enabled = True
            If Val(DataStrings(Counter)) = 9 Then RadioButton15.Enabled = True
            If Val(DataStrings(Counter)) = 10 Then RadioButton16.Enabled = True
            If Val(DataStrings(Counter)) = 11 Then RadioButton17.Enabled = True
            If Val(DataStrings(Counter)) = 12 Then RadioButton18.Enabled = True
            If Val(DataStrings(Counter)) = 13 Then RadioButton19.Enabled = True
            If Val(DataStrings(Counter)) = 14 Then RadioButton20.Enabled = True
            If Val(DataStrings(Counter)) = 15 Then RadioButton21.Enabled = True
            If Val(DataStrings(Counter)) = 16 Then RadioButton22.Enabled = True
            If Val(DataStrings(Counter)) = 17 Then RadioButton23.Enabled = True
            If Val(DataStrings(Counter)) = 18 Then RadioButton24.Enabled = True
            If Val(DataStrings(Counter)) = 19 Then RadioButton25.Enabled = True
            If Val(DataStrings(Counter)) = 20 Then RadioButton26.Enabled = True
        Next Counter

        ' #############################################################################################
        'Fusszeilenauslesen
        If Utility_WORDFusszeilen = 0 Then CB1.Checked = True
        ' Any value other than 0 and 1 leaves CB1 as the designer set it.
        If Utility_WORDFusszeilen = 1 Then CB1.Checked = False

        'Word Name in Fusszeile
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "WORDFusszeilenWFZ", "0", Wert)
        ' CB2 and CB3 are both driven by the single WORDFusszeilenWFZ value.
        If Wert = "0" Then CB2.Checked = True
        If Wert = "1" Then CB2.Checked = False

        If Wert = "0" Then CB3.Checked = True
        If Wert = "1" Then CB3.Checked = False

        'Disable PANEL4
        If UCase(Trim(Utility.Utility_ProgName)) <> "BABSY32.EXE" Then
            ' Same name test as above: outside the main executable, Panel4 is locked.
            Panel4.Enabled = False
        Else
            Panel4.Enabled = True
        End If
        '###############################################################################
        'EigentümerInfo
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "EigentuemerInfo", "0", Wert)

        ' "0", which is also the default for a missing entry, checks the box; "1" unchecks it; any
        ' other value leaves it unchanged. CB5 to CB12 follow the same rule, each with its own
        ' registry name.
        If Wert = "0" Then CB4.Checked = True
        If Wert = "1" Then CB4.Checked = False

        '### Vorgebelegter Verzeichnisname ###
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "LetzterDatenOrdner", "0", Wert)

        If Wert = "0" Then CB5.Checked = True
        If Wert = "1" Then CB5.Checked = False

        '### 1.Gruppe anzeigen ###
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "ErsteGruppe", "0", Wert)

        If Wert = "0" Then CB6.Checked = True
        If Wert = "1" Then CB6.Checked = False

        '### 2.Gruppe anzeigen ###
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "ZweiteGruppe", "0", Wert)

        If Wert = "0" Then CB7.Checked = True
        If Wert = "1" Then CB7.Checked = False

        '### HomePfad des Users verwerten ###
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "HomePfad", "0", Wert)

        If Wert = "0" Then CB8.Checked = True
        If Wert = "1" Then CB8.Checked = False

        '### CommondialogPfad des Users verwerten ###
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "HomePfadDialog", "0", Wert)

        If Wert = "0" Then CB9.Checked = True
        If Wert = "1" Then CB9.Checked = False

        '### Update-PopupCheck automatisch durchführen ###
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "PopUpUpdate", "0", Wert)

        If Wert = "0" Then CB10.Checked = True
        If Wert = "1" Then CB10.Checked = False

        '###  PopupBABSY32.prg erlaubt ###
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "PopUpBABSY32", "0", Wert)

        If Wert = "0" Then CB11.Checked = True
        If Wert = "1" Then CB11.Checked = False

        '###  PopUp erlaubt ###
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "PopUp", "0", Wert)

        If Wert = "0" Then CB12.Checked = True
        If Wert = "1" Then CB12.Checked = False

        '###  Auto-Update   allow Update check automatically
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "UpdateAuto", "0", Wert)
        If Utility_WelvenorNetz = True Or Trim(Utility_BABSY32_UNC_WelvenorNetz) <> "" Then
            ' On the Welvenor network, or when a UNC path is set, the stored UpdateAuto value is
            ' overridden with 1. CB13 then shows unchecked and cannot be changed. Under Option
            ' Strict Off the Integer becomes the string "1", so the test below still matches.
            Wert = 1
            CB13.Enabled = False
        End If

        ' With the override above, the test sees "1", so CB13 ends unchecked as well as disabled.
        If Wert = "0" Then CB13.Checked = True
        If Wert = "1" Then CB13.Checked = False

        ' LastInstall is read again and, when not blank, appended to CB13's caption in
        ' parentheses, e.g. " (value)".
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "LastInstall", "", Wert)
        If Trim(Wert) <> "" Then CB13.Text = CB13.Text & " (" & Trim(Wert) & ")"

        ' Clearing first prevents duplicate entries if the list already holds items.
        CB_VMIconSizeInProzent.Items.Clear()
        CB_VMIconSizeInProzent.Items.Add("50%")
        CB_VMIconSizeInProzent.Items.Add("75%")
        CB_VMIconSizeInProzent.Items.Add("100%")

        ' A missing entry defaults to "75".
        UtilityLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "VMIconSizeInProzent", "75", Wert)

        ' Each item is selected in turn and compared without its "%", e.g. "75" stops at index 1;
        ' if no item matches, e.g. for "80", the loop ends with the last item ("100%") selected.
        For Counter = 0 To CB_VMIconSizeInProzent.Items.Count - 1
            CB_VMIconSizeInProzent.SelectedIndex = Counter
            dummy = CB_VMIconSizeInProzent.SelectedItem.ToString
            UTILITYStringReplace("%", "", dummy)
            If Val(dummy) = Val(Wert) Then Exit For
        Next Counter

        '###################################################################
        'Statistik auslesen
        '###################################################################
        If UCase(Trim(Utility.Utility_ProgName)) <> "BABSY32.EXE" Then
            ' Outside the main executable, LB1 is hidden, LV1 grows by 125 pixels into the freed
            ' space, and the statistics part is skipped.
            LB1.Visible = False
            LV1.Height = LV1.Height + 125
            Return FormMitWertenBelegen
        End If

        Wert3 = 0
        ' The special ShowAll value is read from the ENTWICKLUNG key, not from the program key.
        UtilityLeseVBREG("", "ENTWICKLUNG", "ShowAll", "", Wert)
        ' Wert3 becomes -1 only when the trimmed registry value equals what DynaPasswort returns
        ' for this call.
        If Trim(Wert) = DynaPasswort("") Then Wert3 = -1

        Try
            If Wert3 = -1 Then 'Nur für Spezialisten
                ' The statistics list is filled only when the trimmed
                ' Utility_BABSY32_DLL_Datentext is not blank.
                If Trim(Utility.Utility_BABSY32_DLL_Datentext) <> "" Then 'mindestens ein Eintrag muß vorhanden sein
                    UTILITYStatistik()
                    ' UTILITYStatistik is called before the split, which reads
                    ' Utility_Statistik_Datentext; the two texts are joined directly and split on
                    ' "|".
                    DataStrings = Split(Utility_BABSY32_DLL_Datentext & Utility_Statistik_Datentext, "|")
                    ArrayMax = UBound(DataStrings)
                    For Counter = 0 To ArrayMax
                        ' Wert1 is set to -1 on every pass, so the test below admits each entry.
                        Wert1 = -1
                        Wert = UCase(Trim(DataStrings(Counter)))

                        If Wert1 = -1 Then 'Nur Menueeinträge auflisten
                            ' Entries are uppercased before the prefix test, so "[m]" also
                            ' matches; e.g. "[m]Datei=1" becomes "[M]DATEI=1" and then
                            ' "[M]DATEI=TRUE", while entries without the prefix are added
                            ' unchanged.
                            If Mid(Wert, 1, 3) = "[M]" Then
                                UTILITYStringReplace("=1", "=TRUE", Wert)
                            End If
                            LB1.Items.Add(Wert)
                        End If
                    Next Counter
                End If
            Else
                ' Without the ShowAll match, the layout change is the same as for other
                ' executables. An exception while filling LB1 is swallowed and leaves LB1 visible
                ' with the entries added so far.
                LB1.Visible = False
                LV1.Height = LV1.Height + 125
            End If
        Catch

        End Try


        ' The result is still True.
        Return FormMitWertenBelegen
    End Function
#End Region 'Form Optionen

End Class
