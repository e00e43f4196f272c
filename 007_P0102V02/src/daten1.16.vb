' A Windows Forms partial class that checks, for each valve type, whether an entered pressure
' stays within the lowest allowable pressure, and then shows the results. MinDruck or MinDruck1
' runs once per valve type. Each run adds one matching entry to Temperg_12, Temperg_13 and
' Temperg_14, so index i means the same valve type in all three lists. AuswertenErgebnis must run
' afterwards: it reads Temperg_13 together with Temperg_1 to Temperg_3, turns each Temperg_14
' entry into a verdict, builds one LV1 row per entry and fills the result labels.
' AuswertenErgebnisPruefdruck and AEMUFFE fill further labels from the shared bau data, and each
' handler reports errors using Utility.Utility_ErrPos.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form


#Region "Declarations"
#End Region
#Region "Auswerten: MinDruck()"
    ''' <summary>
    ''' Compares the pressure entered in TempergLabel_1 with the smallest limit collected from
    ''' Temperg_10 (plus Temperg_8 under ASTM). It appends the verdict row and sets fehler to 1 only
    ''' when the entered pressure is above that limit.
    ''' </summary>
    Private Sub MinDruck(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal ventiltyplistenzeile As String, ByRef fehler As Integer, ByVal norm As String)
        '================================================================
        'Auswerten MindestDruck
        'Aufgaben:
        'MinDruck aus Temperg_10 (und bei ASTM Temperg_8) finden.
        'Vergleich Druck < MinDruck
        '================================================================
        On Error GoTo Fehler
        ' Utility_ErrPos records how far the method got; the Fehler handler puts it in the message
        ' box title, so it is reset to "99:..." just before a normal exit.
        Utility.Utility_ErrPos = "01:MinDruck"
        UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        UTILITYDebugAusgabe(TW, ventiltyplistenzeile & " |", 2, 0, 0)

        ' Cleared on every call, so Temperg_11 only ever holds the minimum found by this call.
        Temperg_11.Items.Clear()

        ' Fifteen slots, 0 to 14: slot 0 is never filled from Temperg_10, slots 1 to 13 take the
        ' Temperg_10 entries, and slot 14 is kept for the ASTM value.
        Dim maxdruck(14) As Single
        Dim i, minpos As Integer
        Dim maxdruckbaugruppe As Single
        Dim mindruck As Single
        Dim minindex As Integer
        Dim prv, prozent As String
        fehler = 0

        For i = 0 To UBound(maxdruck)
            maxdruck(i) = 3.0E+33!
        Next

        ' If the label text is not numeric, CDbl raises an error; the handler shows it, and Resume
        ' Next carries on with druckeingabe still 0.
        Dim druckeingabe As Single = CDbl(TempergLabel_1.Text)

        ' Entry i goes into slot i+1, so the first Temperg_10 entry ends up in slot 1, which the
        ' log below labels as the housing pressure. Val reads only the leading number of each
        ' entry and gives 0 when there is none.
        For i = 0 To (Temperg_10.Items.Count - 1)
            maxdruck(i + 1) = Val(Temperg_10.Items(i).ToString)
        Next
        ' This loop only writes the debug log; it covers slots 0 to 13 and never touches slot 14.
        For i = 0 To 13
            maxdruckbaugruppe = maxdruck(i)
            If (maxdruckbaugruppe <> 3.0E+33!) Then
                If (i = 1) Then
                    UTILITYDebugAusgabe(TW, "Druck(" & Format(i, "00") & ") : " & UTILITYMyFormat(maxdruckbaugruppe, 20) & " |maxdruck fur Gehaeuse aus WSTNRDat", 2, 0, 0)
                Else
                    UTILITYDebugAusgabe(TW, "Druck(" & Format(i, "00") & ") : " & UTILITYMyFormat(maxdruckbaugruppe, 20) & " |maxdruckbauteil aus WSTNRDat", 2, 0, 0)
                End If
            End If
        Next
        ' The norm comparison ignores case, so "astm" and "ASTM" both take this path.
        If UCase(norm) = "ASTM" Then
            maxdruck(14) = Val(Temperg_8.Items(0).ToString)
            If maxdruck(14) <> 3.0E+33! Then
                ' After the loop above, i is 14, so the printed label matches the slot that was
                ' just filled.
                UTILITYDebugAusgabe(TW, "Druck(" & Format(i, "00") & ") : " & UTILITYMyFormat(maxdruck(14), 20) & " |MinDruck aus ASMEDat", 2, 0, 0)
            End If
        End If

        ' UTILITYMinWert receives the array and the index 14; the mindruck it hands back is the
        ' limit used for every comparison below, while minpos and minindex are not read again
        ' here.
        minpos = Utility.UTILITYMinWert(maxdruck, 14, mindruck, minindex)
        ' LTrim turns the Single into a string using the current culture's number format.
        Temperg_11.Items.Add(LTrim(mindruck))
        ' Input as a percentage of the limit, for example 20 entered against a limit of 25 gives
        ' "80.00".
        prv = Format(druckeingabe * 100 / mindruck, "##0.00")

        UTILITYDebugAusgabe(TW, "Eingabedruck               [barg      ]: " & UTILITYMyFormat(druckeingabe, 20) & " |", 2, 0, 0)
        UTILITYDebugAusgabe(TW, "MinDruck                   [barg      ]: " & UTILITYMyFormat(mindruck, 20) & " |", 2, 0, 0)
        UTILITYDebugAusgabe(TW, "Prozent                    [%         ]: " & UTILITYMyFormat(prv, 20) & " |eingabedruck * 100 / MinDruck", 2, 0, 0)

        ' Equality counts as not exceeded: an input of 25 against a limit of 25 takes this branch.
        If (mindruck >= druckeingabe) Then
            ' Builds a fixed layout: the limit formatted and cut to 10 characters, then "|" at
            ' position 11, so ja or nein always starts at position 12, which is where
            ' AuswertenErgebnis reads it. For example, 25 gives "25.000    |".
            prozent = (Format(mindruck, "#####0.000") & Space(10))
            prozent = Mid(prozent, 1, 10) & "|" & nein & "|"
            ' UTILITYFestFormat rewrites prv in place with the "I06.00" pattern before it is added
            ' as the last column.
            UTILITYFestFormat("I06.00", prv)
            prozent = prozent & prv & "|"
            Temperg_13.Items.Add(prozent)

            UTILITYDebugAusgabe(TW, "MinDruck >= Eingabedruck = Druck NICHT ueberschritten |" & prozent, 2, 0, 0)
            ' Both branches add one entry each to Temperg_12, Temperg_13 and Temperg_14, which
            ' keeps the three lists the same length; the "-" is a placeholder that
            ' AuswertenErgebnis later overwrites.
            Temperg_12.Items.Add(ventiltyplistenzeile)
            Temperg_14.Items.Add("-")

        Else
            prozent = (Format(mindruck, "#####0.000") & Space(10))
            prozent = Mid(prozent, 1, 10) & "|" & ja & "|"
            UTILITYFestFormat("I06.00", prv)
            prozent = prozent & prv & "|"
            Temperg_13.Items.Add(prozent)
            UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
            UTILITYDebugAusgabe(TW, "MinDruck < Eingabedruck = Druck UEBERSCHRITTEN |Eingabedruck zu gross|" & prozent, 2, 0, 0)
            UTILITYDebugAusgabe(TW, "##", 2, 0, 0)
            Temperg_12.Items.Add(ventiltyplistenzeile)
            Temperg_14.Items.Add("-")
            ' This is the only place where fehler becomes 1 in this method.
            fehler = 1
        End If
        maxdruck = Nothing

        Utility.Utility_ErrPos = "99:MinDruck"
        UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub
' The handler shows the error number and text, then Resume Next continues with the statement after
' the one that failed, so the method still runs on to the end.
Fehler:
        Utility.Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
        Utility.Utility_Meldung = UDIALOG(0, 9) & Utility.Utility_NL
        Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        Resume Next
    End Sub
#End Region
#Region "Auswerten: MinDruck1()"
    ''' <summary>
    ''' Does the same evaluation as MinDruck, but uses the pressure in TempergLabel_2, writes no
    ''' value log, and leaves fehler at 0 whichever branch is taken.
    ''' </summary>
    Private Sub MinDruck1(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal ventiltyplistenzeile As String, ByRef fehler As Integer, ByVal norm As String)
        '================================================================
        'Auswerten MindestDruck
        'Aufgaben:
        'MinDruck aus Temperg_10 (und bei ASTM Temperg_8) finden.
        'Temperg_11 : MinDruck aufnehmen.
        'Vergleich Pruefdruck > MinDruck
        '================================================================
        On Error GoTo Fehler
        Utility.Utility_ErrPos = "01:MinDruck1"
        UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        Temperg_11.Items.Clear()

        Dim maxdruck(14) As Single
        Dim i, minpos As Integer
        Dim mindruck As Single
        Dim minindex As Integer
        Dim prv, prozent As String
        fehler = 0
        For i = 0 To UBound(maxdruck)
            maxdruck(i) = 3.0E+33!
        Next
        Dim druckeingabe As Single = CDbl(TempergLabel_2.Text)

        For i = 0 To (Temperg_10.Items.Count - 1)
            maxdruck(i + 1) = Val(Temperg_10.Items(i).ToString)
        Next

        If UCase(norm) = "ASTM" Then
            maxdruck(14) = Val(Temperg_8.Items(0).ToString)
        End If

        minpos = Utility.UTILITYMinWert(maxdruck, 14, mindruck, minindex)
        ' Str always writes a period as the decimal separator and a leading space for non-negative
        ' values; LTrim removes that space. This differs from MinDruck, which uses the
        ' culture-dependent conversion.
        Temperg_11.Items.Add(LTrim(Str(mindruck)))

        prv = Format(druckeingabe * 100 / mindruck, "##0.00")

        ' Both branches add the same kinds of entries as MinDruck, so the Temperg_12, Temperg_13
        ' and Temperg_14 lists stay in step.
        If (mindruck >= druckeingabe) Then
            prozent = (Format(mindruck, "#####0.000") & Space(10))
            prozent = Mid(prozent, 1, 10) & "|" & nein & "|"
            UTILITYFestFormat("I06.00", prv)
            prozent = prozent & prv & "|"
            Temperg_13.Items.Add(prozent)
            Temperg_12.Items.Add(ventiltyplistenzeile)
            Temperg_14.Items.Add("-")
        Else
            prozent = (Format(mindruck, "#####0.000") & Space(10))
            prozent = Mid(prozent, 1, 10) & "|" & ja & "|"
            UTILITYFestFormat("I06.00", prv)
            prozent = prozent & prv & "|"
            Temperg_13.Items.Add(prozent)
            Temperg_12.Items.Add(ventiltyplistenzeile)
            Temperg_14.Items.Add("-")
        End If
        maxdruck = Nothing

        Utility.Utility_ErrPos = "99:MinDruck1"
        UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub
Fehler:
        Utility.Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
        Utility.Utility_Meldung = UDIALOG(0, 9) & Utility.Utility_NL
        Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        Resume Next
    End Sub
#End Region
#Region "AuswertenErgebnis()"
    ''' <summary>
    ''' Decides a final verdict for each of the erganzahl entries, rebuilds LV1 with one row per
    ''' entry, selects the optimal row and fills the result labels. Temperg_1, Temperg_2, Temperg_3,
    ''' Temperg_9, Temperg_10, Temperg_11 and Temperg_13 must each hold at least erganzahl entries;
    ''' otherwise an index error goes to the Fehler handler.
    ''' </summary>
    Private Sub AuswertenErgebnis(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByRef fehler As Integer, ByVal norm As String, ByVal rho As Single, ByVal massenstrom As Single, ByVal LogText As Integer)
        '================================================================
        'Verarbeiten der Ergebnisse der Einzelpruefungen in den Listen:
        'Temperg_13 : Abgleich Eingabedruck/MinDruck
        'Temperg_14 : Ja/Nein.
        'Listen werden in daten1 als Temporaerlisten angelegt

        'Auswerten muss ALLE Ventiltypen anzeigen, das heisst beim Aufruf von InitListView
        'das Vergleichsergebnis neu bestimmt werden.
        '========================================================================
        On Error GoTo Fehler
        Utility.Utility_ErrPos = "01:AuswertenErgebnis"
        UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        fehler = 0
        Dim drbauteil, drgehaeuse, vmaxdr, ventdr, prdr As String

        Dim Seriennummer, Druckstufe As String
        Dim auswertbeginn As Integer = 0
        Dim vorschlagpos As String
        Dim einzelergebnis As Integer = 0
        Dim i As Integer
        Dim bedingung1, bedingung2_1, bedingung2_2, bedingung2_3 As Integer

        Dim reindruck As Single = rho
        Dim rmassenstrom As Single = massenstrom

        norm = UCase(norm)

        Dim bedingung0 As Integer = -1
        ' If either value is the unused marker, bedingung0 becomes 0, and the three per-entry
        ' checks on Temperg_1 to Temperg_3 are then skipped and counted as passed.
        If (reindruck = 3.0E+33!) Or (rmassenstrom = 3.0E+33!) Then
            bedingung0 = 0
        End If

        For i = 0 To (erganzahl - 1)
            bedingung1 = -1
            ' Reads the 4 characters from position 12, which is where MinDruck and MinDruck1
            ' placed ja or nein after the 10-character limit and the "|".
            If (Mid(Temperg_13.Items(i).ToString, 12, 4) = ja) Then
                bedingung1 = 0
            End If

            If bedingung0 = -1 Then
                bedingung2_1 = -1
                If (Mid(Temperg_1.Items(i).ToString, 12, 4) = ja) Then
                    bedingung2_1 = 0
                End If
                bedingung2_2 = -1
                If (Mid(Temperg_2.Items(i).ToString, 12, 4) = ja) Then
                    bedingung2_2 = 0
                End If
                bedingung2_3 = -1
                If (Mid(Temperg_3.Items(i).ToString, 12, 4) = ja) Then
                    bedingung2_3 = 0
                End If
            Else
                ' With bedingung0 at 0, all three conditions are forced to the passing value -1.
                bedingung2_1 = -1
                bedingung2_2 = -1
                bedingung2_3 = -1
            End If

            ' An entry passes only if all four conditions are -1. The first passing entry becomes
            ' "OK (Optimal)" and later passing entries get ja; a failing entry gets nein. For
            ' example, fail, pass, pass gives nein, "OK (Optimal)", ja.
            If ((bedingung1 = -1) And (bedingung2_1 = -1) And (bedingung2_2 = -1) And (bedingung2_3 = -1)) Then
                If auswertbeginn = 0 Then
                    auswertbeginn = -1
                    Temperg_14.Items(i) = "OK (Optimal)"
                Else
                    Temperg_14.Items(i) = ja
                End If
            Else
                Temperg_14.Items(i) = nein
            End If
        Next

        Dim pos_optimal As Integer = 0
        'Ventiltyp im Formular anzeigen.  
        InitListView()

        For i = 0 To (erganzahl - 1)
            If auswertbeginn = -1 Then
                ' Only entries that start with "OK" after upper-casing set pos_optimal and take
                ' image index 0; ja takes 1 and nein takes 2.
                If Mid(UCase(Temperg_14.Items(i).ToString), 1, 2) = "OK" Then
                    pos_optimal = i
                    einzelergebnis = 0
                    'Pos1 und Optimal
                    If LogText = -1 Then
                        FehlerInfoText(1, "OPTIMAL.BMP", Temperg_9.Items(i).ToString, MDIALOG(2, 107), "", 0, "", "TEMP")
                    End If
                Else
                    If Temperg_14.Items(i).ToString = ja Then
                        einzelergebnis = 1
                        'Weiter ueberschritten
                        If LogText = -1 Then
                            FehlerInfoText(1, "UEBER.BMP", Temperg_9.Items(i).ToString, MDIALOG(2, 108), "", 0, "", "TEMP")
                        End If
                    Else
                        If Temperg_14.Items(i).ToString = nein Then
                            einzelergebnis = 2
                            'Weiter unterschritten: nicht optimal  
                            If LogText = -1 Then
                                FehlerInfoText(1, "UNTER.BMP", Temperg_9.Items(i).ToString, MDIALOG(2, 109), "", 0, "", "TEMP")
                            End If
                        End If
                    End If
                End If
            Else
                ' When no entry passed, pos_optimal stays 0, so the first row is the one selected
                ' after the loop.
                pos_optimal = 0
                If Temperg_14.Items(i).ToString = ja Then
                    einzelergebnis = 1
                    'Weiter ueberschritten
                    If LogText = -1 Then
                        FehlerInfoText(1, "UEBER.BMP", Temperg_9.Items(i).ToString, MDIALOG(2, 108), "", 0, "", "TEMP")
                    End If
                Else
                    If Temperg_14.Items(i).ToString = nein Then
                        einzelergebnis = 2
                        'Weiter unterschritten: nicht optimal  
                        If LogText = -1 Then
                            FehlerInfoText(1, "UNTER.BMP", Temperg_9.Items(i).ToString, MDIALOG(2, 109), "", 0, "", "TEMP")
                        End If
                    End If
                End If
            End If

            AESITZ(i, Seriennummer)
            AEVMAX(i, bedingung0, vmaxdr, ventdr)
            AEPVS(i, bedingung0, prdr)
            AEADRUCK(i, Druckstufe)

            ' The X1, X2 and X3 replacements change only the text shown in LV1; the Temperg_9
            ' entry itself is not changed.
            drbauteil = RTrim(Temperg_9.Items(i).ToString)
            UTILITYStringReplace("X1", "81H", drbauteil)
            UTILITYStringReplace("X2", "68H", drbauteil)
            UTILITYStringReplace("X3", "67H", drbauteil)

            drgehaeuse = RTrim(Temperg_10.Items(i).ToString)
            vorschlagpos = RTrim(Temperg_11.Items(i).ToString)
            Dim r3i1spalte7 As String = Seriennummer
            Dim r3i1spalte8 As String = Druckstufe
            Dim r3i1spalte9 As String = ventdr
            Dim r3i1spalte10 As String = vmaxdr
            Dim r3i1spalte11 As String = prdr
            Dim r3i1spalte12 As String = ""
            Dim r3i1spalte13 As String = ""
            Dim r3i1spalte14 As String = ""
            Dim r3i1spalte15 As String = ""
            Dim r3i1spalte16 As String = ""
            Dim r3i1spalte17 As String = ""
            Dim r3i1spalte18 As String = ""
            Dim r3i1spalte19 As String = ""
            Dim r3i1spalte20 As String = ""
            Dim r3i1spalte21 As String = ""
            Dim r3i1spalte22 As String = ""
            Dim r3i1spalte23 As String = ""

            ' einzelergebnis (0, 1 or 2 from above) is used as the row's image index. It is not
            ' reset between entries, so it keeps the last value it was given.
            Dim item As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(drbauteil, einzelergebnis)
            item.ForeColor = System.Drawing.Color.Black
            ' Turning off UseItemStyleForSubItems makes each sub-item use its own colours and
            ' Courier New font instead of the row's style.
            item.UseItemStyleForSubItems = False
            item.SubItems.Add(drgehaeuse, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(vorschlagpos, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte7, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte8, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte9, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte10, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte11, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))

            item.SubItems.Add(r3i1spalte12, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte13, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte14, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte15, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte16, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte17, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte18, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte19, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte20, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte21, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte22, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))
            item.SubItems.Add(r3i1spalte23, System.Drawing.Color.Black, System.Drawing.Color.White, New System.Drawing.Font("Courier New", 8.25!))

            ' Exactly one LV1 row is added per entry, so the row index equals the list index i
            ' used by ErgBelegen.
            LV1.Items.AddRange(New System.Windows.Forms.ListViewItem() {item})

            ErgBelegen(i)
        Next
        ' If there are no rows, LV1.Items(0) raises an error, which is handled by Fehler. Calling
        ' ErgBelegen again for the selected row makes sure its data is the last one applied.
        LV1.Items(pos_optimal).Selected = True
        ErgBelegen(pos_optimal)

        Dim lr As String
        ' ZylSe is called again for each label pair rather than reusing lr, so every label takes
        ' whatever that call returns at that point.
        ZylSe(lr, "L")
        ErgLabel_0.Text = RTrim(lr)
        ZylSe(lr, "R")
        ErgLabel_1.Text = RTrim(lr)
        ZylSe(lr, "L")
        ErgLabel_6.Text = RTrim(lr)
        ErgLabel_23.Text = RTrim(lr)
        ZylSe(lr, "R")
        ErgLabel_11.Text = RTrim(lr)
        ErgLabel_26.Text = RTrim(lr)
        Dim danr As String
        ZylDaDi(danr, "L")
        ErgLabel_15.Text = RTrim(danr)
        ErgLabel_24.Text = RTrim(danr)
        ZylDaDi(danr, "R")
        ErgLabel_16.Text = RTrim(danr)
        ErgLabel_27.Text = RTrim(danr)

        'Auswerten aus BG00 : Bau.
        ErgLabel_2.Text = RTrim(bau.form2_spezbz)
        ErgLabel_3.Text = RTrim(bau.form2_bertabname)
        ErgLabel_36.Text = ASME_Druckstufe_SE_Eintritt
        ErgLabel_37.Text = ASME_Druckstufe_SE_Austritt

        ErgLabel_4.ForeColor = System.Drawing.Color.Black
        ErgLabel_4.Text = RTrim(bau.form2_druckstufe_ber)
        ' A calculated pressure stage that contains "-" is replaced by the MDIALOG(2, 118) text.
        If InStr(ErgLabel_4.Text, "-") > 0 Then ErgLabel_4.Text = MDIALOG(2, 118)
        UTILITYDebugAusgabe(TW, "Gewaehlte Norm                            : " & UTILITYMyFormat(norm, 20) & " |", 2, 0, 0)
        UTILITYDebugAusgabe(TW, "Berechnete DIN-Druckstufe oder ASME-Class : " & UTILITYMyFormat(ErgLabel_4.Text, 20) & " |", 2, 0, 0)

        AEZYL()
        AEPNorCL()
        AEMUFFE()

        ' These eight labels are not the ones AEMUFFE sets (8, 31, 13, 32), so the two sets do not
        ' overwrite each other.
        ErgLabel_7.Text = MDIALOG(2, 91)
        ErgLabel_29.Text = MDIALOG(2, 91)
        ErgLabel_9.Text = MDIALOG(2, 91)
        ErgLabel_33.Text = MDIALOG(2, 91)
        ErgLabel_12.Text = MDIALOG(2, 91)
        ErgLabel_30.Text = MDIALOG(2, 91)
        ErgLabel_14.Text = MDIALOG(2, 91)
        ErgLabel_34.Text = MDIALOG(2, 91)

        Utility.Utility_ErrPos = "99:AuswertenErgebnis"
        UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)
        On Error GoTo 0
        Exit Sub
' Same handler as in MinDruck: show the error, then Resume Next continues after the failing
' statement.
Fehler:
        Utility.Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
        Utility.Utility_Meldung = UDIALOG(0, 9) & Utility.Utility_NL
        Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        Resume Next

    End Sub
#End Region


    ''' <summary>
    ''' Writes a message into ErgLabel_35: the formatted test pressure in black, or a red notice
    ''' when the value is the unused marker or an exception occurs.
    ''' </summary>
    Private Sub AuswertenErgebnisPruefdruck()
        '=================================
        Utility.Utility_ErrPos = "01;AuswertenErgebnisPruefdruck"
        Dim meldungtext As String
        Dim pruefdruck As Single
        Dim pruefdruckstring As String

        Try
            ' bau.SingleDummy(0) holds the test pressure, and 3.0E+33 means no value is available.
            pruefdruck = bau.SingleDummy(0)
            If (pruefdruck = 3.0E+33!) Then
                meldungtext = MDIALOG(1, 51)
                ErgLabel_35.ForeColor = System.Drawing.Color.Red
                ErgLabel_35.Text = meldungtext
            Else
                ' UnitAufbereiten fills pruefdruckstring from the value. The code it returns is
                ' stored in UNITRcode and is not checked here.
                UNITRcode = UnitAufbereiten(21, 2, pruefdruck, Utility_sdecimal, pruefdruckstring, 0)
                UTILITYFestFormat("F07.00", pruefdruckstring)
                meldungtext = MDIALOG(1, 50)

                ' The "#" in the MDIALOG(1, 50) text is replaced by the trimmed pressure string.
                UTILITYStringReplace("#", Trim(pruefdruckstring), meldungtext)
                ErgLabel_35.ForeColor = System.Drawing.Color.Black
                ErgLabel_35.Text = meldungtext
            End If
        Catch e As Exception
            ' The " {E}" suffix marks the exception case so it can be told apart from the plain
            ' missing-value message.
            meldungtext = MDIALOG(1, 51) & " {E}"
            ErgLabel_35.ForeColor = System.Drawing.Color.Red
            ErgLabel_35.Text = meldungtext
        End Try

    End Sub


#Region "AEMUFFE()"
    ''' <summary>
    ''' Reads character 9 (inlet) and character 10 (outlet) of bau.form2_erganschlusskon and shows
    ''' the matching text and colour in each pair of labels.
    ''' </summary>
    Private Sub AEMUFFE()
        'Information aus Bau.Form2_erganschlusskon. 

        'Eingangsseitig
        If Mid(bau.form2_erganschlusskon, 9, 1) = " " Then
            ErgLabel_8.Text = ""
            ErgLabel_31.Text = ""
            ErgLabel_8.ForeColor = System.Drawing.Color.Black
            ErgLabel_31.ForeColor = System.Drawing.Color.Black
        ElseIf Mid(bau.form2_erganschlusskon, 9, 1) = "O" Then
            ErgLabel_8.Text = MDIALOG(2, 93)
            ErgLabel_31.Text = MDIALOG(2, 93)
            ErgLabel_8.ForeColor = System.Drawing.Color.DarkGreen
            ErgLabel_31.ForeColor = System.Drawing.Color.DarkGreen
        ElseIf Mid(bau.form2_erganschlusskon, 9, 1) = "E" Then
            ErgLabel_8.Text = MDIALOG(2, 94)
            ErgLabel_31.Text = MDIALOG(2, 94)
            ErgLabel_8.ForeColor = System.Drawing.Color.Red
            ErgLabel_31.ForeColor = System.Drawing.Color.Red
        ElseIf Mid(bau.form2_erganschlusskon, 9, 1) = "I" Then
            ErgLabel_8.Text = MDIALOG(2, 91)
            ErgLabel_31.Text = MDIALOG(2, 91)
            ErgLabel_8.ForeColor = System.Drawing.Color.Blue
            ErgLabel_31.ForeColor = System.Drawing.Color.Blue
        End If

        'Ausgangsseitig
        If Mid(bau.form2_erganschlusskon, 10, 1) = " " Then
            ErgLabel_13.Text = ""
            ErgLabel_32.Text = ""
            ErgLabel_13.ForeColor = System.Drawing.Color.Black
            ErgLabel_32.ForeColor = System.Drawing.Color.Black
        ElseIf Mid(bau.form2_erganschlusskon, 10, 1) = "O" Then
            ErgLabel_13.Text = MDIALOG(2, 93)
            ErgLabel_32.Text = MDIALOG(2, 93)
            ErgLabel_13.ForeColor = System.Drawing.Color.DarkGreen
            ErgLabel_32.ForeColor = System.Drawing.Color.DarkGreen
        ElseIf Mid(bau.form2_erganschlusskon, 10, 1) = "E" Then
            ErgLabel_13.Text = MDIALOG(2, 94)
            ErgLabel_32.Text = MDIALOG(2, 94)
            ErgLabel_13.ForeColor = System.Drawing.Color.Red
            ErgLabel_32.ForeColor = System.Drawing.Color.Red
        ElseIf Mid(bau.form2_erganschlusskon, 10, 1) = "I" Then
            ErgLabel_13.Text = MDIALOG(2, 91)
            ErgLabel_32.Text = MDIALOG(2, 91)
            ErgLabel_13.ForeColor = System.Drawing.Color.Blue
            ErgLabel_32.ForeColor = System.Drawing.Color.Blue
        End If
    End Sub
#End Region


End Class
