' Runs one full calculation for the form and fills the result areas. Berechnen first re-checks
' every input field, the selected type and the load cases A to F, and leaves through the ENDE
' label at the first failure. For each selected case it converts pressure, temperature and flow to
' base units and calls one of two calculation routines; the diagram series that come back are
' copied into the bau form arrays. It then computes expansion and spring constant from
' installation data and calls ErgebnisBelegen. Utility_ErrPos is updated at each stage and shown
' in error dialog titles, and a debug trace file is open for the whole run and deleted at the end
' unless Utility_DebugLog is nonzero.
Imports System.Math

Partial Public Class START
    Inherits System.Windows.Forms.Form

    '########################################################
    '##########   Berechnen-Routine       ###################
    '########################################################
    Function Berechnen() As Boolean

        '********************************************************************************
        '* Berechnen                                                                     *
        '*                                                                            *
        '******************************************************************************

        '******************************************************
        '* Ersteinmal das Debug-File eroeffnen                *
        '******************************************************

        '*****************************
        '* Variablen zuweisen        *
        '*****************************
        Dim i As Integer
        ' Set from whichever calculation routine runs for a load case; any positive value ends the
        ' whole run with False.
        Dim returncode As Integer             ' Returncode von Berechnungen
        Dim text As String                    ' Allgemeine Text-Variable
        ' Starts empty because it is filled from the message table and then handed to
        ' UTILITYStringReplace to build the message for an incomplete load case.
        Dim bearbeitet As String = ""
        ' Assigned only for series 1, 3 and 4, and compared with "L" and "R" only for series 1 and
        ' 3 to decide whether the drive table text is needed.
        Dim Klappenweite As String

        Dim rcint0 As Integer                 ' RC-Integer
        ' rcsng0, rcsng1 and rcsng2 hold the converted pb, tb and qm of the current load case.
        ' After the loop they are reused as inputs to P0101BerechnenAusdehnung; rcsng3 is used
        ' only there.
        Dim rcsng0 As Single                  ' RC-Single
        Dim rcsng1 As Single                  ' RC-Single
        Dim rcsng2 As Single                  ' RC-Single
        Dim rcsng3 As Single                  ' RC-Single
        Dim rcint As Integer                  ' RC-Integer
        ' Used as a found flag: 0 means not found and -1 means found, first for "any case
        ' selected" and then for "some selected case incomplete".
        Dim lfd As Integer
        Dim lfdmax As Integer
        Dim wDateiname As String
        Dim rcd As Integer                    ' Returncode von Dateianlegen
        Dim rco As Integer                    ' Returncode von Oeffnen
        Dim z As Integer
        Dim a1 As Integer
        Dim a As Integer

        Dim format_string As String
        Dim interdn As Integer                'merker bei unplausiblen lagen
        Dim intero  As Integer                'merker bei unplausiblen lagen
        Dim Rohrwanddicke As Single

        Dim a0e As Single
        Dim aoe As Single

        Dim D_95 As Single
        Dim Rohrwanddickencheck As Single
        Dim ZW As Single
        Dim Ausdehnung As Single
        Dim Federkonstante As Single
        Dim rca As Integer

        ' Passed to P0101BerechnenVB1 and checked right after it returns; a value above 0 in
        ' either one stops the run. They are reset here, again after the trace header, and not
        ' between load cases.
        Dim dn_sind As Integer
        Dim do_sind As Integer

        ' Nine X/Y pairs of diagram point arrays. They are sized 0 to 60 only after validation
        ' succeeds and are filled only on the P0101BerechnenVB1 path.
        Dim DXdia1() As Double
        Dim DYdia1() As Double
        Dim DXdia2() As Double
        Dim DYdia2() As Double
        Dim DXdia3() As Double
        Dim DYdia3() As Double
        Dim DXdia4() As Double
        Dim DYdia4() As Double
        Dim DXdia5() As Double
        Dim DYdia5() As Double
        Dim DXdia6() As Double
        Dim DYdia6() As Double
        Dim DXdia7() As Double
        Dim DYdia7() As Double
        Dim DXdia8() As Double
        Dim DYdia8() As Double
        Dim DXdia9() As Double
        Dim DYdia9() As Double
        ' Indexed by the load case number i (1 to 6), so it is sized 0 to 6.
        Dim xcfm() As Integer


        'merker zur info(pkt) für dnpos
        dn_sind = 0
        do_sind = 0

        ' Each stage stores a marker here so that error and information dialogs can add the
        ' current stage to their title, for example "[07:Berechnen]" while pb is being converted.
        Utility_ErrPos = "00:Berechnen"

        'Debug-File eroeffnen 
        Dim dbtraceListener As System.Diagnostics.TextWriterTraceListener
        Dim dbfileout As String
        dbfileout = ""
        ' If the trace file cannot be created, the exception is swallowed and dbtraceListener
        ' stays Nothing. That Nothing is then passed to every DebugAusgabe call, and the cleanup
        ' Try near the end absorbs the failure on Flush.
        Try
            dbfileout = Global_Form1_Berechnen
            ' File.CreateText creates the file or overwrites an existing one, so each run starts a
            ' fresh trace at the path held in Global_Form1_Berechnen.
            dbtraceListener = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(dbfileout))
            ' While the listener is registered, Debug output written anywhere during the run also
            ' goes to this file. It is removed again after ENDE.
            System.Diagnostics.Debug.Listeners.Add(dbtraceListener)
        Catch ex As Exception
        End Try

        ' The header is written before any check. Every path that reaches ENDE writes the matching
        ' footer, so the trace file always shows a start and an end for one call.
        DebugAusgabe(dbtraceListener, "############################################", 0, 0, 0)
        DebugAusgabe(dbtraceListener, "## Subroutine " & "FORM1.Berechnen" & "             ##", 0, 0, 0)
        DebugAusgabe(dbtraceListener, "## Start : " & Now() & "            ##", 0, 0, 0)
        DebugAusgabe(dbtraceListener, "############################################", 0, 0, 0)

        'Formular initialisieren
        Utility_ErrPos = "01:Berechnen"

        dn_sind = 0
        do_sind = 0

        ' Results are cleared before any validation, so a run that stops early does not leave the
        ' results of an earlier run on the form.
        Call ErgebnisClear("", "")                    'Ergebnis-Bereiche löschen
        ' The return value stays False on every early exit and is set to True only in the final
        ' result block.
        Berechnen = False
        ' The wait cursor is reset to Default after ENDE, which every exit path reaches.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor           'Sanduhr einblenden

        Utility_ErrPos = "02:Berechnen"

        '****************************************************************************************
        '***SORGFALTSPRUEFUNG***
        '****************************************************************************************
        '
        If Not NochmalRangeKontrolle(TextA_pb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextA_tb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextA_qm) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextB_pb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextB_tb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextB_qm) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextC_pb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextC_tb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextC_qm) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextD_pb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextD_tb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextD_qm) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextE_pb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextE_tb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextE_qm) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextF_pb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextF_tb) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(TextF_qm) Then
            GoTo ENDE
        End If

        ' Text2 group, fields 4 to 15.
        If Not NochmalRangeKontrolle(Text2_4) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_5) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_6) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_7) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_8) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_9) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_10) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_11) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_12) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_13) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_14) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text2_15) Then
            GoTo ENDE
        End If

        ' Text3 group, fields 0 to 21.
        If Not NochmalRangeKontrolle(Text3_0) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_1) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_2) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_3) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_4) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_5) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_6) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_7) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_8) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_9) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_10) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_11) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_12) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_13) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_14) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_15) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_16) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_17) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_18) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_19) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_20) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text3_21) Then
            GoTo ENDE
        End If

        ' Text4 group, fields 0 to 21.
        If Not NochmalRangeKontrolle(Text4_0) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_1) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_2) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_3) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_4) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_5) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_6) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_7) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_8) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_9) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_10) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_11) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_12) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_13) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_14) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_15) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_16) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_17) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_18) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_19) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_20) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text4_21) Then
            GoTo ENDE
        End If

        ' Text6 group, fields 0 to 20. Fields 12 to 20 of this group are rewritten by the
        ' expansion block further down.
        If Not NochmalRangeKontrolle(Text6_0) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_1) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_2) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_3) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_4) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_5) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_6) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_7) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_8) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_9) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_10) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_11) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_12) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_13) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_14) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_15) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_16) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_17) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_18) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_19) Then
            GoTo ENDE
        End If
        If Not NochmalRangeKontrolle(Text6_20) Then
            GoTo ENDE
        End If


        '*************************************************** 
        '*** Nachrechenbar steht fest
        '***************************************************
        Utility_ErrPos = "03:Berechnen"

        ' When the module cannot be calculated, only an error message is shown. Control skips the
        ' whole Else part and reaches ENDE with the result still False.
        If Utility_KannModulBerechnetWerden = False Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = UDIALOG(0, 68)
            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            '******************************************************* 
            '* Laufvariablen initialisieren
            '*******************************************************
            Utility_ErrPos = "04:Berechnen"
            ' Reset so that the blank check after the drive table lookup does not see a value from
            ' a previous assignment.
            text = ""
            ' Per series, a blank type designation stops the run after switching to the first tab.
            ' Series 1 and 3 also look up a drive table row when Klappenweite is "L" or "R".
            ' Series 2 and 4 check only the designation, and any other series value skips all
            ' these checks.
            If bau.form1_GewaehlteSerie = 1 Then
                Klappenweite = bau.form1_GewaehltMitAntrieb803neu
                If Trim(bau.form1_typbez803neu) = "" Then
                    TabControl1.SelectedIndex = 0
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 64)
                    Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo ENDE
                End If

                If Klappenweite = "L" Or Klappenweite = "R" Then
                    If bau.form1_GewaehlterAntrieb803neu = 0 Then
                        ' Mid is 1-based, so this takes characters 41 to 70 of the row selected by
                        ' form1_dnpos. A row of 50 characters gives characters 41 to 50, and a row
                        ' shorter than 41 characters gives an empty string. The drive index 0 to 3
                        ' selects which of the four tables is read.
                        text = Trim(Mid(Typ803bauformenantrieb0(bau.form1_dnpos), 41, 30))
                    ElseIf bau.form1_GewaehlterAntrieb803neu = 1 Then
                        text = Trim(Mid(Typ803bauformenantrieb1(bau.form1_dnpos), 41, 30))
                    ElseIf bau.form1_GewaehlterAntrieb803neu = 2 Then
                        text = Trim(Mid(Typ803bauformenantrieb2(bau.form1_dnpos), 41, 30))
                    ElseIf bau.form1_GewaehlterAntrieb803neu = 3 Then
                        text = Trim(Mid(Typ803bauformenantrieb3(bau.form1_dnpos), 41, 30))
                    End If

                    ' A blank drive text only produces an information message; the run continues.
                    If Trim(text) = "" Then
                        Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = MDIALOG(1, 63)
                        Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            ElseIf bau.form1_GewaehlteSerie = 2 Then
                If Trim(bau.form1_typbez803alt) = "" Then
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 64)
                    Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TabControl1.SelectedIndex = 0
                    GoTo ENDE
                End If
            ElseIf bau.form1_GewaehlteSerie = 3 Then
                Klappenweite = bau.form1_GewaehltMitAntrieb801
                If Trim(bau.form1_typbez801) = "" Then
                    TabControl1.SelectedIndex = 0
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 64)
                    Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo ENDE
                End If

                If Klappenweite = "L" Or Klappenweite = "R" Then
                    If bau.form1_GewaehlterAntrieb801 = 0 Then
                        ' Same lookup as for series 1, but using the tables of this series and its
                        ' own drive selection.
                        text = Trim(Mid(Typ801bauformenantrieb0(bau.form1_dnpos), 41, 30))
                    ElseIf bau.form1_GewaehlterAntrieb801 = 1 Then
                        text = Trim(Mid(Typ801bauformenantrieb1(bau.form1_dnpos), 41, 30))
                    ElseIf bau.form1_GewaehlterAntrieb801 = 2 Then
                        text = Trim(Mid(Typ801bauformenantrieb2(bau.form1_dnpos), 41, 30))
                    ElseIf bau.form1_GewaehlterAntrieb801 = 3 Then
                        text = Trim(Mid(Typ801bauformenantrieb3(bau.form1_dnpos), 41, 30))
                    End If

                    ' Again only informational; the calculation continues.
                    If Trim(text) = "" Then
                        Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = MDIALOG(1, 63)
                        Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            ElseIf bau.form1_GewaehlteSerie = 4 Then
                If Trim(bau.form1_typbez802) = "" Then
                    TabControl1.SelectedIndex = 0
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(1, 64)
                    Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo ENDE
                End If
                Klappenweite = bau.form1_GewaehltMitAntrieb802
            End If

            ' The tab is switched before the load case checks so that their error messages and
            ' focus changes happen on the page holding those fields.
            TabControl1.SelectedIndex = 1           '* => TabPage "Bestimmung"

            '******************************************************* 
            '*** Pruefen, ob ueberhaupt ein oder mehrere Lastfaelle definiert sind
            '*** Mindestens ein LastFall mus definiert sein !
            '*******************************************************
            Utility_ErrPos = "05:Berechnen"
            ' A load case counts as selected when its flag is -1, the Visual Basic value of True.
            ' The loop stops at the first one found.
            lfd = 0
            For a1 = 1 To 6
                If bau.form1_Lastfall(a1) = -1 Then
                    lfd = -1
                    Exit For
                End If
            Next a1

            '*************************************
            '*** kein Lastfall definiert
            '*************************************
            If lfd = 0 Then
                ' With no selected case at all, focus goes to the first case control and the run
                ' ends.
                TabControl1.SelectedIndex = 1         '* => TabPage "Bestimmung"
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(1, 252)
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Berechnen = False
                CB_A.Focus()
                GoTo ENDE
            End If

            '******************************************************* 
            '*** Pruefung, ob ein LASTFALL nicht vollständig eingegeben wurde !
            '*** Pro LastFall müssen alle Felder ausgefüllt sein !
            '*******************************************************
            '***************************** 
            Utility_ErrPos = "06:Berechnen"
            ' Within selected cases only, a pb, tb or qm still equal to 3.0E+33 counts as not
            ' entered. lfd never returns to 0 once it is set, and Exit For leaves a1 and text
            ' pointing at the first incomplete case.
            lfd = 0
            For a1 = 1 To 6
                'fehlversorgung vermeiden
                If bau.form1_Lastfall(a1) = -1 Then
                    If bau.form1_Lastfall_pb(a1) = 3.0E+33F Then
                        lfd = -1
                    End If
                    If bau.form1_Lastfall_tb(a1) = 3.0E+33F Then
                        lfd = -1
                    End If

                    If bau.form1_Lastfall_qm(a1) = 3.0E+33F Then
                        lfd = -1
                    End If
                    ' Turns the case number into its letter: 1 gives "A" (code 65) and 6 gives "F"
                    ' (code 70).
                    text = Chr(a1 + 64)         'siehe Zeichencode / Ascii 65 ist A usw.
                    If lfd = -1 Then
                        Exit For
                    End If
                End If
            Next a1

            '*****************************
            '*** Lücke im Lastfall    
            '*****************************
            If lfd = -1 Then
                TabControl1.SelectedIndex = 1         '* => TabPage "Bestimmung"
                Utility_Titel = UDIALOG(0, 0)
                bearbeitet = MDIALOG(1, 253)
                ' The message text from the table is passed together with the placeholder "X" and
                ' the case letter, and bearbeitet is then shown as the message.
                UTILITYStringReplace("X", text, bearbeitet)
                Utility_Meldung = bearbeitet
                Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Berechnen = False

                ' a1 is still the index where the check loop stopped, so focus goes to the pb
                ' field of the incomplete case, for example TextC_pb when a1 is 3.
                If a1 = 1 Then
                    TextA_pb.Focus()
                ElseIf a1 = 2 Then
                    TextB_pb.Focus()
                ElseIf a1 = 3 Then
                    TextC_pb.Focus()
                ElseIf a1 = 4 Then
                    TextD_pb.Focus()
                ElseIf a1 = 5 Then
                    TextE_pb.Focus()
                ElseIf a1 = 6 Then
                    TextF_pb.Focus()
                End If
                GoTo ENDE
            End If

            '******************************************************* 
            '*** Dim statement für Felder
            '*******************************************************
            ReDim DXdia1(0 To 60)          ' Array Diagramm 1
            ReDim DYdia1(0 To 60)          ' Array Diagramm 1
            ReDim DXdia2(0 To 60)          ' Array Diagramm 2
            ReDim DYdia2(0 To 60)          ' Array Diagramm 2
            ReDim DXdia3(0 To 60)          ' Array Diagramm 3
            ReDim DYdia3(0 To 60)          ' Array Diagramm 3
            ReDim DXdia4(0 To 60)          ' Array Diagramm 4
            ReDim DYdia4(0 To 60)          ' Array Diagramm 4
            ReDim DXdia5(0 To 60)          ' Array Diagramm 5
            ReDim DYdia5(0 To 60)          ' Array Diagramm 5
            ReDim DXdia6(0 To 60)          ' Array Diagramm 6
            ReDim DYdia6(0 To 60)          ' Array Diagramm 6
            ReDim DXdia7(0 To 60)          ' Array Diagramm 7
            ReDim DYdia7(0 To 60)          ' Array Diagramm 7
            ReDim DXdia8(0 To 60)          ' Array Diagramm 8
            ReDim DYdia8(0 To 60)          ' Array Diagramm 8
            ReDim DXdia9(0 To 60)          ' Array Diagramm 9
            ReDim DYdia9(0 To 60)          ' Array Diagramm 9

            ' Sized after validation and before the per-case loop, so every case calls with arrays
            ' of these lengths.
            ReDim xcfm(0 To 6)               ' Array Form1_XCfl

            '****************************************
            '*** Klappenweiten auf grund der eingabe zum ersten mal bereitstellen aus der formel
            '****************************************

            MoeglicheKlappenDN_Fuer_LB1()


            '******************************************************* 
            '*** Lastfälle durchgehen und Berechnungen starten
            '******************************************************* 
            For i = 1 To 6
                'fehlversorgung vermeiden
                If bau.form1_Lastfall(i) = -1 Then
                    '********************************************************************************************
                    '*** Buchstabengitter abarbeiten: Lastfall pb : Volumenstrom
                    '********************************************************************************************
                    Utility_ErrPos = "07:Berechnen"
                    ' Each of the three inputs goes through the same steps. UnitUmrechnen converts
                    ' the value from the unit chosen for its group into unit 1, and a 3.0E+33
                    ' result is replaced by 0. UnitAufbereiten then formats the value into the
                    ' text UNITra, and CSng reads that text back, so the value passed to the
                    ' calculation is the formatted one.
                    UNITGruppe = 1
                    UNITEinheitNeu = 1
                    UNITEinheit = bau.form1_unit(1)
                    UNITWert = bau.form1_Lastfall_pb(i)
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    ' Without this, the 3.0E+33 result would be formatted and passed on as a real
                    ' input value.
                    If UNITErgebnis = 3.0E+33F Then
                        UNITErgebnis = 0
                    End If
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                    UNITErgebnis = CSng(UNITra)

                    rcsng0 = UNITErgebnis

                    '********************************************************************************************
                    '*** Buchstabengitter abarbeiten: Lastfall tb : Temperatur im Betrieb
                    '********************************************************************************************
                    Utility_ErrPos = "08:Berechnen"
                    ' Temperature uses the unit from form1_unit(2). The last formatting argument
                    ' is 2 here, where pb and qm pass 0.
                    UNITGruppe = 2
                    UNITEinheitNeu = 1
                    UNITEinheit = bau.form1_unit(2)
                    UNITWert = bau.form1_Lastfall_tb(i)
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    If UNITErgebnis = 3.0E+33F Then
                        UNITErgebnis = 0
                    End If
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 2)
                    UNITErgebnis = CSng(UNITra)

                    rcsng1 = UNITErgebnis

                    '********************************************************************************************
                    '*** Buchstabengitter abarbeiten: Lastfall qm : Molares Normvolumen
                    '********************************************************************************************
                    Utility_ErrPos = "09:Berechnen"
                    ' Flow uses the unit from form1_unit(3).
                    UNITGruppe = 7
                    UNITEinheitNeu = 1
                    UNITEinheit = bau.form1_unit(3)
                    UNITWert = bau.form1_Lastfall_qm(i)
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    If UNITErgebnis = 3.0E+33F Then
                        UNITErgebnis = 0
                    End If
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                    UNITErgebnis = CSng(UNITra)

                    rcsng2 = UNITErgebnis

                    ' An exception in this block shows the Err number and its text and then goes
                    ' on with the next load case. It does not jump to ENDE, so the run can still
                    ' finish with True.
                    Try
                        '*** und los geht es
                        Utility_ErrPos = "10:Berechnen"

                        ' Ansteuerung der Rechneroutinen

                        If bau.form1_NachPetkovic = 0 Then
                            ' When form1_NachPetkovic is 0, only P0101BerechnenVB runs. It gets
                            ' form1_Berechnungsmethode and no diagram arrays, so the diagram copy
                            ' and the dn_sind/do_sind check below are skipped on this path.
                            returncode = P0101BerechnenVB(dbtraceListener, i, bau.form1_GewaehlteSerie, bau.form1_Berechnungsmethode, bau.form1_dn, bau.form1_d0, rcsng0, rcsng1, rcsng2, bau.form1_dichte(i), bau.form1_alpha(i), bau.form1_v_dn(i), bau.form1_v_d0(i), bau.form1_pv(i), bau.form1_zeta_dn(i), bau.form1_zeta_d0(i), bau.form1_medium_art(i))
                        Else
                            ' The other routine gets form1_dnpos, all nine diagram pairs, xcfm,
                            ' the diagram and method flags, and dn_sind/do_sind. Its results are
                            ' read back from xcfm(i), the arrays and the two counters.
                            returncode = P0101BerechnenVB1(dbtraceListener, i, bau.form1_GewaehlteSerie, bau.form1_dnpos, bau.form1_dn, bau.form1_d0, rcsng0, rcsng1, rcsng2, bau.form1_dichte(i), bau.form1_alpha(i), bau.form1_v_dn(i), bau.form1_v_d0(i), bau.form1_pv(i), bau.form1_zeta_dn(i), bau.form1_zeta_d0(i), bau.form1_medium_art(i), bau.form1_m10Grad(i), bau.form1_zeta_d0_prozent(i), DXdia1, DYdia1, DXdia2, DYdia2, DXdia3, DYdia3, DXdia4, DYdia4, DXdia5, DYdia5, DXdia6, DYdia6, DXdia7, DYdia7, DXdia8, DYdia8, DXdia9, DYdia9, xcfm, bau.form1_MitDiagramm, bau.form1_NachPetkovic, dn_sind, do_sind)
                            ' flächendefinition aus der tabelle
                            bau.form1_XCfm1(i) = xcfm(i)
                            ' für jeden lastfall seine punktwolke bauen - aber in einer formularvariablen
                            For z = 0 To 60
                                ' Every stored X series is taken from DXdia6, so all nine stored
                                ' diagrams of case i share DXdia6 as X values. Each Y series comes
                                ' from its own array, and the result is one 61-point set per case
                                ' and diagram in the bau form arrays.
                                bau.form1_DXdia1(i, z) = DXdia6(z)
                                bau.form1_DYdia1(i, z) = DYdia1(z)
                                bau.form1_DXdia2(i, z) = DXdia6(z)
                                bau.form1_DYdia2(i, z) = DYdia2(z)
                                bau.form1_DXdia3(i, z) = DXdia6(z)
                                bau.form1_DYdia3(i, z) = DYdia3(z)
                                bau.form1_DXdia4(i, z) = DXdia6(z)
                                bau.form1_DYdia4(i, z) = DYdia4(z)
                                bau.form1_DXdia5(i, z) = DXdia6(z)
                                bau.form1_DYdia5(i, z) = DYdia5(z)
                                bau.form1_DXdia6(i, z) = DXdia6(z)
                                bau.form1_DYdia6(i, z) = DYdia6(z)
                                bau.form1_DXdia7(i, z) = DXdia6(z)
                                bau.form1_DYdia7(i, z) = DYdia7(z)
                                bau.form1_DXdia8(i, z) = DXdia6(z)
                                bau.form1_DYdia8(i, z) = DYdia8(z)
                                bau.form1_DXdia9(i, z) = DXdia6(z)
                                bau.form1_DYdia9(i, z) = DYdia9(z)
                            Next
                            Utility_ErrPos = "11:Berechnen"
                            'rausch wenn klappenweite verändert wurde . wird schon gemeldet
                            If dn_sind > 0 Or do_sind > 0 Then
                                Berechnen = False
                                GoTo ENDE
                            End If
                        End If

                        '*** Darstellung der Ergebnisse
                        Utility_ErrPos = "12:Berechnen"
                        'druckverlust mit fehler
                        If returncode > 0 Then
                            ' wurde schon gemeldet. ENDE
                            Berechnen = False
                            ' A positive return code from either routine ends the run without a
                            ' message from this method, and the remaining load cases are skipped.
                            GoTo ENDE
                        End If

                        Utility_ErrPos = "13:Berechnen"
                        'gas ist angewählt
                        If bau.form1_medium_art(i) = 1 Then
                            ' A case with medium type 1 is rejected only after its calculation has
                            ' run. It gets an error message and ends the run with False.
                            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                            Utility_Meldung = MDIALOG(1, 45)
                            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Berechnen = False
                            GoTo ENDE
                        End If

                    Catch ex As Exception
                        ' The message is built from the classic Err object: the error number as
                        ' text followed by its ErrorToString description.
                        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = UDIALOG(0, 58) & Utility_NL
                        Utility_Meldung = Utility_Meldung & LTrim(Str(Err().Number)) & " : " & ErrorToString(Err().Number)
                        Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Next i

            '********************************************************************************************
            '*** Buchstabengitter abarbeiten: Globallängeöberprüfen
            '********************************************************************************************

            Utility_ErrPos = "14:Berechnen"
            ' Both are preset to 3.0E+33 so that series 2, or any series not listed below, passes
            ' this sentinel to the expansion routine instead of values left over from the load
            ' case loop.
            rcsng1 = 3.0E+33
            rcsng2 = 3.0E+33

            UNITGruppe = 2
            UNITEinheitNeu = 1
            ' Converted in group 2 into unit 1, the same group as the load case temperature.
            ' Unlike the per-case inputs, a 3.0E+33 result is not replaced here and goes straight
            ' into rcsng0.
            UNITEinheit = bau.form1_unit(5)
            UNITWert = bau.form1_werte1(5)
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            rcsng0 = UNITErgebnis

            'fläche nach fai in mm  
            rcsng3 = 20
            ' Items 2 and 19 are read from werte3 for series 1, werte4 for series 3 and werte5 for
            ' series 4.
            If bau.form1_GewaehlteSerie = 1 Then
                'minimale Einbaulänge
                rcsng1 = bau.form1_werte3(2)
                rcsng2 = bau.form1_werte3(19)
            ElseIf bau.form1_GewaehlteSerie = 2 Then
                'minimale Einbaulänge
            ElseIf bau.form1_GewaehlteSerie = 3 Then
                'minimale Einbaulänge
                rcsng1 = bau.form1_werte4(2)
                rcsng2 = bau.form1_werte4(19)
            ElseIf bau.form1_GewaehlteSerie = 4 Then
                rcsng1 = bau.form1_werte5(2)
                rcsng2 = bau.form1_werte5(19)
                'minimale Einbaulänge

            End If

            'AUSDEHNUNG
            rcint = P0101BerechnenAusdehnung(bau.form1_GewaehlteSerie, rcsng1, rcsng2, rcsng0, rcsng3, Ausdehnung, Federkonstante)
            ' The form is updated only on return code 0. werte6(15) gets the expansion, werte6(18)
            ' half of it (an expansion of 3.0 gives 1.5) and werte6(19) the spring constant. Any
            ' other return code leaves those values and their fields unchanged.
            If rcint = 0 Then
                'kein fehler ins formular boerngen
                'Sigma_L_inc
                bau.form1_werte6(15) = Ausdehnung
                ' Faktor_oe
                bau.form1_werte6(18) = Ausdehnung / 2
                ' Federkonstante
                bau.form1_werte6(19) = Federkonstante

                ' Fields 12 to 20 of the Text6 group are first redrawn with value 0. The three
                ' computed fields are then written again, so after this block only 15, 18 and 19
                ' show calculated values.
                Call WertAufbereiten1(0, efelder6(12), Text6_12, 0)
                Call WertAufbereiten1(0, efelder6(13), Text6_13, 0)
                Call WertAufbereiten1(0, efelder6(14), Text6_14, 0)
                Call WertAufbereiten1(0, efelder6(15), Text6_15, 0)
                Call WertAufbereiten1(0, efelder6(16), Text6_16, 0)
                Call WertAufbereiten1(0, efelder6(17), Text6_17, 0)
                Call WertAufbereiten1(0, efelder6(18), Text6_18, 0)
                Call WertAufbereiten1(0, efelder6(19), Text6_19, 0)
                Call WertAufbereiten1(0, efelder6(20), Text6_20, 0)

                Call WertAufbereiten1(bau.form1_werte6(15), efelder6(15), Text6_15, 0)
                Call WertAufbereiten1(bau.form1_werte6(19), efelder6(19), Text6_19, 0)
                Call WertAufbereiten1(bau.form1_werte6(18), efelder6(18), Text6_18, 0)

            Else
            End If

            '************************
            '* Ergebnisdaten belegen
            '************************

            Utility_ErrPos = "15:Berechnen"
            ' Reached after all selected cases are done, even when a case raised a caught
            ' exception or the expansion routine returned nonzero.
            Berechnen = True
            ' These status values are set before ErgebnisBelegen runs, so that routine sees them
            ' as they are set here.
            bau.Berechnet = 2               ' Berechnung muss wiederholt werden
            bau.BerechnetOK = ""            ' Berechnung ist nicht OK durchgelaufen
            ' The status bar text comes from the dialog table entry used for the calculation
            ' status.
            StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)
            Utility_ErrPos = "16:Berechnen"
            ' Result areas are filled only on this path; every early exit skips it and leaves the
            ' areas cleared by ErgebnisClear.
            Call ErgebnisBelegen("BERECHNEN", "")

        End If

' Common exit for success and for every GoTo. The steps below must run on each path: cursor reset,
' trace footer, listener cleanup and optional file deletion.
ENDE:

        Utility_ErrPos = "99:Berechnen"
        System.Windows.Forms.Cursor.Current = Cursors.Default           ' Sanduhr wieder aus

        '***********************************
        '* Wenn Debug-Modus, Trace schließen
        '***********************************
        DebugAusgabe(dbtraceListener, " ", 0, 0, 0)
        DebugAusgabe(dbtraceListener, "############################################", 0, 0, 0)
        DebugAusgabe(dbtraceListener, "## Subroutine " & "FORM1.Berechnen" & "             ##", 0, 0, 0)
        DebugAusgabe(dbtraceListener, "## Ende  : " & Now() & "            ##", 0, 0, 0)
        ' The last footer line passes -1 as its final argument, where every other DebugAusgabe
        ' call passes 0.
        DebugAusgabe(dbtraceListener, "############################################", 0, 0, -1)

        ' Flush, Remove and Close run in this order so buffered text reaches the file before the
        ' listener is detached and the file closed. If the listener is Nothing, Flush raises a
        ' NullReferenceException, which this Catch absorbs.
        Try
            dbtraceListener.Flush()
            System.Diagnostics.Debug.Listeners.Remove(dbtraceListener)
            dbtraceListener.Close()
        Catch ex As Exception
        End Try

        'Datei löschen
        If Utility_DebugLog = 0 Then
            ' The file is deleted only after the listener has closed it; with Utility_DebugLog
            ' other than 0 the trace file is kept on disk.
            If UTILITYFindeDatei(dbfileout, "") = True Then Kill(dbfileout)
        End If

    End Function

End Class
