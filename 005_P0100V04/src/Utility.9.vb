' Loads a data file, picked in an open-file dialog or passed in by path, and makes it the current
' file of the module. It can stop when the user declines because the module still needs saving,
' refuses a file that is already current or reported in use, and attaches a companion Word file
' derived from the data file name. Each step writes a marker into UTILITY_ERRPos, and every early
' exit jumps to the shared end labels that reset the cursor. Results travel through module-wide
' Utility_* variables, above all the current data and Word file names, which the status bar then
' shows.
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Partial Public Module Utility

#Region "Deklarationen"

#End Region

#Region "Publics aus Utility.vb"

    ''' <summary>
    ''' Returns True only after the component record was read; a cancelled dialog, a declined
    ''' prompt, a caught exception or a rejected file all give False. A DateiDirektOpen that is
    ''' empty or only blanks counts as not given, so the save prompt and dialog run. Aktion is
    ''' cleared on entry, so callers see a value in it only from the suffix check below.
    ''' </summary>
    Public Function UTILITYDatenLaden(ByVal F As Windows.Forms.Form, ByVal StatusBarPanelDateinamen As Windows.Forms.StatusBarPanel, Optional ByVal DateiDirektOpen As String = "", Optional ByRef Aktion As String = "") As Boolean

        Dim DATENDATEI As String = ""
        Dim WORDDATEI As String = ""
        Dim retError As Boolean
        Dim Pos As Integer
        Dim DateiImZugriff As Boolean
        Dim AktuelleDatendatei As String = ""
        Dim AktuelleWORDDatendatei As String = ""
        Dim Verz As String = ""
        Dim Textausgabe As String
        Dim EigentümerInfo As String
        Dim EigentümerName As String
        Dim Eigentümer As String


#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        ' The error titles below read this as Utility_ErrPos, the same variable since Visual Basic
        ' names ignore case, so a message shows which step failed.
        UTILITY_ERRPos = "01:UTILITYDatenLaden"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Aktion = ""


        retError = False
        ' The previous names are kept so they can be restored if the Word file is in use, and
        ' handed to UTILITYDateiImZugriffDatenbank after a successful load.
        AktuelleDatendatei = Utility_AktuelleDatendatei
        AktuelleWORDDatendatei = Utility_AktuelleWORDDatendatei

        ' Datendatei auswählen
        If Trim(DateiDirektOpen) = "" Then

            UTILITY_ERRPos = "02:UTILITYDatenLaden"
            ' nachfragen, ob gespeichert werden soll
            If Utility_MussModulGespeichertWerden Then
                ' Only No stops the load; Yes goes on to the dialog, and nothing is saved in this
                ' function.
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = UDIALOG(0, 115)
                Utility_Result = MessageBox.Show(F, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Utility_Result = DialogResult.No Then
                    GoTo EndSubNoMSGBox
                End If
            End If


            UTILITY_ERRPos = "03:UTILITYDatenLaden"

            ' The dialog is set up inside Try, so any exception while building the filter shows a
            ' critical message and returns False.
            Dim ofdDatendatei As OpenFileDialog = New OpenFileDialog
            Try
                'als problem classesJALVIVIK. frontend64 erkannt

                Dim ENDUNG As String = Utility_DatenDateiEndung

                ' For each program whose name starts with one of these six-character prefixes, the
                ' eighth character of the suffix copy becomes a wildcard, so the filter also lists
                ' files that differ only there; an eight-character suffix becomes its first seven
                ' characters plus *. The same prefixes appear in the ExcelDatendatei list below,
                ' which rejects a picked file whose suffix is not the exact one, so both lists
                ' must be changed together.
                If Mid(Utility_ProgName, 1, 6) = "P0000V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0002V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0007V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0014V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0021V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0022V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0024V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0025V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0027V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0028V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0035V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0036V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0037V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0038V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0039V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0040V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0044V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If

                If Mid(Utility_ProgName, 1, 6) = "P0046V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If

                If Mid(Utility_ProgName, 1, 6) = "P0047V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If

                If Mid(Utility_ProgName, 1, 6) = "P0048V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If

                If Mid(Utility_ProgName, 1, 6) = "P0049V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If

                If Mid(Utility_ProgName, 1, 6) = "P0050V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0055V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0056V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0057V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0069V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0070V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If
                If Mid(Utility_ProgName, 1, 6) = "P0076V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If

                If Mid(Utility_ProgName, 1, 6) = "P0082V" Then
                    Mid(ENDUNG, 8, 1) = "*"
                End If

                ' The text from UDIALOG(0, 8) is followed by the suffix and a closing bracket,
                ' then the bar and the pattern *.suffix, the description|pattern pair the Filter
                ' property expects.
                ofdDatendatei.Filter = UDIALOG(0, 8) + ENDUNG + ")|*." + ENDUNG
                ' The default extension uses the unmodified suffix, not the wildcard copy.
                ofdDatendatei.DefaultExt = "." + Utility_DatenDateiEndung
                ofdDatendatei.FileName = ""
                ofdDatendatei.InitialDirectory = Utility_KomPfadDaten

                ' With both checks on, the dialog returns OK only for an existing file, so later
                ' steps can assume FileName names a real file.
                ofdDatendatei.CheckFileExists = True
                ofdDatendatei.CheckPathExists = True
            Catch ex As Exception
                Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                Utility_Meldung = UDIALOG(0, 9) + Utility_NL
                Utility_Meldung = Utility_Meldung + ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo EndSubNoMSGBox
            End Try
            UTILITY_ERRPos = "04:UTILITYDatenLaden"

            Try
                Verz = System.IO.Directory.GetCurrentDirectory()

                ' Cancelling or closing the dialog returns False without any message.
                Utility_Result = ofdDatendatei.ShowDialog()
                If Utility_Result <> DialogResult.OK Then
                    GoTo EndSubNoMSGBox
                End If
            Catch ex As Exception
                ' An exception while showing the dialog is reported with the step marker in the
                ' title and ends the call with False.
                Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
                Utility_Meldung = UDIALOG(0, 9) + Utility_NL
                Utility_Meldung = Utility_Meldung + ex.Message
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo EndSubNoMSGBox
            End Try

            UTILITY_ERRPos = "05:UTILITYDatenLaden"
            ' Marks programs whose picked file must carry exactly Utility_DatenDateiEndung; the
            ' prefix list matches the wildcard list above.
            Dim ExcelDatendatei As Int32 = 0

            If Mid(Utility_ProgName, 1, 6) = "P0000V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0002V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0007V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0014V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0021V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0022V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0024V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0025V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0027V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0028V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0035V" Then
                ExcelDatendatei = -1
            End If
            If Mid(Utility_ProgName, 1, 6) = "P0036V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0037V" Then
                ExcelDatendatei = -1
            End If
            If Mid(Utility_ProgName, 1, 6) = "P0038V" Then
                ExcelDatendatei = -1
            End If
            If Mid(Utility_ProgName, 1, 6) = "P0039V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0040V" Then
                ExcelDatendatei = -1
            End If
            If Mid(Utility_ProgName, 1, 6) = "P0044V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0046V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0047V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0048V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0049V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0050V" Then
                ExcelDatendatei = -1
            End If
            If Mid(Utility_ProgName, 1, 6) = "P0055V" Then
                ExcelDatendatei = -1
            End If
            If Mid(Utility_ProgName, 1, 6) = "P0056V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0057V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0069V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0070V" Then
                ExcelDatendatei = -1
            End If
            If Mid(Utility_ProgName, 1, 6) = "P0076V" Then
                ExcelDatendatei = -1
            End If

            If Mid(Utility_ProgName, 1, 6) = "P0082V" Then
                ExcelDatendatei = -1
            End If

            ' The suffix is uppercased before the compare, so Utility_DatenDateiEndung is
            ' expected in upper case. Example: "C:\X\A.ABC" gives ".ABC", then "ABC". On a
            ' mismatch the function returns False and hands the path back in Aktion instead of
            ' loading it.
            If ExcelDatendatei = -1 Then
                DATENDATEI = UTILITYPfadUCase(ofdDatendatei.FileName)
                Dim Suffix As String = UCase(Path.GetExtension(DATENDATEI))
                UTILITYStringReplace(".", "", Suffix)
                If Utility_DatenDateiEndung <> Suffix Then
                    retError = False
                    Aktion = DATENDATEI
                    GoTo EndSubNoMSGBox
                End If
            End If

            UTILITY_ERRPos = "06:UTILITYDatenLaden"

            ' Uppercased where the file system ignores case, so that the compare with the current
            ' file below matches regardless of the case typed in the dialog.
            DATENDATEI = UTILITYPfadUCase(ofdDatendatei.FileName)
        End If

        ' Falls eine Datendatei übergeben wurde, diese verwenden
        If Trim(DateiDirektOpen) <> "" Then
            ' A path passed in is used as given, untrimmed and without the uppercasing applied to
            ' dialog picks.
            DATENDATEI = DateiDirektOpen
        End If


        WORDDATEI = Trim(DATENDATEI)
        Pos = InStrRev(WORDDATEI, ".", , CompareMethod.Binary)
        ' Builds the companion Word name by replacing the last dot with an underscore and
        ' appending .DOC, so C:\D\A.XYZ gives C:\D\A_XYZ.DOC. The path must contain a dot, since
        ' InStrRev returns 0 otherwise.
        Mid(WORDDATEI, Pos, 1) = "_"
        WORDDATEI = WORDDATEI + ".DOC"
        ' Falls die ausgewählte Datendatei gerade offen (aktuelle
        ' Datendatei) ist, soll nicht erneut geöffnet und sie ein
        ' zweites Mal eingebunden werden -> also überspringen
        UTILITY_ERRPos = "07:UTILITYDatenLaden"
        ' The notice ends the call with False, and the current file names stay as they were.
        If DATENDATEI = Utility_AktuelleDatendatei Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 23)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            GoTo EndSubNoMSGBox
        End If

        UTILITY_ERRPos = "08:UTILITYDatenLaden"

        ' Check, ob die ausgewählte Datendatei gerade offen ist
        DateiImZugriff = UTILITYDateiImZugriff(DATENDATEI, "Lesen")
        ' A file reported in use ends the call with False before any module-wide name is changed.
        If DateiImZugriff = True Then
            GoTo EndSubNoMSGBox
        End If

        ' Set before the Word check. If the Word file turns out to be in use, both names are
        ' restored to the previous file before leaving.
        Utility_AktuelleDatendatei = DATENDATEI
        UTILITY_ERRPos = "09:UTILITYDatenLaden"

        ' Gibt es zu dieser Datendatei eine Prüf-Word-Datei?
        Utility_AktuelleWORDDatendatei = ""
        ' The Word file is optional: if it is not found the current Word name stays empty and
        ' loading goes on.
        If UTILITYFindeDatei(WORDDATEI, "") = True Then
            DateiImZugriff = UTILITYDateiImZugriff(WORDDATEI, "")
            If DateiImZugriff = True Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = UDIALOG(0, 26) + Utility_NL
                Utility_Meldung = Utility_Meldung + WORDDATEI + Utility_NL
                Utility_Meldung = Utility_Meldung + UDIALOG(0, 27) + Utility_NL
                Utility_Meldung = Utility_Meldung + DATENDATEI
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                ' aktuelle Datendatei: gemeint (wird unten verwendet und
                ' bis zu diesem zeitpunkt gibt es nur eine aktuelle Daten-
                ' datei
                Utility_AktuelleDatendatei = AktuelleDatendatei
                ' Both names go back to the values saved at entry, so the previous file stays
                ' current after the refusal.
                Utility_AktuelleWORDDatendatei = AktuelleWORDDatendatei
                GoTo EndSubNoMSGBox
            Else
                ' aktuelle WORD-Datendatei: gemeint (wird unten verwendet 
                ' und bis zu diesem Zeitpunkt gibt es nur eine aktuelle 
                ' WORD-Datendatei
                Utility_AktuelleWORDDatendatei = WORDDATEI
            End If
        End If

        UTILITY_ERRPos = "10:UTILITYDatenLaden"

        ' Falls vorher eine Datendatei offen war,
        ' in den Datenbankdateien löschen und in DB aller Datendateien
        ' veränderten Flag auf gelöscht setzen 
        UTILITYDatenUndWORDDateiENTSperren("")

        ' Cleared before reading, so a failed read leaves no file name in the status bar.
        StatusBarPanelDateinamen.Text = ""


        UTILITY_ERRPos = "11:UTILITYDatenLaden"

        ' Bauteildaten aus der Datendatei lesen und ausgeben
        If Not UTILITYBauteilRecordBelegen("DATENLADEN") Then
            ' If the record cannot be read, the message is shown and False is returned, but the
            ' current file names already point to the new file and are not reset.
            Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
            Utility_Meldung = UDIALOG(0, 24)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            GoTo EndSub
        End If

        UTILITY_ERRPos = "12:UTILITYDatenLaden"

        ' Shows the data file name, followed by the Word file name in brackets when one was found.
        StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
        If Not Utility_AktuelleWORDDatendatei = "" Then
            StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text + " [" + Utility_AktuelleWORDDatendatei + "]"
        End If

        UTILITY_ERRPos = "13:UTILITYDatenLaden"

#Disable Warning BC42016 ' Konvertierung von "Integer" in "Boolean" implizit
        ' True here means success; this is the only place the result becomes True.
        retError = True
#Disable Warning BC42016 ' Konvertierung von "Integer" in "Boolean" implizit

        UTILITY_ERRPos = "14:UTILITYDatenLaden"

        ' Receives the previous names saved at entry, not the newly loaded ones.
        UTILITYDateiImZugriffDatenbank(1, AktuelleDatendatei)
        UTILITYDateiImZugriffDatenbank(1, AktuelleWORDDatendatei)

        'Auswertung des Eigentümers
        '07.09.2022

        EigentümerInfo = ""
        EigentümerName = ""
        Eigentümer = ""

        UTILITY_ERRPos = "15:UTILITYDatenLaden"

        ' Only when the setting read here is 0 after trimming is the owner check done; any other
        ' value skips it.
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "EigentuemerInfo", "0", EigentümerInfo)

        EigentümerInfo = UCase(Trim(EigentümerInfo))

        ' The user name and the owner from the loaded record are both trimmed and uppercased
        ' before they are compared.
        EigentümerName = UCase(Trim(Utility_NWUserName))
        Eigentümer = UCase(Trim(bau.Benutzer))

        If EigentümerInfo = "0" Then

            If Eigentümer <> EigentümerName Then

                ' The message template has # replaced by the user name and * by the record's
                ' owner. A mismatch is only reported; the load still counts as successful.
                Textausgabe = UDIALOG(0, 105)
                UTILITYStringReplace("#", EigentümerName, Textausgabe)
                UTILITYStringReplace("*", Eigentümer, Textausgabe)
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = Textausgabe
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

            End If
        End If

' Both labels lead to the same exit, so every path, early or not, restores the default cursor that
' was switched to wait at the start.
EndSub:
EndSubNoMSGBox:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


        ' False unless step 13 was reached.
        Return retError
    End Function
#End Region

End Module
