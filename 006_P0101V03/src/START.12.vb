' Adds display helpers and the Word document build to the START form. WertAufbereiten1 writes a
' unit-formatted value into a control, and SpaltenBreiten sizes the columns of four list views.
' WORD_DokumentAnlegen checks the program state, gets the template paths from WORD_Vorlage and
' copies the templates. It then calls Word_Dokument_Erstellen and stamps the data file and the new
' document with the same time. The shared Utility fields carry state through every step: ErrPos
' names the current stage, the Meldung and Titel fields build each message, and the data and Word
' file paths are kept there too.
Imports System.IO
Imports System.IO.File
Imports Microsoft.Win32
Imports System.Math
Imports System.Drawing.Color
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports ADLabelEx_Namespace
Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region "NEU 30.01.2006"

#End Region

#Region "Variablen"


#End Region

#Region "Properties"


#End Region

#Region "Methoden 1"

#Region "STARTUPCode"


#End Region

#Region "Allgemeine Methoden"


    ''' <summary>
    ''' Prozedur zur Aufbereitung der Werte für das Word-Dokument Seite 5
    ''' </summary>
    ''' <param name="wert"></param>
    ''' <param name="Efeld"></param>
    ''' <param name="C"></param>
    ''' <remarks></remarks>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)

        ' temp stays empty when the early exit below is taken, so the control is cleared rather
        ' than left with its old text.
        Dim temp As String = ""
        ' Only a value exactly equal to 3.0E+33F takes this path, and no unit conversion is done
        ' for it.
        If wert = 3.0E+33F Then
            C.Text = temp
            Exit Sub
        End If
        ' The unit group is read from characters 25-26 of Efeld. For example, if those characters
        ' are "04", Val gives 4. If Efeld is shorter than 25 characters, Mid returns "" and Val
        ' gives 0.
        Einheiten.UNITGruppe = CInt(Val(Mid(Efeld, 25, 2)))
        ' The target unit comes from characters 28-29 of Efeld in the same way. For example, "12"
        ' there gives unit 12.
        Einheiten.UNITEinheitNeu = CInt(Val(Mid(Efeld, 28, 2)))
        ' The inputs are placed in the shared Einheiten fields before the call below, so the same
        ' fields serve as input and output.
        Einheiten.UNITErgebnis = wert
        ' UnitAufbereiten takes the group, the unit, the value, the decimal setting and the extra
        ' decimal places. It leaves the formatted text in Einheiten.UNITra. Its return code is
        ' kept in UNITRcode, and this method shows UNITra whatever that code is.
        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, zusatznachkommastelle)
        ' Trailing blanks in the formatted result are removed before it is shown.
        temp = RTrim(Einheiten.UNITra)
        C.Text = temp
        Exit Sub

    End Sub
    ''' <summary>
    ''' Prozedur zum Einstellen der Spaltenbreiten der Listviews
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SpaltenBreiten()
        ' This is the same position marker that WORD_DokumentAnlegen places in its message box
        ' titles.
        Utility.Utility_ErrPos = "01:SpaltenBreiten"
        ' For a ListView column, a width of -2 sizes the column to its header text and -1 sizes it
        ' to the longest item. An empty list therefore gets header-sized columns, so the headers
        ' stay readable. Indexing up to Columns(3) needs at least four columns in each list view.
        If LV803neu.Items.Count <= 0 Then
            LV803neu.Columns(0).Width = -2                                      ' passend zum Text
            LV803neu.Columns(1).Width = -2                                      ' passend zum Text
            LV803neu.Columns(2).Width = -2                                      ' passend zum Text
            LV803neu.Columns(3).Width = -2                                      ' passend zum Text
        Else
            LV803neu.Columns(0).Width = -1                                      ' passend zum Text
            LV803neu.Columns(1).Width = -1                                      ' passend zum Text
            LV803neu.Columns(2).Width = -1                                      ' passend zum Text
            LV803neu.Columns(3).Width = -1                                      ' passend zum Text
        End If
        ' The same rule is applied to the old-value list view.
        If LV803alt.Items.Count <= 0 Then
            LV803alt.Columns(0).Width = -2                                      ' passend zum Text
            LV803alt.Columns(1).Width = -2                                      ' passend zum Text
            LV803alt.Columns(2).Width = -2                                      ' passend zum Text
            LV803alt.Columns(3).Width = -2                                      ' passend zum Text
        Else
            LV803alt.Columns(0).Width = -1                                      ' passend zum Text
            LV803alt.Columns(1).Width = -1                                      ' passend zum Text
            LV803alt.Columns(2).Width = -1                                      ' passend zum Text
            LV803alt.Columns(3).Width = -1                                      ' passend zum Text
        End If

        ' The same rule is applied to LV801.
        If LV801.Items.Count <= 0 Then
            LV801.Columns(0).Width = -2                                      ' passend zum Text
            LV801.Columns(1).Width = -2                                      ' passend zum Text
            LV801.Columns(2).Width = -2                                      ' passend zum Text
            LV801.Columns(3).Width = -2                                      ' passend zum Text
        Else
            LV801.Columns(0).Width = -1                                      ' passend zum Text
            LV801.Columns(1).Width = -1                                      ' passend zum Text
            LV801.Columns(2).Width = -1                                      ' passend zum Text
            LV801.Columns(3).Width = -1                                      ' passend zum Text
        End If

        ' The same rule is applied to LV802.
        If LV802.Items.Count <= 0 Then
            LV802.Columns(0).Width = -2                                      ' passend zum Text
            LV802.Columns(1).Width = -2                                      ' passend zum Text
            LV802.Columns(2).Width = -2                                      ' passend zum Text
            LV802.Columns(3).Width = -2                                      ' passend zum Text
        Else
            LV802.Columns(0).Width = -1                                      ' passend zum Text
            LV802.Columns(1).Width = -1                                      ' passend zum Text
            LV802.Columns(2).Width = -1                                      ' passend zum Text
            LV802.Columns(3).Width = -1                                      ' passend zum Text
        End If
    End Sub

  
#End Region


#Region "Word - DOKUMENT_ANLEGEN"

    ''' <summary>
    ''' Prozedur zum Anlegen eines Final Revision Word - Dokuments
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub WORD_DokumentAnlegen()

        Dim DOCVorlageEinzeln As String
        Dim DOCVorlageModul As String
        Dim DOCVorgabeEinzeln As String
        Dim DOCVorgabeModul As String
        Dim DOCDokumentBeschreibungEinzeln As String
        Dim DOCDokumentBeschreibungModul As String
        Dim Word1Temp As String
        Dim Word2Temp As String
        Dim Word3Temp As String
        Dim Word4Temp As String
        Dim Word5Temp As String
        Dim Word1 As String
        Dim rcB As Boolean
        Dim Datum As Date
        Dim DatumWord As Date
        Dim DateiNummer As Integer

        ' ErrPos is advanced at each stage. Every message box title below appends the current
        ' marker, so a message shows which stage stopped the run.
        Utility.Utility_ErrPos = "00:WORDDokumentAnlegen"

        ' The wait cursor is reset to the default at EndLabel, which every exit path reaches.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Utility.Utility_ErrPos = "01:WORDDokumentAnlegen"
        ' When series 2 is selected, no document is built.
        If GlobalBufferV3.bau.form1_GewaehlteSerie = 2 Then
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
            Utility.Utility_Meldung = MDIALOG(1, 53)
            Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo EndLabel
        End If

        Utility.Utility_ErrPos = "03:WORDDokumentAnlegen"
        ' A data file must be loaded, because the document name is derived from its path below.
        If Utility.Utility_AktuelleDatendatei = "" Then
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
            Utility.Utility_Meldung = UDIALOG(0, 34)
            Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
            Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
            GoTo EndLabel
        End If

        Utility.Utility_ErrPos = "04:WORDDokumentAnlegen"
        ' Only a Berechnet state of exactly 2 allows the document to be built. Any other value
        ' stops the run here.
        If GlobalBufferV3.bau.Berechnet <> 2 Then
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
            Utility.Utility_Meldung = UDIALOG(0, 35)
            Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
            Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
            GoTo EndLabel
        End If

        Utility.Utility_ErrPos = "05:WORDDokumentAnlegen"
        ' Unsaved module changes block the run, so the document is never built from data that has
        ' not been saved.
        If Utility.Utility_MussModulGespeichertWerden Then
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
            Utility.Utility_Meldung = UDIALOG(0, 36)
            Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
            Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
            GoTo EndLabel
        End If

        ' Druckoptionen (Word-Blätter WORDBlatt1..5, die WORD_Vorlage liest), nicht im Modus von oben: Nein = kein Dokument
        If Utility.Utility_WORDDokumentAnlegenVonOben = 0 Then
            Dim MFORM As New DruckOptionen
            Utility.Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()
            ' Any dialog result other than Yes, including No or closing the dialog, ends the run
            ' without a document.
            If Utility.Utility_Result <> Windows.Forms.DialogResult.Yes Then GoTo EndLabel
        End If

        Utility.Utility_ErrPos = "06:WORDDokumentAnlegen"
        ' WORD_Vorlage fills the six template paths. Only the first path is mandatory, and a blank
        ' path for any of the other five means that page is skipped.
        Call WORD_Vorlage(DOCVorlageEinzeln, DOCVorlageModul, DOCVorgabeEinzeln, DOCVorgabeModul, _
        DOCDokumentBeschreibungEinzeln, DOCDokumentBeschreibungModul)
        ' A missing mandatory template stops the run, and the message names the path that was not
        ' found.
        If UTILITYFindeDatei(DOCVorlageEinzeln, "") = False Then
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
            Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & DOCVorlageEinzeln
            Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
            Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
            GoTo EndLabel
        End If
        ' Each temp path starts empty. A temp file is therefore only created and deleted at
        ' EndLabel when its template path is not blank.
        Word1Temp = ""
        If Trim(DOCVorlageModul) <> "" Then
            If UTILITYFindeDatei(DOCVorlageModul, "") = False Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & DOCVorlageModul
                Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
                GoTo EndLabel
            End If
            ' Temp copies go to the local temp directory as Temp_<data file ending>_SEITEn.DOC, in
            ' upper case on Windows (UTILITYPfadUCase). A second run for the same ending overwrites them.
            Word1Temp = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE1.DOC")

        End If
        ' The same pattern is used for the remaining templates: a blank path is skipped, a missing
        ' file stops the run, and otherwise a temp path is fixed.
        Word2Temp = ""
        If Trim(DOCVorgabeEinzeln) <> "" Then
            If UTILITYFindeDatei(DOCVorgabeEinzeln, "") = False Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & DOCVorgabeEinzeln
                Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
                GoTo EndLabel
            End If
            ' The second template's page copy goes to the _SEITE2 temp file.
            Word2Temp = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE2.DOC")
        End If

        Word3Temp = ""
        If Trim(DOCVorgabeModul) <> "" Then
            If UTILITYFindeDatei(DOCVorgabeModul, "") = False Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & DOCVorgabeModul
                Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
                GoTo EndLabel
            End If
            ' The third template's page copy goes to the _SEITE3 temp file.
            Word3Temp = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE3.DOC")
        End If

        Word4Temp = ""
        If Trim(DOCDokumentBeschreibungEinzeln) <> "" Then
            If UTILITYFindeDatei(DOCDokumentBeschreibungEinzeln, "") = False Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & DOCDokumentBeschreibungEinzeln
                Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
                GoTo EndLabel
            End If
            ' The fourth template's page copy goes to the _SEITE4 temp file.
            Word4Temp = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE4.DOC")
        End If
        
        Word5Temp = ""
        If Trim(DOCDokumentBeschreibungModul) <> "" Then
            If UTILITYFindeDatei(DOCDokumentBeschreibungModul, "") = False Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 25) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & DOCDokumentBeschreibungModul
                Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
                GoTo EndLabel
            End If
            ' The fifth template's page copy goes to the _SEITE5 temp file.
            Word5Temp = UTILITYPfadUCase(Utility.Utility_Lokal_Babsy32TempDir & "Temp_" & Utility.Utility_DatenDateiEndung & "_SEITE5.DOC")
        End If

        Utility.Utility_ErrPos = "07:WORDDokumentAnlegen"
        ' The document name comes from the data file path: it is upper-cased on Windows, the last dot becomes
        ' "_" and ".DOC" is added. For example C:\DATA\PUMP.DAT becomes C:\DATA\PUMP_DAT.DOC. The
        ' path must contain a dot, because InStrRev returns 0 without one and the Mid statement
        ' then throws.
        Word1 = Trim(UTILITYPfadUCase(Utility.Utility_AktuelleDatendatei))
        Dim intposVAR As Integer = InStrRev(Word1, ".")
        Mid(Word1, intposVAR, 1) = "_"
        Word1 = Word1 & ".DOC"

        Utility.Utility_ErrPos = "08:WORDDokumentAnlegen"
        ' If a document already exists, it is replaced. The user is first warned when its write
        ' time does not match the data file.
        If UTILITYFindeDatei(Word1, "") Then
            Datum = System.IO.File.GetLastWriteTime(Utility.Utility_AktuelleDatendatei)
            DatumWord = System.IO.File.GetLastWriteTime(Word1)
            ' A successful run stamps both files with the same time, so a mismatch here means one
            ' of the two files was written after that run. Equal times skip the question and go
            ' straight to replacing the document.
            If DatumWord <> Datum Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 1) & " [" & Utility.Utility_ErrPos & "]"                    'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 28) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & Utility.UDIALOG(0, 37) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & Word1 & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & Utility.Utility_NL & Utility.UDIALOG(0, 33)
                Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                                Utility.Utility_Meldung, Utility.Utility_Titel, _
                                System.Windows.Forms.MessageBoxButtons.YesNo, system.Windows.Forms.MessageBoxIcon.Information)
                ' The form is repainted after the dialog closes.
                Me.Refresh()
                ' Answering No keeps the existing document and ends the run.
                If Utility.Utility_Result = Windows.Forms.DialogResult.No Then
                    GoTo EndLabel
                End If
            End If
            ' The hold on both files is released first, so that the old document can be deleted.
            rcB = UTILITYDatenUndWORDDateiENTSperren("")
            ' If the delete fails, the hold on the data file and the old document is restored, and
            ' the run ends with both files unchanged.
            If UTILITYLoescheDatei(Word1, True, False, "") = False Then
                rcB = UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Word1)
                GoTo EndLabel
            End If
            ' The status bar shows only the data file name again, because the old document has
            ' been deleted.
            StatusBarPanelDateinamen.Text = Trim(Utility.Utility_AktuelleDatendatei)
        End If

        Utility.Utility_ErrPos = "09:WORDDokumentAnlegen"
        Try
            ' Overwrite is allowed, and Normal attributes clear read-only or other flags inherited
            ' from the templates. This lets the copies be written to and later deleted.
            System.IO.File.Copy(DOCVorlageEinzeln, Word1, True)
            System.IO.File.SetAttributes(Word1, IO.FileAttributes.Normal)
            If Trim(DOCVorlageModul) <> "" Then
                System.IO.File.Copy(DOCVorlageModul, Word1Temp, True)
                System.IO.File.SetAttributes(Word1Temp, IO.FileAttributes.Normal)
            End If
            If Trim(DOCVorgabeEinzeln) <> "" Then
                System.IO.File.Copy(DOCVorgabeEinzeln, Word2Temp, True)
                System.IO.File.SetAttributes(Word2Temp, IO.FileAttributes.Normal)
            End If
            If Trim(DOCVorgabeModul) <> "" Then
                System.IO.File.Copy(DOCVorgabeModul, Word3Temp, True)
                System.IO.File.SetAttributes(Word3Temp, IO.FileAttributes.Normal)
            End If
            If Trim(DOCDokumentBeschreibungEinzeln) <> "" Then
                System.IO.File.Copy(DOCDokumentBeschreibungEinzeln, Word4Temp, True)
                System.IO.File.SetAttributes(Word4Temp, IO.FileAttributes.Normal)
            End If
            If Trim(DOCDokumentBeschreibungModul) <> "" Then
                System.IO.File.Copy(DOCDokumentBeschreibungModul, Word5Temp, True)
                System.IO.File.SetAttributes(Word5Temp, IO.FileAttributes.Normal)
            End If
        Catch ex As Exception
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
            Utility.Utility_Meldung = Utility.UDIALOG(0, 38) & Utility.Utility_NL
            ' Inside a Catch block, VB sets the Err object from the caught exception, so
            ' Err.Number and ErrorToString describe the failed copy.
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
            Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
            ' Word1 is cleared so that the call below puts the hold on the data file alone.
            Word1 = ""
            rcB = UTILITYDatenUndWORDDateiENTSperren("")
            rcB = UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Word1)

            StatusBarPanelDateinamen.Text = Trim(Utility.Utility_AktuelleDatendatei)


            GoTo EndLabel
        End Try

        ' The panel, the five picture boxes and the two charts are passed on together with the
        ' document path and the five temp paths. Temp paths left empty mark the pages whose
        ' templates were not configured. The Boolean result chooses between the two branches
        ' below.
        Utility.Utility_ErrPos = "10:WORDDokumentAnlegen"

        'Dokument anlegen und beschreiben
        rcB = Word_Dokument_Erstellen(Me, PanelWord, PBWord1, PBWord2, PBWord3, PBWord4, PBWord5, _
              Word1, Word1Temp, Word2Temp, Word3Temp, Word4Temp, Word5Temp, _
              Chart1, Chart2)

        ' wichtig sonst wird An Erstellung von der Progressbar ueberdeckt
        Me.TopMost = True
        '
        Me.Refresh()

        ' On failure, a partly built document is deleted. Word1 is then cleared, so the hold below
        ' covers the data file only.
        If rcB = False Then
            If UTILITYFindeDatei(Word1, "") Then
                Call UTILITYLoescheDatei(Word1, True, False, "")
                Word1 = ""
            End If
            rcB = UTILITYDatenUndWORDDateiENTSperren("")
            rcB = UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Word1)
        Else

            ' On success, the hold is released so the timestamps of both files can be set.
            Utility.Utility_ErrPos = "11:WORDDokumentAnlegen"

            Call UTILITYDatenUndWORDDateiENTSperren("")

            ' The current Word file is recorded only after a successful build.
            Utility.Utility_AktuelleWORDDatendatei = Word1
            StatusBarPanelDateinamen.Text = Trim(Utility.Utility_AktuelleDatendatei)

            ' The status bar then shows the data file with the document path in brackets.
            If Utility.Utility_AktuelleWORDDatendatei <> "" Then
                StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility.Utility_AktuelleWORDDatendatei & "]"
            End If

            'Datum aufbereiten
            Utility.Utility_ErrPos = "12:WORDDokumentAnlegen"
            ' One timestamp is taken and used for both files. This is what lets the comparison
            ' before a later rebuild find equal write times.
            Datum = DateTime.Now
            '
            Try
                ' If stamping the data file fails, the hold on both files is restored, and the run
                ' ends without the completion message or log entry.
                System.IO.File.SetCreationTime(Utility.Utility_AktuelleDatendatei, Datum)
                System.IO.File.SetLastAccessTime(Utility.Utility_AktuelleDatendatei, Datum)
                System.IO.File.SetLastWriteTime(Utility.Utility_AktuelleDatendatei, Datum)
            Catch ex As System.Exception
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 41) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
                '
                rcB = UTILITYDatenUndWORDDateiENTSperren("")
                rcB = UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Utility.Utility_AktuelleWORDDatendatei)
                '
                GoTo EndLabel
            End Try

            Utility.Utility_ErrPos = "13:WORDDokumentAnlegen"
            Try
                ' The document is stamped with the same time as the data file. A failure here is
                ' handled the same way as for the data file.
                System.IO.File.SetCreationTime(Utility.Utility_AktuelleWORDDatendatei, Datum)
                System.IO.File.SetLastAccessTime(Utility.Utility_AktuelleWORDDatendatei, Datum)
                System.IO.File.SetLastWriteTime(Utility.Utility_AktuelleWORDDatendatei, Datum)
            Catch ex As System.Exception
                Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"                     'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 41) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                Utility.Utility_Meldung, Utility.Utility_Titel, System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Error)
                '
                rcB = UTILITYDatenUndWORDDateiENTSperren("")
                rcB = UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Utility.Utility_AktuelleWORDDatendatei)
                '
                GoTo EndLabel
            End Try
            '
            Utility.Utility_ErrPos = "14:WORDDokumentAnlegen"
            ' With both timestamps set, the hold on the data file and the new document is
            ' restored.
            rcB = UTILITYDatenUndWORDDateiENTSperren("")
            rcB = UTILITYDatenUndWORDDateiSperren(Utility.Utility_AktuelleDatendatei, Utility.Utility_AktuelleWORDDatendatei)

            Utility.Utility_ErrPos = "15:WORDDokumentAnlegen"

            ' If the build wrote to the log file, the message points the user to that log.
            ' Otherwise a completion message is shown and also appended to the log. In both cases
            ' the message box appears only when the run was not started in the mode from above.
            If Utility.Utility_WordLogDateiGeschrieben Then
                Utility.Utility_Titel = Utility.UDIALOG(0, 1)                                                               'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 42) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & Utility.UDIALOG(0, 43) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & Utility.Utility_WordLogDatei
                If Utility.Utility_WORDDokumentAnlegenVonOben = 0 Then
                    Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                    Utility.Utility_Meldung, Utility.Utility_Titel, _
                    System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Information)
                End If
            Else
                Utility.Utility_Titel = Utility.UDIALOG(0, 1)                                                               'Fenstertitel
                Utility.Utility_Meldung = Utility.UDIALOG(0, 44)
                If Utility.Utility_WORDDokumentAnlegenVonOben = 0 Then
                    Utility.Utility_Result = System.Windows.Forms.MessageBox.Show(Me, _
                    Utility.Utility_Meldung, Utility.Utility_Titel, _
                    System.Windows.Forms.MessageBoxButtons.OK, system.Windows.Forms.MessageBoxIcon.Information)
                End If
                '
                DateiNummer = FreeFile()
                FileOpen(DateiNummer, Utility.Utility_WordLogDatei, OpenMode.Append, OpenAccess.Write)
                PrintLine(DateiNummer, Utility.UDIALOG(0, 44))
                FileClose(DateiNummer)
            End If
        End If

' Every early exit jumps here, so the form state, the temp files and the cursor are reset on every
' path.
EndLabel:

        ' wichtig sonst wird An Erstellung von der Progressbar ueberdeckt
        Me.TopMost = False
        '
        Me.Refresh()

        ' Attributes are reset to Normal before Kill, because Kill fails on read-only files. The
        ' empty Catch lets the cleanup continue when this step fails.
        Try
            If UTILITYFindeDatei(Word1Temp, "") Then
                System.IO.File.SetAttributes(Word1Temp, IO.FileAttributes.Normal)
            End If

            If UTILITYFindeDatei(Word2Temp, "") Then
                System.IO.File.SetAttributes(Word2Temp, IO.FileAttributes.Normal)
            End If

            If UTILITYFindeDatei(Word3Temp, "") Then
                System.IO.File.SetAttributes(Word3Temp, IO.FileAttributes.Normal)
            End If

            If UTILITYFindeDatei(Word4Temp, "") Then
                System.IO.File.SetAttributes(Word4Temp, IO.FileAttributes.Normal)
            End If

            If UTILITYFindeDatei(Word5Temp, "") Then
                System.IO.File.SetAttributes(Word5Temp, IO.FileAttributes.Normal)
            End If
        Catch
        End Try

        ' Kill runs only for a temp path that is not blank and whose file exists. Each page copy
        ' is deleted whether or not the document was built.
        If Trim(Word1Temp) <> "" And UTILITYFindeDatei(Word1Temp, "") Then Kill(Word1Temp)

        If Trim(Word2Temp) <> "" And UTILITYFindeDatei(Word2Temp, "") Then Kill(Word2Temp)

        If Trim(Word3Temp) <> "" And UTILITYFindeDatei(Word3Temp, "") Then Kill(Word3Temp)
        If Trim(Word4Temp) <> "" And UTILITYFindeDatei(Word4Temp, "") Then Kill(Word4Temp)

        If Trim(Word5Temp) <> "" And UTILITYFindeDatei(Word5Temp, "") Then Kill(Word5Temp)

        ' This undoes the wait cursor set at the start of the method.
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

    End Sub

#End Region

#End Region

End Class
