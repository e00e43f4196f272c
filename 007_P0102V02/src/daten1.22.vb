' Filters the result rows of this form, which are held side by side in the 27 list controls
' Temperg_1 to Temperg_27, so that the same index is the same row in every list. Ausfiltern scans
' the rows against a DruckVon..druckbis range and, in most calls, a VmaxVon..VmaxBis range. It
' removes the first failing row from every list and rescans until a full pass finds nothing to
' remove. Each verdict is written to the trace listener and to the info text. The remaining row
' count is then shown, and the caller learns through fehler whether any rows survived.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' fehler comes back as 0 when at least one row is left and as 1 when every row was filtered
    ''' out. rho and massenstrom are used only to decide whether the speed check runs.
    ''' </summary>
    Private Sub Ausfiltern(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByRef fehler As Integer, ByVal rho As Single, ByVal massenstrom As Single)
        Dim Auswahl As Integer
        Dim Wert As Integer
        Dim Pos As Integer
        Dim Vorhanden As Single
        Dim rhou, messbereichsendwert As Single
        Dim i As Integer
        Dim Messpunktvmax(2) As Single
        Dim vmax As Single
        On Error GoTo Fehlerbehandlung

        ' Utility_ErrPos is updated at each stage so that the error handler's title names the last
        ' stage reached.
        Utility_ErrPos = "01:Ausfiltern"
        fehler = 0

        ' Dichte, Massenstrom ÜBERPRÜFEN
        rhou = rho
        messbereichsendwert = massenstrom
        Dim fehler1 As Integer
        fehler1 = -1
        ' If either rho or massenstrom equals 3.0E+33F, fehler1 becomes 0 and the second (speed)
        ' check below is skipped entirely.
        If rhou = 3.0E+33F Or messbereichsendwert = 3.0E+33F Then fehler1 = 0
' Each pass removes at most one row and then jumps back here to rescan from row 0, so rows that
' already passed are logged again. With n bad rows the scan runs n+1 times.
Wiederholen:
        Utility_ErrPos = "02:Ausfiltern"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1)
        ' FEHLERINFO AUSGEBEN
        FehlerInfoText(1, "", MDIALOG(2, 206))
        ' MINUS
        Dim FEHLER_1 As Integer = 0
        ' The row count is taken from Temperg_7, but Temperg_13 and Temperg_9 are read at the same
        ' index, so those lists must hold at least this many items.
        Dim ANZAHL As Integer = Temperg_7.Items.Count

        Dim uly As Single
        For i = 0 To (ANZAHL) - 1

            Utility_ErrPos = "02.1:Ausfiltern"
            ' Takes the six characters starting at position 17 and converts them implicitly to
            ' Single. Non-numeric text raises an error, which the handler reports before resuming
            ' at the next statement.
            uly = Mid(Temperg_13.Items(i).ToString, 17, 6)
            Dim DTXT = "Anutz=" & Format(uly, "###0.000") & " % <= " & Format(DruckVon, "##0.000") & " % >= " & Format(druckbis, "##0.000") & " %"
            ' Both bounds are exclusive. With DruckVon = 10 and druckbis = 90, a value of 10.000
            ' or 90.000 fails and 10.001 passes.
            If uly <= DruckVon Or uly >= druckbis Then
                UTILITYDebugAusgabe(TW, "Error:" & MDIALOG(2, 156) & Temperg_9.Items(i).ToString & " (" & DTXT & ")", 2)
                FehlerInfoText(2, "NO.BMP", MDIALOG(2, 156), Temperg_9.Items(i).ToString & " (" & DTXT & ")")
                FEHLER_1 = -1
                ' Exit For leaves i at the failing row, and the removal below deletes exactly that
                ' index. After a full loop i equals ANZAHL, but FEHLER_1 is still 0, so no removal
                ' happens.
                Exit For
            Else
                UTILITYDebugAusgabe(TW, "OK   :" & MDIALOG(2, 157) & Temperg_9.Items(i).ToString & " (" & DTXT & ")", 2)
                FehlerInfoText(2, "OK.BMP", MDIALOG(2, 157), Temperg_9.Items(i).ToString & " (" & DTXT & ")")
            End If
        Next i

        Utility_ErrPos = "02.2:Ausfiltern"
        If FEHLER_1 = -1 Then
            ' Deletes index i from all 27 lists so they stay aligned. The Count > 0 test only
            ' skips lists that are already empty.
            For vari = 1 To 27
                If vari = 1 And (Temperg_1.Items.Count > 0) Then Temperg_1.Items.RemoveAt(i)
                If vari = 2 And (Temperg_2.Items.Count > 0) Then Temperg_2.Items.RemoveAt(i)
                If vari = 3 And (Temperg_3.Items.Count > 0) Then Temperg_3.Items.RemoveAt(i)
                If vari = 4 And (Temperg_4.Items.Count > 0) Then Temperg_4.Items.RemoveAt(i)
                If vari = 5 And (Temperg_5.Items.Count > 0) Then Temperg_5.Items.RemoveAt(i)
                If vari = 6 And (Temperg_6.Items.Count > 0) Then Temperg_6.Items.RemoveAt(i)
                If vari = 7 And (Temperg_7.Items.Count > 0) Then Temperg_7.Items.RemoveAt(i)
                If vari = 8 And (Temperg_8.Items.Count > 0) Then Temperg_8.Items.RemoveAt(i)
                If vari = 9 And (Temperg_9.Items.Count > 0) Then Temperg_9.Items.RemoveAt(i)
                If vari = 10 And (Temperg_10.Items.Count > 0) Then Temperg_10.Items.RemoveAt(i)
                If vari = 11 And (Temperg_11.Items.Count > 0) Then Temperg_11.Items.RemoveAt(i)
                If vari = 12 And (Temperg_12.Items.Count > 0) Then Temperg_12.Items.RemoveAt(i)
                If vari = 13 And (Temperg_13.Items.Count > 0) Then Temperg_13.Items.RemoveAt(i)
                If vari = 14 And (Temperg_14.Items.Count > 0) Then Temperg_14.Items.RemoveAt(i)
                If vari = 15 And (Temperg_15.Items.Count > 0) Then Temperg_15.Items.RemoveAt(i)
                If vari = 16 And (Temperg_16.Items.Count > 0) Then Temperg_16.Items.RemoveAt(i)
                If vari = 17 And (Temperg_17.Items.Count > 0) Then Temperg_17.Items.RemoveAt(i)
                If vari = 18 And (Temperg_18.Items.Count > 0) Then Temperg_18.Items.RemoveAt(i)
                If vari = 19 And (Temperg_19.Items.Count > 0) Then Temperg_19.Items.RemoveAt(i)
                If vari = 20 And (Temperg_20.Items.Count > 0) Then Temperg_20.Items.RemoveAt(i)
                If vari = 21 And (Temperg_21.Items.Count > 0) Then Temperg_21.Items.RemoveAt(i)
                If vari = 22 And (Temperg_22.Items.Count > 0) Then Temperg_22.Items.RemoveAt(i)
                If vari = 23 And (Temperg_23.Items.Count > 0) Then Temperg_23.Items.RemoveAt(i)
                If vari = 24 And (Temperg_24.Items.Count > 0) Then Temperg_24.Items.RemoveAt(i)
                If vari = 25 And (Temperg_25.Items.Count > 0) Then Temperg_25.Items.RemoveAt(i)
                If vari = 26 And (Temperg_26.Items.Count > 0) Then Temperg_26.Items.RemoveAt(i)
                If vari = 27 And (Temperg_27.Items.Count > 0) Then Temperg_27.Items.RemoveAt(i)
            Next vari
            GoTo Wiederholen
        End If

        ' Runs only when fehler1 kept its initial -1, meaning neither input equalled 3.0E+33F.
        If fehler1 = -1 Then
Wiederholen1:
            Utility_ErrPos = "03:Ausfiltern"

            ' FEHLERINFO AUSGEBEN
            FehlerInfoText(1, "", MDIALOG(2, 207))
            ' VMAX
            FEHLER_1 = 0
            ANZAHL = Temperg_7.Items.Count

            For i = 0 To (ANZAHL) - 1
                ' The first ten characters of the row in each of Temperg_1 to Temperg_3 are parsed
                ' as the three candidate values.
                Messpunktvmax(0) = Mid(Temperg_1.Items(i).ToString, 1, 10) ' Reyn
                Messpunktvmax(1) = Mid(Temperg_2.Items(i).ToString, 1, 10) ' vf / dp
                Messpunktvmax(2) = Mid(Temperg_3.Items(i).ToString, 1, 10) ' vmax
                ' Only entries 1 and 2 are clamped to 0, and the clamped array serves only to
                ' choose a list. vmax is then re-read from the list's text, unclamped.
                If Messpunktvmax(1) < 0 Then Messpunktvmax(1) = 0
                If Messpunktvmax(2) < 0 Then Messpunktvmax(2) = 0
                ' Wert is taken as the index 0, 1 or 2 into Messpunktvmax and maps to Auswahl 1 to
                ' 3. For example, Wert = 2 reads vmax from Temperg_3. For any other Wert, Auswahl
                ' and vmax keep their values from the previous row, or 0 on the first row.
                Pos = UTILITYMaxWert(Messpunktvmax, 2, Vorhanden, Wert) ' 0 = Reyn || 1 = vf / dp || 2 = Wert vmax
                If Wert = 0 Then Auswahl = 1
                If Wert = 1 Then Auswahl = 2
                If Wert = 2 Then Auswahl = 3
                If Auswahl = 1 Then vmax = Mid(Temperg_1.Items(i).ToString, 1, 10)
                If Auswahl = 2 Then vmax = Mid(Temperg_2.Items(i).ToString, 1, 10)
                If Auswahl = 3 Then vmax = Mid(Temperg_3.Items(i).ToString, 1, 10)
                Dim DTXT = "Anutz=" & Format(vmax, "##0.000") & " m/s > " & Format(VmaxVon, "##0.000") & " m/s < " & Format(VmaxBis, "##0.000") & " m/s"
                ' Both bounds are exclusive. With VmaxVon = 0.5 and VmaxBis = 5, a vmax of 0.5 or
                ' 5.0 fails and 0.6 passes.
                If vmax <= VmaxVon Or vmax >= VmaxBis Then
                    FehlerInfoText(2, "NO.BMP", MDIALOG(2, 158), Temperg_9.Items(i).ToString & " (" & DTXT & ")")
                    FEHLER_1 = -1
                    Exit For
                Else
                    FehlerInfoText(2, "OK.BMP", MDIALOG(2, 159), Temperg_9.Items(i).ToString & " (" & DTXT & ")")
                End If
            Next i

            ' Uses the same all-lists removal and restart as the first check. The rescan repeats
            ' the speed check only, because the earlier range check has already passed for every
            ' remaining row.
            If FEHLER_1 = -1 Then
                For vari = 1 To 27
                    If vari = 1 And (Temperg_1.Items.Count > 0) Then Temperg_1.Items.RemoveAt(i)
                    If vari = 2 And (Temperg_2.Items.Count > 0) Then Temperg_2.Items.RemoveAt(i)
                    If vari = 3 And (Temperg_3.Items.Count > 0) Then Temperg_3.Items.RemoveAt(i)
                    If vari = 4 And (Temperg_4.Items.Count > 0) Then Temperg_4.Items.RemoveAt(i)
                    If vari = 5 And (Temperg_5.Items.Count > 0) Then Temperg_5.Items.RemoveAt(i)
                    If vari = 6 And (Temperg_6.Items.Count > 0) Then Temperg_6.Items.RemoveAt(i)
                    If vari = 7 And (Temperg_7.Items.Count > 0) Then Temperg_7.Items.RemoveAt(i)
                    If vari = 8 And (Temperg_8.Items.Count > 0) Then Temperg_8.Items.RemoveAt(i)
                    If vari = 9 And (Temperg_9.Items.Count > 0) Then Temperg_9.Items.RemoveAt(i)
                    If vari = 10 And (Temperg_10.Items.Count > 0) Then Temperg_10.Items.RemoveAt(i)
                    If vari = 11 And (Temperg_11.Items.Count > 0) Then Temperg_11.Items.RemoveAt(i)
                    If vari = 12 And (Temperg_12.Items.Count > 0) Then Temperg_12.Items.RemoveAt(i)
                    If vari = 13 And (Temperg_13.Items.Count > 0) Then Temperg_13.Items.RemoveAt(i)
                    If vari = 14 And (Temperg_14.Items.Count > 0) Then Temperg_14.Items.RemoveAt(i)
                    If vari = 15 And (Temperg_15.Items.Count > 0) Then Temperg_15.Items.RemoveAt(i)
                    If vari = 16 And (Temperg_16.Items.Count > 0) Then Temperg_16.Items.RemoveAt(i)
                    If vari = 17 And (Temperg_17.Items.Count > 0) Then Temperg_17.Items.RemoveAt(i)
                    If vari = 18 And (Temperg_18.Items.Count > 0) Then Temperg_18.Items.RemoveAt(i)
                    If vari = 19 And (Temperg_19.Items.Count > 0) Then Temperg_19.Items.RemoveAt(i)
                    If vari = 20 And (Temperg_20.Items.Count > 0) Then Temperg_20.Items.RemoveAt(i)
                    If vari = 21 And (Temperg_21.Items.Count > 0) Then Temperg_21.Items.RemoveAt(i)
                    If vari = 22 And (Temperg_22.Items.Count > 0) Then Temperg_22.Items.RemoveAt(i)
                    If vari = 23 And (Temperg_23.Items.Count > 0) Then Temperg_23.Items.RemoveAt(i)
                    If vari = 24 And (Temperg_24.Items.Count > 0) Then Temperg_24.Items.RemoveAt(i)
                    If vari = 25 And (Temperg_25.Items.Count > 0) Then Temperg_25.Items.RemoveAt(i)
                    If vari = 26 And (Temperg_26.Items.Count > 0) Then Temperg_26.Items.RemoveAt(i)
                    If vari = 27 And (Temperg_27.Items.Count > 0) Then Temperg_27.Items.RemoveAt(i)
                Next vari
                GoTo Wiederholen1
            End If
        End If

        ' ERGEBNISANZAHL ANZEIGEN
        erganzahl = Temperg_12.Items.Count
        ' The surviving row count is read from Temperg_12, relying on the lists being aligned.
        TempergLabel_0.Text = erganzahl


        ' With no rows left, the results are cleared, a red message naming armaturenserie is
        ' shown, and fehler becomes 1. This is the only place fehler is set to 1.
        If (erganzahl <= 0) Then
            ' Ergebnisclear
            ErgebnisClear("AUSFILTERN", "RTB1.NOClear")
            Utility_ErrPos = "04:Ausfiltern"
            Utility_Meldung = MDIALOG(2, 132) & armaturenserie
            ' FEHLERINFO AUSGEBEN
            FehlerInfoText(0, "NO.BMP", Utility_Meldung, "", "ARIAL", 10, "ROT")
            fehler = 1
        End If

        Messpunktvmax = Nothing

        Utility_ErrPos = "99:Ausfiltern"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1)

        On Error GoTo 0
        Exit Sub
' Shows the error number and text under a title holding Utility_ErrPos. Resume Next then continues
' with the statement after the failing one, so processing goes on instead of leaving the method.
Fehlerbehandlung:
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

End Class
