' Builds the Word template paths for printing and runs the START form's step buttons, each of
' which opens a modal data dialog and then rebuilds the shared results. The template method reads
' two page settings, fills the language, series and formula numbers into the file names and checks
' the templates. Each step handler first asks ErlaubteFunktionen whether the special range was
' withdrawn, then shows its dialog and, depending on Global_FormModify, calls ErgebnisClear or
' ErgebnisClear1 and ErgebnisBelegen. All state lives in bau and the Utility_/Global_ variables,
' and Global_Navigator chains the handlers forward ("V") or backward ("Z") through nested calls.
' The key handler adds shortcuts for an XML export, a dummy Word document and closing with F4.
Partial Public Class START
    Inherits System.Windows.Forms.Form

    'u--- Word-Vorlagen bestimmen
    Private Sub WORDVorlage(ByRef Vorlage As String, ByRef VorlageSeite1 As String, ByRef VorlageSeite2 As String, ByRef VorlageSeite3 As String, ByRef VorlageSeite4 As String, ByRef VorlageSeite5 As String)

        ' iZahl is reused, first for the page 1 cover-sheet number and then for the page 2
        ' sub-sheet number; Format(iZahl, "00") makes it two digits, e.g. 5 becomes "05".
        Dim iZahl As Integer

        ' hier entschieden: welches Word-Dokument ?????
        '----------------------------------------------
        Dim Seite1 As String = ""
        Dim Seite2 As String = ""
        ' Two per-program settings decide which pages are checked and printed; "0" is passed as
        ' the default, and only the exact strings "1" and "0" are tested at the end of this
        ' method.
        Call UTILITYLeseVBREG("", "P0100", "WORDBlatt1", "0", Seite1)
        Call UTILITYLeseVBREG("", "P0100", "WORDBlatt2", "0", Seite2)


        '--- Variablen initialisieren
        Vorlage = ""
        ' All five ByRef outputs write to the caller's variables, so they start empty;
        ' VorlageSeite3 to VorlageSeite5 are never filled afterwards and stay "".
        VorlageSeite1 = ""
        VorlageSeite2 = ""
        VorlageSeite3 = ""
        VorlageSeite4 = ""
        VorlageSeite5 = ""

        'u--- VORLAGE
        Vorlage = Utility_ProgPfadSystemVorlagen & "VORLAGE_S?.DOC"
        ' The "?" placeholder is handed to UTILITYStringReplace with the print language as two
        ' digits, e.g. Utility_DruckSprache = 3 gives "03".
        UTILITYStringReplace("?", Format((Utility_DruckSprache), "00"), Vorlage)


        'u--- VORLAGE Seite 1
        VorlageSeite1 = Utility_ProgPfadSystemVorlagen & Utility_WordVorlage

        ' Page 1 uses the same base name as page 2 (Utility_WordVorlage); its "?" gets the
        ' language here and its "#" later gets the series-specific cover number.
        UTILITYStringReplace("?", Format((Utility_DruckSprache), "00"), VorlageSeite1)

        '--- je nach Serie die einzelnen Deckblätter wählen
        iZahl = 1

        ' The series checks run one after another on bau.form1_VentilSerieIntern and their values
        ' exclude each other, so at most one of them changes the default 1; e.g. any series
        ' starting with "SM" gives 3.
        If bau.form1_VentilSerieIntern = "SDIN" Then iZahl = 2

        If Mid(bau.form1_VentilSerieIntern, 1, 2) = "SM" Then iZahl = 3

        ' For SEP only Sortiment 15 or 16 selects 21 or 22; any other Sortiment leaves the number
        ' at 1.
        If bau.form1_VentilSerieIntern = "SEP" Then
            If bau.form1_iSortiment = 15 Then
                iZahl = 21
            End If
            If bau.form1_iSortiment = 16 Then
                iZahl = 22
            End If
        End If

        ' VSE with Haube "0" gives 4; any other Haube gives 5 unless the upper-cased
        ' Geometrie_v_bild is exactly "MIT LATERNE". Example: Haube "1" and "mit Laterne" gives 6,
        ' written as "06".
        If bau.form1_VentilSerieIntern = "VSE" Then
            If bau.form1_VentilHaube = "0" Then
                iZahl = 4
            Else
                iZahl = 5
                ' Standard ohne Laterne = 5
                ' Standard mit Laterne  = 6
                If UCase(bau.Geometrie_v_bild) = "STANDARD OHNE LATERNE" Then
                    iZahl = 5
                ElseIf UCase(bau.Geometrie_v_bild) = "MIT LATERNE" Then
                    iZahl = 6
                End If
            End If
        End If

        UTILITYStringReplace("#", Format((iZahl), "00"), VorlageSeite1)

        '--- VORLAGE Seite 2
        iZahl = 1


        ' The page 2 sub-sheet comes from bau.Ergebnis_formel through separate Ifs; e.g. 650 gives
        ' 14 ("14"), and a value not listed, such as 301, keeps 1.
        If bau.Ergebnis_formel = 101 Then iZahl = 2
        If bau.Ergebnis_formel = 102 Then iZahl = 3

        If bau.Ergebnis_formel = 201 Then iZahl = 5
        If bau.Ergebnis_formel = 202 Then iZahl = 6

        If bau.Ergebnis_formel = 204 Then iZahl = 21

        If bau.Ergebnis_formel = 401 Then iZahl = 8
        If bau.Ergebnis_formel = 402 Then iZahl = 9

        If bau.Ergebnis_formel = 601 Then iZahl = 11
        If bau.Ergebnis_formel = 602 Then iZahl = 12
        If bau.Ergebnis_formel = 650 Then iZahl = 14
        If bau.Ergebnis_formel = 651 Then iZahl = 15
        If bau.Ergebnis_formel = 652 Then iZahl = 16

        If bau.Ergebnis_formel = 112 Then iZahl = 17
        If bau.Ergebnis_formel = 212 Then iZahl = 18
        If bau.Ergebnis_formel = 412 Then iZahl = 19
        If bau.Ergebnis_formel = 612 Then iZahl = 20

        VorlageSeite2 = Utility_ProgPfadSystemVorlagen & Utility_WordVorlage
        ' The page 2 name is derived from the same base name by putting "_SEITE2" in front of the
        ' ".", and then the same "?" and "#" placeholders are filled as for page 1.
        UTILITYStringReplace(".", "_SEITE2.", VorlageSeite2)
        UTILITYStringReplace("?", Format((Utility_DruckSprache), "00"), VorlageSeite2)


        '--- je nach Seite die einzelnen Unterblätter wählen
        UTILITYStringReplace("#", Format((iZahl), "00"), VorlageSeite2)

        '--- wenn Vorlage für SEP fehlt dann die P0100-Vorlage nehmen
        If Utility_Diverses = "[SEP]" Then
            ' With Utility_Diverses = "[SEP]" each page path has its first "P0109V" overwritten in
            ' place by "P0100V"; both are six characters, so the Mid$ statement keeps the length,
            ' and a path without that text is left as it is.
            Dim Pos_Vorlage As Integer

            Pos_Vorlage = InStr(VorlageSeite1, "P0109V")
            If Pos_Vorlage > 0 Then Mid$(VorlageSeite1, Pos_Vorlage, 6) = "P0100V"
            Pos_Vorlage = InStr(VorlageSeite2, "P0109V")
            If Pos_Vorlage > 0 Then Mid$(VorlageSeite2, Pos_Vorlage, 6) = "P0100V"
        End If


        'u--- Vorlage überprüfen
        If UTILITYWORDVorlagenKontrolle(Vorlage) = -1 Then
            ' The base template is checked in every case; a result of -1 only triggers a repaint
            ' of this form, and the paths are kept.
            Me.Refresh()
        End If


        ' "1"/"1" checks both pages and sets BlattzahlAusdruck to 2; "1"/"0" or "0"/"1" checks one
        ' page, empties the other path and sets 1; any other pair, e.g. "0"/"0", checks no page,
        ' leaves both paths filled and leaves BlattzahlAusdruck unchanged.
        If Seite1 = "1" And Seite2 = "1" Then
            If UTILITYWORDVorlagenKontrolle(VorlageSeite1) = -1 Then
                Me.Refresh()
            End If

            If UTILITYWORDVorlagenKontrolle(VorlageSeite2) = -1 Then
                Me.Refresh()
            End If

            bau.BlattzahlAusdruck = 2

        ElseIf Seite1 = "1" And Seite2 = "0" Then
            If UTILITYWORDVorlagenKontrolle(VorlageSeite1) = -1 Then
                Me.Refresh()
            End If
            VorlageSeite2 = ""

            bau.BlattzahlAusdruck = 1

        ElseIf Seite1 = "0" And Seite2 = "1" Then

            If UTILITYWORDVorlagenKontrolle(VorlageSeite2) = -1 Then
                Me.Refresh()
            End If
            VorlageSeite1 = ""

            bau.BlattzahlAusdruck = 1

        End If

    End Sub

    '------------------------------------------------------------------------------
    ' START_KeyDown
    ' ------------------------------------------------------------------------------
    Private Sub START_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Utility_ErrPos holds a position marker that is updated as the handler proceeds: "00"
        ' before the XML export and "01" before the remaining keys.
        Utility_ErrPos = "00:START_KeyDown"

        ' Ctrl+Alt+Shift+A calls UTILITYSchreibeBauteilbufferAlsXML with this handler's name and
        ' the program name without extension.
        If e.KeyCode = Keys.A AndAlso (e.Alt = True And e.Control = True And e.Shift = True) Then
            If UTILITYSchreibeBauteilbufferAlsXML("START_KeyDown", Utility_ProgName_OhneEndung, "") = -1 Then
            Else
            End If
        End If

        Utility_ErrPos = "01:START_KeyDown"

        ' e.Modifiers = Keys.Alt matches Alt alone, so Ctrl+Alt+W or Alt+Shift+W do not create the
        ' dummy Word document.
        If e.KeyCode = Keys.W And e.Modifiers = Keys.Alt Then
            WORDDokumentDummyAnlegen()
        End If

        ' Alt+F4 is only marked as handled here and never reaches Schaltknoepfe; plain F4 with no
        ' modifier takes the "EXIT" path.
        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.Alt Then
            e.Handled = True
        End If

        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.None Then

            Call Schaltknoepfe("EXIT")

        End If

    End Sub

    '---------------------------------------------------------------------------------------------------------------------------
    ' in dieser Funktion werden die AUS und inaktiv gesetzt
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub Schaltknoepfe(ByVal welcher As String)

        ' Only "EXIT" is acted on, and any other value does nothing. The form is closed first, and
        ' the whole application ends as well only when Utility_abbruch is set.
        If welcher = "EXIT" Then
            '----------------------------------------------------------------------------------- Hauptfenster
            Me.Close()
            If Utility_abbruch Then
                Application.Exit()
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------------------------------------------
    ' erlaubte Funktionen
    '-------------------------------------------------------------------------------------------------------------------
    Private Function ErlaubteFunktionen() As String

        ' sAntwort stays "" unless the special-range case below fires, which is why callers
        ' compare the result with "SPEZIALAUFHEBEN" only.
        Dim sAntwort As String = ""
        Dim ispezial_alt As Integer

        '==================================================================================================
        ' erlaubte Funktionen

        bau.form2_AusErrorWirdWarnung = 0
        If UTILITYErlaubteFunktionen("P0100_FORM1", "Warnung") Then
            bau.form2_AusErrorWirdWarnung = -1
        End If
        bau.form2_AusErrorWirdWarnung = -1

        ' The previous special-range flag is saved before it is reset and re-evaluated, so the
        ' check below can see a change from -1 to 0.
        ispezial_alt = bau.form2_BereichSpezial
        bau.form2_BereichSpezial = 0


        '-------------------------------------------------------------------------------------------------------------------
        ' erlaubte Funktionen

        If UTILITYErlaubteFunktionen("P0100_FORM1", "Spezial") Then
            bau.form2_BereichSpezial = -1
        End If
        bau.form2_BereichSpezial = -1

        ' The message and the "SPEZIALAUFHEBEN" result occur only when bau.Berechnet is 2, the
        ' flag is now 0 and it was -1 before; the title and text come from UDIALOG and MDIALOG.
        If bau.Berechnet = 2 Then
            '===================================================
            ' hier kann geändert werden
            '===================================================

            If bau.form2_BereichSpezial = 0 Then
                If ispezial_alt = -1 Then
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = MDIALOG(1, 18)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                    sAntwort = "SPEZIALAUFHEBEN"
                End If
            End If
        End If

        ErlaubteFunktionen = sAntwort

    End Function


    '------------------------------------------------------------------------------------------------
    ' Button1: Dimensionierung  Teil 1
    '------------------------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' Every step button starts with ErlaubteFunktionen; on "SPEZIALAUFHEBEN" the results are
        ' cleared and refilled with a step-specific "_SP" key, and the handler returns before any
        ' dialog opens or any navigation continues.
        If ErlaubteFunktionen() = "SPEZIALAUFHEBEN" Then
            Call ErgebnisClear("", "")
            Call ErgebnisBelegen("BUTTON1_SP", "")
            Exit Sub

        End If


        ' Panel1 is hidden while the modal dialog is open and is shown again only when
        ' Global_Navigator is "".
        Panel1.Visible = False
        Me.Refresh()
        '---------------------------------------------------------
        '--- Aufruf des Dialoges für Dimensionierung Teil 1
        '---------------------------------------------------------

        If Mid(bau.form1_VentilSerieIntern, 1, 2) = "SM" Then
            ' After ShowDialog returns, the dialog is disposed. Global_FormModify = -1 adds an
            ' ErgebnisClear1 first, but the results are refilled with the series key (e.g.
            ' "BUTTON1_SM") in both cases.
            Dim MFORM As New smdaten1
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear1("", "")
                Call ErgebnisBelegen("BUTTON1_SM", "")
            Else
                Call ErgebnisBelegen("BUTTON1_SM", "")
            End If

        End If

        If bau.form1_VentilSerieIntern = "SAPI" Then
            Dim MFORM As New sdaten8
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear1("", "")
                Call ErgebnisBelegen("BUTTON1_SAPI", "")
            Else
                Call ErgebnisBelegen("BUTTON1_SAPI", "")
            End If

        End If

        If bau.form1_VentilSerieIntern = "SDIN" Then
            Dim MFORM As New sdindaten1
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear1("", "")
                Call ErgebnisBelegen("BUTTON1_SDIN", "")
            Else
                Call ErgebnisBelegen("BUTTON1_SDIN", "")
            End If

        End If


        If bau.form1_VentilSerieIntern = "VSE" Then
            Dim MFORM As New vdaten1
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear1("", "")
                Call ErgebnisBelegen("BUTTON1_VSE", "")
            Else
                Call ErgebnisBelegen("BUTTON1_VSE", "")
            End If

        End If


        ' A series that matches none of the five checks opens no dialog and goes straight on to
        ' navigation.
        If bau.form1_VentilSerieIntern = "SEP" Then
            Dim MFORM As New sepdaten1
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear1("", "")
                Call ErgebnisBelegen("BUTTON1_SEP", "")
            Else
                Call ErgebnisBelegen("BUTTON1_SEP", "")
            End If

        End If

        If Global_Navigator = "" Then
            Panel1.Visible = True

        End If

        '--- alte Lösung
        If Global_Navigator = "V" Then
            ' Forward navigation goes to Button7 when it is enabled and CBHubBlock is checked,
            ' otherwise to Button8; the next step runs nested inside this handler.
            If Button7.Enabled Then
                If CBHubBlock.Checked Then
                    Call Button7_Click(sender, e)
                Else
                    Call Button8_Click(sender, e)
                End If
            Else
                Call Button8_Click(sender, e)
            End If
        End If

        If Global_Navigator = "Z" Then
            ' Backward navigation goes to Button6. The backward chain runs Button7, 1, 6, 5, then
            ' 3 or 2, and it ends at Button2, which has no "Z" branch.
            Call Button6_Click(sender, e)
        End If


    End Sub

    '------------------------------------------------------------------------------------------------
    ' Button2: Medium
    '------------------------------------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If ErlaubteFunktionen() = "SPEZIALAUFHEBEN" Then
            Call ErgebnisClear("", "")
            Call ErgebnisBelegen("BUTTON2_SP", "")
            Exit Sub

        End If

        Panel1.Visible = False
        Me.Refresh()
        '---------------------------------------------------------
        '--- Aufruf des Dialoges für Medien
        '---------------------------------------------------------

        Dim MFORM As New sdaten1
        Utility_Result = MFORM.ShowDialog
        MFORM.Dispose()

        ' A changed dialog clears all results, refills them and applies the default overpressure
        ' with "INFO". Otherwise a text-only change (Global_FormModifyText = -1) refreshes the
        ' results with the key "TEXT0_KEYPRESS", and with neither change the results stay as they
        ' are.
        If Global_FormModify = -1 Then
            Call ErgebnisClear("", "")
            Call ErgebnisBelegen("BUTTON2", "")
            Call ErgebnisBelegen_DefaultUeberdruck("INFO")
        Else
            If Global_FormModifyText = -1 Then
                Call ErgebnisClear("TEXT0_KEYPRESS", "")
                Call ErgebnisBelegen("TEXT0_KEYPRESS", "")
            End If
        End If

        '=============================================================
        'An- und Ausgabe von Bemerkung_1
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung1_Unicode, bau.form1_Bemerkung1)
        ' Each of the eight remarks is passed from its Unicode field through
        ' UTILITYUnicode_AufString into its string field and shown trimmed; remarks 1 to 4 go to
        ' Label2_4 to Label2_7 and remarks 5 to 8 to Label2_0 to Label2_3.
        Me.Label2_4.Text = Trim(bau.form1_Bemerkung1)

        'An- und Ausgabe von Bemerkung_2
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung2_Unicode, bau.form1_Bemerkung2)
        Me.Label2_5.Text = Trim(bau.form1_Bemerkung2)

        'An- und Ausgabe von Bemerkung_3
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung3_Unicode, bau.form1_Bemerkung3)
        Me.Label2_6.Text = Trim(bau.form1_Bemerkung3)

        'An- und Ausgabe von Bemerkung_4
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung4_Unicode, bau.form1_Bemerkung4)
        Me.Label2_7.Text = Trim(bau.form1_Bemerkung4)

        'An- und Ausgabe von Bemerkung_5
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung5_Unicode, bau.form1_Bemerkung5)
        Me.Label2_0.Text = Trim(bau.form1_Bemerkung5)

        'An- und Ausgabe von Bemerkung_6
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung6_Unicode, bau.form1_Bemerkung6)
        Me.Label2_1.Text = Trim(bau.form1_Bemerkung6)

        'An- und Ausgabe von Bemerkung_7
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung7_Unicode, bau.form1_Bemerkung7)
        Me.Label2_2.Text = Trim(bau.form1_Bemerkung7)

        'An- und Ausgabe von Bemerkung_8
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
        Me.Label2_3.Text = Trim(bau.form1_Bemerkung8)

        If Global_Navigator = "" Then
            Panel1.Visible = True

        End If

        ' Forward from here, Sortiment 6 skips the pipe-material step and goes to Button5;
        ' otherwise CBRohrW chooses between Button3 and Button5.
        If Global_Navigator = "V" Then
            '--- Sonderfall: Ventil_Serie: 06 = SEP
            If bau.form1_iSortiment = 6 Then
                Call Button5_Click(sender, e)

            Else
                If CBRohrW.Checked Then
                    Call Button3_Click(sender, e)
                Else
                    Call Button5_Click(sender, e)
                End If

            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Button3:  Rohrwerkstoff/Einbaulage
    '------------------------------------------------------------------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If ErlaubteFunktionen() = "SPEZIALAUFHEBEN" Then
            Call ErgebnisClear("", "")
            Call ErgebnisBelegen("BUTTON3_SP", "")
            Exit Sub

        End If

        Panel1.Visible = False
        Me.Refresh()

        Dim MFORM As New zetaeinbauten
        Utility_Result = MFORM.ShowDialog
        MFORM.Dispose()

        ' The results are rebuilt only when Global_FormModify is -1; unlike Button2 there is no
        ' text-only path.
        If Global_FormModify = -1 Then
            Call ErgebnisClear("", "")
            Call ErgebnisBelegen("BUTTON3", "")
        End If

        If Global_Navigator = "" Then
            Panel1.Visible = True

        End If
        ' Forward goes on to Button5 and backward to Button2.
        If Global_Navigator = "V" Then Call Button5_Click(sender, e)
        If Global_Navigator = "Z" Then Call Button2_Click(sender, e)

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Button4:
    '------------------------------------------------------------------------------------------------
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Button5: Ventildaten
    '------------------------------------------------------------------------------------------------
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If ErlaubteFunktionen() = "SPEZIALAUFHEBEN" Then
            Call ErgebnisClear("", "")
            Call ErgebnisBelegen("BUTTON5_SP", "")
            Exit Sub

        End If

        Panel1.Visible = False
        Me.Refresh()
        '---------------------------------------------------------
        '--- Aufruf des Dialoges für Ventildaten
        '---------------------------------------------------------

        If bau.form2_imedium = 1 Then
            Dim MFORM As New sdaten2
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear("", "")
                Call ErgebnisBelegen("BUTTON5_1", "")
            End If
        End If
        '---------------------------------------------------------
        If bau.form2_imedium = 2 Then
            Dim MFORM As New sdaten3
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear("", "")
                Call ErgebnisBelegen("BUTTON5_2", "")
            End If
        End If
        '---------------------------------------------------------
        If bau.form2_imedium = 3 Then
            Dim MFORM As New sdaten4
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear("", "")
                Call ErgebnisBelegen("BUTTON5_3", "")
            End If
        End If
        '---------------------------------------------------------
        If bau.form2_imedium = 4 Then
            Dim MFORM As New sdaten5
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear("", "")
                Call ErgebnisBelegen("BUTTON5_5", "")
            End If
        End If
        '---------------------------------------------------------
        If bau.form2_imedium = 5 Then
            Utility_Antwort = MsgBox("Funktion steht noch nicht zur Verfügung", MsgBoxStyle.Information, "Info")
        End If
        '---------------------------------------------------------
        If bau.form2_imedium = 6 Then
            Dim MFORM As New sdaten9
            Utility_Result = MFORM.ShowDialog
            MFORM.Dispose()

            If Global_FormModify = -1 Then
                Call ErgebnisClear("", "")
                Call ErgebnisBelegen("BUTTON5_5", "")
            End If
        End If

        '--- bei SEP wenn das Ventil schon gewählt wurde
        '    darf der Berechnungsstand nicht auf 0 gesetzt werden
        If bau.form1_iSortiment = 6 Then
            ' This runs after ErgebnisClear and ErgebnisBelegen, so it overrides whatever they
            ' left in these two flags; with both at -1 for Sortiment 6, Button7's check on
            ' iEndauslegung_OK and the forward check in Button6 on iVentilGewaehlt_OK pass.
            If bau.form1_iQuerschnittBerechnet_OK = -1 Then
                bau.form1_iVentilGewaehlt_OK = -1
                bau.form1_iEndauslegung_OK = -1
            End If
        End If
        If Global_Navigator = "" Then
            Panel1.Visible = True

        End If

        ' Forward goes to Button8 for Sortiment 6 and to Button6 for every other Sortiment.
        If Global_Navigator = "V" Then
            '--- Sonderfall: Ventil_Serie: 06 = SEP
            If bau.form1_iSortiment = 6 Then
                Call Button8_Click(sender, e)

            Else
                Call Button6_Click(sender, e)
            End If
        End If

        ' Backward goes to Button2 for Sortiment 6; otherwise it goes to Button3 when CBRohrW is
        ' checked, else to Button2, which mirrors the forward choice in Button2.
        If Global_Navigator = "Z" Then
            If bau.form1_iSortiment = 6 Then
                Call Button2_Click(sender, e)
            Else
                If CBRohrW.Checked Then
                    Call Button3_Click(sender, e)
                Else
                    Call Button2_Click(sender, e)
                End If
            End If
        End If


    End Sub

    '------------------------------------------------------------------------------------------------
    ' Button6: Zeta_aktuell
    '------------------------------------------------------------------------------------------------
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        If ErlaubteFunktionen() = "SPEZIALAUFHEBEN" Then
            Call ErgebnisClear("", "")
            Call ErgebnisBelegen("BUTTON6_SP", "")
            Exit Sub

        End If

        Panel1.Visible = False
        Me.Refresh()
        '---------------------------------------------------------
        '--- Aufruf des Dialoges für Zeta_aktuell
        '---------------------------------------------------------

        'U--- Button 'Diagramm_Programm_aufrufen_aktuell' erst erlauben, wenn
        '    alle Kriterien (Medium gewählt und Zeta gewählt) erfüllt sind

        If bau.form2_ZetaAktiviert = -1 Then
            ' If zeta handling is active (-1) but iZeta_OK is 0, an error is shown, the user is
            ' sent to Button3 instead, and this step's dialog does not open.
            If bau.form1_iZeta_OK = 0 Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(1, 33)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

                Call Button3_Click(sender, e)

                Exit Sub
            End If
        End If


        ' iMedium works as a flag that becomes 0 only when the OK flag of the current
        ' bau.form2_imedium is 0; e.g. imedium 3 with iMedium3_OK = 0 sends the user to Button5.
        ' An imedium outside 1 to 6 never blocks.
        Dim iMedium As Integer = -1
        'Wenn das Doppelklic_Formular aufgerufen wurden gilt dies hier nicht
        If bau.form2_imedium = 1 And bau.form1_iMedium1_OK = 0 Then iMedium = 0
        If bau.form2_imedium = 2 And bau.form1_iMedium2_OK = 0 Then iMedium = 0
        If bau.form2_imedium = 3 And bau.form1_iMedium3_OK = 0 Then iMedium = 0
        If bau.form2_imedium = 4 And bau.form1_iMedium4_OK = 0 Then iMedium = 0
        If bau.form2_imedium = 5 And bau.form1_iMedium5_OK = 0 Then iMedium = 0
        If bau.form2_imedium = 6 And bau.form1_iMedium6_OK = 0 Then iMedium = 0

        If iMedium = 0 Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(1, 34)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            Call Button5_Click(sender, e)

            Exit Sub
        End If

        Dim MFORM As New sdaten7
        Utility_Result = MFORM.ShowDialog
        MFORM.Dispose()
        Me.Refresh()


        If Global_FormModify = -1 Then
            Call ErgebnisClear1("", "")
            Call ErgebnisBelegen("BUTTON6", "")
        End If


        If Global_Navigator = "" Then
            Panel1.Visible = True

        End If

        ' Forward: while the valve is not chosen (iVentilGewaehlt_OK = 0), a message is shown and
        ' this step opens again through a nested call; once it is chosen, the chain continues to
        ' Button1.
        If Global_Navigator = "V" Then
            '--- Ist das Ventil weder gewählt noch abgerechnet worden
            If bau.form1_iVentilGewaehlt_OK = 0 Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(1, 32)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Call Button6_Click(sender, e)
            Else
                Call Button1_Click(sender, e)
            End If

        End If

        ' Backward navigation goes to Button5.
        If Global_Navigator = "Z" Then Call Button5_Click(sender, e)

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Button7: Hub-/Blockventil
    '------------------------------------------------------------------------------------------------
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click


        If ErlaubteFunktionen() = "SPEZIALAUFHEBEN" Then
            Call ErgebnisClear("", "")
            Call ErgebnisBelegen("BUTTON7_SP", "")
            Exit Sub

        End If

        Panel1.Visible = False
        Me.Refresh()

        ' Without a final design (iEndauslegung_OK = 0) the user gets an error and is sent to
        ' Button1; in that branch this handler neither shows Panel1 again nor navigates further.
        If (bau.form1_iEndauslegung_OK = 0) Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(1, 36)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Call Button1_Click(sender, e)

        Else
            '---------------------------------------------------------
            ' Aufruf des entsprechenden Dialoges für Hub-/Blockventil
            '---------------------------------------------------------

            If Mid(bau.form1_VentilSerieIntern, 1, 2) = "SM" Then
                ' Each series opens its own dialog, but all of them refill with the same key
                ' "BUTTON7" after ErgebnisClear1. Unlike Button1, nothing is refilled when
                ' Global_FormModify is not -1.
                Dim MFORM As New smhubblock
                Utility_Result = MFORM.ShowDialog
                MFORM.Dispose()

                If Global_FormModify = -1 Then
                    Call ErgebnisClear1("", "")
                    Call ErgebnisBelegen("BUTTON7", "")
                End If

            End If

            If bau.form1_VentilSerieIntern = "SAPI" Then
                Dim MFORM As New shubblock
                Utility_Result = MFORM.ShowDialog
                MFORM.Dispose()

                If Global_FormModify = -1 Then
                    Call ErgebnisClear1("", "")
                    Call ErgebnisBelegen("BUTTON7", "")
                End If

            End If

            If bau.form1_VentilSerieIntern = "SDIN" Then
                Dim MFORM As New sdinhubblock
                Utility_Result = MFORM.ShowDialog
                MFORM.Dispose()

                If Global_FormModify = -1 Then
                    Call ErgebnisClear1("", "")
                    Call ErgebnisBelegen("BUTTON7", "")
                End If

            End If


            If bau.form1_VentilSerieIntern = "VSE" Then
                Dim MFORM As New vsehubblock
                Utility_Result = MFORM.ShowDialog
                MFORM.Dispose()

                If Global_FormModify = -1 Then
                    Call ErgebnisClear1("", "")
                    Call ErgebnisBelegen("BUTTON7", "")
                End If

            End If

            If bau.form1_VentilSerieIntern = "SEP" Then
                Dim MFORM As New sephubblock
                Utility_Result = MFORM.ShowDialog
                MFORM.Dispose()

                If Global_FormModify = -1 Then
                    Call ErgebnisClear1("", "")
                    Call ErgebnisBelegen("BUTTON7", "")
                End If

            End If
            If Global_Navigator = "" Then
                Panel1.Visible = True

            End If

            ' Forward goes on to Button8 and backward to Button1.
            If Global_Navigator = "V" Then Call Button8_Click(sender, e)

            If Global_Navigator = "Z" Then Call Button1_Click(sender, e)

        End If


    End Sub

End Class
