' Builds a quick printout in the rich text box RTB2 and handles the exit and calculate toolbar
' buttons of the daten1 form. QuickText appends spacer pictures, an optional picture and one
' formatted text line at the current selection. ButtonQuickAusdruck_Click starts QuickAusdruck
' only once bau.TeilBerechnet_0 is 2. Quickausdruck_WordPadSeitenraender rewrites WordPad's
' PageMargin value in HKCU when the stored bytes differ from a fixed table. The shared toolbar
' handler picks its action from the sender's name: exit re-validates twelve text boxes before
' setting DialogResult and loading data for VA500 or VA510.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports DatenLibrary.GlobalBuffer.Common
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    '======================================================================================
    ' datei: BMP aber nicht im Ausdruck eingefügt
    Private Sub QuickText(ByVal einzug As Integer,
                      ByVal datei As String,
                      ByVal text As String,
                      ByVal zusatz1 As String,
                      Optional ByVal zeichensatz As String = "",
                      Optional ByVal groesse As Integer = 0,
                      Optional ByVal farbe As String = "",
                      Optional ByVal underline As Integer = 0,
                      Optional ByVal bold As Integer = 0,
                      Optional ByVal ordner As String = "",
                      Optional ByVal OhneNeueZeile As Integer = 0)

        ' Utility_ErrPos records the current step so that error dialogs can show it in their
        ' title.
        Utility_ErrPos = "01:QuickText"

        Dim text1 As String
        Dim verz As String
        Dim h As Integer
        Dim farbe1 As Color = Color.Black

        text1 = text

        ' Uppercasing makes the KEINBILD test below case-insensitive, so "keinbild" also
        ' suppresses the picture.
        datei = UCase(datei)

        If Trim(zusatz1) <> "" Then
            text1 = text1 & zusatz1
        End If

        ' A blank or whitespace-only name falls back to LEER.BMP, taken from the folder chosen
        ' below.
        If Trim(datei) = "" Then
            datei = "LEER.BMP"
        End If


        ' The defaults are Courier New at 8 points; a size of 0 means "use the default".
        If Trim(zeichensatz) = "" Then
            zeichensatz = "Courier New"
        End If

        If groesse = 0 Then
            groesse = 8
        End If

        ' Colour names are trimmed and compared case-insensitively, so "rot " gives red. Any
        ' unrecognised name, including an empty one, leaves the text black.
        If UCase(Trim(farbe)) = "BLACK" Then
            farbe1 = Color.Black
        End If
        If UCase(Trim(farbe)) = "ROT" Then
            farbe1 = Color.Red
        End If
        If UCase(Trim(farbe)) = "BLAU" Then
            farbe1 = Color.Blue
        End If
        If UCase(Trim(farbe)) = "DUNKELGRÜN" Then
            farbe1 = Color.DarkGreen
        End If
        verz = Utility_ProgPfadSystemBilder
        ' Only an ordner of exactly "TEMP" switches the picture folder to the local temp
        ' directory. The einzug spacers below always come from the system picture folder.
        If UCase(Trim("TEMP")) = ordner Then
            verz = Utility_Lokal_Babsy32TempDir
        End If

        ' Indentation is made of blank images: einzug 3 inserts LEER.BMP three times before the
        ' picture. Zero or a negative value inserts none.
        If einzug > 0 Then
            For h = 1 To einzug
                UTILITYBitmapEinfuegen(RTB2, Utility_ProgPfadSystemBilder & "LEER.BMP")
            Next h
        End If

        If datei <> "KEINBILD" Then
            UTILITYBitmapEinfuegen(RTB2, verz & datei)
        End If
        ' Colour and font are set on the selection before SelectedText, so the inserted text takes
        ' this formatting.
        RTB2.SelectionColor = farbe1

        ' underline and bold act as flags: any nonzero value turns the style on, and the two
        ' styles are combined with Or.
        If underline = 0 Then
            If bold = 0 Then
                RTB2.SelectionFont = New Font(zeichensatz, groesse)
            Else
                RTB2.SelectionFont = New Font(zeichensatz, groesse, FontStyle.Bold)
            End If
        Else
            If bold = 0 Then
                RTB2.SelectionFont = New Font(zeichensatz, groesse, FontStyle.Underline)
            Else
                RTB2.SelectionFont = New Font(zeichensatz, groesse, FontStyle.Bold Or FontStyle.Underline)
            End If
        End If

        ' Chr(13) ends the line. A nonzero OhneNeueZeile lets the next QuickText call continue on
        ' the same line.
        If OhneNeueZeile = 0 Then
            RTB2.SelectedText = text1 & Chr(13)
        Else
            RTB2.SelectedText = text1
        End If

    End Sub

    Private Sub ButtonQuickAusdruck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonQuickAusdruck.Click

        Utility_ErrPos = "01:ButtonQuickAusdruck_Click"
        ' The quick printout is allowed only when TeilBerechnet_0 equals 2. Any other value shows
        ' the UDIALOG(0, 35) message with a stop icon and prints nothing.
        If bau.TeilBerechnet_0 <> 2 Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 35)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Stop) ' <-- Meldung
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor ' <-- Mauszeigersanduhr
            QuickAusdruck()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default ' <-- Mauszeiger auf Normal
        End If

    End Sub
    Private Sub Quickausdruck_WordPadSeitenraender()

        ' wert holds the 16-byte PageMargin value to be written, and valuex receives the value
        ' that is currently stored.
        Dim valuex() As Byte = New Byte(15) {}
        Dim wert() As Byte = New Byte(15) {}

        wert(0) = 110
        wert(1) = 4
        wert(2) = 0
        wert(3) = 0

        wert(4) = 110
        wert(5) = 4
        wert(6) = 0
        wert(7) = 0

        wert(8) = 110
        wert(9) = 4
        wert(10) = 0
        wert(11) = 0

        wert(12) = 110
        wert(13) = 4
        wert(14) = 0
        wert(15) = 0

        Dim regKey As Microsoft.Win32.RegistryKey

        Utility_ErrPos = "01:Quickausdruck_WordPadSeitenraender"
        Try
            regKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Applets\Wordpad\Options", True)
            ' If the WordPad options key does not exist, nothing is compared or written.
            If IsNothing(regKey) Then
            Else
                valuex = regKey.GetValue("PageMargin")
                ' aenderung stays -1 only while every compared byte matches. Any difference sets
                ' it to 0 and triggers the rewrite.
                Dim aenderung As Integer = -1
                If valuex(0) <> wert(0) Then aenderung = 0
                If valuex(1) <> wert(1) Then aenderung = 0
                If valuex(2) <> wert(2) Then aenderung = 0
                If valuex(3) <> wert(3) Then aenderung = 0
                If valuex(4) <> wert(4) Then aenderung = 0
                If valuex(5) <> wert(5) Then aenderung = 0
                If valuex(6) <> wert(6) Then aenderung = 0
                If valuex(7) <> wert(7) Then aenderung = 0
                If valuex(8) <> wert(8) Then aenderung = 0
                If valuex(9) <> wert(9) Then aenderung = 0
                If valuex(10) <> wert(10) Then aenderung = 0

                regKey.Close()
                ' The key is closed after reading and opened again writable before SetValue.
                ' Passing a byte array stores PageMargin as a binary value.
                If aenderung = 0 Then
                    Utility_ErrPos = "02:Quickausdruck_WordPadSeitenraender"
                    regKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Applets\Wordpad\Options", True)
                    Utility_ErrPos = "03:Quickausdruck_WordPadSeitenraender"
                    regKey.SetValue("PageMargin", wert)
                End If

            End If
        Catch ex As Exception
            ' Any failure shows UDIALOG(0, 9), the error number and text, and the exception
            ' message, with the failing step in the title.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        Utility_ErrPos = "04:Quickausdruck_WordPadSeitenraender"
        ' The final Close has its own Try, and any error from it is ignored.
        Try
            regKey.Close()
        Catch ex As Exception
            '------------------nicht schlimm--
        End Try

    End Sub
    '======================================================================================
    Private Sub ToolStripEXIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripEXIT.Click, ToolStripBerechnen.Click

        Dim Name As String = ""

        Utility_ErrPos = "01:ToolStrip"
        ' Both toolbar buttons share this handler. The sender's name is read late-bound and
        ' uppercased to choose the branch.
        Name = sender.name

        Name = Name.ToUpper()

        If Name = "TOOLSTRIPEXIT" Then
            Utility_ErrPos = "01:ToolStripEXIT"

            Dim ersterAufruf As Integer
            Dim Druckdaten As String
            Dim armaturExtern As String
            Dim armaturIntern As String
            Dim heizAnzpxDB As String
            Dim heizAnzpyDB As String
            Dim referenzfaktorDB As String

            ' Auslesen runs first, then all twelve boxes are rechecked without stopping early. las
            ' stays -1 only if every check passes.
            Auslesen("")
            Dim las As Integer
            las = -1
            If Not NochmalRangeKontrolle(Me.Text1_0) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_1) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_2) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_3) Then las = 0

            If Not NochmalRangeKontrolle(Me.Text1_4) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_5) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_6) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_7) Then las = 0

            If Not NochmalRangeKontrolle(Me.Text1_8) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_9) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_10) Then las = 0
            If Not NochmalRangeKontrolle(Me.Text1_11) Then las = 0
            If las = -1 Then

                ' DialogResult.No is set only when all inputs are valid. On a form shown as a
                ' dialog, setting it closes the form.
                Me.DialogResult = System.Windows.Forms.DialogResult.No
                '-------------------------------------

                If bau.TeilBerechnet_0 = 2 Then
                    ersterAufruf = 0
                    ' ZerlegenArmatur runs in "NORM" mode, and its armaturExtern is then handed to
                    ' ArmaturenDaten with ersterAufruf 0.
                    ZerlegenArmatur("NORM", armaturExtern, armaturIntern, Druckdaten, heizAnzpxDB, heizAnzpyDB, referenzfaktorDB)

                    ' Only the first five characters of form2_armaturintern are compared,
                    ' case-insensitively: "va510-x" selects VA510. Any other prefix loads no data.
                    If UCase(Mid(bau.form2_armaturintern, 1, 5)) = "VA500" Then

                        ArmaturenDaten(ersterAufruf, armaturExtern, "VA500")
                    ElseIf UCase(Mid(bau.form2_armaturintern, 1, 5)) = "VA510" Then
                        ArmaturenDaten(ersterAufruf, armaturExtern, "VA510")
                    End If

                    '-------------------------------------
                End If

            End If
            Utility_ErrPos = "02:ToolStripEXIT"

        ElseIf Name = "TOOLSTRIPBERECHNEN" Then
            Utility_ErrPos = "01:ToolStripBerechnen"
            ' The calculate button passes its work to Schaltknoepfe("BERECHNEN").
            Schaltknoepfe("BERECHNEN")
        End If

    End Sub
End Class
