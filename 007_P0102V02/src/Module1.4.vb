' Builds a finished Word report from a main document and up to five template pages by driving Word
' through COM. It saves, closes and quits Word, and returns True only if no step threw.
' Word_Dokument_Erstellen opens every file and stamps properties and user data on the main
' document. It then fills tokens on page one, and on page two when requested, from the shared bau
' fields, and inserts bookmark blocks read from VorlageBausteine. Finally it hands the temp page
' paths to WORDInclude and writes document variables. Utility.Utility_ErrPos is updated before
' each step, so the error dialog title names the last step reached, and the SICHERN call is
' matched by a ZURUECKSETZEN call on both the normal and the failing path.
#Region "Imports"
Imports System.Security.Cryptography
Imports VBwdm = Microsoft.Office.Interop.Word

#End Region

Partial Public Module Module1

#Region "Word Dokument_Erstellen"

    ''' <summary>
    ''' WordDatei is the main document and TempSeite1 to TempSeite5 are the extra pages; a blank
    ''' TempSeite path is skipped when opening and when closing. TempSeite1 must name an opened
    ''' page, because page one is always activated and filled. TempSeite2 must do so whenever
    ''' bau.TeilBerechnet_3 is 2. VorlageBausteine is the file whose bookmarks InsertFile reads.
    ''' LVControl and LBControl only pass through to the two Ausgabe_sonderheit calls. sender is
    ''' used late-bound, both for refresh and as the message box owner.
    ''' </summary>
    Function Word_Dokument_Erstellen(ByVal sender As Object,
                                 ByVal WordDatei As String,
                                 ByVal TempSeite1 As String,
                                 ByVal TempSeite2 As String,
                                 ByVal TempSeite3 As String,
                                 ByVal TempSeite4 As String,
                                 ByVal TempSeite5 As String,
                                 ByVal VorlageBausteine As String,
                                 ByVal LVControl As ListView,
                                 ByVal LBControl As ListBox) As Boolean


        ' Declared outside the Try blocks because the Catch passes it to the reset call. It stays
        ' Nothing when the Word version string matches none of the prefixes below, and then both
        ' the taskbar block and the assistant block are skipped.
        Dim iWordJahrzahl As String
        Dim i_lenkradL As String

        Utility.Utility_ErrPos = "00:WordDokumentErstellen"

        '********************************************************
        'Feld ins Word bearbeiten für Fusszeile und Seitenzahlen 
        '********************************************************
        Call UTILITYLeseWORDFussFeld("Word_Dokument_Erstellen")
        ' Reads the registry value WORDFusszeilenWFZ, with "0" as the default when it is missing;
        ' i_lenkradL is used only to decide whether the options dialog appears.
        Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "WORDFusszeilenWFZ", "0", i_lenkradL)

        '****************
        'Dialog aufrufen
        '****************
        If i_lenkradL = "0" And Utility.Utility_Form1Sichtbar = -1 Then
            ' The Optionen dialog opens only when that value is exactly "0" and
            ' Utility_Form1Sichtbar is -1 (VB True). Its label is set to "WORD" before ShowDialog
            ' and cleared afterwards, and sender.refresh repaints the caller once the modal dialog
            ' is gone.
            Dim fopt As New Optionen
            fopt.LabelAktion.Text = "WORD"
            Utility_Result = fopt.ShowDialog()
            fopt.LabelAktion.Text = ""
            fopt.Dispose()
            sender.refresh()
        End If
        '========================================================
        Dim blnResult As Boolean
        '========================================================
        Utility.Utility_ErrPos = "01:WordDokumentErstellen"

        ' Starts True and is set False only inside the two Catch blocks, so the returned value
        ' tells whether every step below completed.
        blnResult = True
        Dim Version As String
        Dim oWordApp As Object
        Dim i_versionN As String
        Dim Systemversion As String
        Dim HilfsText As String
        Dim iWordVersion As Single
        Dim p_titel1 As String
        Dim Pfad As String
        Dim logpath1 As String
        Dim Categorie As String
        Dim i_spelling As Integer
        Dim FILENR As Integer
        Dim datum As String
        ' Set True right after the SICHERN call and back to False right after the normal
        ' ZURUECKSETZEN call. The Catch tests it so the reset runs only when a save happened that
        ' has not yet been undone.
        Dim EinstellungenGesichert As Boolean = False

        ' Taken once, as day.month.year-hours:minutes:seconds on a 24-hour clock, so the three
        ' WORDFusszeilen calls for page one, page two and the main document all receive the same
        ' timestamp.
        datum = Format$(Now, "dd.MM.yyyy-HH:mm:ss")

        '_____________________________
        Utility.Utility_ErrPos = "02:WordDokumentErstellen"
        '************************************************
        'ggf. Word Logdatei vorher  löschen und erstellen
        '************************************************
        If UTILITYFindeDatei(Utility.Utility_WordLogDatei) = True Then
            ' An existing log file is deleted, so each run starts from a fresh log holding only
            ' the header line written below.
            Call UTILITYLoescheDatei(Utility.Utility_WordLogDatei)
        End If

        ' Cleared together with the new log file, so this run starts with the written flag False.
        Utility.Utility_WordLogDateiGeschrieben = False

        ' FreeFile supplies an unused file number; the file is opened for output, gets its single
        ' header line and is closed at once, leaving the number free again.
        FILENR = FreeFile()

        FileOpen(FILENR, Utility.Utility_WordLogDatei, OpenMode.Output, OpenAccess.Write)
        PrintLine(FILENR, "Logdatei erstell am : " & Date.Now)
        FileClose(FILENR)
        '____________________________
        Utility.Utility_ErrPos = "03:WordDokumentErstellen"

        Try
            ' oWordApp is declared As Object, so every later Word call is late bound and a wrong
            ' member or argument fails only at run time, inside the second Try. If Word cannot be
            ' started, a message built from UDIALOG(0, 40) and the Err number text is shown and
            ' False is returned. Nothing is opened or saved before that point, so no reset is
            ' needed there.
            oWordApp = New VBwdm.Application

        Catch ex As Exception
            blnResult = False
            '-------------------------------------------------------------------
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 40)
            Utility_Meldung = Utility_Meldung & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            '-------------------------------------------------------------------
            Utility_Result = MessageBox.Show(sender, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            '--------------------------------------------------------
            Return blnResult
        End Try

        Try

            Utility.Utility_ErrPos = "04:WordDokumentErstellen"

            ' Version, Build and the system version are read first. Only Version drives the label
            ' chosen below; the other two values are not used again in this method.
            Version = oWordApp.Application.Version
            i_versionN = oWordApp.Application.Build
            Systemversion = oWordApp.System.Version
            ' The first three characters of Version choose the label. For "16.0", Mid gives "16.",
            ' Val gives 16, so the > 16 test fails and the "16." test sets "2016". A higher major
            ' such as "17.0" gives Val 17 and is also labelled "2016". "15.0" gives "2013".
            ' Single-digit majors are matched on two characters, "9." for "2000" and "8." for
            ' "97". A major such as 13 matches none and leaves the label Nothing.
            iWordVersion = Val(Mid(Version, 1, 3))
            If iWordVersion > 16 Then iWordJahrzahl = "2016"
            If Mid(Version, 1, 3) = "16." Then iWordJahrzahl = "2016"
            If Mid(Version, 1, 3) = "15." Then iWordJahrzahl = "2013"
            If Mid(Version, 1, 3) = "14." Then iWordJahrzahl = "2010"
            If Mid(Version, 1, 3) = "12." Then iWordJahrzahl = "2007"
            If Mid(Version, 1, 3) = "11." Then iWordJahrzahl = "2003"
            If Mid(Version, 1, 3) = "10." Then iWordJahrzahl = "XP"
            If Mid(Version, 1, 2) = "9." Then iWordJahrzahl = "2000"
            If Mid(Version, 1, 2) = "8." Then iWordJahrzahl = "97"
            '---------------------
            Utility.Utility_ErrPos = "05.00:WordDokumentErstellen"

            ' The main document is opened first. Each later Open makes the newly opened page the
            ' active document, so the view line after each Open switches just that page to outline
            ' view.
            oWordApp.Documents.Open(filename:=WordDatei)
            '------------------------------
            Utility.Utility_ErrPos = "05.01:WordDokumentErstellen"
            If Trim(TempSeite1) <> "" Then
                oWordApp.Documents.Open(filename:=TempSeite1)
                oWordApp.ActiveWindow.ActivePane.View.Type = VBwdm.WdViewType.wdOutlineView

            End If
            '------------------------------
            Utility.Utility_ErrPos = "05.02:WordDokumentErstellen"
            If Trim(TempSeite2) <> "" Then
                oWordApp.Documents.Open(filename:=TempSeite2)
                oWordApp.ActiveWindow.ActivePane.View.Type = VBwdm.WdViewType.wdOutlineView
            End If
            '------------------------------
            Utility.Utility_ErrPos = "05.03:WordDokumentErstellen"
            If Trim(TempSeite3) <> "" Then
                oWordApp.Documents.Open(filename:=TempSeite3)
                oWordApp.ActiveWindow.ActivePane.View.Type = VBwdm.WdViewType.wdOutlineView
            End If

            '------------------------------
            Utility.Utility_ErrPos = "05.04:WordDokumentErstellen"
            If Trim(TempSeite4) <> "" Then
                oWordApp.Documents.Open(filename:=TempSeite4)
                oWordApp.ActiveWindow.ActivePane.View.Type = VBwdm.WdViewType.wdOutlineView
            End If
            '------------------------------
            Utility.Utility_ErrPos = "05.05:WordDokumentErstellen"
            If Trim(TempSeite5) <> "" Then
                oWordApp.Documents.Open(filename:=TempSeite5)
                oWordApp.ActiveWindow.ActivePane.View.Type = VBwdm.WdViewType.wdOutlineView
            End If
            '---------------------

            Utility.Utility_ErrPos = "06:WordDokumentErstellen"

            ' Documents is indexed with the same path string that was used to open the file.
            ' Activating the main document here makes the property and option lines below act on
            ' WordDatei rather than on the last opened temp page.
            oWordApp.Documents(WordDatei).Activate()
            '-----------------------------------------
            Utility.Utility_ErrPos = "06:WordDokumentErstellen"

            ' HilfsText serves as scratch text for every step below and keeps the value of the
            ' last step that set it.
            HilfsText = Utility.Utility_Benutzer(0)


            ' Example: with Benutzer(0) "ABC", no network flag and Utility_NWUserName "u1",
            ' HilfsText becomes "ABC[SN=False][NWUser=u1]". The same text is stored as the
            ' document author and as the Word UserName.
            If Utility.Utility_WelvenorNetz Then
                HilfsText = HilfsText & "[SN=True]"
                HilfsText = HilfsText & "[NWUser=" & Utility_NWUserName & "]"
            Else
                HilfsText = HilfsText & "[SN=False]"
                HilfsText = HilfsText & "[NWUser=" & Utility_NWUserName & "]"
            End If


            oWordApp.ActiveDocument.BuiltInDocumentProperties(VBwdm.WdBuiltInProperty.wdPropertyAuthor) = HilfsText

            '---------------------------------
            Utility.Utility_ErrPos = "07:WordDokumentErstellen"
            ' UserName belongs to the Word application, not to the document, so it is the value
            ' Word shows for this whole session.
            oWordApp.Application.UserName = HilfsText
            '-----
            Utility.Utility_ErrPos = "08:WordDokumentErstellen"
            ' The initials are always the fixed text "-/-", whatever user name was built above.
            oWordApp.Application.UserInitials = "-/-"
            '-----
            Utility.Utility_ErrPos = "09:WordDokumentErstellen"
            ' The five address entries are joined with Chr(13), a carriage return, with none after
            ' the last. For example, "a", "b" and three empty entries give a, CR, b, CR, CR, CR.
            HilfsText = Utility.Utility_Adress(0) & Chr(13)
            HilfsText = HilfsText & Utility.Utility_Adress(1) & Chr(13)
            HilfsText = HilfsText & Utility.Utility_Adress(2) & Chr(13)
            HilfsText = HilfsText & Utility.Utility_Adress(3) & Chr(13)
            HilfsText = HilfsText & Utility.Utility_Adress(4)
            oWordApp.Application.UserAddress = HilfsText
            '-----
            Utility.Utility_ErrPos = "10:WordDokumentErstellen"
            ' The company, title, comments, category and subject properties all go to the active
            ' main document, one Utility_ErrPos step each.
            HilfsText = Utility.Utility_Firma
            oWordApp.ActiveDocument.BuiltInDocumentProperties(VBwdm.WdBuiltInProperty.wdPropertyCompany) = HilfsText
            '-----
            Utility.Utility_ErrPos = "11:WordDokumentErstellen"
            ' Example: with ModulTitel "M" and ModulTitel1 "N", the title becomes "M[N]".
            HilfsText = Utility.Utility_ModulTitel & "[" & Utility.Utility_ModulTitel1 & "]"
            oWordApp.ActiveDocument.BuiltInDocumentProperties(VBwdm.WdBuiltInProperty.wdPropertyTitle) = HilfsText
            '-----
            Utility.Utility_ErrPos = "12:WordDokumentErstellen"
            ' Example: with program name "P" and version "V", the comments property becomes
            ' "[ProgName:P][ProgVersion:V]".
            HilfsText = "[ProgName:" & Utility.Utility_ProgName & "]"
            HilfsText = HilfsText & "[ProgVersion:" & Utility.Utility_ModulVersionIntern & "]"
            oWordApp.ActiveDocument.BuiltInDocumentProperties(VBwdm.WdBuiltInProperty.wdPropertyComments) = HilfsText
            '-----
            Utility.Utility_ErrPos = "13:WordDokumentErstellen"
            HilfsText = "[Sprache=" & Utility.Utility_DruckSpracheVorlageGewaehlt & "]"
            oWordApp.ActiveDocument.BuiltInDocumentProperties(VBwdm.WdBuiltInProperty.wdPropertyCategory) = HilfsText

            '------

            Utility.Utility_ErrPos = "14:WordDokumentErstellen"
            HilfsText = "FestigkeitsBererechnung"
            oWordApp.ActiveDocument.BuiltInDocumentProperties(VBwdm.WdBuiltInProperty.wdPropertySubject) = HilfsText
            '-----
            Utility.Utility_ErrPos = "15:WordDokumentErstellen"
            ' Paired with the "ZURUECKSETZEN" call before the final save, and both take
            ' iWordJahrzahl. After an error the Catch makes the reset call too.
            Call WORDEinstellungenSichernZuruecksetzen("SICHERN", Utility.Utility_ProgName, oWordApp, iWordJahrzahl)
            EinstellungenGesichert = True

            ' Every label from "2000" through "2016" sets ShowWindowsInTaskbar to False. "97" and
            ' an unmatched version (Nothing) leave that setting untouched.
            If iWordJahrzahl = "2000" Then
                oWordApp.Application.ShowWindowsInTaskbar = False
            End If
            If iWordJahrzahl = "XP" Then
                oWordApp.Application.ShowWindowsInTaskbar = False
            End If
            If iWordJahrzahl = "2003" Then
                oWordApp.Application.ShowWindowsInTaskbar = False
            End If
            If iWordJahrzahl = "2007" Then
                oWordApp.Application.ShowWindowsInTaskbar = False
            End If
            If iWordJahrzahl = "2010" Then
                oWordApp.Application.ShowWindowsInTaskbar = False
            End If
            If iWordJahrzahl = "2013" Then
                oWordApp.Application.ShowWindowsInTaskbar = False
            End If
            If iWordJahrzahl = "2016" Then
                oWordApp.Application.ShowWindowsInTaskbar = False
            End If


            Utility.Utility_ErrPos = "16:WordDokumentErstellen"
            ' These application options are changed only after the SICHERN call above has run, and
            ' they stay in effect until the ZURUECKSETZEN call near the end or the one in the
            ' Catch.
            oWordApp.Options.VirusProtection = False
            oWordApp.Options.AnimateScreenMovements = False
            oWordApp.Options.AllowFastSave = False
            oWordApp.Options.BackgroundSave = False
            oWordApp.Options.CreateBackup = False
            oWordApp.Options.PrintBackground = True
            '-----
            Utility.Utility_ErrPos = "17:WordDokumentErstellen"
            ' These are document-level settings on the active main document; the temp pages keep
            ' their own values.
            oWordApp.ActiveDocument.EmbedTrueTypeFonts = False
            oWordApp.ActiveDocument.EmbedTrueTypeFonts = False
            oWordApp.ActiveDocument.ShowSpellingErrors = False
            oWordApp.ActiveDocument.ShowGrammaticalErrors = False
            '-----
            Utility.Utility_ErrPos = "18:WordDokumentErstellen"
            ' This maximizes the document window. The registry step below may then separately
            ' maximize or minimize the Word application window.
            oWordApp.ActiveWindow.WindowState = VBwdm.WdWindowState.wdWindowStateMaximize
            oWordApp.ActiveWindow.DisplayScreenTips = False
            oWordApp.ActiveWindow.View.ShowAll = False
            oWordApp.ActiveWindow.View.Draft = False
            oWordApp.ActiveWindow.ActivePane.View.Zoom.Percentage = 100

            '-----
            Utility.Utility_ErrPos = "19:WordDokumentErstellen"

            ' Reads registry key WORD, value FensterStatus, defaulting to "MIN". It is trimmed and
            ' upper-cased, so " max" counts as "MAX". Any other value leaves the application
            ' window state as it is.
            Call UTILITYLeseVBREG("", "WORD", "FensterStatus", "MIN", HilfsText)
            HilfsText = UCase(Trim(HilfsText))

            If HilfsText = "MAX" Then
                oWordApp.Application.WindowState = VBwdm.WdWindowState.wdWindowStateMaximize
            End If
            If HilfsText = "MIN" Then
                oWordApp.Application.WindowState = VBwdm.WdWindowState.wdWindowStateMinimize
            End If


            '-----
            Utility.Utility_ErrPos = "20:WordDokumentErstellen"
            ' Word becomes visible only after all the options above are set, and screen updating
            ' is switched on just after.
            oWordApp.Visible = True
            '-----
            Utility.Utility_ErrPos = "21:WordDokumentErstellen"
            oWordApp.Application.ScreenUpdating = True


            '-----
            Utility.Utility_ErrPos = "22:WordDokumentErstellen"
            ' i_spelling is an Integer, so assigning True stores -1. The later comparison with
            ' True turns True back into -1, so the test holds for the labels "2000" through "2016"
            ' and fails for "97" and for Nothing.
            i_spelling = 0
            If iWordJahrzahl = "2000" Then i_spelling = True
            If iWordJahrzahl = "XP" Then i_spelling = True
            If iWordJahrzahl = "2003" Then i_spelling = True
            If iWordJahrzahl = "2007" Then i_spelling = True

            If iWordJahrzahl = "2010" Then i_spelling = True
            If iWordJahrzahl = "2013" Then i_spelling = True
            If iWordJahrzahl = "2016" Then i_spelling = True

            If i_spelling = True Then
                oWordApp.Assistant.On = False
                oWordApp.Assistant.Visible = False
            End If

            Utility.Utility_ErrPos = "100.00:WordDokumentErstellen"
            ' Page one is activated unconditionally here. A blank or unopened TempSeite1 makes
            ' this lookup throw, which sends control to the Catch.
            oWordApp.Documents(TempSeite1).Activate()
            oWordApp.ActiveWindow.ActivePane.View.Zoom.Percentage = 100
            '---------------------------------------------------------
            'einfügen allgemeiner Bausteine per Parameter übergeben
            '---------------------------------------------------------
            Utility.Utility_ErrPos = "101.00:WordDokumentErstellen"
            ' Ausgabe_Modultitel receives only oWordApp and runs while page one is the active
            ' document.
            Call Ausgabe_Modultitel(oWordApp)

            '--------------
            Utility.Utility_ErrPos = "107.00:WordDokumentErstellen"
            ' HilfsText is handed to UTILITYWORDModulBezAlle, and whatever it holds after that
            ' call is what is passed for "#titel#".
            Call UTILITYWORDModulBezAlle(HilfsText)
            Call WORDErsetzen(oWordApp, HilfsText, "#titel#", -1, 10, 0, 0)
            '----
            Utility.Utility_ErrPos = "108.00:WordDokumentErstellen"
            ' Each remark is first converted from its Unicode field into the plain string field by
            ' UTILITYUnicode_AufString, then read. A blank remark becomes "~", so every token
            ' receives non-empty text. Remarks 1 to 4 go to "#bemerk1#" through "#bemerk4#".
            Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung1_Unicode, bau.form1_Bemerkung1)
            HilfsText = bau.form1_Bemerkung1
            If Trim(HilfsText) = "" Then HilfsText = "~"
            Call WORDErsetzen(oWordApp, HilfsText, "#bemerk1#", 0, 8, 0, 0)
            '----
            Utility.Utility_ErrPos = "109.00:WordDokumentErstellen"
            Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung2_Unicode, bau.form1_Bemerkung2)
            HilfsText = bau.form1_Bemerkung2
            If Trim(HilfsText) = "" Then HilfsText = "~"
            Call WORDErsetzen(oWordApp, HilfsText, "#bemerk2#", 0, 8, 0, 0)
            '----
            Utility.Utility_ErrPos = "110.00:WordDokumentErstellen"
            Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung3_Unicode, bau.form1_Bemerkung3)
            HilfsText = bau.form1_Bemerkung3
            If Trim(HilfsText) = "" Then HilfsText = "~"
            Call WORDErsetzen(oWordApp, HilfsText, "#bemerk3#", 0, 8, 0, 0)
            '----
            Utility.Utility_ErrPos = "111.00:WordDokumentErstellen"
            Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung4_Unicode, bau.form1_Bemerkung4)
            HilfsText = bau.form1_Bemerkung4
            If Trim(HilfsText) = "" Then HilfsText = "~"
            Call WORDErsetzen(oWordApp, HilfsText, "#bemerk4#", 0, 8, 0, 0)

            '********************* 
            'Rohrweite berechnung
            '********************* 

            Utility.Utility_ErrPos = "112.00:WordDokumentErstellen"
            ' Table blocks are added only when the trimmed Norm is exactly "DIN" or "ASTM",
            ' compared case-sensitively. iausleg(0) selects TAB_00020 or TAB_00022, and iausleg(1)
            ' selects TAB_00021 or TAB_00023. Both flags may be set, which gives two insertions.
            If Trim(bau.form2_Norm) = "DIN" Then
                If bau.form2_iausleg(0) = -1 Then
                    HilfsText = UCase(Trim("TAB_00020"))
                    p_titel1 = "#TAB_00000#"
                    ' Each insertion first passes "~" for "#TAB_00000#" to WORDErsetzen.
                    ' InsertFile then inserts at oWordApp.Selection, so the block lands wherever
                    ' the selection sits after that call.
                    Call WORDErsetzen(oWordApp, "~", p_titel1, -1, 8, 0, 0)
                    ' InsertFile's Range argument names a bookmark in VorlageBausteine, and only
                    ' that bookmark's content is inserted, not the whole file.
                    oWordApp.Selection.InsertFile(FileName:=VorlageBausteine, Range:=HilfsText, ConfirmConversions:=False, Link:=False, Attachment:=False)
                End If

                If bau.form2_iausleg(1) = -1 Then
                    HilfsText = UCase(Trim("TAB_00021"))
                    p_titel1 = "#TAB_00000#"
                    Call WORDErsetzen(oWordApp, "~", p_titel1, -1, 8, 0, 0)
                    oWordApp.Selection.InsertFile(FileName:=VorlageBausteine, Range:=HilfsText, ConfirmConversions:=False, Link:=False, Attachment:=False)
                End If
            End If
            '---
            Utility.Utility_ErrPos = "113.00:WordDokumentErstellen"
            If Trim(bau.form2_Norm) = "ASTM" Then
                If bau.form2_iausleg(0) = -1 Then
                    HilfsText = UCase(Trim("TAB_00022"))
                    p_titel1 = "#TAB_00000#"
                    Call WORDErsetzen(oWordApp, "~", p_titel1, -1, 8, 0, 0)
                    oWordApp.Selection.InsertFile(FileName:=VorlageBausteine, Range:=HilfsText, ConfirmConversions:=False, Link:=False, Attachment:=False)
                End If

                If bau.form2_iausleg(1) = -1 Then
                    HilfsText = UCase(Trim("TAB_00023"))
                    p_titel1 = "#TAB_00000#"
                    Call WORDErsetzen(oWordApp, "~", p_titel1, -1, 8, 0, 0)
                    oWordApp.Selection.InsertFile(FileName:=VorlageBausteine, Range:=HilfsText, ConfirmConversions:=False, Link:=False, Attachment:=False)
                End If
            End If

            '*****************
            'Anschluss links 
            '*****************
            Utility.Utility_ErrPos = "114.00:WordDokumentErstellen"
            ' The flags are checked in order and each match overwrites HilfsText, so with
            ' several left flags set the last one wins. The name chosen here is the bookmark that
            ' InsertFile reads from VorlageBausteine, so every TAB_ name must exist there as a
            ' bookmark.
            If bau.form2_ianschlussL(0) = -1 Then
                ' Example: flag 0 gives TAB_00001 by default, and TAB_00003 when the first
                ' character of form2_erganschlusskon is "I" or when iausleg(1) is -1; "IS"
                ' therefore gives TAB_00003.
                HilfsText = UCase(Trim("TAB_00001"))
                p_titel1 = "#TAB_00001#"
                If Mid(bau.form2_erganschlusskon, 1, 1) = "I" Then
                    HilfsText = UCase(Trim("TAB_00003"))
                End If
                If bau.form2_iausleg(1) = -1 Then
                    HilfsText = UCase(Trim("TAB_00003"))
                End If
            End If

            ' Flag 1 always gives TAB_00005 and has no iausleg variant.
            If bau.form2_ianschlussL(1) = -1 Then
                HilfsText = UCase(Trim("TAB_00005"))
                p_titel1 = "#TAB_00001#"
            End If

            ' Flag 2 gives TAB_00011, or TAB_00013 when iausleg(1) is -1; flags 3, 4 and 5 below
            ' each give one fixed block.
            If bau.form2_ianschlussL(2) = -1 Then
                HilfsText = UCase(Trim("TAB_00011"))
                p_titel1 = "#TAB_00001#"
                If bau.form2_iausleg(1) = -1 Then
                    HilfsText = UCase(Trim("TAB_00013"))
                End If
            End If

            If bau.form2_ianschlussL(3) = -1 Then
                HilfsText = UCase(Trim("TAB_00009"))
                p_titel1 = "#TAB_00001#"
            End If

            If bau.form2_ianschlussL(4) = -1 Then
                HilfsText = UCase(Trim("TAB_00007"))
                p_titel1 = "#TAB_00001#"
            End If

            If bau.form2_ianschlussL(5) = -1 Then
                HilfsText = UCase(Trim("TAB_00015"))
                p_titel1 = "#TAB_00001#"
            End If

            ' Every left case uses the same token "#TAB_00001#", so exactly one block is inserted
            ' for the left side, the one chosen last above.
            Call WORDErsetzen(oWordApp, "~", p_titel1, -1, 8, 0, 0)
            oWordApp.Selection.InsertFile(FileName:=VorlageBausteine, Range:=HilfsText, ConfirmConversions:=False, Link:=False, Attachment:=False)

            '******************
            'Anschluss rechts
            '******************
            Utility.Utility_ErrPos = "115.00:WordDokumentErstellen"
            ' On the right, case k matches when R(k) is set, or when R(6) is set together with
            ' left flag L(k), so R(6) makes the right side follow the left choice. The "I" test
            ' here reads the second character of form2_erganschlusskon. Example: R(6) and L(2) set
            ' with iausleg(1) = -1 gives TAB_00014.
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(0) = -1) Or bau.form2_ianschlussR(0) = -1 Then
                HilfsText = UCase(Trim("TAB_00002"))
                p_titel1 = "#TAB_00002#"
                If Mid(bau.form2_erganschlusskon, 2, 1) = "I" Then HilfsText = UCase(Trim("TAB_00004"))
                If bau.form2_iausleg(1) = -1 Then
                    HilfsText = UCase(Trim("TAB_00004"))
                End If
            End If

            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(1) = -1) Or bau.form2_ianschlussR(1) = -1 Then
                HilfsText = UCase(Trim("TAB_00006"))
                p_titel1 = "#TAB_00002#"
            End If

            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(2) = -1) Or bau.form2_ianschlussR(2) = -1 Then
                HilfsText = UCase(Trim("TAB_00012"))
                p_titel1 = "#TAB_00002#"
                If bau.form2_iausleg(1) = -1 Then
                    HilfsText = UCase(Trim("TAB_00014"))
                End If
            End If

            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(3) = -1) Or bau.form2_ianschlussR(3) = -1 Then
                HilfsText = UCase(Trim("TAB_00010"))
                p_titel1 = "#TAB_00002#"
            End If

            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(4) = -1) Or bau.form2_ianschlussR(4) = -1 Then
                HilfsText = UCase(Trim("TAB_00008"))
                p_titel1 = "#TAB_00002#"
            End If

            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(5) = -1) Or bau.form2_ianschlussR(5) = -1 Then
                HilfsText = UCase(Trim("TAB_00016"))
                p_titel1 = "#TAB_00002#"
            End If

            ' One right-side block is inserted at "#TAB_00002#", again after the "~" call that
            ' positions the selection.
            Call WORDErsetzen(oWordApp, "~", p_titel1, -1, 8, 0, 0)
            oWordApp.Selection.InsertFile(FileName:=VorlageBausteine, Range:=HilfsText, ConfirmConversions:=False, Link:=False, Attachment:=False)

            '********************
            'weitere allg infos
            '********************
            Utility.Utility_ErrPos = "116.00:WordDokumentErstellen"

            ' These general Ausgabe calls receive only oWordApp and run in this fixed order while
            ' page one is active.
            Call Ausgabe_wstnr(oWordApp)
            Call Ausgabe_spezbz(oWordApp)
            Call Ausgabe_tabelle(oWordApp)
            Call Ausgabe_temp(oWordApp)
            Call Ausgabe_berechpn(oWordApp)
            Call Ausgabe_druck(oWordApp)
            Call Ausgabe_maxpa(oWordApp)

            '********
            'Anschluss
            '********

            Utility.Utility_ErrPos = "117.00:WordDokumentErstellen"
            'Anschluss links
            If bau.form2_ianschlussL(0) = -1 Then
                ' The detail calls for a connection use the same flag tests as the table choice,
                ' so the inserted table and the values written into it belong to the same
                ' connection type.
                Call Ausgabe_daL(oWordApp)
                Call Ausgabe_seerfL(oWordApp)
                Call Ausgabe_diL(oWordApp)
                Call Ausgabe_seL(oWordApp)
                Call Ausgabe_fuL(oWordApp)
                If ASME_Druckstufe_SE_Eintritt <> "" Then
                    ' itabtyp 0, 1 and 2 choose " STD", " SPL" and " LTD". Because the suffix
                    ' starts with a space, a class of "300" with itabtyp 1 gives "CL 300  SPL",
                    ' with two spaces before SPL.
                    If bau.form2_itabtyp = 0 Then p_titel1 = " STD"
                    If bau.form2_itabtyp = 1 Then p_titel1 = " SPL"
                    If bau.form2_itabtyp = 2 Then p_titel1 = " LTD"
                    HilfsText = "CL " & Trim(ASME_Druckstufe_SE_Eintritt) & " " & p_titel1
                    Call WORDErsetzen(oWordApp, HilfsText, "#berpn1#", 0, 8, 0, 0)
                End If
            End If
            If bau.form2_ianschlussL(1) = -1 Then
                Call Ausgabe_flanschL(oWordApp)
                Call Ausgabe_flanschtextL(oWordApp)
            End If
            If bau.form2_ianschlussL(2) = -1 Then
                Call Ausgabe_schweissendenormL(oWordApp)
                Call Ausgabe_schweissendenormtextL(oWordApp)
            End If
            If bau.form2_ianschlussL(3) = -1 Then
                Call Ausgabe_nennweiteL(oWordApp)
                Call Ausgabe_nennweitetextL(oWordApp)
            End If
            If bau.form2_ianschlussL(4) = -1 Then
                Call Ausgabe_muffeL(oWordApp)
                Call Ausgabe_muffetextL(oWordApp)
            End If
            If bau.form2_ianschlussL(5) = -1 Then
                Call Ausgabe_gewindeL(oWordApp)
                Call Ausgabe_gewindetextL(oWordApp)
            End If

            Utility.Utility_ErrPos = "118.00:WordDokumentErstellen"
            'Anschluss rechts
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(0) = -1) Or bau.form2_ianschlussR(0) = -1 Then
                ' These conditions repeat the right-side insertion tests, including the R(6)
                ' mirror of the left flag.
                Call Ausgabe_daR(oWordApp)
                Call Ausgabe_seerfR(oWordApp)
                Call Ausgabe_diR(oWordApp)
                Call Ausgabe_seR(oWordApp)
                Call Ausgabe_fuR(oWordApp)
                ' The right-side class text is built the same way and is passed for the same
                ' "#berpn1#" token as the left one.
                If ASME_Druckstufe_SE_Austritt <> "" Then
                    If bau.form2_itabtyp = 0 Then p_titel1 = " STD"
                    If bau.form2_itabtyp = 1 Then p_titel1 = " SPL"
                    If bau.form2_itabtyp = 2 Then p_titel1 = " LTD"
                    HilfsText = "CL " & Trim(ASME_Druckstufe_SE_Austritt) & " " & p_titel1
                    Call WORDErsetzen(oWordApp, HilfsText, "#berpn1#", 0, 8, 0, 0)
                End If
            End If
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(1) = -1) Or bau.form2_ianschlussR(1) = -1 Then
                Call Ausgabe_flanschR(oWordApp)
                Call Ausgabe_flanschtextR(oWordApp)
            End If
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(2) = -1) Or bau.form2_ianschlussR(2) = -1 Then
                Call Ausgabe_schweissendenormR(oWordApp)
                Call Ausgabe_schweissendenormtextR(oWordApp)
            End If
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(3) = -1) Or bau.form2_ianschlussR(3) = -1 Then
                Call Ausgabe_nennweiteR(oWordApp)
                Call Ausgabe_nennweitetextR(oWordApp)
            End If
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(4) = -1) Or bau.form2_ianschlussR(4) = -1 Then
                Call Ausgabe_muffeR(oWordApp)
                Call Ausgabe_muffetextR(oWordApp)
            End If
            If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(5) = -1) Or bau.form2_ianschlussR(5) = -1 Then
                Call Ausgabe_gewindeR(oWordApp)
                Call Ausgabe_gewindetextR(oWordApp)
            End If

            ' After both sides, "~" is passed for "#berpn1#" twice; this is the same filler that
            ' blank remarks get.
            Call WORDErsetzen(oWordApp, "~", "#berpn1#", 0, 8, 0, 0)
            Call WORDErsetzen(oWordApp, "~", "#berpn1#", 0, 8, 0, 0)
            '--------
            Utility.Utility_ErrPos = "119.00:WordDokumentErstellen"
            ' Medium and operating-data output follows the connections; each call again receives
            ' only oWordApp.
            Call Ausgabe_medium(oWordApp)
            Call Ausgabe_betriebsdaten(oWordApp)
            Call Ausgabe_dichte(oWordApp)
            Call Ausgabe_massenstrom(oWordApp)

            '_______________________________________________________
            Utility.Utility_ErrPos = "120.00:WordDokumentErstellen"
            ' Nominal size, seat and flow values are written in this order, followed by limits and
            ' constants.
            Call Ausgabe_dn(oWordApp)
            Call Ausgabe_ds(oWordApp)
            Call Ausgabe_sitz(oWordApp)
            Call Ausgabe_vs(oWordApp)
            Call Ausgabe_vaL(oWordApp)
            Call Ausgabe_vaR(oWordApp)
            Call Ausgabe_pvs(oWordApp)
            Call Ausgabe_cv(oWordApp)
            Call Ausgabe_zetaA(oWordApp)
            Call Ausgabe_begrenzungen_konstanten(oWordApp)


            Utility.Utility_ErrPos = "121.00:WordDokumentErstellen"
            ' The differential pressure output is its own step with its own Utility_ErrPos label,
            ' before the type and drive output.
            Call Ausgabe_diffdruck(oWordApp)

            Utility.Utility_ErrPos = "122.00:WordDokumentErstellen"
            ' Ausgabe_antriebundgetriebe runs here with page one active and again in the page-two
            ' block with TempSeite2 active.
            Call Ausgabe_typ(oWordApp)
            Call Ausgabe_antriebundgetriebe(oWordApp)
            '--------
            'Beméekung
            '--------

            Utility.Utility_ErrPos = "123.00:WordDokumentErstellen"
            ' Remarks 5 to 8 go to "#b1#" through "#b4#" on page one. The Utility_ErrPos labels
            ' for the next three remarks reuse 109.00 to 111.00 from the first remarks block, so a
            ' title showing one of those can come from either block.
            Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung5_Unicode, bau.form1_Bemerkung5)
            HilfsText = bau.form1_Bemerkung5
            If Trim(HilfsText) = "" Then HilfsText = "~"
            Call WORDErsetzen(oWordApp, HilfsText, "#b1#", 0, 8, 0, 0)
            '----
            Utility.Utility_ErrPos = "109.00:WordDokumentErstellen"
            Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung6_Unicode, bau.form1_Bemerkung6)
            HilfsText = bau.form1_Bemerkung6
            If Trim(HilfsText) = "" Then HilfsText = "~"
            Call WORDErsetzen(oWordApp, HilfsText, "#b2#", 0, 8, 0, 0)
            '----
            Utility.Utility_ErrPos = "110.00:WordDokumentErstellen"
            Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung7_Unicode, bau.form1_Bemerkung7)
            HilfsText = bau.form1_Bemerkung7
            If Trim(HilfsText) = "" Then HilfsText = "~"
            Call WORDErsetzen(oWordApp, HilfsText, "#b3#", 0, 8, 0, 0)
            '----
            Utility.Utility_ErrPos = "111.00:WordDokumentErstellen"
            Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
            HilfsText = bau.form1_Bemerkung8
            If Trim(HilfsText) = "" Then HilfsText = "~"
            Call WORDErsetzen(oWordApp, HilfsText, "#b4#", 0, 8, 0, 0)

            Utility.Utility_ErrPos = "199:WordDokumentErstellen"
            ' Footer mode 1 runs for page one after all its tokens are filled and receives the
            ' shared datum and version label.
            Call WORDFusszeilen(oWordApp, 1, WordDatei, datum, iWordJahrzahl)
            '---------------------------------------------------------------
            'Falls Antriebsdaten Drucken  = ja (zweite Tempfile per parameter)
            '---------------------------------------------------------------
            If bau.TeilBerechnet_3 = 2 Then
                Utility.Utility_ErrPos = "200.00:WordDokumentErstellen"
                oWordApp.Documents(TempSeite2).Activate()
                oWordApp.ActiveWindow.ActivePane.View.Zoom.Percentage = 100
                '-----------
                Utility.Utility_ErrPos = "201.00:WordDokumentErstellen"
                HilfsText = Utility.Utility_ModulTitel_Ausdruck
                ' The first five characters are upper-cased, so "va500x" counts as VA500 and
                ' appends DRUCKDIALOG(9), while VA510 appends DRUCKDIALOG(10). The two prefixes
                ' exclude each other, and any other value leaves the title alone.
                If UCase(Mid(bau.form2_armaturintern, 1, 5)) = "VA500" Then
                    HilfsText = HilfsText & " " & DRUCKDIALOG(9)
                End If

                If UCase(Mid(bau.form2_armaturintern, 1, 5)) = "VA510" Then
                    HilfsText = HilfsText & " " & DRUCKDIALOG(10)
                End If


                Call WORDErsetzen(oWordApp, HilfsText, "#modul#", -1, 12, 0, 0)
                '----
                Utility.Utility_ErrPos = "202.00:WordDokumentErstellen"
                ' DRUCKDIALOG(11), or "~" when it is blank, goes to "#modul1#".
                HilfsText = DRUCKDIALOG(11)
                If Trim(HilfsText) = "" Then HilfsText = "~"
                Call WORDErsetzen(oWordApp, HilfsText, "#modul1#", -1, 10, 0, 0)
                '------------------------------
                Utility.Utility_ErrPos = "203.00:WordDokumentErstellen"
                Call Ausgabe_antreingabe(oWordApp)

                Utility.Utility_ErrPos = "204.00:WordDokumentErstellen"


                ' Drive results and drive information are written after the input data, all on
                ' page two.
                Call Ausgabe_antrergebnisse(oWordApp)
                Call Ausgabe_antriebinfos(oWordApp)


                '------------------------------

                Call Ausgabe_antriebundgetriebe(oWordApp)

                ' LVControl and LBControl are used only by these two calls.
                Call Ausgabe_sonderheitantrieb(oWordApp, LVControl, LBControl)
                Call Ausgabe_sonderheitgetriebe(oWordApp, LVControl, LBControl)
                '--------
                'Beméekung
                Utility.Utility_ErrPos = "205.00:WordDokumentErstellen"
                ' Remarks 9 to 12 use the same "#b1#" to "#b4#" tokens as remarks 5 to 8. They
                ' reach page two only because TempSeite2 is the active document at this point.
                Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung9_Unicode, bau.form1_Bemerkung9)
                HilfsText = bau.form1_Bemerkung9
                If Trim(HilfsText) = "" Then HilfsText = "~"
                Call WORDErsetzen(oWordApp, HilfsText, "#b1#", 0, 8, 0, 0)
                Utility.Utility_ErrPos = "206.00:WordDokumentErstellen"
                Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung10_Unicode, bau.form1_Bemerkung10)
                HilfsText = bau.form1_Bemerkung10
                If Trim(HilfsText) = "" Then HilfsText = "~"
                Call WORDErsetzen(oWordApp, HilfsText, "#b2#", 0, 8, 0, 0)
                Utility.Utility_ErrPos = "207.00:WordDokumentErstellen"
                Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung11_Unicode, bau.form1_Bemerkung11)
                HilfsText = bau.form1_Bemerkung11
                If Trim(HilfsText) = "" Then HilfsText = "~"
                Call WORDErsetzen(oWordApp, HilfsText, "#b3#", 0, 8, 0, 0)
                Utility.Utility_ErrPos = "208.00:WordDokumentErstellen"
                Call Utility.UTILITYUnicode_AufString(bau.form1_Bemerkung12_Unicode, bau.form1_Bemerkung12)
                HilfsText = bau.form1_Bemerkung12
                If Trim(HilfsText) = "" Then HilfsText = "~"
                Call WORDErsetzen(oWordApp, HilfsText, "#b4#", 0, 8, 0, 0)
                '------------------------------------------
                Utility.Utility_ErrPos = "299:WordDokumentErstellen"
                ' Footer mode 2 runs for page two and receives the same datum as page one.
                Call WORDFusszeilen(oWordApp, 2, WordDatei, datum, iWordJahrzahl)
            End If
            '------------------------------------------
            ' Tempfiles schließen
            '------------------------------------------
            Utility.Utility_ErrPos = "991:WordDokumentErstellen"
            ' Each non-blank temp page is looked up by its path, activated, saved and its window
            ' closed, so the pages are on disk before their paths go to WORDInclude.
            Pfad = TempSeite1
            If Trim(Pfad) <> "" Then
                oWordApp.Documents(Pfad).Activate()
                oWordApp.ActiveDocument.Save()
                oWordApp.ActiveWindow.Close()
            End If
            '--------------------------------
            Utility.Utility_ErrPos = "992:WordDokumentErstellen"
            Pfad = TempSeite2
            If Trim(Pfad) <> "" Then
                oWordApp.Documents(Pfad).Activate()
                oWordApp.ActiveDocument.Save()
                oWordApp.ActiveWindow.Close()
            End If
            '--------------------------------
            Utility.Utility_ErrPos = "993:WordDokumentErstellen"
            Pfad = TempSeite3
            If Trim(Pfad) <> "" Then
                oWordApp.Documents(Pfad).Activate()
                oWordApp.ActiveDocument.Save()
                oWordApp.ActiveWindow.Close()
            End If
            '--------------------------------
            Utility.Utility_ErrPos = "994:WordDokumentErstellen"
            Pfad = TempSeite4
            If Trim(Pfad) <> "" Then
                oWordApp.Documents(Pfad).Activate()
                oWordApp.ActiveDocument.Save()
                oWordApp.ActiveWindow.Close()
            End If
            '--------------------------------
            Utility.Utility_ErrPos = "995:WordDokumentErstellen"
            Pfad = TempSeite5
            If Trim(Pfad) <> "" Then
                oWordApp.Documents(Pfad).Activate()
                oWordApp.ActiveDocument.Save()
                oWordApp.ActiveWindow.Close()
            End If
            '--------------------------------
            Utility.Utility_ErrPos = "996:WordDokumentErstellen"
            ' The main document is activated again before footer mode 0, since closing the temp
            ' windows leaves another document active.
            Pfad = WordDatei
            oWordApp.Documents(Pfad).Activate()
            '-----------------------------------------------------------------------
            '-----------------------------------------------------------------------
            Call WORDFusszeilen(oWordApp, 0, WordDatei, datum, iWordJahrzahl)

            Utility.Utility_ErrPos = "997:WordDokumentErstellen"
            Categorie = ""
            ' The same empty Categorie is passed in all six trailing slots.
            Call WORDInclude(oWordApp, TempSeite1, TempSeite2, TempSeite3, TempSeite4, TempSeite5, Categorie, Categorie, Categorie, Categorie, Categorie, Categorie)
            logpath1 = ""
            ' logpath1 starts empty and is passed to Word_Ausdruck_Logo. The same variable is then
            ' handed to WORDGrafikBoxLogo_InFusszeile.
            Call Word_Ausdruck_Logo(logpath1)
            Call WORDGrafikBoxLogo_InFusszeile(oWordApp, logpath1)

            '-----------------------------------------------------------------------
            Utility.Utility_ErrPos = "998:WordDokumentErstellen"
            ' Example: with company "F", titles "M" and "N", program "P" and version "V", this
            ' gives "F|M|N|ProgName:P|ProgVersion:V|", ending with a pipe.
            HilfsText = Utility.Utility_Firma & "|" & Utility.Utility_ModulTitel & "|" & Utility.Utility_ModulTitel1 & "|ProgName:" & Utility.Utility_ProgName & "|" & "ProgVersion:" & Utility.Utility_ModulVersionIntern & "|"
            ' Variable 00 receives "VariCreate=" followed by the current time and the trimmed
            ' LokalerPC, 01 receives the pipe string, and 02 to 10 receive "<leer>". All eleven
            ' calls pass "FALSE" as the last argument.
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE00", ("VariCreate=" & Now() & Trim(bau.LokalerPC)), "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE01", HilfsText, "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE02", "<leer>", "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE03", "<leer>", "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE04", "<leer>", "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE05", "<leer>", "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE06", "<leer>", "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE07", "<leer>", "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE08", "<leer>", "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE09", "<leer>", "FALSE")
            Call WORDSchreibeVariable(oWordApp, "FIRST_CREATE10", "<leer>", "FALSE")

            '-----
            Utility.Utility_ErrPos = "999:WordDokumentErstellen"
            ' The reset runs before the final save, and the flag is cleared right after it, so the
            ' Catch cannot reset a second time.
            Call WORDEinstellungenSichernZuruecksetzen("ZURUECKSETZEN", Utility.Utility_ProgName, oWordApp, iWordJahrzahl)
            EinstellungenGesichert = False

            ' The main document is saved and its window closed; Word is then quit and the
            ' reference dropped.
            oWordApp.ActiveDocument.Save()
            oWordApp.ActiveWindow.Close()

            '-------------------
            Utility.Utility_ErrPos = "1000:WordDokumentErstellen"
            oWordApp.Quit()
            oWordApp = Nothing

        Catch ex As Exception

            ' This Catch handles every failure after Word started. The title carries the last
            ' Utility_ErrPos, and the message holds UDIALOG(0, 39), the file path and the full
            ' exception text. The reset and Quit each sit in their own Try whose errors are
            ' ignored, so a failing reset does not prevent Quit.
            blnResult = False
            '-------------------------------------------------------------------
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 39)
            Utility_Meldung = Utility_Meldung & Utility_NL
            Utility_Meldung = Utility_Meldung & "Datei : " & WordDatei & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.ToString
            '---------------------------------------------------------

            Utility_Result = MessageBox.Show(sender, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)

            '---------------------------------------------------------
            If EinstellungenGesichert = True Then
                Try
                    Call WORDEinstellungenSichernZuruecksetzen("ZURUECKSETZEN", Utility.Utility_ProgName, oWordApp, iWordJahrzahl)
                Catch exr As Exception
                End Try
            End If
            Try
                oWordApp.Quit()
                oWordApp = Nothing
            Catch ex1 As Exception
            End Try
        End Try
        ' blnResult is True only when the whole second Try ran to completion; either Catch has
        ' already set it False.
        Return blnResult


    End Function
#End Region

End Module
