' Fills this form's result list for one valve series. It prepares the rich-text info box, gathers
' 36 input values and four parameters through AlleWerteAufbereiten, then either runs a new
' calculation through P0100_SEPBerechnen.SEPBerechnen while Debug output goes to a trace file, or
' reuses the results already held in VP_SEP_O. Each result entry is filtered by the checkboxes, by
' its Passt marker as read by AuswertenMarkerSEP, and by variant and seal rules, then converted to
' display units and added as a ListView row. The optimal entry is highlighted and selected, and a
' previously chosen valve is located and handed to AuswertenSEP. Global_NeuRechnen is the shared
' switch: 0 forces a new calculation, and this method sets it to -1 so a later call reuses the
' stored results.
Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is Fortfahren, which is set to True before any branch and is returned unchanged
    ''' on every path.
    ''' </summary>
    Private Function FormMitWertenBelegenSEP(ByVal woher As String) As Boolean

        Dim Fortfahren As Boolean
        Dim v As Integer
        Dim q As Integer
        Dim i As Integer
        Dim iOptimal As Integer
        Dim VentilBez As String = ""
        Dim j_Serie, AnzZuBerechneneSerien, z As Int32

        'Ergebnisse (Extern)
        Dim VP_erg_SEP As Single = Nothing
        Dim VP_ergopt_SEP As Single = Nothing
        Dim VP_ergdamp_SEP As Single
        Dim Ventil_Pos As Integer
        Dim x As Integer

        Dim wert1 As String = ""
        Dim wert2 As String = ""
        Dim wert3 As String = ""
        Dim wert4 As String = ""
        Dim wert5 As String = ""
        Dim lv1 As ListView = Nothing
        Dim lv2 As ListView = Nothing
        Dim wert6 As String = ""
        Dim wert7 As String = ""
        ' Shuffle_Scroll is used as a flag: 0 means no tab switch has been made by the Passt
        ' checks yet, and -1 means one has.
        Dim Shuffle_Scroll, VentilAbtauen As Int32
        Dim Werte1, Werte2, Werte3 As Single
        Dim Ventil_Nr As Int32
        Dim Werte4, Werte5, Werte6, Werte7, Werte8, Werte9, Werte10, Werte11, Werte12, Werte13, Werte14, Werte15, _
            Werte16, Werte17, Werte18, Werte19, Werte20, Werte21, Werte22, Werte23, Werte24, Werte25, Werte26, Werte27, _
            Werte28, Werte29, Werte30, Werte31, Werte32, Werte33, Werte34, Werte35, Werte36 As Single
        Dim parameter_vse_react_ip, parameter_vse_react_itp, parameter_vse_therm_vse, parameter_vse_therm_sm_ip As Single
        ' VentilGefunden becomes -1 once the previously chosen valve's row is found in the list; 0
        ' at the end triggers the "not selectable" note.
        Dim y, VentilGefunden As Int32
        Dim wert13 As String = ""
        Dim VP_gewaehlt_SEP As Single = Nothing
        Dim VP_otemp_SEP As Single = Nothing
        ' s_Haube stays -1 until the optimal row is found. s_Position then holds that row's piece
        ' count (column 1), and s_ProgHaube holds the entry's Passt marker.
        Dim s_Haube, s_Position As Int32
        Dim s_ProgHaube As String = ""

        ' Utility_ErrPos is overwritten with a numbered stage tag as the method progresses, so the
        ' shared field always names the last stage reached.
        Utility_ErrPos = "00:FormMitWertenBelegenSEP"
        Dim E_Trace As Diagnostics.TextWriterTraceListener = Nothing
        Dim DateinameZumSchreiben As String = ""
        Dim TraceDateiName As String = ""

        Utility_ErrPos = "01:FormMitWertenBelegenSEP"
        'Beginn der Berechnung
        AnzahlZuBerechneneSerien = 1

        VentilAbtauen = -1

        Fortfahren = True

        ' woher is passed ByVal, so upper-casing and trimming it changes only the local copy.
        woher = (Trim(woher.ToUpper()))

        ' The box is cleared and made writable because all later output is appended through
        ' SelectedText; it is set back to read-only near the end.
        RTB1.Clear()
        RTB1.ReadOnly = False
        ' -1 is VB's True, so this block runs only when the flag is set as a boolean true.
        If bau.form2_ZetaAktiviert = -1 Then
            'Bitmap aus HDD laden und Größe einstellen
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Blue
            RTB1.SelectionFont = New Font("Arial", 8)
            ' Assigning SelectedText with no selection inserts at the caret, so each assignment
            ' appends in order, using the color and font set just before it.
            RTB1.SelectedText = MDIALOG(8, 49) & vbCr
            RTB1.Refresh()
        End If

        ' The call below receives the 36 Werte locals, the two result values and the four
        ' parameter_vse values. The same variables are later passed on to SEPBerechnen, so
        ' whatever it leaves in them becomes the calculation input.
        Utility_ErrPos = "02:FormMitWertenBelegenSEP"
        '-----------------------------------------------------------------------------------------------------------------
        '                                           Berechnung für Alla Datenatze
        '-----------------------------------------------------------------------------------------------------------------
        '
        AlleWerteAufbereiten("FormMitWertenBelegenSEP", _
                       Werte1, _
                       Werte2, _
                       Werte3, _
                       Werte4, _
                       Werte5, _
                       Werte6, _
                       Werte7, _
                       Werte8, _
                       Werte9, _
                       Werte10, _
                       Werte11, _
                       Werte12, _
                       Werte13, _
                       Werte14, _
                       Werte15, _
                       Werte16, _
                       Werte17, _
                       Werte18, _
                       Werte19, _
                       Werte20, _
                       Werte21, _
                       Werte22, _
                       Werte23, _
                       Werte24, _
                       Werte25, _
                       Werte26, _
                       Werte27, _
                       Werte28, _
                       Werte29, _
                       Werte30, _
                       Werte31, _
                       Werte32, _
                       Werte33, _
                       Werte34, _
                       Werte35, _
                       Werte36, _
                       VP_erg_SEP, _
                       VP_ergopt_SEP, _
                       parameter_vse_react_ip, _
                       parameter_vse_react_itp, _
                       parameter_vse_therm_vse, _
                       parameter_vse_therm_sm_ip)
        'wenn neu gerechnet werden soll, dann alle VentilPositions löschen
        If Global_NeuRechnen = 0 Then
            ' Only a new calculation clears the stored entries. Index 0 is never touched, and
            ' every loop in this method also starts at 1.
            For q = 1 To UBound(VP_SEP_O, 1)
                VP_SEP_O(q).Initialize()
            Next
        End If
        ' When a valve has already been chosen, all four marker categories are switched on, so no
        ' filter can hide that valve's row from the search further down.
        If bau.form1_iVentilGewaehlt_OK = -1 Then
            CB1.Checked = True
            CB2.Checked = True
            CB3.Checked = True
            CB4.Checked = True
        End If

        Utility_ErrPos = "03:FormMitWertenBelegenSEP"
        AusgabeInfo("SEP", "1")
        ' -1 here means "no optimal row located yet"; the code that switches tabs and scrolls
        ' checks this value.
        s_Haube = -1
        s_Position = -1
        s_ProgHaube = ""
        '
        'Haube und Sortiment leeren
        LV_SEP_O.Items.Clear()

        'Listenansicht
        LV_SEP_O.Columns(0).Width = 250        'Ventiltyp
        ' A width of 0 hides columns 2, 6 and 7. Column 2 carries the VP_SEP_O index used to map
        ' rows back to entries after sorting, 6 carries ZusatzDaten, and 7 carries the
        ' skb+ds_a+ds_e key used for sorting.
        LV_SEP_O.Columns(2).Width = 0        'Position
        LV_SEP_O.Columns(6).Width = 0
        LV_SEP_O.Columns(7).Width = 0

        ' These series counters and z are inputs to SEPBerechnen; a single series starting at 1 is
        ' requested.
        j_Serie = 1
        AnzZuBerechneneSerien = 0
        z = 0

        ' The result values are reset after AlleWerteAufbereiten, so anything it wrote into them
        ' is discarded before the calculation.
        VP_erg_SEP = 0.0
        VP_ergopt_SEP = 0.0
        VP_ergdamp_SEP = 0.0

        VentilAbtauen = 0

        Utility_ErrPos = "04:FormMitWertenBelegenSEP"
        ' Branch for a new calculation; the Else branch only judges results that are already
        ' stored.
        If Global_NeuRechnen = 0 Then
            Try
                ' If the trace file cannot be created, the exception is swallowed and E_Trace
                ' stays Nothing, which is passed on to SEPBerechnen as is.
                DateinameZumSchreiben = Global_SEP_AlleBerechnen
                E_Trace = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(DateinameZumSchreiben))
                ' Adding the listener routes every Debug output written during the calculation
                ' into the trace file.
                System.Diagnostics.Debug.Listeners.Add(E_Trace)
            Catch ex As Exception
            End Try
            ' The return code lands in v, and only v = 0 leads to filling the list. The trailing
            ' MDEF, empty-string and 0 arguments fill the remaining parameters.
            v = P0100_SEPBerechnen.SEPBerechnen(E_Trace, _
                                                SEP_info, _
                                                j_Serie, _
                                                AnzZuBerechneneSerien, _
                                                bau.form2_ZetaAktiviert, _
                                                bau.form2_SchallAktiviert, _
                                                bau.form2_schallnorm, _
                                                bau.form2_schallnorm1, _
                                                bau.form2_schallnorm2, _
                                                bau.form2_schallnorm3, _
                                                bau.form1_iSortiment, _
                                                bau.form2_iregelwerk, _
                                                bau.form2_imedium, _
                                                z, _
                                                VP_erg_SEP, _
                                                VP_ergopt_SEP, _
                                                VP_ergdamp_SEP, _
                                                bau.form2_u_visco, _
                                                parameter_vse_react_ip, _
                                                parameter_vse_react_itp, _
                                                parameter_vse_therm_vse, _
                                                parameter_vse_therm_sm_ip, _
                                                Werte1, _
                                                Werte2, _
                                                Werte3, _
                                                Werte4, _
                                                Werte5, _
                                                Werte6, _
                                                Werte7, _
                                                Werte8, _
                                                Werte9, _
                                                Werte10, _
                                                Werte11, _
                                                Werte12, _
                                                Werte13, _
                                                Werte14, _
                                                Werte15, _
                                                Werte16, _
                                                Werte17, _
                                                Werte18, _
                                                Werte19, _
                                                Werte20, _
                                                Werte21, _
                                                Werte22, _
                                                Werte23, _
                                                Werte24, _
                                                Werte25, _
                                                Werte26, _
                                                Werte27, _
                                                Werte28, _
                                                Werte29, _
                                                Werte30, _
                                                Werte31, _
                                                Werte32, _
                                                Werte33, _
                                                Werte34, _
                                                Werte35, _
                                                Werte36, _
                                                bau.form28_bmethode, _
                                                bau.form28_bmethodewas, _
                                                bau.form1_VentilMenge, _
                                                bau.form1_VentilHaube, _
                                                bau.form1_VentilDS, _
                                                bau.form1_VentilDSa, _
                                                bau.form1_VentilSKB, _
                                                bau.form1_Ventiliwahl, _
                                                bau.form1_Ventilifeld, _
                                                Ventil_Pos, _
                                                Ventil_Nr, _
                                                VP_gewaehlt_SEP, _
                                                VP_otemp_SEP, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                "", _
                                                "", _
                                                0, _
                                                MDEF, MDEF, MDEF)
            ' Flush comes before Remove and Close so buffered trace output reaches the file. If
            ' E_Trace is Nothing, the first call throws and the catch skips the whole cleanup.
            Try
                E_Trace.Flush()
                System.Diagnostics.Debug.Listeners.Remove(E_Trace)
                E_Trace.Close()
            Catch ex As Exception
            End Try
        Else
            ' Reuse path. If an optimal entry exists, v = 0. Otherwise v = 99 unless CB2, CB3 or
            ' CB4 is checked. Example: Optimal = 0 with only CB3 checked gives v = 0; with none of
            ' the three checked, v = 99 and no list is built.
            v = 0
            iOptimal = VP_SEP_O(1).Optimal
            'wenn optimal > 0 dann stehen die Werte schon farblich unterlegt in der Tabelle drin
            If iOptimal <= 0 Then
                v = 99
                'Pruefen ob für die anderen 3 AK-Stellungen auch ein Ventil gefunden wurde
                If CB2.Checked Then v = 0
                If CB3.Checked Then v = 0
                If CB4.Checked Then v = 0
            End If
        End If
        'Pruefen ob fuer alle 4 ak-Stellungen optimale Ventile gefunden wurden
        Utility_ErrPos = "05:FormMitWertenBelegenSEP"
        ' Row building runs only when the calculation or the reuse check produced v = 0.
        If v = 0 Then
            AusgabeInfo("SEP", "2")

            lv1 = LV_SEP_O
            ' BeginUpdate and EndUpdate suspend repainting while many rows are added, so the list
            ' redraws only once.
            lv1.BeginUpdate()
            For q = 1 To UBound(VP_SEP_O, 1)
                ' Entries with a blank VentilBez are skipped entirely, so empty slots left by
                ' Initialize never reach the list.
                If Trim(VP_SEP_O(q).VentilBez) <> "" Then
                    'Pruefen ob das gefundene Ventil in den AuswahlRaster passt
                    AuswertenMarkerSEP(VP_SEP_O(q).Passt, "FormMitWertenBelegenSEP", x, wert7, wert7)
                    Utility_ErrPos = "06:FormMitWertenBelegenSEP"
                    ' y = -1 means "show the row". The marker category x from AuswertenMarkerSEP
                    ' maps to checkboxes as 1→CB1, 3→CB2, 2→CB3, 0→CB4; any other x leaves the row
                    ' hidden. x also becomes the row's image index.
                    y = 0
                    If x = 1 And CB1.Checked = True Then y = -1
                    If x = 3 And CB2.Checked = True Then y = -1
                    If x = 2 And CB3.Checked = True Then y = -1
                    If x = 0 And CB4.Checked = True Then y = -1

                    ' Sortiment 15 drops entries certified "JA" and Sortiment 16 drops those
                    ' marked "NEIN"; the comparison is trimmed and case-insensitive, so " ja" also
                    ' matches.
                    If bau.form1_iSortiment = 15 And UCase(Trim(VP_SEP_O(q).Zertifiziert)) = "JA" Then y = 0
                    If bau.form1_iSortiment = 16 And UCase(Trim(VP_SEP_O(q).Zertifiziert)) = "NEIN" Then y = 0
                    ' For the SE variant, only the skb J1 with ds_e WM combination is removed.
                    If VP_SEP_O(q).AusfuehrungMitSE = "SE" Then
                        '09. März 2010: ds. Wm spinnt wenn panbeg = 0,44
                        If VP_SEP_O(q).skb = "J1" And VP_SEP_O(q).ds_e = "WM" Then y = 0
                    End If
                    ' SEE exclusions. Example: skb "L" with pansprech_max_BARA 300 is dropped,
                    ' while exactly 291.0 stays, because the test is strictly greater than.
                    If VP_SEP_O(q).AusfuehrungMitSE = "SEE" Then
                        If VP_SEP_O(q).ds_a = "09" Then y = 0
                        'SEE-Lin.
                        If VP_SEP_O(q).skb = "L" And VP_SEP_O(q).pansprech_max_BARA > 291.0 Then y = 0
                        'SEE-Lin. / schwimmend
                        'Es ist immer (RA50)
                        If VP_SEP_O(q).skb = "J1" And VP_SEP_O(q).ds_e = "WL" Then y = 0
                        If VP_SEP_O(q).skb = "J1" And VP_SEP_O(q).ds_e = "WM" Then y = 0
                        'SEE-Rot. / schwimmend
                        'Es ist immer (RA50)
                        If VP_SEP_O(q).skb = "K1" And VP_SEP_O(q).ds_e = "WS" Then y = 0
                        '
                        If VP_SEP_O(q).skb = "L" And VP_SEP_O(q).ds_e = "WL" Then y = 0
                        If VP_SEP_O(q).skb = "L" And VP_SEP_O(q).ds_e = "WS" Then y = 0
                    End If
                    ' Any variant other than SE or SEE ends with y = 0 whatever ds_a holds, so
                    ' such entries never appear as rows.
                    If VP_SEP_O(q).AusfuehrungMitSE <> "SE" And VP_SEP_O(q).AusfuehrungMitSE <> "SEE" Then
                        'DS 1 rausnehmen
                        y = 0
                        If VP_SEP_O(q).ds_a = "01" Then y = 0
                        If VP_SEP_O(q).ds_a = "06" Then y = 0
                        If VP_SEP_O(q).ds_a = "09" Then y = 0
                    End If
                    'Ausnahmeregelung nehmen, aber nicht durch EXCEL, sondern Direkt:
                    'nur bei SEE-linear nehmen und bis 291 bara
                    VentilBez = VP_SEP_O(q).VentilBez
                    ' Stueck is read through Val, so non-numeric text counts as 0 and is treated
                    ' like a single piece in the >1 checks below. The entry index q is stored
                    ' next, because row positions change after sorting.
                    wert2 = VP_SEP_O(q).Stueck
                    'Position Merken, weil es nach Sorteirung nicht mehr stimmen wird
                    'für den Fall dass es als optimr markiert ist
                    wert3 = q
                    ' This concatenated key goes into hidden column 7, which the sort at the end
                    ' uses.
                    wert13 = VP_SEP_O(q).skb & VP_SEP_O(q).ds_a & VP_SEP_O(q).ds_e
                    'Werte in Hundert umwandeln
                    UNITGruppe = 7
                    UNITEinheitNeu = 1
                    UNITEinheit = 3
                    UNITWert = VP_SEP_O(q).qmrech
                    If Val(wert2) > 1 Then
                        UNITWert = UNITWert * Val(wert2)
                    End If
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    wert4 = UNITra & " kg/h"

                    ' Group 21 is only formatted and not converted, and the value is divided by
                    ' the piece count. Example: qmanutz 90 with Stueck "3" shows 30 with a " %"
                    ' suffix.
                    UNITGruppe = 21
                    UNITEinheitNeu = 2
                    UNITWert = VP_SEP_O(q).qmanutz
                    If Val(wert2) > 1 Then
                        UNITWert = UNITWert / Val(wert2)
                    End If
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sdecimal, UNITra, 0)
                    UTILITYFixWert(8, 2, UNITra, "")
                    wert5 = UNITra & " %"

                    'Test für PS und MS, SE und ohneSe ist
                    If y = -1 Then

                        ' Turning off UseItemStyleForSubItems lets each subitem keep the colors
                        ' and font given when it is added.
                        Dim lvi As New ListViewItem(VentilBez, x)
                        lvi.BackColor = Color.Cornsilk
                        lvi.ForeColor = Color.Black
                        lvi.UseItemStyleForSubItems = False

                        ' A piece count above 1 is highlighted in yellow so multi-valve rows stand
                        ' out.
                        If Val(wert2) > 1 Then
                            lvi.SubItems.Add(wert2, Color.Black, Color.Yellow, New Font("Courier New", 8.25!))
                        Else
                            lvi.SubItems.Add(wert2, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        End If
                        ' Subitem order must match the column indices read back later: 1 piece
                        ' count, 2 entry index, 3 kg/h, 4 %, 5 optimal mark, 6 extra data, 7 sort
                        ' key.
                        lvi.SubItems.Add(wert3, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(wert4, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(wert5, Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(" ", Color.DarkGreen, Color.White, New Font("Arial", 8.25!))
                        lvi.SubItems.Add(ZusatzDaten("SEP"), Color.Black, Color.White, New Font("Courier New", 8.25!))
                        lvi.SubItems.Add(wert13, Color.Black, Color.White, New Font("Courier New", 8.25!))

                        lv1.Items.AddRange(New ListViewItem() {lvi})
                    End If

                End If

            Next
            lv1.EndUpdate()
            'In der Hidden-Column steht die Position des Ventils
            If Not lv1.Items.Count < 1 Then
                ' VP_SEP_O(1).Optimal holds the index of the optimal entry, and it is compared
                ' against the hidden column 2 of each row; q is reused to hold it.
                q = VP_SEP_O(1).Optimal
                If q > 0 Then
                    For i = 0 To lv1.Items.Count - 1

                        wert7 = lv1.Items(i).SubItems(2).Text
                        ' wert3 is a String, so CInt converts the text and the result is stored
                        ' back as text; the comparison with q then converts again.
                        wert3 = CInt(wert7)

                        If wert3 = q Then
                            ' The optimal row gets a dialog text in column 5 and is selected.
                            lv1.Items(i).SubItems(5).Text = MDIALOG(8, 12)
                            lv1.Items(i).Selected = True
                            ' Only the first matching row sets the s_ values, which are used later
                            ' for the tab and scroll decisions.
                            If s_Haube = -1 Then
                                'der erste der aufgelistet ist
                                s_Haube = 0
                                wert6 = lv1.Items(i).SubItems(1).Text
                                s_Position = CInt(wert6)
                                s_ProgHaube = VP_SEP_O(CInt(wert3)).Passt
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If

            ' With no optimal entry, an info note is appended instead of a highlighted row.
            If VP_SEP_O(1).Optimal = 0 Then
                UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = MDIALOG(8, 39) & MDIALOG(8, 54) & vbCr
                RTB1.Refresh()
            End If

            If LV_SEP_O.Items.Count > 0 Then
                ' Sorting is done after highlighting, and later lookups use column 2 rather than
                ' row positions, so the index mapping survives the reorder.
                LV_SEP_O.ListViewItemSorter = New ListViewItemComparer(7)
                LV_SEP_O.Sort()
            End If

        Else
        End If
        '
        'suche nach der Ausgewählten (bei DatanKaste) in der optimalen Liste
        '
        If bau.form1_iVentilGewaehlt_OK = 0 Then
            'Ausgabe nochmals rot
            RTB1.SelectedText = vbCr
            ' When no valve was chosen (flag 0), a red note is appended; the vbCr before it starts
            ' a new line.
            RTB1.SelectionColor = Color.Red
            RTB1.SelectionFont = New Font("Arial", 12)
            RTB1.SelectedText = MDIALOG(8, 40) & vbCr
        End If


        ' Once an optimal row exists, the SEP page and its first inner tab are selected; the inner
        ' tab is chosen whatever value s_Haube holds.
        If Not s_Haube = -1 Then
            TabControl1.SelectedTab = SEP_TP
            If s_Haube = 0 Then
                TCSEP.SelectedTab = SEP_HAUBE_TP1
            End If

            TCSEP.SelectedTab = SEP_HAUBE_TP1
            'Ventilnummer holen=========================================================================
            lv1 = LV_SEP_O
            ' lv2 is kept for the Select call at the end, which gives the list keyboard focus.
            lv2 = lv1
            ' The first selected row also receives focus, so keyboard navigation starts at the
            ' optimal row.
            For q = 0 To lv1.Items.Count - 1
                If lv1.Items(q).Selected = True Then
                    lv1.Items(q).Selected = True
                    lv1.Items(q).Focused = True


                    Exit For

                End If
            Next

        End If
        '
        Shuffle_Scroll = 0
        ' If the optimal row's Passt is "FFF" or "FTF" and its piece count is 1, the SEP page is
        ' brought forward. Setting Shuffle_Scroll to -1 stops the second check from acting again.
        If Shuffle_Scroll = 0 Then
            If Not s_Haube = -1 Then
                If s_ProgHaube = "FFF" Then
                    If s_Position = 1 Then
                        Shuffle_Scroll = -1
                        TabControl1.SelectedTab = SEP_TP
                    End If
                End If
            End If
        End If
        If Shuffle_Scroll = 0 Then
            If Not s_Haube = -1 Then
                If s_ProgHaube = "FTF" Then
                    If s_Position = 1 Then
                        Shuffle_Scroll = -1
                        TabControl1.SelectedTab = SEP_TP
                    End If
                End If
            End If
        End If
        'Ab hier die Position vom Ventil orten....
        If bau.form1_iVentilGewaehlt_OK = -1 Then
            'Positionsnr des gwaehlten Ventils holen.....
            VentilGefunden = 0
            'auf der richztigen Seite sein.....
            If Mid(bau.form1_VentilSerieIntern, 1, 3) = "SEP" Then
                ' The chosen valve is searched for only when its internal series starts with
                ' "SEP", by matching hidden column 2 against form1_VentilPos.
                TabControl1.SelectedTab = SEP_TP
                lv1 = LV_SEP_O
                ' "O" is passed to AuswertenSEP together with the matched entry index.
                wert1 = "O"
                Shuffle_Scroll = 0
                lv2 = lv1
                ' An exception inside the loop, such as CInt failing on a column text, ends the
                ' search silently and leaves VentilGefunden at 0.
                Try
                    For q = 0 To lv1.Items.Count - 1
                        wert7 = lv1.Items(q).SubItems(2).Text
                        wert3 = CInt(wert7)
                        If wert3 = bau.form1_VentilPos Then
                            'zum Ventil scrollen
                            'Mittleren Ventil markieren.....
                            'textausgabe
                            RTB1.SelectedText = vbCr
                            RTB1.SelectionColor = Color.DarkGreen
                            RTB1.SelectionFont = New Font("Arial", 8)
                            RTB1.SelectedText = MDIALOG(8, 46) & vbCr
                            TCSEP.SelectedTab = SEP_HAUBE_TP1

                            'EnsureVisible
                            lv1.EnsureVisible(lv1.Items.Count - 1)
                            'Focus wechseln
                            lv1.Items(q).Selected = True
                            lv1.Items(q).Focused = True
                            lv1.EnsureVisible(q)
                            AuswertenSEP(wert1, CInt(wert3))
                            VentilGefunden = -1
                            Exit For
                        End If
                    Next
                Catch
                End Try
            End If
            ' If the chosen valve is not in the filtered list, a blue note is appended, followed
            ' by the valve name in a larger black font.
            If VentilGefunden = 0 Then
                'Ventil nicht wählbar ( held )
                RTB1.SelectedText = vbCr
                RTB1.SelectionColor = Color.Blue
                RTB1.SelectionFont = New Font("Arial", 10)
                RTB1.SelectedText = MDIALOG(8, 26) & vbCr
                RTB1.SelectionColor = Color.Black
                RTB1.SelectionFont = New Font("Arial", 12)
                RTB1.SelectedText = LabelVentilBez.Text & vbCr
            End If
        End If

        ' Set to -1 so the next call takes the reuse path, until something sets it back to 0.
        Global_NeuRechnen = -1
        ' ScrollToCaret after the last append brings the newest note into view.
        RTB1.ReadOnly = True
        RTB1.ScrollToCaret()

        ' lv2 is Nothing when neither block above assigned it; the resulting exception is
        ' swallowed.
        Try
            lv2.Select()
        Catch
        End Try

        ' With the debug log off, the trace files of the VSE, SM, SD, S and SEP series and the
        ' cross-section file are each deleted if UTILITYFindeDatei finds them, including the SEP
        ' file written above.
        If Utility_DebugLog = 0 Then
            TraceDateiName = Global_VSE_AlleBerechnen
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_VSE_Berechnen2
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_VSE_Berechnen3
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_VSE_Berechnen3QausHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_VSE_Berechnen3MinMaxHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)

            TraceDateiName = Global_SM_AlleBerechnen
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)

            '
            TraceDateiName = Global_SM_Berechnen2
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SM_Berechnen3
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SM_Berechnen3QausHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SM_Berechnen3MinMaxHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)

            '
            TraceDateiName = Global_SD_AlleBerechnen
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SD_Berechnen2
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SD_Berechnen3
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SD_Berechnen3QausHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SD_Berechnen3MinMaxHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            '
            TraceDateiName = Global_S_AlleBerechnen
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_S_Berechnen2
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_S_Berechnen3
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_S_Berechnen3QausHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_S_Berechnen3MinMaxHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)

            TraceDateiName = Global_SEP_AlleBerechnen
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SEP_Berechnen2
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SEP_Berechnen3
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SEP_Berechnen3QausHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_SEP_Berechnen3MinMaxHub
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)
            TraceDateiName = Global_QuerschnittBerechnen
            If UTILITYFindeDatei(TraceDateiName, "") Then Kill(TraceDateiName)

        End If
        ' This final stage tag marks that the method has run to its end.
        Utility_ErrPos = "99:FormMitWertenBelegen"
        Return Fortfahren

    End Function

End Class
