' Runs the drive and gear calculation for the selected fitting. It first checks that the needed
' drive and gear data files exist. It then computes the pressure, force and TS/UN values and
' writes them, with the form's selections, as a 32-line input file. ALLEAntriebe turns that input
' file into an output file, whose lines are read back into List2_0 and picked apart by fixed line
' index into the bau fields, message arrays and message numbers. Every exit, including runtime
' errors, passes through one cleanup label that closes the trace listener and the file channel.
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports AddinNamespace
Partial Public Class daten2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' BerechFehler comes back as 0 on success. It is 1001–1006 for the step that failed, 3 when no
    ''' drive was found, or the runtime error number when the error handler caught something.
    ''' </summary>
    Private Sub BerechGlobal(ByRef BerechFehler As Integer)
        'Parameter :  BerechFehler       = Fehlernummer
        'Uebergabe :  -
        'Rueckgabe  :  -
        Dim Datei As Integer
        Dim dateibasis, dateigewicht As String
        Dim akuerzel As String
        Dim j As Integer
        Dim dateiantriebe1, dateiantriebe2 As String
        Dim fin As String
        Dim fehler As Integer
        Dim index As Integer
        Dim index2 As Integer
        Dim azsoll As Integer
        Dim f1 As Single
        Dim f2 As Single
        Dim f3 As Single
        Dim f4 As Single
        Dim f5 As Single
        Dim f6 As Single
        Dim f9 As Single
        Dim f0 As Single
        Dim f10 As Single
        Dim gettext As String
        Dim dselect, tselect, vselect As String
        Dim spr As String
        Dim ModulTrace As TextWriterTraceListener
        Dim ModulTraceFile As String = ""

        On Error GoTo Fehler_Handler
        ' Utility_ErrPos is updated before each step and shown in every error title, so a message
        ' names the step where it occurred.
        Utility_ErrPos = "00:BerechGlobal"

        ModulTraceFile = Global_Form3_Berechnen
        ' The trace file is created fresh on each run and registered with Debug, so it must be
        ' removed again at the cleanup label.
        ModulTrace = New TextWriterTraceListener(File.CreateText(ModulTraceFile))
        Debug.Listeners.Add(ModulTrace)
        UTILITYDebugAusgabe(ModulTrace, "############################################", 0, 0, 0)
        UTILITYDebugAusgabe(ModulTrace, "## Subroutine FORM3.BerechGlobal          ##", 0, 0, 0)
        UTILITYDebugAusgabe(ModulTrace, "## Start : " & Now & "            ##", 0, 0, 0)
        UTILITYDebugAusgabe(ModulTrace, "############################################", 0, 0, 0)

        Utility_ErrPos = "01:BerechGlobal"
        ' The language code "D" or "E" is only used later, when ErgBelegen builds the answer
        ' texts.
        If Utility_Sprache = 1 Then spr = "D"
        If Utility_Sprache = 2 Then spr = "E"
        ArmaturenDateien(GewNorm, GewTyp, dateibasis, dateigewicht)
        ' Die Armaturenkennung des in Schritt 1 gewählten Satzes (VDATEN Spalte 2235, 20 Zeichen, "Schlüssel=")
        armaturenzuordnung = Trim(Split(Mid(VDATEN(bau.form2_vdatenpos), 2235, 20), "=")(0))
        Utility_ErrPos = "02:BerechGlobal"

        ' Listboxen loeschen
        List2_0.Items.Clear()
        List2_1.Items.Clear()
        List2_2.Items.Clear()

        ' Rueckgabefehler loeschen
        BerechFehler = 0
        Utility_ErrPos = "03:BerechGlobal"

        '-------------------------------------------------------------------------------------------------------------------
        'Dateinamen belegen
        '     .1   Antriebsdatei
        '     .2   Schalterdatei
        '     .3   Fehlerabbruch bei unbekannten Antrieb
        '     .4   Fehlerabbruch bei unbekannten Getriebe
        '     .5   Meldung zu Warnung
        '-------------------------------------------------------------------------------------------------------------------

        '.1 - Datei mit Antriebswerten pruefen
        dateiantriebe1 = "-/-"
        If bau.form7_Agew = 1 Or bau.form7_Agew = 2 Then
            If bau.form7_Agew = 1 Then dateiantriebe1 = Utility_Lokal_Babsy32TempDir & ANTRIEB_AUMA
            If bau.form7_Agew = 2 Then dateiantriebe1 = Utility_Lokal_Babsy32TempDir & ANTRIEB_EMG
            If UTILITYFindeDatei(dateiantriebe1, "") = False Then
                ' A missing data file ends the run before any calculation is done, and the name of
                ' the missing file is shown in the message.
                BerechFehler = 1005
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(7, 102) & Utility_NL & dateiantriebe1
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo BerechGlobalEND
            End If
        End If
        Utility_ErrPos = "04:BerechGlobal"
        dateiantriebe2 = ("-/-")
        ' Gear selections 1 and 2 pick the ST or KG file; any other positive value leaves the path
        ' as "-/-", and checking it for existence fails with 1006.
        If bau.form7_Ggew > 0 Then
            If bau.form7_Ggew = 1 Then dateiantriebe2 = Utility_Lokal_Babsy32TempDir & SEMPELLST
            If bau.form7_Ggew = 2 Then dateiantriebe2 = Utility_Lokal_Babsy32TempDir & SEMPELLKG

            If UTILITYFindeDatei(dateiantriebe2, "") = False Then
                BerechFehler = 1006
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(7, 102) & Utility_NL & dateiantriebe2
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo BerechGlobalEND
            End If
            ' This information message is shown only after the ST file has been found.
            If UCase(dateiantriebe2) = UCase(Utility_Lokal_Babsy32TempDir & SEMPELLST) Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(7, 103)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            End If
        End If
        'Meldungsfeld loeschen
        Utility_ErrPos = "05:BerechGlobal"
        ' emeld is cleared with dmeld's bounds, so it must have at least as many elements as
        ' dmeld.
        For j = 0 To UBound(dmeld)
            dmeld(j) = ""
            emeld(j) = ""
        Next
        Utility_ErrPos = "06:BerechGlobal"
        ' Druckstuetzung berechnen
        KON_Temp_Druck(fehler, f1, f2, f3, f4, f5, f6)
        If fehler <> 0 Then
            BerechFehler = 1001
            GoTo BerechGlobalEND
        End If
        Utility_ErrPos = "07:BerechGlobal"
        ' Kraft nach AD berechnen und Rohrwanddicke ermitteln
        KON_Kraft(fehler, f0)
        If fehler <> 0 Then
            BerechFehler = 1002
            GoTo BerechGlobalEND
        End If
        Utility_ErrPos = "08:BerechGlobal"
        'Trockensaugen TS und Umgebungsdruck UN berechnen
        KON_TS_UN(fehler, f9, f10)
        If fehler <> 0 Then
            BerechFehler = 1003
            GoTo BerechGlobalEND
        End If
        Utility_ErrPos = "09:BerechGlobal"
        AlleEingabeFelderBelegen()
        Utility_ErrPos = "10:BerechGlobal"
        akuerzel = Trim$(bau.form2_armaturintern)
        ' Replacing the longest runs of blanks first narrows the internal fitting code towards
        ' single blanks. For example, three blanks match only the third replacement and end as
        ' one.
        UTILITYStringReplace("     ", " ", akuerzel)
        UTILITYStringReplace("    ", " ", akuerzel)
        UTILITYStringReplace("   ", " ", akuerzel)
        UTILITYStringReplace("  ", " ", akuerzel)
        '
        'Datei fuer Input (tselect) und Output (vselect)
        Utility_ErrPos = "11:BerechGlobal"
        ' Upper-casing the program name lets the ".EXE" replacement match whatever case it has (the
        ' folder keeps its case). The input and output names differ only in the _EAntrieb and _AAntrieb suffix.
        dselect = Utility_Lokal_Babsy32TempDir & UCase$(Utility_ProgName)
        ' The input and output paths are built from the same upper-cased program name. They differ
        ' only in the suffix replacing ".EXE".
        UTILITYStringReplace(".EXE", "_EAntrieb.TMP", dselect)
        tselect = dselect
        If UTILITYFindeDatei(tselect, "") Then Kill(tselect)
        dselect = Utility_Lokal_Babsy32TempDir & UCase$(Utility_ProgName)
        UTILITYStringReplace(".EXE", "_AAntrieb.TMP", dselect)
        vselect = dselect
        ' The output file is deleted and recreated empty, so no earlier run's results remain in it
        ' when it is read back.
        If UTILITYFindeDatei(vselect, "") Then Kill(vselect)
        Datei = FreeFile()
        FileOpen(Datei, vselect, OpenMode.Output, OpenAccess.Write)
        FileClose(Datei)
        '
        Utility_ErrPos = "12:BerechGlobal"
        Datei = FreeFile()
        FileOpen(Datei, tselect, OpenMode.Output, OpenAccess.Write)
        '
        Utility_ErrPos = "13:BerechGlobal"
        gettext = RTrim(dateibasis)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("001:" & gettext & "<<")
        gettext = RTrim("-/-")
        PrintLine(Datei, gettext)
        List2_1.Items.Add("002:" & gettext & "<<")
        gettext = RTrim(dateiantriebe1)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("003:" & gettext & "<<")
        gettext = RTrim(dateiantriebe2)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("004:" & gettext & "<<")
        gettext = RTrim(akuerzel)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("005:" & gettext & "<<")
        gettext = 0
        PrintLine(Datei, gettext)
        List2_1.Items.Add("006:" & gettext)
        gettext = armaturenzuordnung
        PrintLine(Datei, gettext)
        List2_1.Items.Add("007:" & gettext & "<<")
        ' Single values are turned into text with the current culture, so the decimal separator
        ' follows the system settings.
        gettext = f1
        PrintLine(Datei, gettext)
        List2_1.Items.Add("008:" & gettext)
        gettext = f2
        PrintLine(Datei, gettext)
        List2_1.Items.Add("009:" & gettext)
        gettext = RTrim(bau.form7_mediumtext)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("010:" & gettext)
        gettext = bau.form7_imedium
        PrintLine(Datei, gettext)
        List2_1.Items.Add("011:" & gettext)
        gettext = f3
        PrintLine(Datei, gettext)
        List2_1.Items.Add("012:" & gettext)
        gettext = f5
        PrintLine(Datei, gettext)
        List2_1.Items.Add("013:" & gettext)
        gettext = f4
        PrintLine(Datei, gettext)
        List2_1.Items.Add("014:" & gettext)
        gettext = f6
        PrintLine(Datei, gettext)
        List2_1.Items.Add("015:" & gettext)
        gettext = RTrim(bau.form7_antriebstext)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("016:" & gettext)
        gettext = bau.form7_Agew
        PrintLine(Datei, gettext)
        List2_1.Items.Add("017:" & gettext)
        gettext = RTrim(bau.form7_antriebopt1text)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("018:" & gettext)
        gettext = bau.form7_aopt1
        PrintLine(Datei, gettext)
        List2_1.Items.Add("019:" & gettext)
        gettext = f0
        PrintLine(Datei, gettext)
        List2_1.Items.Add("020:" & gettext)
        gettext = f9
        PrintLine(Datei, gettext)
        List2_1.Items.Add("021:" & gettext)
        gettext = f10
        PrintLine(Datei, gettext)
        List2_1.Items.Add("022:" & gettext)
        gettext = bau.form7_spannungfrequenz
        PrintLine(Datei, gettext)
        List2_1.Items.Add("023:" & gettext)
        gettext = bau.form7_LBAntriebIndex
        PrintLine(Datei, gettext)
        List2_1.Items.Add("024:" & gettext)
        gettext = RTrim(bau.form7_getriebetext)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("025:" & gettext)
        gettext = bau.form7_Ggew
        PrintLine(Datei, gettext)
        List2_1.Items.Add("026:" & gettext)
        gettext = RTrim(bau.form7_getriebeoption1text)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("027:" & gettext)
        gettext = bau.form7_gopt1
        PrintLine(Datei, gettext)
        List2_1.Items.Add("028:" & gettext)
        gettext = RTrim(bau.form7_getriebeoption2text)
        PrintLine(Datei, gettext)
        List2_1.Items.Add("029:" & gettext)
        gettext = bau.form7_gopt2
        PrintLine(Datei, gettext)
        List2_1.Items.Add("030:" & gettext)
        gettext = bau.form7_AKgew
        PrintLine(Datei, gettext)
        List2_1.Items.Add("031:" & gettext)
        gettext = "0"
        PrintLine(Datei, gettext)
        List2_1.Items.Add("032:" & gettext)
        '
        Utility_ErrPos = "14:BerechGlobal"
        FileClose(Datei)
        '
        ' BERECHNUNG AUSFUEHREN
        Utility_ErrPos = "15:BerechGlobal"
        ' A nonzero return means the calculation failed. The output file is then not read and the
        ' run ends with 1004.
        fehler = ALLEAntriebe(ModulTrace, Utility_ProgName, "", GewTyp, tselect, vselect, bau.form7_dllname)
        Utility_ErrPos = "16:BerechGlobal"
        If fehler <> 0 Then
            BerechFehler = 1004
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(7, 59)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo BerechGlobalEND
        End If
        '
        ' UEBERNAHME DER WERTE
        Utility_ErrPos = "17:BerechGlobal"
        Datei = FreeFile()
        FileOpen(Datei, vselect, OpenMode.Input, OpenAccess.Read)
        ' Zeilennummer / Index ermitteln
        Utility_ErrPos = "18:BerechGlobal"
        index = 0
        ' Each output line is stored in List2_0 with a zero-based "NNN:" prefix, so List2_0 index
        ' equals output line index. ErgText is called with the same index.
        Do Until EOF(Datei)
            gettext = LineInput(Datei)
            List2_0.Items.Add(Format$(index, "000") & ":" & RTrim(gettext))
            ErgText(index)
            index = index + 1
        Loop
        '
        Utility_ErrPos = "19:BerechGlobal"
        FileClose(Datei)
        '
        Utility_ErrPos = "20:BerechGlobal"

        ' In Ergliste enthaltene Informationen
        '
        Utility_ErrPos = "21.0:BerechGlobal"
        bau.form7_dllversion = RTrim(Mid(List2_0.Items(0).ToString, 5)) ' 000
        Utility_ErrPos = "21.1:BerechGlobal"
        ' azsoll (drive found) and index2 (gear found) are 1 or 0 here, and they steer every
        ' branch below.
        azsoll = Val(RTrim(Mid(List2_0.Items(31).ToString, 5))) ' 031
        Utility_ErrPos = "21.2:BerechGlobal"
        index2 = Val(RTrim(Mid(List2_0.Items(32).ToString, 5))) ' 032
        Utility_ErrPos = "21.3:BerechGlobal"
        bau.form7_antriebvorhanden = azsoll ' 1 Ja da Antrieb / 0 Nein kein Antrieb
        Utility_ErrPos = "21.4:BerechGlobal"
        bau.form7_getriebevorhanden = index2 ' 1 Ja da Getriebe/ 0 Nein kein Getriebe
        Utility_ErrPos = "21.6:BerechGlobal"
        bau.form7_gewinde = RTrim(Mid(List2_0.Items(45).ToString, 5)) '045
        Utility_ErrPos = "21.7:BerechGlobal"
        ' CDbl raises an error on text that is not a number, which also ends in the error handler.
        bau.form7_dm = CDbl(RTrim(Mid(List2_0.Items(46).ToString, 5))) '046
        Utility_ErrPos = "21.8:BerechGlobal"
        bau.form7_Hub = CDbl(RTrim(Mid(List2_0.Items(47).ToString, 5))) '047
        Utility_ErrPos = "21.9:BerechGlobal"
        bau.form7_myg = CDbl(RTrim(Mid(List2_0.Items(48).ToString, 5))) '048
        '
        ' Meldungen erzeugen
        Utility_ErrPos = "22:BerechGlobal"
        FehlerInfoText(0, "", MDIALOG(7, 101) & bau.form7_dllversion & " , " & bau.form7_dllname, "", "", 0, "", "")

        ' Auflistung der allgemeinen Programm-Meldungen
        Utility_ErrPos = "23:BerechGlobal"
        index = 1
        For j = 0 To 9 ' 1-10
            dmeld(j) = RTrim(Mid(List2_0.Items(index).ToString, 5))
            index = index + 1
        Next
        '
        ' Auflistung der Antrieb- und Getriebe-Meldungen
        Utility_ErrPos = "24:BerechGlobal"
        index = 11
        For j = 0 To 9 ' 11-20
            emeld(j) = RTrim(Mid(List2_0.Items(index).ToString, 5))
            index = index + 1
        Next
        '
        ' Auflistung der Meldungsnummern
        Utility_ErrPos = "25:BerechGlobal"
        index = 21
        For j = 0 To 9 ' 21-30
            bau.form7_meldungsnummer(j) = Val(RTrim(Mid(List2_0.Items(index).ToString, 5)))
            index = index + 1
        Next
        '
        ' Gleiche Meldungsnummern entfernen sonst werden die Meldungen doppelt angezeigt
        For j = 0 To 9
            For index = j + 1 To 9
                If bau.form7_meldungsnummer(index) = bau.form7_meldungsnummer(j) Then bau.form7_meldungsnummer(index) = 0
            Next
        Next
        '
        ' Antriebsdaten uebernehmen
        Utility_ErrPos = "26:BerechGlobal"
        If bau.form7_Agew = 0 Then
            If azsoll = 1 Then
                bau.form7_antrieb = ""
                bau.form7_antriebintern = ""
                bau.form7_antriebhubrohr = ""
                bau.form7_dhandrad = CDbl(RTrim(Mid(List2_0.Items(33).ToString, 5)))
                bau.form7_fhzul = CDbl(RTrim(Mid(List2_0.Items(34).ToString, 5)))
                bau.form7_fhvorh = CDbl(RTrim(Mid(List2_0.Items(35).ToString, 5)))
            Else
                bau.form7_antrieb = ""
                bau.form7_antriebintern = ""
                bau.form7_antriebhubrohr = ""
                bau.form7_dhandrad = 3.0E+33F
                bau.form7_fhzul = 3.0E+33F
                bau.form7_fhvorh = 3.0E+33F
            End If
            bau.form7_drehzahl50Hz = 3.0E+33F
            bau.form7_drehzahl = 3.0E+33F
            bau.form7_tsvorh = 3.0E+33F
            bau.form7_msein = 3.0E+33F
            bau.form7_moein = 3.0E+33F
            bau.form7_UHub = 3.0E+33F
            bau.form7_anschlussarmatur = ""
        End If
        Utility_ErrPos = "27:BerechGlobal"
        If bau.form7_Agew = 1 Or bau.form7_Agew = 2 Then
            If azsoll = 1 Then
                bau.form7_antrieb = RTrim(Mid(List2_0.Items(36).ToString, 5))
                bau.form7_antriebintern = bau.form7_antrieb
                ' anschlussarmatur is cleared only when no drive was found; with a drive it is set
                ' later by AnschlussArmatur.
                bau.form7_antriebsonderheit = ""
                bau.form7_drehzahl50Hz = CDbl(RTrim(Mid(List2_0.Items(37).ToString, 5)))
                bau.form7_drehzahl = CDbl(RTrim(Mid(List2_0.Items(38).ToString, 5)))
                bau.form7_tsvorh = CDbl(RTrim(Mid(List2_0.Items(39).ToString, 5)))
                bau.form7_msein = CDbl(RTrim(Mid(List2_0.Items(40).ToString, 5)))
                bau.form7_moein = CDbl(RTrim(Mid(List2_0.Items(41).ToString, 5)))
                bau.form7_UHub = CDbl(RTrim(Mid(List2_0.Items(42).ToString, 5)))
            Else
                bau.form7_drehzahl50Hz = 3.0E+33F
                bau.form7_drehzahl = 3.0E+33F
                bau.form7_tsvorh = 3.0E+33F
                bau.form7_msein = 3.0E+33F
                bau.form7_moein = 3.0E+33F
                bau.form7_UHub = 3.0E+33F
                bau.form7_anschlussarmatur = ""
            End If
            bau.form7_dhandrad = 3.0E+33F
            bau.form7_fhzul = 3.0E+33F
            bau.form7_fhvorh = 3.0E+33F
        End If
        '
        Utility_ErrPos = "28:BerechGlobal"
        ' Linearmotor Antrieb Daten uebernehmen
        If bau.form7_Agew = 5 Then
            ' Hier die neuen Daten aus dem Ergebnisspeicher
            bau.form7_fserf = CDbl(RTrim(Mid(List2_0.Items(50).ToString, 5)))
            bau.form7_foerf = CDbl(RTrim(Mid(List2_0.Items(51).ToString, 5)))
            bau.form7_mserf = CDbl(RTrim(Mid(List2_0.Items(52).ToString, 5)))
            bau.form7_moerf = CDbl(RTrim(Mid(List2_0.Items(53).ToString, 5)))
            bau.form7_msmax = CDbl(RTrim(Mid(List2_0.Items(54).ToString, 5)))
            bau.form7_momax = CDbl(RTrim(Mid(List2_0.Items(55).ToString, 5)))
            ' Forcing both flags to 0 makes the gear block below clear the gear data. The
            ' connection blocks are skipped, and the missing-drive messages at the end are not
            ' triggered.
            azsoll = 0
            index2 = 0
        End If
        'Getriebedaten
        Utility_ErrPos = "29:BerechGlobal"
        If index2 = 1 Then
            bau.form7_getriebe = RTrim(Mid(List2_0.Items(43).ToString, 5))
            bau.form7_getriebeintern = bau.form7_getriebe
            bau.form7_uebersetzung = CDbl(RTrim(Mid(List2_0.Items(44).ToString, 5)))
        Else
            bau.form7_getriebe = ""
            bau.form7_getriebeintern = ""
            bau.form7_getriebehubrohr = ""
            bau.form7_uebersetzung = 3.0E+33F
        End If
        Utility_ErrPos = "30:BerechGlobal"
        If azsoll = 1 Or index2 = 1 Then
            fin = Trim(Mid(List2_0.Items(56).ToString, 5))
            AnschlussArmatur(fin)
        End If
        '
        Utility_ErrPos = "31:BerechGlobal"
        If azsoll = 1 Or index2 = 1 Then
            fin = Trim(Mid(List2_0.Items(57).ToString, 5))
            If fin <> "" Then bau.form7_anschlussantrieb = Mid(fin, 1, 16)
        End If
        '
        Utility_ErrPos = "32:BerechGlobal"
        bau.form7_antriebspos = CDbl(RTrim(Mid(List2_0.Items(58).ToString, 5)))
        If bau.form7_Agew = 1 Or bau.form7_Agew = 2 Then
            If azsoll = 1 Then
                If bau.form7_Agew = 1 Then Call AntriebsBezeichnung("AUMA")
                If bau.form7_Agew = 2 Then Call AntriebsBezeichnung("EMG")
            End If
        End If
        Utility_ErrPos = "33:BerechGlobal"
        bau.form7_getriebepos = CDbl(RTrim(Mid(List2_0.Items(59).ToString, 5)))
        ' The gear designation is built only when a gear file was chosen and the calculation
        ' reported a gear.
        If bau.form7_Ggew > 0 And index2 = 1 Then
            If bau.form7_Ggew = 1 Then Call GetriebeBezeichnung("ST")
            If bau.form7_Ggew = 2 Then Call GetriebeBezeichnung("KG")
        End If
        '
        'Antwort belegung
        Utility_ErrPos = "34:BerechGlobal"
        ' ErgBelegen receives BerechFehler by reference. Any value it sets can still be
        ' overwritten with 3 by the checks below.
        Call ErgBelegen("BERECHGLOBAL", spr, BerechFehler)
        ' Meldung ausgeben, falls kein Antrieb gewaehlt wird
        If bau.form7_Agew = 0 Then
            If azsoll = 0 Then
                'kein Antriebstyp gewaehlt
                BerechFehler = 3
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(7, 58)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End If
        End If
        '
        If bau.form7_Agew = 1 Or bau.form7_Agew = 2 Then
            If azsoll = 0 Then
                'kein Antriebstyp gewaehlt
                BerechFehler = 3
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(7, 57)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End If
        End If
' Success, every early exit and the error handler (through Resume) all arrive here, so the cleanup
' always runs.
BerechGlobalEND:
        Utility_ErrPos = "99:BerechGlobal"
        ' ModulTrace can be Nothing if creating the trace file failed before it was assigned.
        If ModulTrace IsNot Nothing Then
            UTILITYDebugAusgabe(ModulTrace, " ", 0, 0, 0)
            UTILITYDebugAusgabe(ModulTrace, "############################################", 0, 0, 0)
            UTILITYDebugAusgabe(ModulTrace, "## Subroutine FORM3.BerechGlobal          ##", 0, 0, 0)
            UTILITYDebugAusgabe(ModulTrace, "## Ende  : " & Now & "            ##", 0, 0, 0)
            UTILITYDebugAusgabe(ModulTrace, "############################################", 0, 0, -1)
            ModulTrace.Flush()
            ' The listener has to be removed from Debug before closing, or later Debug output
            ' would still go to it.
            Debug.Listeners.Remove(ModulTrace)
            ModulTrace.Close()
            ' The trace file is kept only when debug logging is switched on.
            If Utility_DebugLog = 0 Then
                If UTILITYFindeDatei(ModulTraceFile, "") Then Kill(ModulTraceFile)
            End If
        End If
        On Error GoTo 0
        ' Closing the last channel number from FreeFile here means a jump from the middle of
        ' writing or reading does not leave it open.
        FileClose(Datei)
        RTB1.BringToFront()
        Exit Sub
Fehler_Handler:
        ' The runtime error number replaces any code set so far and is shown with its text before
        ' cleanup.
        BerechFehler = Err.Number
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = MDIALOG(7, 42) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume BerechGlobalEND
    End Sub
End Class
