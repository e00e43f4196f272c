' Saves the choices made on the options form and lists the files held in a shared access table.
' OptionenSpeichern reads the form's controls and updates the shared Utility settings. It writes
' each value through UTILITYSchreibeVBREG, and the per-user flags also go into BABSY32.INI. It
' shows one information box per group whose value changed. DateienImZugriff first calls
' DateienNichtImZugriff, which frees table records whose file can be opened, then lists the
' remaining records in LV2; ListViewItemComparer sorts that list by a clicked column, and the
' checkbox handlers keep dependent pairs consistent before saving reads them.
Partial Public Class Optionen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the options group by group in a fixed order. The old language, print language, archive
    ''' days and archive action are captured before they are overwritten, so each group can show its
    ''' notice (titled UDIALOG(1, 16)) only when something changed.
    ''' </summary>
    Private Sub OptionenSpeichern()
        Dim SprachePV, DruckSprachePV, AnzahlTeilnehmer, AnzeigeLast20 As Integer
        Dim AnzahlTage, AnzahlAktionen As Integer
        Dim t$, tt$
        Dim tx As Object, tzaehler As Integer
        Dim UName As String = ""
        Dim Key As String = ""
        Dim IniDatei As String = ""

        ' Utility_ErrPos names the current step; DateienImZugriff shows this text in the title of
        ' its error box.
        Utility.Utility_ErrPos = "01:OptionenSpeichern"

        IniDatei = Utility.Utility_ProgPfadDaten & "BABSY32.INI"
        ' The INI section is the network user name in upper case. When that name is the
        ' placeholder "-/-", the local user name is used instead, also upper-cased.
        UName = Utility.Utility_NWUserName.ToUpper
        If UName = "-/-" Then
            UName = UCase(Utility.Utility_UserName)
        End If

        ' When neither RadioButton1 nor RadioButton2 is checked, Utility_Sprache keeps its old
        ' value and nothing is written, so no notice appears. Example: old value 1 and
        ' RadioButton2 checked gives value 2, stored as "2", and because 2 differs from 1 the
        ' message UDIALOG(1, 17) is shown.
        SprachePV = Utility.Utility_Sprache
        If RadioButton1.Checked = True Then
            Utility.Utility_Sprache = 1
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "Sprache", "1")
        End If
        If RadioButton2.Checked = True Then
            Utility.Utility_Sprache = 2
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "Sprache", "2")
        End If
        If Utility.Utility_Sprache <> SprachePV Then
            Utility.Utility_Titel = Utility.UDIALOG(1, 16)
            Utility.Utility_Meldung = Utility.UDIALOG(1, 17)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
        End If

        ' RadioButton7 through RadioButton26 map in order to print languages 1 to 20 (RadioButtonN
        ' stores N minus 6). Each match sets the shared value, writes it and then calls
        ' DiaText.Druckbelegen. The checks do not exclude each other in code, so if several were
        ' checked the last one, with the highest value, would remain.
        DruckSprachePV = Utility.Utility_DruckSprache
        If RadioButton7.Checked = True Then
            Utility.Utility_DruckSprache = 1
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "1")
            DiaText.Druckbelegen()
        End If
        If RadioButton8.Checked = True Then
            Utility.Utility_DruckSprache = 2
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "2")
            DiaText.Druckbelegen()
        End If
        If RadioButton9.Checked = True Then
            Utility.Utility_DruckSprache = 3
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "3")
            DiaText.Druckbelegen()
        End If
        If RadioButton10.Checked = True Then
            Utility.Utility_DruckSprache = 4
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "4")
            DiaText.Druckbelegen()
        End If
        If RadioButton11.Checked = True Then
            Utility.Utility_DruckSprache = 5
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "5")
            DiaText.Druckbelegen()
        End If
        If RadioButton12.Checked = True Then
            Utility.Utility_DruckSprache = 6
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "6")
            DiaText.Druckbelegen()
        End If
        If RadioButton13.Checked = True Then
            Utility.Utility_DruckSprache = 7
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "7")
            DiaText.Druckbelegen()
        End If
        If RadioButton14.Checked = True Then
            Utility.Utility_DruckSprache = 8
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "8")
            DiaText.Druckbelegen()
        End If
        If RadioButton15.Checked = True Then
            Utility.Utility_DruckSprache = 9
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "9")
            DiaText.Druckbelegen()
        End If
        If RadioButton16.Checked = True Then
            Utility.Utility_DruckSprache = 10
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "10")
            DiaText.Druckbelegen()
        End If
        If RadioButton17.Checked = True Then
            Utility.Utility_DruckSprache = 11
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "11")
            DiaText.Druckbelegen()
        End If
        If RadioButton18.Checked = True Then
            Utility.Utility_DruckSprache = 12
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "12")
            DiaText.Druckbelegen()
        End If
        If RadioButton19.Checked = True Then
            Utility.Utility_DruckSprache = 13
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "13")
            DiaText.Druckbelegen()
        End If
        If RadioButton20.Checked = True Then
            Utility.Utility_DruckSprache = 14
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "14")
            DiaText.Druckbelegen()
        End If
        If RadioButton21.Checked = True Then
            Utility.Utility_DruckSprache = 15
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "15")
            DiaText.Druckbelegen()
        End If
        If RadioButton22.Checked = True Then
            Utility.Utility_DruckSprache = 16
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "16")
            DiaText.Druckbelegen()
        End If
        If RadioButton23.Checked = True Then
            Utility.Utility_DruckSprache = 17
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "17")
            DiaText.Druckbelegen()
        End If
        If RadioButton24.Checked = True Then
            Utility.Utility_DruckSprache = 18
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "18")
            DiaText.Druckbelegen()
        End If
        If RadioButton25.Checked = True Then
            Utility.Utility_DruckSprache = 19
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "19")
            DiaText.Druckbelegen()
        End If
        If RadioButton26.Checked = True Then
            Utility.Utility_DruckSprache = 20
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "DruckSprache", "20")
            DiaText.Druckbelegen()
        End If
        ' The comparison is against the value captured before the radio checks; if no print radio
        ' button is checked, the value is unchanged and no notice appears.
        If Utility.Utility_DruckSprache <> DruckSprachePV Then
            Utility.Utility_Titel = Utility.UDIALOG(1, 16)
            Utility.Utility_Meldung = Utility.UDIALOG(1, 31)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
        End If

        ' The stored value is the inverse of the checkbox: checked writes "0" and unchecked writes
        ' "1". Utility_WORDFusszeilen in memory follows the same encoding.
        If CB1.Checked = True Then
            Utility.Utility_WORDFusszeilen = 0
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "WORDFusszeilen", "0")
        Else
            Utility.Utility_WORDFusszeilen = 1
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "WORDFusszeilen", "1")
        End If
        If CB2.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "WORDFusszeilenWFZ", "0")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "WORDFusszeilenWFZ", "1")
        End If
        If CB3.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "WORDFusszeilenWFZ", "0")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "WORDFusszeilenWFZ", "1")
        End If

        ' Each per-user flag below is written twice, in two encodings. The registry value uses "0"
        ' for checked and "1" for unchecked, while the INI entry in section UName uses "TRUE" or
        ' "FALSE". Key holds the INI key name, which equals the registry value name.
        Key = "EigentuemerInfo"
        If CB4.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "EigentuemerInfo", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "EigentuemerInfo", "1")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "LetzterDatenOrdner"
        If CB5.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "LetzterDatenOrdner", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "LetzterDatenOrdner", "1")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "ErsteGruppe"
        If CB6.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "ErsteGruppe", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "ErsteGruppe", "1")
            ' Clearing CB7 here, before CB7 is read in the next block, ensures ZweiteGruppe is
            ' never saved as TRUE while ErsteGruppe is FALSE. Moving the ZweiteGruppe block above
            ' this one would lose that rule.
            CB7.Checked = False
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "ZweiteGruppe"
        If CB7.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "ZweiteGruppe", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "ZweiteGruppe", "1")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "HomePfad"
        If CB8.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "HomePfad", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "HomePfad", "1")
            ' This is the same dependency as CB6 and CB7: HomePfadDialog can only be saved as TRUE
            ' while HomePfad is TRUE, because CB9 is cleared before it is read.
            CB9.Checked = False
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "HomePfadDialog"
        If CB9.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "HomePfadDialog", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "HomePfadDialog", "1")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "PopUpUpdate"
        If CB10.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "PopUpUpdate", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "PopUpUpdate", "1")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "PopUpBABSY32"
        If CB11.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "PopUpBABSY32", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "PopUpBABSY32", "1")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "PopUp"
        If CB12.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "PopUp", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "PopUp", "1")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If
        Key = "UpdateAuto"
        If CB13.Checked = True Then
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "UpdateAuto", "0")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "TRUE")
        Else
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "UpdateAuto", "1")
            Utility.UTILITYSchreibeINIT(IniDatei, UName, Key, "FALSE")
        End If

        ' The four user text fields are trimmed and kept in Utility_Benutzer(0) to (3). They are
        ' written under section "USER" with two-digit keys, so index n maps to key "0n".
        Utility.Utility_Benutzer(0) = Trim(Text0_0.Text)
        Utility.Utility_Benutzer(1) = Trim(Text0_1.Text)
        Utility.Utility_Benutzer(2) = Trim(Text0_2.Text)
        Utility.Utility_Benutzer(3) = Trim(Text0_3.Text)
        Utility.UTILITYSchreibeVBREG("", "USER", "00", Utility.Utility_Benutzer(0))
        Utility.UTILITYSchreibeVBREG("", "USER", "01", Utility.Utility_Benutzer(1))
        Utility.UTILITYSchreibeVBREG("", "USER", "02", Utility.Utility_Benutzer(2))
        Utility.UTILITYSchreibeVBREG("", "USER", "03", Utility.Utility_Benutzer(3))
        ' The footer text fields follow the same pattern: each is trimmed, kept in
        ' Utility_WORDFussFeld and written under section "WORD" with keys "00" to "03".
        Utility.Utility_WORDFussFeld(0) = Trim(Text1_0.Text)
        Utility.Utility_WORDFussFeld(1) = Trim(Text1_1.Text)
        Utility.Utility_WORDFussFeld(2) = Trim(Text1_2.Text)
        Utility.Utility_WORDFussFeld(3) = Trim(Text1_3.Text)
        Utility.UTILITYSchreibeVBREG("", "WORD", "00", Utility.Utility_WORDFussFeld(0))
        Utility.UTILITYSchreibeVBREG("", "WORD", "01", Utility.Utility_WORDFussFeld(1))
        Utility.UTILITYSchreibeVBREG("", "WORD", "02", Utility.Utility_WORDFussFeld(2))
        Utility.UTILITYSchreibeVBREG("", "WORD", "03", Utility.Utility_WORDFussFeld(3))
        ' This is called only after all four WORD keys are written, with "OptionenSichern" passed
        ' as its argument.
        Utility.UTILITYLeseWORDFussFeld("OptionenSichern")

        ' Val gives the leading number of LabelLast20's text, or 0 if it does not start with one.
        ' The result is compared with AnzeigeLast20 further down to decide on the combined notice.
        AnzahlTeilnehmer = Val(LabelLast20.Text)
        ' AnzeigeLast20 keeps its default of 0 when neither RB3 nor RB4 is checked, and then
        ' nothing is written.
        If RB3.Checked = True Then
            AnzeigeLast20 = 0
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "AnzeigeLast20", "0")
        End If
        If RB4.Checked = True Then
            AnzeigeLast20 = 1
            Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "AnzeigeLast20", "1")
        End If

        ' The archive day count and action are captured before they change, so the combined notice
        ' below can detect a difference.
        AnzahlTage = Utility.UTILITY_AnzahlTageFuerArchivierung
        AnzahlAktionen = Utility.UTILITY_AnzahlTageAktion
        t$ = Text2_0.Text
        tx = t$
        ' Non-numeric input, including an empty box, stores "150" in the registry and shows
        ' UDIALOG(1, 40), with tt$ passed so its "#" is replaced by 150. The in-memory
        ' UTILITY_AnzahlTageFuerArchivierung is not touched in this branch, so it does not count
        ' as a change below.
        If Not IsNumeric(tx) Then
            Utility.UTILITYSchreibeVBREG("", "ARCHIV", "AnzahlTage", "150")
            tt$ = Utility.UDIALOG(1, 40)
            Utility.UTILITYStringReplace("#", "150", tt$)
            Utility.Utility_Titel = Utility.UDIALOG(1, 16)
            Utility.Utility_Meldung = tt$
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
        Else
            ' Numeric input is stored as typed. For example, "30" goes to ARCHIV/AnzahlTage and is
            ' assigned to the shared day count; if that count was 150, the difference triggers the
            ' notice below.
            t$ = Text2_0.Text
            Utility.UTILITYSchreibeVBREG("", "ARCHIV", "AnzahlTage", t$)
            Utility.UTILITY_AnzahlTageFuerArchivierung = t$
        End If
        ' RB1 and RB2 select archive action 1 or 2. When neither is checked, the previous action
        ' stays and nothing is written.
        If RB1.Checked = True Then
            Utility.UTILITY_AnzahlTageAktion = 1
            Utility.UTILITYSchreibeVBREG("", "ARCHIV", "Aktion", "1")
        End If
        If RB2.Checked = True Then
            Utility.UTILITY_AnzahlTageAktion = 2
            Utility.UTILITYSchreibeVBREG("", "ARCHIV", "Aktion", "2")
        End If

        ' tzaehler works as a flag. Any of the three comparisons sets it to -1, so UDIALOG(1, 19)
        ' is shown once no matter how many values changed.
        tzaehler = 0
        If Utility.UTILITY_AnzahlTageFuerArchivierung <> AnzahlTage Then tzaehler = -1
        If Utility.UTILITY_AnzahlTageAktion <> AnzahlAktionen Then tzaehler = -1
        If AnzeigeLast20 <> AnzahlTeilnehmer Then tzaehler = -1
        If tzaehler = -1 Then
            Utility.Utility_Titel = Utility.UDIALOG(1, 16)
            Utility.Utility_Meldung = Utility.UDIALOG(1, 19)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
        End If

        ' The selected icon size text has "%" stripped by UTILITYStringReplace before it is
        ' stored, so "125%" would be written as "125".
        t = Me.CB_VMIconSizeInProzent.SelectedItem.ToString
        Utility.UTILITYStringReplace("%", "", t)
        Utility.UTILITYSchreibeVBREG("", Utility.UTILITY_VBREG_BABSY32_Init, "VMIconSizeInProzent", t)

    End Sub

    ''' <summary>
    ''' Fills LV2 with the records of the shared access table that are still in use. It first calls
    ''' DateienNichtImZugriff, which opens the same table read/write, marks free records and closes
    ''' it again, before this method reopens the table read-only and shared.
    ''' </summary>
    Private Sub DateienImZugriff()
        Dim DateiNr, AnzahlDS, ds As Integer
        Dim ImZugriffRec As Utility.ImZugriff
        Dim s As String

        LV2.Items.Clear()
        DateienNichtImZugriff()
        ImZugriffRec.Datei = ""
        ImZugriffRec.NWUser = ""
        ImZugriffRec.User = ""
        ImZugriffRec.Datum = ""

        Utility.Utility_ErrPos = "01:DateienImZugriff"
        DateiNr = FreeFile()
        ' The table is a random-access file of fixed-length ImZugriff records. The record count is
        ' the file length divided by Utility.ImZugriffLaenge; for example, 300 bytes with a length
        ' of 100 gives records 1 to 3, numbered from 1 as FileGet expects.
        FileOpen(DateiNr, Utility.Utility_DatenbankUserImZugriff, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, Utility.ImZugriffLaenge)
        AnzahlDS = LOF(DateiNr) / Utility.ImZugriffLaenge

        If AnzahlDS > 0 Then
            Try
                For ds = 1 To AnzahlDS
                    Utility.Utility_ErrPos = "02:DateienImZugriff"
                    FileGet(DateiNr, ImZugriffRec, ds)
                    s = UCase(Trim(ImZugriffRec.Datei))
                    ' A Datei of "*" marks a free slot and is not listed. Other records show the
                    ' upper-cased file name followed by network user, user and date, and this
                    ' column order is what ListViewItemComparer indexes by.
                    If s <> "*" Then
                        Dim Eintrag1 As New ListViewItem(s)
                        ' This lets each sub-item carry its own style instead of taking the row's.
                        Eintrag1.UseItemStyleForSubItems = False
                        Eintrag1.SubItems.Add(Trim(ImZugriffRec.NWUser))
                        Eintrag1.SubItems.Add(Trim(ImZugriffRec.User))
                        Eintrag1.SubItems.Add(Trim(ImZugriffRec.Datum))
                        LV2.Items.AddRange(New ListViewItem() {Eintrag1})
                        Eintrag1 = Nothing
                    End If
                Next ds
            Catch ex As Exception
                ' Any failure ends the loop at the current record, but rows already added stay in
                ' LV2. The box shows the step from Utility_ErrPos, the error number and text, and
                ' the exception message.
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
                Utility.Utility_Meldung = Utility.UDIALOG(0, 9) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message()
                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            End Try
        End If
        Utility.Utility_ErrPos = "03:DateienImZugriff"
        ' A width of -1 sizes each column to its longest item. It is applied only when at least
        ' one row was added.
        If LV2.Items.Count > 0 Then
            LV2.Columns(0).Width = -1
            LV2.Columns(1).Width = -1
            LV2.Columns(2).Width = -1
            LV2.Columns(3).Width = -1
        End If
        Utility.Utility_ErrPos = "99:DateienImZugriff"
        ' Closing is wrapped so that a failure at this point is ignored.
        Try
            FileClose(DateiNr)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Frees the records whose file can be opened. For each record not already "*", the named file
    ''' is opened for binary read and closed at once; on success the record is overwritten with "*"
    ''' in all four fields. If opening throws, the record is kept and the exception is ignored, so
    ''' that file still appears in DateienImZugriff.
    ''' </summary>
    Private Sub DateienNichtImZugriff()
        Dim DateiNr, DateiNr1, ds, AnzahlDS As Integer
        Dim ImZugriffRec As Utility.ImZugriff
        Dim Datei As String

        ImZugriffRec.Datei = ""
        ImZugriffRec.NWUser = ""
        ImZugriffRec.User = ""
        ImZugriffRec.Datum = ""

        ' ImZugriffRec1 is the free-slot record that gets written back, while ImZugriffRec is only
        ' read into.
        Dim ImZugriffRec1 As Utility.ImZugriff

        ImZugriffRec1.Datei = ""
        ImZugriffRec1.NWUser = ""
        ImZugriffRec1.User = ""
        ImZugriffRec1.Datum = ""

        Utility.Utility_ErrPos = "01:DateienNichtImZugriff"
        DateiNr = FreeFile()
        ' The table is opened read/write and shared because records are rewritten in place while
        ' the file stays open to others.
        FileOpen(DateiNr, Utility.Utility_DatenbankUserImZugriff, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Utility.ImZugriffLaenge)
        AnzahlDS = LOF(DateiNr) / Utility.ImZugriffLaenge

        If AnzahlDS > 0 Then
            Try
                For ds = 1 To AnzahlDS
                    FileGet(DateiNr, ImZugriffRec, ds)

                    Datei = UCase(Trim(ImZugriffRec.Datei))
                    If Datei <> "*" Then
                        Try
                            Utility.Utility_ErrPos = "02:DateienNichtImZugriff"
                            DateiNr1 = FreeFile()
                            FileOpen(DateiNr1, Datei, OpenMode.Binary, OpenAccess.Read)
                            FileClose(DateiNr1)
                            Try
                                Utility.Utility_ErrPos = "03:DateienNichtImZugriff"
                                ImZugriffRec1.Datei = "*"
                                ImZugriffRec1.User = "*"
                                ImZugriffRec1.NWUser = "*"
                                ImZugriffRec1.Datum = "*"
                                ' Lock and Unlock cover only record ds, so the other records stay
                                ' available while this one is rewritten.
                                Lock(DateiNr, ds)
                                FilePut(DateiNr, ImZugriffRec1, ds)
                                Unlock(DateiNr, ds)
                            Catch ex1 As Exception
                            End Try
                        Catch ex2 As Exception
                        End Try
                    End If
                Next ds
            Catch ex As Exception
            End Try
        End If
        ' Failures inside the loop are swallowed, so closing always runs. A record left unfreed
        ' simply stays listed.
        Utility.Utility_ErrPos = "99:DateienNichtImZugriff"
        Try
            FileClose(DateiNr)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sorts LV2 by the clicked column. Each click installs a new comparer for that column and
    ''' sorts ascending, so clicking the same column again gives the same order. An empty list is
    ''' left untouched.
    ''' </summary>
    Private Sub LVReport2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LV2.ColumnClick
        Utility.Utility_ErrPos = "01:LVReport2_ColumnClick"
        If LV2.Items.Count > 0 Then
            LV2.ListViewItemSorter = New ListViewItemComparer(e.Column)
            LV2.Sort()
        End If
    End Sub
    ''' <summary>
    ''' Keeps CB7 dependent on CB6: clearing CB6 clears CB7, and checking CB7 checks CB6. The
    ''' upper-cased Name of the sender decides which box changed. Setting the other box raises this
    ''' handler again, but that second call meets neither condition, so it stops after one round.
    ''' </summary>
    Private Sub CB6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB6.CheckedChanged, CB7.CheckedChanged
        Dim t$
        t$ = sender.name
        t$ = t$.ToUpper
        If t$ = "CB6" Then
            If CB6.Checked = False Then CB7.Checked = False
        End If
        If t$ = "CB7" Then
            If CB7.Checked = True Then CB6.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' The same rule makes CB9 depend on CB8, with the same single re-entry when the other box is
    ''' set.
    ''' </summary>
    Private Sub CB8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB8.CheckedChanged, CB9.CheckedChanged
        Dim t$
        t$ = sender.name
        t$ = t$.ToUpper
        If t$ = "CB8" Then
            If CB8.Checked = False Then CB9.Checked = False
        End If
        If t$ = "CB9" Then
            If CB9.Checked = True Then CB8.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the state of the pair. The upper-cased Name of the sender picks the branch.
    ''' </summary>
    Private Sub CB2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB2.CheckedChanged, CB3.CheckedChanged
        Dim t$
        t$ = sender.name
        t$ = t$.ToUpper
        If t$ = "CBDOKUMENTEDRUCKEN" Then
            If CB2.Checked = True Then CB3.Checked = True
            If CB2.Checked = False Then CB3.Checked = False
        End If
        ' A change to CB3 is copied to CB2, whether it is checked or unchecked.
        If t$ = "CB3" Then
            If CB3.Checked = True Then CB2.Checked = True
            If CB3.Checked = False Then CB2.Checked = False
        End If
    End Sub

    ' Implements the manual sorting of items by columns.
    Class ListViewItemComparer
        Implements IComparer

        ''' <summary>
        ''' Index of the sub-item that is compared; 0 is the item text itself.
        ''' </summary>
        Private col As Integer

        ''' <summary>
        ''' Without an argument, the first column is used.
        ''' </summary>
        Public Sub New()
            col = 0
        End Sub

        Public Sub New(column As Integer)
            col = column
        End Sub

        ''' <summary>
        ''' Compares the two rows' texts in column col with String.Compare, which compares as text.
        ''' Dates and numbers are therefore ordered by characters, so "10" sorts before "9". Both
        ''' arguments must be ListViewItems with at least col + 1 sub-items, otherwise the cast or
        ''' the index throws.
        ''' </summary>
        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Return [String].Compare(DirectCast(x, ListViewItem).SubItems(col).Text, DirectCast(y, ListViewItem).SubItems(col).Text)
        End Function
    End Class 'ListViewItemComparer

End Class
