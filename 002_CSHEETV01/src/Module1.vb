' Starts the CSHEET cover-sheet module and fills a Word template from the shared bau record. Main
' runs a fixed chain of start-up steps: settings, module permission, update check, unit data,
' record setup and a font check. Several of these steps can end the process, and after them
' control passes to the START form's message loop. BauBlank resets the bau record, and
' Word_Dokument_Erstellen later reads it to replace #...# placeholders in the body and footer, set
' document properties and write creation variables. DocManUeberpruefung validates a document
' number through Syntax80erNummer, looks it up in two database tables, writes a coloured status
' report into a RichTextBox and returns Projekt, Kunde and Kommission text. Utility_ErrPos is set
' before each step, so every error message names the step that failed.
Option Explicit On
Imports System.Threading
Imports Word = Microsoft.Office.Interop.Word

Module Module1
    '
    'VBREG-Einträge :
    '
    'PopUp = 0             ( 0=PopUp Meldungen, 1=Keine PopUp Meldungen )
    'FensterStatus = MIN   ( MIN=Im neuen Fenster wird WORD minimiert geöffnet, 
    '                      ; MAX=Im neuen Fenster wird WORD maximiert geöffnet


    Public MyWait As New WAIT

    ''' <summary>
    ''' STAThread gives the main thread a single-threaded COM apartment, which Windows Forms needs
    ''' and under which the Word interop objects of this module are created.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        '
        '******************************************************************************************************
        Dim Wert As String

        ' Visual styles are switched on before any window is shown; DoEvents then processes
        ' messages that are already queued.
        Application.EnableVisualStyles()
        Application.DoEvents()

        Try

            ' Utility_ErrPos names the step now running, so the outer Catch can title its message
            ' with it, for example "Fehler [04:MAIN]" when the update check throws.
            Utility_ErrPos = "01:MAIN"

            'PopUp MeldungsInformation
            '-------------------------
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "PopUp", "0", Wert)
            ' After trimming and upper-casing, only "0" (messages shown) and "1" (no messages)
            ' change Utility_PopUp; any other text leaves the flag at its earlier value.
            Wert = Trim(UCase(Wert))
            If Wert = "0" Then
                Utility_PopUp = True
            End If
            If Wert = "1" Then
                Utility_PopUp = False
            End If
            ' WorkingArea is the desktop without the taskbar, so the wait window is aligned to the
            ' usable screen edge and not to the physical one.
            Utility_Arbeitsflaeche = SystemInformation.WorkingArea

            If Utility_PopUp = False Then
                ' With pop-up messages switched off, the wait window is moved to x = 20000, far
                ' right of any usual screen, so it keeps working but is not seen.
                MyWait.Left = 20000
            End If

            If Utility_PopUp = True Then
                ' The wait window is right-aligned with a 4-pixel gap, e.g. a working area 1920
                ' wide and a window 300 wide give Left = 1920 - 300 - 4 = 1616.
                MyWait.Left = (Utility_Arbeitsflaeche.Width - MyWait.Width) - 4
            End If
            ' Manual start position makes the form keep the Left and Top values set here when it
            ' is shown, instead of letting Windows place it.
            MyWait.StartPosition = FormStartPosition.Manual
            MyWait.Top = 0
            MyWait.Text = "CSHEET"
            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            ' Refresh repaints the label at once, because no message loop is running yet that
            ' would paint it.
            MyWait.LabelInfo.Refresh()

            '*******************************************************************************

            Utility_ErrPos = "02:MAIN"

            '
            'Utility Vorbelegen
            '******************
            Dim rt As Integer
            ' A result of 0 from the presetting step stops the module; End terminates the process
            ' immediately, so nothing after this point runs.
            rt = UTILITYVorbelegung()
            If rt = 0 Then
                UTILITYModulBeenden("")
                End
            End If

            '******************************************************************************
            ' Modul Erlaubt
            '---------------
            Utility_ErrPos = "03:MAIN"

            ' The permission check uses fixed arguments; on 0 a critical message built from the
            ' UDIALOG text table is shown before the process ends.
            rt = UTILITYModulErlaubt(9999, 77, "CSHEET", "", "")
            If rt = 0 Then
                Utility_Titel = UDIALOG(0, 0) & " [PROT]"
                Utility_Meldung = UDIALOG(0, 83)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                UTILITYModulBeenden("")
                End
            End If

            '******************************************************************************
            ' Ermittelt vorh. Lizenzen
            '---------------
            Utility_ErrPos = "03.01:MAIN"


            '******************************************************************************
            ' Update prüfen
            '---------------
            Utility_ErrPos = "04:MAIN"

            ' A result of -1 means an update is to be run; any other value lets start-up continue
            ' with the current program.
            rt = UTILITYUpdate(Utility_Kommandozeile)
            If rt = -1 Then
                Dim ProcUpdate As System.Diagnostics.Process
                Dim MyUpdate As String

                ' Utility_ProgPfad is joined directly to the file name, so it has to end with a
                ' path separator for the updater to be found in the program folder.
                MyUpdate = Utility_ProgPfad & "UPDATE.EXE"
                If UTILITYFindeDatei(MyUpdate, "") = True Then
                    ' The wait window is closed before the updater starts, and the process ends
                    ' after the launch attempt whether Process.Start succeeded or threw.
                    MyWait.Close()
                    Try
                        ' The single argument joins a fixed keyword and the program's init key
                        ' with a bar, e.g. init key "X" gives "UPDATE|X"; the returned process
                        ' handle is not used further.
                        ProcUpdate = Process.Start(MyUpdate, "UPDATE" & "|" & Utility_VBREGProgInit)
                    Catch
                        Utility_Titel = UDIALOG(0, 0)
                        Utility_Meldung = UDIALOG(0, 47)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    End Try
                    UTILITYModulBeenden("")
                    End
                Else
                    ' If the updater file is missing, only an information message is shown and
                    ' start-up carries on with the installed version.
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = UDIALOG(0, 47)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

                End If
            End If

            '*******************************************************************************

            Utility_ErrPos = "05:MAIN"

            ' The label is set and repainted again because the update step above may have shown
            ' message boxes over the wait window.
            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            MyWait.LabelInfo.Refresh()

            '*******************************************************************************
            ' allg. Unit-Daten belegen z.B: für Word 2007 Stand.
            '--------------------------------------------------
            Utility_ErrPos = "06:MAIN"

            ' Unit data is filled in before the component record is built, so that the later
            ' record setup can use it.
            Call Einheiten.UnitDatenBelegen()

            Call ModulUnitDatenBelegen()


            '*******************************************************************************
            ' * Bauteil-Datendatei initialisieren
            '----------------------------------------
            Utility_ErrPos = "07:MAIN"

            ' Any word other than "NurBerechneteWerte" gives the full reset, so "SOLO" clears and
            ' re-fills every bau field before UTILITYBauteilRecordBelegen works on the record.
            BauBlank("SOLO")


            '*******************************************************************************
            ' Bauteil-Record belegen + Check-IN-STAGE + Word- Versionsentscheidung
            '---------------------------------------------------------------------
            Utility_ErrPos = "08:MAIN"
            '
            rt = UTILITYBauteilRecordBelegen("MAIN")
            ' Only when the record step returns 0 are the two flags checked; either one at -1
            ' (document created, or component name changed) ends the module, otherwise start-up
            ' continues.
            If rt = 0 Then
                If Utility_WORDDokumentAnlegenVonOben = -1 Then
                    'Datensatz angelegt,Word Vorlage-Dokument angelegt, Versionsentscheidung erfolgt
                    UTILITYModulBeenden("")
                    End
                End If
                If Utility_BauteilBufferAendernVonOben = -1 Then
                    'Bauteilname geändert
                    UTILITYModulBeenden("")
                    End
                End If
            End If

            '*******************************************************************************
            ' Wenn Word > 97 :
            '  Bei Kleiner 120 DPI Bildschirmen prüfen ob das Modul weiterläuft bzw,
            '  weiterlaufen soll
            '------------------------------------------------------------------------------
            Utility_ErrPos = "09:MAIN"

            Dim UTILITY_Kodierung As String
            Dim UTILITY_FontSize As Integer
            Dim UTILITY_DPI_Size As Integer

            ' The three values are set to empty and zero before the call; after it, only the
            ' returned rt is examined here.
            UTILITY_Kodierung = ""
            UTILITY_FontSize = 0
            UTILITY_DPI_Size = 0
            rt = UTILITYCheckForSmallFonts(UTILITY_Kodierung, UTILITY_FontSize, UTILITY_DPI_Size)

            ' A result of 0 from the font check only produces an information message; the module
            ' still continues to the START form.
            If rt = 0 Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = UDIALOG(0, 66)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            End If


            '****************************************************************************************************************
            ' Auf Fehler prüfen
            '------------------
            Utility_ErrPos = "98:MAIN"

            Try
                ' Writing this INIT entry has its own Try, so a failure is ignored and does not
                ' reach the outer error message.
                UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "DLL", "BerechnungsDLL", "Es wird keine benötigt")
            Catch ex As Exception
            End Try

            Utility_ErrPos = "99:MAIN"

            ' Application.Run blocks and runs the message loop until the START form closes; Main
            ' returns after that.
            Application.Run(New START)

        Catch
            ' Inside a Catch the VB Err object holds the caught exception, so its number and text
            ' are shown together with the last step stored in Utility_ErrPos.
            Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
            Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub

    Public Sub ModulUnitDatenBelegen()
    End Sub

    ''' <summary>
    ''' Resets the shared bau record in one of two ways: any word other than "NurBerechneteWerte"
    ''' (case ignored) gives a full re-initialisation with defaults, and that word keeps the stored
    ''' record, resetting only the two print counters at ENDE.
    ''' </summary>
    Public Sub BauBlank(ByVal woher As String)
        '
        'woher=NurBerechneteWerte = Es gibt ein Bauteil-Record auf Platte,dieser Bauteil-Record wird nur um die 
        'berechneten Werte bereinigt
        '
        '******************************************************************************************************
        woher = UCase(woher)
        ' The compare runs after UCase, so "NurBerechneteWerte" and "NURBERECHNETEWERTE" both skip
        ' Initialize and keep every entered field.
        If woher = "NURBERECHNETEWERTE" Then
            GoTo ENDE
        End If

        'Bauteil Modul
        '=============
        bau.Initialize()

        ' Program name, versions and data file extension are copied from the globals so that a
        ' newly saved record carries the identity of the program that wrote it.
        bau.ProgName = Utility_ProgName
        bau.ModulVersion = Utility_ModulVersion
        bau.ModulVersionIntern = Utility_ModulVersionIntern
        bau.DatenDateiEndung = Utility_DatenDateiEndung

        bau.Benutzer = Utility_Benutzer(0)

        ' LokalerPC takes the form "|SN=True|NWUser=n|User=u|Domain=d|", followed by the three
        ' register values joined with no separator and a closing "|"; Word_Dokument_Erstellen
        ' later appends it to FIRST_CREATE00.
        If Utility_WelvenorNetz = True Then
            bau.LokalerPC = "|SN=True|NWUser=" & Utility_NWUserName & "|User=" & Utility_UserName & "|Domain=" & Utility_UserDomainName & "|" & _
                             UTILITY_Register_Datum & UTILITY_Register_AnzahlTage & UTILITY_Register_LNr & "|"
        Else
            bau.LokalerPC = "|SN=False|NWUser=" & Utility_NWUserName & "|User=" & Utility_UserName & "|Domain=" & Utility_UserDomainName & "|" & _
                            UTILITY_Register_Datum & UTILITY_Register_AnzahlTage & UTILITY_Register_LNr & "|"
        End If

        ' A fresh record starts as not calculated, with an empty BerechnetOK text.
        bau.Berechnet = 0
        bau.BerechnetOK = ""

        bau.ModulBezeichnung = "Deckblatt 01"
        ' ModulBezeichnungAlle is preset to a field of exactly 1600 spaces, not to an empty
        ' string.
        bau.ModulBezeichnungAlle = Space(1600)

        ' The four footer values come from Utility_WORDFussFeld slots 0 to 3;
        ' Word_Dokument_Erstellen later puts them in place of #erstellt#, #geprueft#, #angebot#
        ' and #dokunr#.
        bau.form1_erstellt = Utility_WORDFussFeld(0)
        bau.form1_geprueft = Utility_WORDFussFeld(1)
        bau.form1_kommission = Utility_WORDFussFeld(2)
        bau.form1_dokunr = Utility_WORDFussFeld(3)


        ' Only the first index and revision slots get defaults, taken from DRUCKDIALOG slots 0 and
        ' 1; slots 2 to 4 start empty, which Word_Dokument_Erstellen prints as "~".
        bau.form1_index1 = DRUCKDIALOG(0)
        bau.form1_index2 = ""
        bau.form1_index3 = ""
        bau.form1_index4 = ""
        bau.form1_revision1 = DRUCKDIALOG(1)
        bau.form1_revision2 = ""
        bau.form1_revision3 = ""
        bau.form1_revision4 = ""


        ' Every text field of the cover sheet starts empty, so a new sheet shows "~" in each of
        ' these placeholders until the user fills them in.
        bau.form1_titel = ""
        bau.form1_anlage_projekt = ""
        bau.form1_kunde = ""
        bau.form1_bestellnummer = ""
        bau.form1_anlagenkennzeichen = ""
        bau.form1_auslegungsdaten = ""
        bau.form1_spezifikation = ""
        bau.form1_kommission1 = ""
        bau.form1_welvenortyp = ""

        ' The ideckblatt field starts at 1.
        bau.form1_ideckblatt = 1

        bau.form1_t1 = ""
        bau.form1_t2 = ""
        bau.form1_t3 = ""
        bau.form1_t4 = ""
        bau.form1_t5 = ""
        bau.form1_t6 = ""

        bau.form1_w1 = ""
        bau.form1_w2 = ""
        bau.form1_w3 = ""
        bau.form1_w4 = ""
        bau.form1_w5 = ""
        bau.form1_w6 = ""


ENDE:
        ' Both modes reach this label, so the printed-sheet count is set to 1 and the page
        ' numbering start to 0 on every call.
        bau.BlattzahlAusdruck = 1

        bau.BeginnBlattNummerierung = 0
    End Sub

    ''' <summary>
    ''' Opens WordDatei in a new Word instance, sets document and user properties, replaces the
    ''' #...# placeholders with bau fields, marks footer fields with bookmarks, writes the
    ''' FIRST_CREATE variables, then saves, closes and quits Word. The result is True unless Word
    ''' cannot be started or any later step throws; both failures show a message owned by sender.
    ''' Word settings changed here are saved first and restored before the document is saved,
    ''' including on the error path.
    ''' </summary>
    Public Function Word_Dokument_Erstellen(ByVal sender As Object, ByVal WordDatei As String) As Boolean
        '*****************************************************************************************
        '
        '----------------------------Wort Deklarationen -----------------------------------------'
        '
        '**********************************************************
        Dim myWord As Object
        Dim Wert As String

        '
        '------------------------------------------------------------------------------------------

        Dim VersionW As String
        Dim Version As String
        Dim System As String
        Dim iVersion As Single
        Dim Rext As String
        Dim URvorhanden As Integer

        '*********************************************************************************************
        Dim s1 As String
        Dim Dispo82 As String
        Dim FELD As Integer
        '
        '********************************************************************************************************************************
        Dim ii As Integer
        Dim EinstellungenGesichert As Boolean = False


        '____________________________________________________________________________________________________

        Utility_ErrPos = "00:WordDokumentErstellen"
        UTILITYLeseWORDFussFeld("Word_Dokument_Erstellen")

        Utility_ErrPos = "01:WordDokumentErstellen"
        '
        '--------------Initialisierung------------------------------------------------------------------------------------------------------
        '
        Word_Dokument_Erstellen = True

        Dim Fileno As Integer
        ' The time stamp is taken once, in two-digit day and month, four-digit year and 24-hour
        ' time, so the footer identifier shows when this run started and not when the footer was
        ' written.
        Dim today As String = Format(Now, "dd.MM.yyyy-HH:mm:ss")
        Utility_ErrPos = "02:WordDokumentErstellen"
        ' The log file is deleted and created anew with a single header line, so each run starts
        ' with a fresh log; Utility_WordLogDateiGeschrieben is reset to match.
        If UTILITYFindeDatei(Utility_WordLogDatei, "") = True Then
            UTILITYLoescheDatei(Utility_WordLogDatei, True, False, "")
        End If
        Utility_WordLogDateiGeschrieben = False
        ' FreeFile returns an unused file number, and the file is closed right away so other code
        ' can open the log again.
        Fileno = FreeFile()
        FileOpen(Fileno, Utility_WordLogDatei, OpenMode.Output, OpenAccess.Write)
        PrintLine(Fileno, "Logdatei erstell am : " & DateTime.Now)
        FileClose(Fileno)

        '
        '-------------------------------------------------------------------------------------------
        '
        Utility_ErrPos = "03:WordDokumentErstellen"

        ' Starting Word has its own Try, so a failure here returns False at once, before any code
        ' touches myWord.
        Try
            '**************************************************************************************
            ' Word starten
            '-------------------------
            myWord = New Word.Application

        Catch ex As Exception
            '
            'Fehler - Fehlermeldungn ausgeben
            '--------------------------------
            Word_Dokument_Erstellen = False
            ' The start failure message joins UDIALOG text 40 with the VB error number and text.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 40) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Result = MessageBox.Show(sender, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function

        End Try

        Try

            '
            '-------------Version; Build, System ermitteln-----------------------------------------------------------------------------------
            '
            Utility_ErrPos = "04:WordDokumentErstellen"
            ' Only VersionW feeds the mapping below; Build and the system version are read but not
            ' examined.
            VersionW = myWord.Application.Version
            Version = myWord.Application.Build
            System = myWord.System.Version

            ' Val reads the leading number of the first three characters, e.g. "16.0" gives 16,
            ' which is above 14 and maps to "2010"; "14.0" is not above 14 and is caught by the
            ' exact "14." test below.
            iVersion = Val(Mid(VersionW, 1, 3))
            If iVersion > 14 Then
                Rext = "2010"
            End If

            If Mid(VersionW, 1, 3) = "14." Then '
                Rext = "2010"
            End If
            If Mid(VersionW, 1, 3) = "12." Then '
                Rext = "2007"
            End If
            If Mid(VersionW, 1, 3) = "11." Then '
                Rext = "2003"
            End If
            If Mid(VersionW, 1, 3) = "10." Then '
                Rext = "XP"
            End If
            ' Single-digit versions are tested on two characters, so "9.0" maps to "2000" and
            ' "8.0" to "97"; Val gives 9 or 8 for these, which never passes the "> 14" test.
            If Mid(VersionW, 1, 2) = "9." Then '
                Rext = "2000"
            End If
            If Mid(VersionW, 1, 2) = "8." Then '
                Rext = "97"
            End If
            '
            '----------------------------------------------------------------------------------------
            '
            Utility_ErrPos = "05:WordDokumentErstellen"

            ' The opened file becomes ActiveDocument, which every later property, replacement and
            ' save call works on.
            myWord.Documents.Open(filename:=WordDatei)

            ' The document starts in outline view; the footer step below relies on changing
            ' outline or normal view to print view before it moves into the footer.
            myWord.ActiveWindow.ActivePane.View.Type = Word.WdViewType.wdOutlineView

            '*****************************************************
            ' Properties des Dokumentes vorbelegen
            '-------------------------------------
            Utility_ErrPos = "06:WordDokumentErstellen"
            ' Dispo82 is a scratch string that is reused for every value written below; each block
            ' overwrites it first.
            Dispo82 = Utility_Benutzer(0)
            If Utility_WelvenorNetz = True Then
                Dispo82 = Dispo82 & "[SN=True]"
                Dispo82 = Dispo82 & "[NWUser=" & Utility_NWUserName & "]"
            Else
                Dispo82 = Dispo82 & "[SN=False]"
                Dispo82 = Dispo82 & "[NWUser=" & Utility_NWUserName & "]"
            End If
            ' Author is the user name followed by "[SN=True]" or "[SN=False]" and "[NWUser=...]";
            ' the same text then becomes Word's user name.
            myWord.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyAuthor) = Dispo82


            '******************************************************
            Utility_ErrPos = "07:WordDokumentErstellen"
            '
            myWord.Application.UserName = Dispo82
            '


            Utility_ErrPos = "08:WordDokumentErstellen"
            '
            myWord.Application.UserInitials = "-/-"


            ' The five address lines are joined with Chr(13) into one UserAddress value, with no
            ' break after the last line.
            Utility_ErrPos = "09:WordDokumentErstellen"
            '
            Dispo82 = Utility_Adress(0) & Chr(13)
            Dispo82 = Dispo82 & Utility_Adress(1) & Chr(13)
            Dispo82 = Dispo82 & Utility_Adress(2) & Chr(13)
            Dispo82 = Dispo82 & Utility_Adress(3) & Chr(13)
            Dispo82 = Dispo82 & Utility_Adress(4)
            myWord.Application.UserAddress = Dispo82


            Utility_ErrPos = "10:WordDokumentErstellen"

            ' The company property takes Utility_Firma unchanged.
            Dispo82 = Utility_Firma
            myWord.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyCompany) = Dispo82

            Utility_ErrPos = "11:WordDokumentErstellen"

            'Hier ist die geoeffnete Datei und somit das Model entschieden !!!!!!!!!
            '***********************************************************************
            Dispo82 = Utility_ModulTitel & "[" & Utility_ModulTitel1 & "]"
            ' The Title property holds Utility_ModulTitel with Utility_ModulTitel1 in square
            ' brackets, e.g. "A[B]".
            myWord.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyTitle) = Dispo82

            Utility_ErrPos = "12:WordDokumentErstellen"

            ' The Comments property records the writing program as
            ' "[ProgName:...][ProgVersion:...]" with the internal module version.
            Dispo82 = "[ProgName:" & Utility_ProgName & "]"
            Dispo82 = Dispo82 & "[ProgVersion:" & Utility_ModulVersionIntern & "]"
            myWord.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments) = Dispo82

            Utility_ErrPos = "13:WordDokumentErstellen"

            ' The Category property stores the chosen print language as "[Sprache=...]".
            Dispo82 = "[Sprache=" & Utility_DruckSpracheVorlageGewaehlt & "]"
            myWord.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyCategory) = Dispo82

            Utility_ErrPos = "14:WordDokumentErstellen"

            ' The Subject property is always the fixed text "SpezialModul".
            Dispo82 = "SpezialModul"
            myWord.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertySubject) = Dispo82

            Utility_ErrPos = "15:WordDokumentErstellen"

            ' Register sichern/zurücksetzen
            '
            ' - sichern/ zurücksetzen
            ' - ...Application
            ' - ...Options
            ' - ...ActiveDocument
            ' - ...ActiveWindow
            '
            WORDEinstellungenSichernZuruecksetzen("SICHERN", Utility_ProgName, myWord, Rext)
            ' The flag is set right after the settings are saved, so the Catch below restores
            ' Word's settings only if they were actually saved.
            EinstellungenGesichert = True

            ' Each of the five recognised versions other than "97" hides Word's document windows
            ' from the taskbar; for "97" the setting is left alone.
            If Rext = "2000" Then
                myWord.Application.ShowWindowsInTaskbar = False
            End If


            If Rext = "XP" Then
                myWord.Application.ShowWindowsInTaskbar = False

            End If

            If Rext = "2003" Then
                myWord.Application.ShowWindowsInTaskbar = False

            End If

            If Rext = "2007" Then
                myWord.Application.ShowWindowsInTaskbar = False
            End If

            If Rext = "2010" Then
                myWord.Application.ShowWindowsInTaskbar = False
            End If

            Utility_ErrPos = "16:WordDokumentErstellen"
            ' 
            ' ....Application
            '-------------------------------------------------------
            myWord.Options.VirusProtection = False
            ' The application options below are changed only after the SICHERN call, so the
            ' ZURUECKSETZEN call can restore them later.
            myWord.Options.AnimateScreenMovements = False
            myWord.Options.AllowFastSave = False
            myWord.Options.BackgroundSave = False
            myWord.Options.CreateBackup = False
            myWord.Options.PrintBackground = True


            Utility_ErrPos = "17:WordDokumentErstellen"
            ' Dokument..Embed Fonts\Sprache prüfen
            '------------------------------------
            myWord.ActiveDocument.EmbedTrueTypeFonts = False
            ' Font embedding and the on-screen spelling and grammar marks are switched off for the
            ' active document only.
            myWord.ActiveDocument.EmbedTrueTypeFonts = False
            myWord.ActiveDocument.ShowSpellingErrors = False
            myWord.ActiveDocument.ShowGrammaticalErrors = False

            Utility_ErrPos = "18:WordDokumentErstellen"
            ' Fenster Maximieren im Dokument
            '--------------------------------
            myWord.ActiveWindow.WindowState = Word.WdWindowState.wdWindowStateMaximize
            ' The document window is maximised inside Word, with screen tips, formatting marks and
            ' draft view off and the zoom at 100 percent.
            myWord.ActiveWindow.DisplayScreenTips = False
            myWord.ActiveWindow.View.ShowAll = False
            myWord.ActiveWindow.View.Draft = False
            myWord.ActiveWindow.ActivePane.View.Zoom.Percentage = 100

            Utility_ErrPos = "19:WordDokumentErstellen"
            'Fenster Maximieren WORD, Fenster Minimieren WORD
            '------------------------------------------------
            UTILITYLeseVBREG("", "WORD", "FensterStatus", "MIN", Dispo82)
            ' The "WORD" setting FensterStatus decides the Word application window: "MAX"
            ' maximises, "MIN" minimises, and any other text leaves the window state unchanged.
            Dispo82 = UCase(Trim(Dispo82))
            If Dispo82 = "MAX" Then myWord.Application.WindowState = Word.WdWindowState.wdWindowStateMaximize
            If Dispo82 = "MIN" Then myWord.Application.WindowState = Word.WdWindowState.wdWindowStateMinimize


            ' Word is made visible only after its options and window state have been set.
            Utility_ErrPos = "20:WordDokumentErstellen"
            '
            myWord.Visible = True


            Utility_ErrPos = "21:WordDokumentErstellen"
            ' *-*-*-*-*-*-*--------------------------------*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
            ' Umstellung auf neue Variablen-Anzeige ( 07.03.2006 )
            '---------------------------------------------------------------------------------------------
            myWord.Application.ScreenUpdating = True
            Utility_ErrPos = "22:WordDokumentErstellen"

            ' URvorhanden becomes -1 for every recognised version except "97", and only then is
            ' the Office Assistant switched off and hidden.
            URvorhanden = 0
            If Rext = "2000" Then URvorhanden = -1
            If Rext = "XP" Then URvorhanden = -1
            If Rext = "2003" Then URvorhanden = -1
            If Rext = "2007" Then URvorhanden = -1
            If Rext = "2010" Then URvorhanden = -1
            If URvorhanden = -1 Then
                myWord.Assistant.On = False
                myWord.Assistant.Visible = False
            End If

            '****************************************************************************************************************************
            'Zum Beispiel müssen leider für Word 2000 SP3 die Textboxen getrennt angesprochen werden
            '**************************************************************************************************************************
            Utility_ErrPos = "100:WordDokumentErstellen"

            'Modulbezeichnung,1
            '========================
            Dispo82 = Utility_ModulTitel_Ausdruck
            ' A blank value is replaced by "~", so WORDErsetzen always receives non-empty
            ' replacement text for every placeholder.
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            ' The module titles are the only body placeholders passed 12 instead of 10 as the
            ' fifth argument to WORDErsetzen; the flag values are used as written.
            WORDErsetzen(myWord, Dispo82, "#modul#", -1, 12, 0, 0, 0)

            Utility_ErrPos = "101:WordDokumentErstellen"

            Dispo82 = Utility_ModulTitel_Ausdruck1
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#modul1#", -1, 10, 0, 0, 0)


            '************************************************************************************************************************
            'Text-feld Projekt  
            'nach Texten ersetzen 
            '************************************************************************************************************************
            Utility_ErrPos = "102:WordDokumentErstellen"

            ' From here each #...# body placeholder takes the matching bau.form1_ field, with the
            ' same "~" rule for blank values.
            Dispo82 = bau.form1_titel
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#titel#", -1, 10, 0, 0, 0)


            Utility_ErrPos = "103:WordDokumentErstellen"

            Dispo82 = bau.form1_anlage_projekt
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#anlage_projekt#", -1, 10, 0, 0, 0)

            Utility_ErrPos = "104:WordDokumentErstellen"

            Dispo82 = bau.form1_kunde
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#kunde#", -1, 10, 0, 0, 0)

            Utility_ErrPos = "105:WordDokumentErstellen"

            Dispo82 = bau.form1_bestellnummer
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#bestellnummer#", -1, 10, 0, 0, 0)

            Utility_ErrPos = "106:WordDokumentErstellen"

            Dispo82 = bau.form1_anlagenkennzeichen
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            ' The "{13}" markers in the stored text become vertical tabs, which Word shows as
            ' manual line breaks, e.g. "A{13}B" prints as two lines in one paragraph.
            UTILITYStringReplace("{13}", ControlChars.VerticalTab, Dispo82)
            WORDErsetzen(myWord, Dispo82, "#anlagenkennzeichen#", -1, 10, 0, 0, 0)

            Utility_ErrPos = "107:WordDokumentErstellen"

            Dispo82 = bau.form1_auslegungsdaten
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#auslegungsdaten#", -1, 10, 0, 0, 0)

            Utility_ErrPos = "108:WordDokumentErstellen"

            Dispo82 = bau.form1_spezifikation
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            UTILITYStringReplace("{13}", ControlChars.VerticalTab, Dispo82)
            WORDErsetzen(myWord, Dispo82, "#spezifikation#", -1, 10, 0, 0, 0)

            Utility_ErrPos = "109:WordDokumentErstellen"

            Dispo82 = bau.form1_kommission1
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#kommission#", -1, 10, 0, 0, 0)


            Utility_ErrPos = "110:WordDokumentErstellen"

            Dispo82 = bau.form1_welvenortyp
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#welvenortyp#", -1, 10, 0, 0, 0)

            Utility_ErrPos = "200:WordDokumentErstellen"

            ' The index and revision placeholders are passed 0 instead of -1 as the fourth
            ' argument to WORDErsetzen.
            Dispo82 = bau.form1_index1
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#irev1#", 0, 10, 0, 0, 0)

            Utility_ErrPos = "201:WordDokumentErstellen"

            Dispo82 = bau.form1_index2
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#irev2#", 0, 10, 0, 0, 0)

            Utility_ErrPos = "202:WordDokumentErstellen"

            Dispo82 = bau.form1_index3
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#irev3#", 0, 10, 0, 0, 0)

            Utility_ErrPos = "203:WordDokumentErstellen"

            Dispo82 = bau.form1_index4
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#irev4#", 0, 10, 0, 0, 0)

            Utility_ErrPos = "204:WordDokumentErstellen"

            Dispo82 = bau.form1_revision1
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#rev1#", 0, 10, 0, 0, 0)

            Utility_ErrPos = "205:WordDokumentErstellen"

            Dispo82 = bau.form1_revision2
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#rev2#", 0, 10, 0, 0, 0)

            Utility_ErrPos = "206:WordDokumentErstellen"

            Dispo82 = bau.form1_revision3
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#rev3#", 0, 10, 0, 0, 0)


            Utility_ErrPos = "207:WordDokumentErstellen"

            Dispo82 = bau.form1_revision4
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#rev4#", 0, 10, 0, 0, 0)


            '
            Utility_ErrPos = "300:WordDokumentErstellen"

            ' Each text and value pair (#tN# and #wN#, N from 1 to 6) is passed -1 for the fourth,
            ' fifth and sixth arguments.
            Dispo82 = bau.form1_t1
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#t1#", -1, -1, -1, 0, 0)


            Utility_ErrPos = "301:WordDokumentErstellen"

            Dispo82 = bau.form1_w1
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#w1#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "302:WordDokumentErstellen"

            Dispo82 = bau.form1_t2
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#t2#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "303:WordDokumentErstellen"

            Dispo82 = bau.form1_w2
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#w2#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "304:WordDokumentErstellen"

            Dispo82 = bau.form1_t3
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#t3#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "305:WordDokumentErstellen"

            Dispo82 = bau.form1_w3
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#w3#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "306:WordDokumentErstellen"

            Dispo82 = bau.form1_t4
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#t4#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "307:WordDokumentErstellen"

            Dispo82 = bau.form1_w4
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#w4#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "308:WordDokumentErstellen"

            Dispo82 = bau.form1_t5
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#t5#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "309:WordDokumentErstellen"

            Dispo82 = bau.form1_w5
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#w5#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "310:WordDokumentErstellen"

            Dispo82 = bau.form1_t6
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#t6#", -1, -1, -1, 0, 0)

            Utility_ErrPos = "311:WordDokumentErstellen"

            Dispo82 = bau.form1_w6
            If Trim(Dispo82) = "" Then
                Dispo82 = "~"
            End If
            WORDErsetzen(myWord, Dispo82, "#w6#", -1, -1, -1, 0, 0)


            ' The suffix "_1" forms both the shape name "dateiname_1" and the sheet tag in the
            ' footer identifier below.
            Wert = "_1"


            Utility_ErrPos = "996:WordDokumentErstellen"


            '********************************************************************************************************************
            ' Fußfeld
            '--------------
            If myWord.ActiveWindow.View.SplitSpecial <> Word.WdSpecialPane.wdPaneNone Then
                myWord.ActiveWindow.Panes(2).Close()
            End If

            ' Seeking into a footer needs print layout, so normal and outline views (including the
            ' outline view set when the document was opened) are switched to print view here.
            If myWord.ActiveWindow.ActivePane.View.Type = Word.WdViewType.wdNormalView Or _
            myWord.ActiveWindow.ActivePane.View.Type = Word.WdViewType.wdOutlineView Then
                myWord.ActiveWindow.ActivePane.View.Type = Word.WdViewType.wdPrintView
            End If
            myWord.ActiveWindow.ActivePane.View.SeekView = Word.WdSeekView.wdSeekCurrentPageFooter

            ' Ten passes each move the selection one item to the right within the footer and try
            ' all four footer replacements again, so placeholders held in different footer items
            ' are reached in turn.
            For ii = 1 To 10
                myWord.Selection.MoveRight(Unit:=Word.WdUnits.wdItem)
                Dispo82 = bau.form1_erstellt
                If Trim(Dispo82) = "" Then
                    Dispo82 = "~"
                End If
                ' FELD is read right after each WORDErsetzen call; a value of -1 leads to the
                ' shape adjustments and bookmark below.
                WORDErsetzen(myWord, Dispo82, "#erstellt#", 0, 10, 0, 0, FELD)
                If FELD = -1 Then
                    ' The text frame around the selection is set to auto-size and word-wrap, so
                    ' the inserted footer text changes the frame's size and wraps inside it.
                    myWord.Selection.ShapeRange.TextFrame.AutoSize = True
                    myWord.Selection.ShapeRange.TextFrame.WordWrap = True
                    ' Text im Feld betroffen
                    '------------------------------------------  
                    myWord.Selection.HomeKey(Unit:=Word.WdUnits.wdLine)
                    ' A bookmark named after the field is added at the start of the selected line,
                    ' and the bookmark list is set to sort by name with hidden bookmarks not
                    ' shown.
                    With myWord.ActiveDocument.Bookmarks
                        .Add(Name:="erstellt")
                        .DefaultSorting = Word.WdBookmarkSortBy.wdSortByName
                        .ShowHidden = False
                    End With
                    ' Each hit pauses the thread for one second, so a pass that finds all four
                    ' fields takes at least four seconds.
                    Threading.Thread.Sleep(1000)
                End If
                '
                Dispo82 = bau.form1_geprueft
                If Trim(Dispo82) = "" Then
                    Dispo82 = "~"
                End If
                WORDErsetzen(myWord, Dispo82, "#geprueft#", 0, 10, 0, 0, FELD)
                If FELD = -1 Then
                    myWord.Selection.ShapeRange.TextFrame.AutoSize = True
                    myWord.Selection.ShapeRange.TextFrame.WordWrap = True
                    ' Text im Feld betroffen
                    '------------------------------------------  
                    myWord.Selection.HomeKey(Unit:=Word.WdUnits.wdLine)
                    With myWord.ActiveDocument.Bookmarks
                        .Add(Name:="geprueft")
                        .DefaultSorting = Word.WdBookmarkSortBy.wdSortByName
                        .ShowHidden = False
                    End With
                    Threading.Thread.Sleep(1000)

                End If
                '
                '----------------------------------------------------
                '
                Dispo82 = bau.form1_kommission
                If Trim(Dispo82) = "" Then
                    Dispo82 = "~"
                End If
                ' The #angebot# placeholder takes bau.form1_kommission, which BauBlank fills from
                ' Utility_WORDFussFeld(2).
                WORDErsetzen(myWord, Dispo82, "#angebot#", -1, 12, 0, 0, FELD)
                If FELD = -1 Then
                    myWord.Selection.ShapeRange.TextFrame.AutoSize = True
                    myWord.Selection.ShapeRange.TextFrame.WordWrap = True
                    ' Text im Feld betroffen
                    '------------------------------------------  
                    myWord.Selection.HomeKey(Unit:=Word.WdUnits.wdLine)
                    With myWord.ActiveDocument.Bookmarks
                        .Add(Name:="angebot")
                        .DefaultSorting = Word.WdBookmarkSortBy.wdSortByName
                        .ShowHidden = False
                    End With
                    Threading.Thread.Sleep(1000)
                End If
                '
                '----------------------------------------------------
                '
                Dispo82 = bau.form1_dokunr
                If Trim(Dispo82) = "" Then
                    Dispo82 = "~"
                End If
                WORDErsetzen(myWord, Dispo82, "#dokunr#", -1, 10, 0, 0, FELD)
                If FELD = -1 Then
                    myWord.Selection.ShapeRange.TextFrame.AutoSize = True
                    myWord.Selection.ShapeRange.TextFrame.WordWrap = True
                    ' Text im Feld betroffen
                    '------------------------------------------  
                    myWord.Selection.HomeKey(Unit:=Word.WdUnits.wdLine)
                    With myWord.ActiveDocument.Bookmarks
                        .Add(Name:="dokunr")
                        .DefaultSorting = Word.WdBookmarkSortBy.wdSortByName
                        .ShowHidden = False
                    End With
                    Threading.Thread.Sleep(1000)
                End If

            Next ii


            ' Print view is set again, on the active pane when no split exists and on the whole
            ' window otherwise.
            If myWord.ActiveWindow.View.SplitSpecial = Word.WdSpecialPane.wdPaneNone Then
                myWord.ActiveWindow.ActivePane.View.Type = Word.WdViewType.wdPrintView
            Else
                myWord.ActiveWindow.View.Type = Word.WdViewType.wdPrintView
            End If
            ' Seeking back to the main document leaves the footer, so the shape selection and
            ' replacements below work on the main story.
            myWord.ActiveWindow.ActivePane.View.SeekView = Word.WdSeekView.wdSeekMainDocument


            Utility_ErrPos = "997:WORD_Fusszeilen_Lokal"


            ' ActiveShape = Fußfeld1
            '-----------------------
            myWord.ActiveDocument.Shapes("dateiname_1").select()

            ' With Wert = "_1" the shape name s1 is "dateiname_1".
            s1 = "dateiname" & Wert
            ' The identifier is the full version text, a backslash, the file path, the time stamp
            ' in brackets, the tag and the sheet count, e.g. "V\C:\a.doc[ts]_1v1" for
            ' BlattzahlAusdruck 1.
            Dispo82 = WordDatei & "[" & today & "]" & Wert & "v" & Trim(CStr(bau.BlattzahlAusdruck))
            Dispo82 = Utility_ModulVersionKomplettAusdruck & "\" & Dispo82
            ' Word 97 gets the identifier through a text box created by WORDTextBox with the shape
            ' name s1; newer versions replace the #MKennung# placeholder instead.
            If Rext = "97" Then
                WORDTextBox(myWord, 19, 262, 175, 3, Dispo82, "Arial", 0, 7, 0, 0, s1)
            Else

                Dispo82 = WordDatei & "[" & today & "]" & Wert & "v" & Trim(CStr(bau.BlattzahlAusdruck))
                Dispo82 = Utility_ModulVersionKomplettAusdruck & "\" & Dispo82
                WORDErsetzen(myWord, Dispo82, "#MKennung#", 0, 7, 0, 0, 0)
            End If


            ' Dispo82 is emptied before Word_Ausdruck_Logo is called with it, and the same
            ' variable is then passed to WORDGrafikBoxLogo_InFusszeile.
            Dispo82 = ""
            Call Word_Ausdruck_Logo(Dispo82)
            Call WORDGrafikBoxLogo_InFusszeile(myWord, Dispo82)

            '*-END-von-*Fußfeld
            '==================
            '
            'Prüfzeile
            '=========
            '
            Utility_ErrPos = "998:WordDokumentErstellen"
            '
            Dispo82 = Utility_Firma & "|" & Utility_ModulTitel & "|" & _
                      Utility_ModulTitel1 & "|" & _
                      "ProgName:" & Utility_ProgName & "|" & "ProgVersion:" & Utility_ModulVersionIntern & "|"

            ' FIRST_CREATE00 gets "VariCreate=", the current time and the trimmed LokalerPC; 01
            ' gets the check line with firm, titles and program data; 02 to 10 are filled with
            ' "<leer>".
            WORDSchreibeVariable(myWord, "FIRST_CREATE00", "VariCreate=" & Now & Trim(bau.LokalerPC), "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE01", Dispo82, "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE02", "<leer>", "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE03", "<leer>", "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE04", "<leer>", "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE05", "<leer>", "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE06", "<leer>", "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE07", "<leer>", "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE08", "<leer>", "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE09", "<leer>", "FALSE")
            WORDSchreibeVariable(myWord, "FIRST_CREATE10", "<leer>", "FALSE")

            Utility_ErrPos = "999:WordDokumentErstellen"

            ' Register zurücksetzen
            '------------------------------------
            WORDEinstellungenSichernZuruecksetzen("ZURUECKSETZEN", Utility_ProgName, myWord, Rext)
            ' The flag is cleared right after the restore, so an error during save or quit does
            ' not restore the settings a second time.
            EinstellungenGesichert = False


            ' The save happens after the restore, and the window is then closed before Word quits.
            myWord.ActiveDocument.Save()

            ' Word-Dokument schließen
            '-----------------------------------------------
            myWord.ActiveWindow.Close()

            Utility_ErrPos = "1000:WordDokumentErstellen"


            ' Quitting the instance and dropping the reference ends this Word session; the
            ' function then returns True.
            myWord.Quit()

            myWord = Nothing

            '
        Catch ex As Exception
            '
            'Fehler - Fehlermeldungn ausgeben
            '--------------------------------
            Word_Dokument_Erstellen = False
            ' The error message joins UDIALOG text 39, the file name and the full exception text,
            ' and the title carries the last Utility_ErrPos.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 39) & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & WordDatei & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.ToString
            Utility_Result = MessageBox.Show(sender, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The restore runs only if settings were saved and not yet restored; errors from it
            ' are swallowed so Word still gets the Quit call.
            If EinstellungenGesichert = True Then
                Try
                    WORDEinstellungenSichernZuruecksetzen("ZURUECKSETZEN", Utility_ProgName, myWord, Rext)
                Catch exr As Exception
                End Try
            End If
            ' Quit runs in its own Try because Word may already be gone or the reference may be
            ' unusable after the failure.
            Try
                myWord.Quit()
                myWord = Nothing
            Catch exi As Exception
            End Try

        End Try
    End Function

    ''' <summary>
    ''' Checks a document number against the database tables and writes a status report into RTB.
    ''' The result is -1 by default and is set to 0 on bad syntax, a connection or open failure, a
    ''' missing record or a product value other than the expected one. Projekt, Kunde and Kommission
    ''' always receive trimmed text at the end, which stays empty when the lookup stopped early.
    ''' </summary>
    Public Function DocManUeberpruefung(ByVal woher As String, ByVal was As String, ByVal DokuNr As String, ByVal RTB As RichTextBox, _
                                        ByRef Projekt As String, ByRef Kunde As String, ByRef Kommission As String) As Integer
        '**************************************************************************************************************************
        Dim NewDokuNr As String = ""
        Dim Dokuteil1 As String = ""
        Dim Dokuteil2 As String = ""
        Dim BerechnungVorhanden As Integer
        '********************************************************************************************************
        Dim SQL As String = ""
        '*******************************************************************************************************
        Dim ZEINR As String = ""
        Dim REVISION As String = ""
        Dim EINREICHDATUM As String = ""
        Dim ID As String = ""
        Dim NAME As String = ""
        Dim datH As DataTable
        Dim datW As DataRow
        '*******************************************************************************************************
        Dim CadKZ As String = ""
        Dim ChecCode As String = ""
        Dim ChekVon As String = ""
        Dim PrfamCode As String = ""
        Dim Produkt As String = ""
        Dim Fachabteilungshandbuch As String = ""
        Dim Ausgabedatum As String = ""
        Dim DokuV1 As String = ""
        Dim StatusText1 As String = ""
        Dim StatusText2 As String = ""
        Dim StatusText3 As String = ""
        Dim IndexText3 As String = ""
        Dim IndexText4 As String = ""
        Dim IndexText5 As String = ""
        Dim IndexText6 As String = ""
        Dim datA As DataTable
        Dim datR As DataRow

        ' ************************************************************************
        Utility_ErrPos = "01:DocManUeberpruefung"

        ' -1 is the success value; only the failure paths below set 0.
        DocManUeberpruefung = -1
        woher = Trim(UCase(woher))
        was = Trim(UCase(was))

        ' ************************************************************************************************ 
        ' Es wir erst mal DocMan berechnet bzw aufbereitet
        ' ------------------------------------------------
        Utility_ErrPos = "02:DocManUeberpruefung"
        BerechnungVorhanden = Syntax80erNummer(DokuNr, NewDokuNr)
        ' A number that fails the syntax check skips the database entirely and jumps to Ende, so
        ' the three output values come back empty.
        If BerechnungVorhanden = 0 Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 103)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            DocManUeberpruefung = 0
        Else
            '
            'Berechnung liefert OK
            'DocManUeberpruefung bearbeiten
            '------------------------------
            Dokuteil1 = Mid(NewDokuNr, 1, 8)
            ' The normalised number splits into the first eight characters and an optional ninth,
            ' e.g. "80123456A" gives "80123456" and "A".
            If Len(NewDokuNr) > 8 Then
                Dokuteil2 = Mid(NewDokuNr, 9, 1)
            End If

            ' Aufbau Connection
            '-----------------------
            Utility_ErrPos = "03:DocManUeberpruefung"

            ' A new access object is created and connected on every call, with a fixed DBid and
            ' connection settings.
            DmxDb = New DMXClass_DbAccess
            DmxDb.DBid = "DokuView"
            DmxDb.InitDb2("SQLOLEDB", "dbserver.example", "Zeichver_Prod", "<db-user>", "<db-password>")
            ' Any "ERROR" text (case ignored) in CLSDbMessage counts as a connection failure; the
            ' message is cleared for later calls, and the jump to Ende skips CloseDb because
            ' nothing was opened.
            If InStr(Trim(UCase(CLSDbMessage)), "ERROR") > 0 Then
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(1, 100)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                CLSDbMessage = ""
                DocManUeberpruefung = 0
                GoTo Ende
            End If

            '*************************************************
            ' DB- Open
            '*************************************************
            Utility_ErrPos = "04:DocManUeberpruefung"

            ' If the open fails, the function returns 0 without calling CloseDb.
            DmxDb.OpenDb()
            If DmxDb.DBopen = False Then

                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(1, 101)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

                DocManUeberpruefung = 0
                CLSDbMessage = ""
                GoTo Ende
            End If
            ' Die Berechnung sind Dateien im DocMan ( Plan aber NICHT ZeichVer )
            ' Hieraus wird der Status ausgelesen um den Inhalt des Freigabevermerkes und den Ausdruck des Datei-Namens zu unterscheiden
            '
            '***************************************************************************************************************
            Utility_ErrPos = "05:DocManUeberpruefung"

            ' Single quotes in the number are doubled before being placed in the SQL literal, e.g.
            ' "a'b" becomes 'a''b'.
            SQL = "SELECT * FROM ZVLogfile WHERE Zeinr='" & Replace(Dokuteil1, "'", "''") & "';"
            datH = DmxDb.GetRecords(SQL, False)
            If Trim(DmxDb.DBMessage) <> "" Then
                '
            End If
            ' Every returned log row overwrites the five values, so the last row in the returned
            ' order is the one used.
            If DmxDb.DBRecordCount > 0 Then
                For Each datW In datH.Rows
                    ZEINR = datW("Zeiix")
                    REVISION = datW("LogDatum")
                    EINREICHDATUM = datW("LogId")
                    ID = datW("UserName")
                    NAME = datW("LogText")
                Next
            Else
                Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(1, 102)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

                DocManUeberpruefung = 0

                ' Jumping to RecloseLBL2 skips the report but still closes the database.
                GoTo RecloseLBL2
            End If

            '******************************************************
            Utility_ErrPos = "06:DocManUeberpruefung"

            ' From the Zeichver table only the first returned row is read.
            SQL = "Select * from Zeichver where Zeinr = '" & Replace(Dokuteil1, "'", "''") & "';"

            datA = DmxDb.GetRecords(SQL, True)
            If Trim(DmxDb.DBMessage) <> "" Then
                '
            End If
            If DmxDb.DBRecordCount > 0 Then
                datR = datA.Rows(0)
                CadKZ = datR("CadKz")
                ChecCode = datR("Status")
                ChekVon = datR("CheckedIn")
                PrfamCode = datR("Prfam")
                Produkt = datR("ClaObjNr")
                Fachabteilungshandbuch = datR("Projekt")
                Ausgabedatum = datR("Kunde")
                DokuV1 = datR("Kdauf")
            Else
                Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = MDIALOG(1, 102)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

                DocManUeberpruefung = 0
                GoTo RecloseLBL2
            End If


            '-------------------------------------------------------------------------------------------

            IndexText3 = Trim(UCase(EINREICHDATUM))
            ' IndexText3 is the value read from the LogId column (held in EINREICHDATUM), and
            ' IndexText4 the value from Zeiix (held in ZEINR), both trimmed and upper-cased.
            IndexText4 = Trim(UCase(ZEINR))
            IndexText5 = Trim(UCase(Produkt))

            StatusText1 = "DocMan-Status"
            ' The second status line is the first eight characters of the number followed by
            ' IndexText4, e.g. "80123456" and "B" give "80123456B".
            StatusText2 = Mid(NewDokuNr, 1, 8) & IndexText4
            ' The codes 1 to 5 map to fixed status texts, and code 3 adds the value held in
            ' REVISION; any other value leaves StatusText3 empty, so its line prints blank.
            If IndexText3 = "1" Then StatusText3 = "Dokument neu erzeugt"
            If IndexText3 = "2" Then StatusText3 = "Revidiert"
            If IndexText3 = "3" Then StatusText3 = "Eingereicht:" & REVISION
            If IndexText3 = "4" Then StatusText3 = "Freigegeben"
            If IndexText3 = "5" Then StatusText3 = "Zurückgezogen"


            ' The box is made visible and writable and then cleared, because text is added through
            ' SelectedText, which a read-only box does not accept; it is set read-only again at
            ' the end.
            RTB.Visible = True
            RTB.ReadOnly = False
            RTB.Clear()
            '
            If IndexText5 = "CLA100057" Then
                ' The revision check runs only when the product value equals the fixed literal; a
                ' number with no ninth character counts as OK.
                If Trim(Dokuteil2) = "" Then
                    IndexText6 = "OK"

                    RTB.SelectionColor = Color.Green
                    RTB.SelectionFont = New Font("Arial", 10)
                    RTB.SelectedText = IndexText6 & Chr(13)
                Else
                    ' The ninth character is compared with IndexText4, e.g. "A" against "A" prints
                    ' a green OK and "A" against "B" a red revision error; the mismatch appears
                    ' only in the box and the return value stays -1.
                    If Dokuteil2 = IndexText4 Then
                        IndexText6 = "OK"

                        RTB.SelectionColor = Color.Green
                        RTB.SelectionFont = New Font("Arial", 10)
                        RTB.SelectedText = IndexText6 & Chr(13)
                    Else
                        IndexText6 = "Error : Revisionsstand"

                        RTB.SelectionColor = Color.Red
                        RTB.SelectionFont = New Font("Arial", 10)
                        RTB.SelectedText = IndexText6 & Chr(13)
                    End If
                End If
            Else
                ' For any other product value the "#" in the message is replaced by the normalised
                ' number, the message is shown in black, and the function returns 0 after closing
                ' the database.
                IndexText6 = "Die Doku-Nummer # ist in DocMan nicht als Berechnung angelegt worden."
                UTILITYStringReplace("#", NewDokuNr, IndexText6)

                RTB.SelectionColor = Color.Black
                RTB.SelectionFont = New Font("Arial", 8)
                RTB.SelectedText = IndexText6 & Chr(13)

                DocManUeberpruefung = 0
                GoTo RecloseLBL2
            End If

            '*************************************************************************

            RTB.SelectionColor = Color.Black
            ' The report continues with an underlined heading, then the number line and the status
            ' line in smaller type, each ended by Chr(13).
            RTB.SelectionFont = New Font("Arial", 8, FontStyle.Underline)
            RTB.SelectedText = StatusText1 & Chr(13)

            RTB.SelectionColor = Color.Black
            RTB.SelectionFont = New Font("Arial", 8)
            RTB.SelectedText = StatusText2 & Chr(13)

            RTB.SelectionColor = Color.Black
            RTB.SelectionFont = New Font("Arial", 7)
            RTB.SelectedText = StatusText3 & Chr(13)

            '*************************************************************************

            RTB.SelectionColor = Color.Black
            ' The last three lines show the values from the Projekt, Kunde and Kdauf columns; the
            ' last one has no line break after it.
            RTB.SelectionFont = New Font("Arial", 8)
            RTB.SelectedText = Fachabteilungshandbuch & Chr(13)

            RTB.SelectionColor = Color.Black
            RTB.SelectionFont = New Font("Arial", 8)
            RTB.SelectedText = Ausgabedatum & Chr(13)

            RTB.SelectionColor = Color.Black
            RTB.SelectionFont = New Font("Arial", 8)
            RTB.SelectedText = DokuV1

            '*************************************************************************
RecloseLBL2:

            ' Both the success path and the no-record paths reach this point, so the database
            ' opened above is closed on each of them.
            Utility_ErrPos = "98:DocManUeberpruefung"

            'DB - Close
            '------------
            DmxDb.CloseDb()

        End If
Ende:
        ' Every path reaches Ende, so the ByRef outputs are always assigned: trimmed database
        ' values, or empty strings when the lookup stopped early.
        Utility_ErrPos = "99:DocManUeberpruefung"

        Projekt = Trim(Fachabteilungshandbuch)
        Kunde = Trim(Ausgabedatum)
        Kommission = Trim(DokuV1)

        ' The box is repainted so the report appears at once, and it is locked against editing
        ' again.
        RTB.Refresh()
        RTB.ReadOnly = True

    End Function


    ''' <summary>
    ''' Checks a document number and returns -1 when valid and 0 when invalid. The input is trimmed,
    ''' upper-cased and stripped of all spaces. It has to start with "80", be at least eight
    ''' characters long, have digits at positions 3 to 8 and a non-digit ninth character if there is
    ''' one. RDokuNr receives the first eight or nine characters on success and stays empty on
    ''' failure.
    ''' </summary>
    Private Function Syntax80erNummer(ByVal DokuNr As String, ByRef RDokuNr As String) As Integer
        '*******************************************************************************************
        Dim d1 As String = ""

        ' The function value is preset but always overwritten by RT at ENDE.
        Syntax80erNummer = -1

        d1 = DokuNr
        ' DokuNr is ByVal, so the caller's string is not changed by this normalisation.
        DokuNr = Trim(UCase(DokuNr))

        ' 0 = Syntax nicht OK
        '----------------------
        UTILITYStringReplace(" ", "", DokuNr)
        ' RDokuNr is cleared first, so a rejected number leaves the caller an empty string.
        RDokuNr = ""

        Dim RT As Integer

        ' The three checks below each set RT to 0 on their own; any one failure skips the
        ' character-by-character check.
        RT = -1


        ' Check Leerwert
        '-----------------
        If DokuNr = "" Then RT = 0

        ' Check 80er Nummervergabe
        '-------------------------
        If Mid(DokuNr, 1, 2) <> "80" Then RT = 0


        ' Bestandteil1 zu kurz
        '-------------------
        If Len(DokuNr) < 8 Then RT = 0

        '*******************************************************************************************
        ' Jetzt die Syntax checken
        '*******************************************************************************************
        If RT = 0 Then
            '
        Else
            Dim Test
            Dim Stelle As Integer

            ' Positions 3 to 8 are checked one character at a time, e.g. "80A23456" fails at
            ' position 3 and jumps straight to ENDE.
            For Stelle = 3 To 8
                Test = Mid(DokuNr, Stelle, 1)
                If IsNumeric(Test) = False Then
                    RT = 0
                    GoTo ENDE
                End If
            Next

            ' Bestandteil 2 Check
            '-----------------------
            If Len(DokuNr) > 8 Then
                ' The ninth character, if there is one, must not be numeric, so "801234567" is
                ' rejected while "80123456A" passes.
                Test = Mid(DokuNr, 9, 1)
                If IsNumeric(Test) = True Then
                    RT = 0
                    GoTo ENDE
                End If
            End If


            ' Anything after the ninth character is dropped, e.g. "80123456A-X" gives "80123456A".
            RDokuNr = Mid(DokuNr, 1, 8)
            '
            If Len(DokuNr) > 8 Then
                RDokuNr = Mid(DokuNr, 1, 9)
            End If

        End If

ENDE:
        ' RT is returned: -1 if every check passed and 0 otherwise.
        Syntax80erNummer = RT
    End Function

End Module
