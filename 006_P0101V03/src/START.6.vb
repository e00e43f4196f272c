' Fills the two result charts of the START form from the bau.form1_* data arrays, indexed by load
' case 1 to 6 and by column. ErgebnisBelegen_OpenAngle draws in Chart1 one Tf curve for each
' active load case, plus the Tm curve of the first active case. ErgebnisBelegen_Zeta draws in
' Chart2 the dia7, dia8 and dia9 curves of the first active case, plus one marker point for each
' active case. Each method first shows its panels and calls its DiagrammBelegen_ routine with the
' key "ErgebnisBelegen", then fills series looked up by name, such as "AA1" or "CC3". It then sets
' both axes from registry values under P0101, or from computed defaults when no value is stored.
' Before each stage the methods set Utility_ErrPos, so an error message box names the stage that
' failed.
Option Explicit On
Option Infer Off

Imports System.Math

Imports System.Drawing.Drawing2D               'Drawing 2D Window 


'###############################################################################################################
'#                                                                                                             #
'#      MODUL DIE FENSTER DER FORMS                                                                            #
'#                                                                                                             #
'###############################################################################################################

Partial Public Class START
    Inherits System.Windows.Forms.Form


    '###############################################################################################################
    '#                                                                                                             #
    '#      Vorbereiten des FENSTER FUER DIE ANZEIGE DER Diagramme                                                 #
    '#                                                                                                             #
    '###############################################################################################################
    Private Sub ErgebnisBelegen_OpenAngle()

        ' AACHA holds the case letter, or the case description, used in legends and labels. AAGEB1
        ' is only handed to UTILITYMaxWert. AAIndexStart is the fallback point index for the Tf
        ' label.
        Dim AACHA As String : Dim AAGEB1 As Single : Dim AAIndexStart As Integer

        Dim INDEX As Integer : Dim INDEXN As Integer
        Dim CHA As String = ""
        Dim X As Integer : Dim XX As Single
        ' The same two arrays are reused by every stage. Each stage restarts INDEX at -1, so the
        ' arrays end with exactly as many elements as that stage reads.
        Dim CHART_X() As Double
        Dim CHART_Y() As Double
        ' Holds the highest Tm value of each load case at index 1 to 6; index 0 is not used. Its
        ' elements start at 0 after ReDim, so a stored maximum is never below 0.
        Dim CHART_YMAX() As Single

        ' Receives either 0 or the Double from Val and is assigned straight to AxisY.Minimum.
        Dim YMIN As Object
        Dim YMAX As Single

        Dim XMIN As Single : Dim XMAX As Single

        ' Output of UTILITYMaxWert, taken as the basis for the automatic Y maximum.
        Dim ZX_POINTS As Single

        ' Any exception outside the inner Try blocks, for example in the registry reads or the
        ' axis settings, jumps to the empty Catch at the end and stops the method without a
        ' message.
        Try

            ' This tag appears in the title of the error message box; it is changed before each
            ' stage so the message shows where the failure happened.
            Utility_ErrPos = "01:ErgebnisBelegen_OpenAngle"

            'Sichtbarkeit der Diagramm-Panels
            PanelDiagramm_OpenAngle.Visible = True
            ' The panels are shown first, and the DiagrammBelegen_OpenAngle call must run before
            ' any series below is looked up by name.
            PanelDiagramm_OpenAngle1.Visible = True

            'Kennung = "ErgebnisBelegen"
            DiagrammBelegen_OpenAngle("ErgebnisBelegen")

            Utility_ErrPos = "02:ErgebnisBelegen_OpenAngle"

            '######################################################################################################
            '#                                                       Lastleiste: DYdia5 -> DXdia5                 #
            '######################################################################################################
            Try

                ' X walks through load cases 1 to 6. Do ... Loop Until runs the body at least
                ' once, and after the last pass X is 7.
                X = 1

                Do

                    ' Per the comment in the Zeta loops, a value of -1 marks an active load case.
                    ' Inactive cases leave their series as they are.
                    If bau.form1_Lastfall(X) = -1 Then

                        AACHA = "X"
                        ' Chr(X + 64) is the capital letter of the case: 1 gives "A" and 6 gives
                        ' "F".
                        UTILITYStringReplace("X", Chr(X + 64), AACHA)

                        INDEX = -1

                        ' Columns 4 to 60 give 57 points, stored at INDEX 0 to 56.
                        For INDEXN = 4 To 60

                            INDEX = INDEX + 1

                            ' Each pass grows the arrays by one element. On the first pass of a
                            ' case, ReDim Preserve to index 0 cuts off whatever the previous case
                            ' left behind.
                            ReDim Preserve CHART_X(INDEX)
                            ReDim Preserve CHART_Y(INDEX)

                            CHART_X(INDEX) = bau.form1_DXdia5(X, INDEXN)
                            CHART_Y(INDEX) = bau.form1_DYdia5(X, INDEXN)

                        Next

                        ' The series name is "AA" plus the case number, for example "AA3". If no
                        ' such series exists, the indexer throws, and the Catch below reports it.
                        CHA = "AA" & CStr(X)

                        'Kurvencharakteristik
                        Chart1.Series(CHA).BorderWidth = 2

                        ' DataBindXY replaces the points of the series with the 57 X/Y pairs just
                        ' collected.
                        Chart1.Series(CHA).Points.DataBindXY(CHART_X, CHART_Y)
                        ' The legend always shows the letter, because the description is swapped
                        ' in only after this line.
                        Chart1.Series(CHA).LegendText = "Tf [Nm] - " & AACHA
                        Chart1.Series(CHA).IsVisibleInLegend = True

                        'Wenn in P0101 eine Bemerkung angegeben ist, dann verwende diese bei der Legende an der Kurve
                        If Trim(bau.form1_Lastfall_Bez(X)) <> "" Then
                            ' The description replaces the letter only for the point label. The
                            ' label is put on the point with index form1_XCfm1(X). If that index
                            ' lies outside 0 to 56, the indexer throws, and the Catch puts the
                            ' same label on the last point, index 56.
                            AACHA = bau.form1_Lastfall_Bez(X)
                        End If

                        '#####################################################################################

                        Try

                            'Label Text
                            Chart1.Series(CHA).Points(bau.form1_XCfm1(X)).Label = AACHA

                            'Label Rahmenfarbe
                            Chart1.Series(CHA).Points(bau.form1_XCfm1(X)).LabelBorderColor = Color.Black

                            'Label Hintergrundfarbe
                            Chart1.Series(CHA).Points(bau.form1_XCfm1(X)).LabelBackColor = Color.Beige

                        Catch

                            'Label am letzten Wert in CHART_Y() setzen
                            AAIndexStart = UBound(CHART_Y, 1)

                            'Label Text
                            Chart1.Series(CHA).Points(AAIndexStart).Label = AACHA
                            'Label Rahmenfarbe
                            Chart1.Series(CHA).Points(AAIndexStart).LabelBorderColor = Color.Black
                            'Label Hintergrundfarbe
                            Chart1.Series(CHA).Points(AAIndexStart).LabelBackColor = Color.Beige

                        End Try
                        '#####################################################################################

                    End If

                    ' Next load case; the loop ends once X passes 6.
                    X = X + 1

                Loop Until X > 6

            Catch ex As Exception
                ' The title is UDIALOG(0, 0) plus the stage tag, and the body is UDIALOG(0, 122)
                ' followed by the full exception text. An exception leaves the Do loop, so the
                ' remaining cases of this stage are skipped, but the method goes on with the next
                ' stage.
                UTILITY_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                UTILITY_Meldung = UDIALOG(0, 122) & Utility_NL
                UTILITY_Meldung = UTILITY_Meldung & ex.ToString
                UTILITY_Result = MessageBox.Show(Me, UTILITY_Meldung, UTILITY_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            '######################################################################################################
            '#                                                        Lastleiste: DYdia3 -> DXdia3                #
            '######################################################################################################

            Utility_ErrPos = "03:ErgebnisBelegen_OpenAngle"

            'Ermittlung des Maximumwertes im Tabellenblatt/Spaltenbereich
            '-> Spalte: 1-60      Tabellenblatt: 1-6 
            ReDim CHART_YMAX(6)

            ' The Tm stage. Unlike the Tf stage, it plots only the first active case, because of
            ' the Exit Do below.
            Try

                X = 1

                Do

                    ' When an active case is found, Exit Do leaves X at that case number. When no
                    ' case is active, X ends at 7. The automatic Y scaling below reads this X.
                    If bau.form1_Lastfall(X) = -1 Then

                        AACHA = " - X"
                        ' The letter is built here but not used in this stage; the legend and the
                        ' label are the fixed text "Tm [Nm]".
                        UTILITYStringReplace("X", Chr(X + 64), AACHA)

                        INDEX = -1

                        For INDEXN = 4 To 60

                            INDEX = INDEX + 1

                            ReDim Preserve CHART_X(INDEX)
                            ReDim Preserve CHART_Y(INDEX)

                            CHART_X(INDEX) = bau.form1_DXdia3(X, INDEXN)
                            CHART_Y(INDEX) = bau.form1_DYdia3(X, INDEXN)

                            ' The comparison uses >= against a maximum that starts at 0. For
                            ' example, values 5, 12, 9 leave CHART_YMAX(X) at 12, and all-negative
                            ' values leave it at 0.
                            If CHART_Y(INDEX) >= CHART_YMAX(X) Then
                                CHART_YMAX(X) = CSng(CHART_Y(INDEX))
                            End If

                        Next

                        ' The Tm curve goes into the "CC" series of the same case number.
                        CHA = "CC" & CStr(X)

                        'Kurvencharakteristik
                        Chart1.Series(CHA).BorderWidth = 2

                        Chart1.Series(CHA).Points.DataBindXY(CHART_X, CHART_Y)
                        ' The label "Tm [Nm]" is set on the last point, index 56, so it sits at
                        ' the right end of the curve.
                        Chart1.Series(CHA).LegendText = "Tm [Nm]"
                        Chart1.Series(CHA).IsVisibleInLegend = True

                        '#####################################################################################
                        'Label Text
                        Chart1.Series(CHA).Points(UBound(CHART_Y, 1)).Label = "Tm [Nm]"
                        '#####################################################################################

                        Exit Do

                    End If

                    X = X + 1

                Loop Until X > 6

            Catch ex As Exception
                ' Same error report as the Tf stage, with the tag of this stage in the title.
                UTILITY_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                UTILITY_Meldung = UDIALOG(0, 122) & Utility_NL
                UTILITY_Meldung = UTILITY_Meldung & ex.ToString
                UTILITY_Result = MessageBox.Show(Me, UTILITY_Meldung, UTILITY_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


            Utility_ErrPos = "04:ErgebnisBelegen_OpenAngle"

            'Lesen der Angaben des Registry am aktuellen Standort Y -> YDiaMin    VAL(wert) -> YDiaMin                                           
            CHA = ""
            ' UTILITYLeseVBREG writes the stored value into CHA. Because CHA is cleared first, an
            ' empty string afterwards means no value, and the default is used.
            UTILITYLeseVBREG("", "P0101", "YDiaMin", "", CHA)
            If CHA = "" Then
                YMIN = 0
            Else
                ' Val reads only the leading number, with a period as the decimal sign: "12.5"
                ' gives 12.5, and text without a leading number gives 0.
                YMIN = Val(CHA)
            End If

            'Lesen der Angaben des Registry am aktuellen Standort Y -> YDiaMax    VAL(wert) -> YDiaMax
            CHA = ""
            UTILITYLeseVBREG("", "P0101", "YDiaMax", "", CHA)
            ' With no stored YDiaMax, the Y maximum is computed from the Tm maxima instead.
            If CHA = "" Then

                ' CHA is always empty at this point, so this always sets "2", the factor applied
                ' to YMAX below.
                If Trim(CHA) = "" Then CHA = "2"

                ' XX becomes 6, the upper bound of CHART_YMAX, and is passed on to UTILITYMaxWert.
                XX = UBound(CHART_YMAX)

                INDEX = -1
                ' X still holds the case found in the Tm stage. The loop reads that case again and
                ' gives the same maximum as before. If no case was active, X is 7, the loop is
                ' skipped, and CHART_YMAX stays all zero.
                If X <= 6 Then
                For INDEXN = 4 To 60

                    INDEX = INDEX + 1

                    ReDim Preserve CHART_X(INDEX)
                    ReDim Preserve CHART_Y(INDEX)

                    CHART_X(INDEX) = bau.form1_DXdia3(X, INDEXN)
                    CHART_Y(INDEX) = bau.form1_DYdia3(X, INDEXN)

                    If CHART_Y(INDEX) >= CHART_YMAX(X) Then
                        CHART_YMAX(X) = CSng(CHART_Y(INDEX))
                    End If

                Next
                End If

                ' UTILITYMaxWert is called with CHART_YMAX and XX, and its result is read from
                ' ZX_POINTS. The two steps after it round that result to a multiple of 10 and then
                ' apply the factor: 37 gives Ceiling(37 / 10) * 10 = 40, and 40 * 2 = 80. Whole
                ' multiples of 10 stay (40 stays 40); 40.5 gives 50.
                Utility.UTILITYMaxWert(CHART_YMAX, XX, ZX_POINTS, AAGEB1)

                'Hochrechnen auf die Grundeinheit 10
                YMAX = Ceiling(ZX_POINTS / 10) * 10

                '23.02.2023 Einheitenumrechnung beachten 
                YMAX = CSng(YMAX * Val(CHA))

            Else
                ' A stored YDiaMax is used as it stands, without the rounding to 10 or the factor.
                YMAX = CSng(Val(CHA))
            End If

            ' The tag text differs from the other tags of this method and is kept as it stands.
            Utility_ErrPos = "07:ErgebnisBelegen"

            'Erstellung der Charakteristik der Kreuzchen usw. (vertikal)
            Chart1.ChartAreas(0).AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas(0).AxisY.MinorGrid.Enabled = False
            ' The Y axis starts at YMIN: 0 by default, or the stored YDiaMin.
            Chart1.ChartAreas(0).AxisY.Minimum = YMIN

            Chart1.ChartAreas(0).AxisY.Maximum = CDbl(YMAX)                     'geändert am 250621

            ' The interval gives ten major grid steps over the axis; a YMAX of 80 gives steps of
            ' 8.
            Chart1.ChartAreas(0).AxisY.Interval = YMAX / 10

            Utility_ErrPos = "05:ErgebnisBelegen_OpenAngle"

            'Lesen der Angaben des Registry am aktuellen Standort X -> XDiaMin    VAL(wert) -> XDiaMin                                           
            CHA = ""
            ' The X range defaults to 0 through 60 when XDiaMin or XDiaMax is not stored.
            UTILITYLeseVBREG("", "P0101", "XDiaMin", "", CHA)
            If CHA = "" Then
                XMIN = 0.0
            Else
                XMIN = CSng(Val(CHA))
            End If

            'Lesen der Angaben des Registry am aktuellen Standort X -> XDiaMax    VAL(wert) -> XDiaMax                                           
            CHA = ""
            UTILITYLeseVBREG("", "P0101", "XDiaMax", "", CHA)
            If CHA = "" Then
                XMAX = 60.0
            Else
                XMAX = CSng(Val(CHA))
            End If

            Utility_ErrPos = "06:ErgebnisBelegen_OpenAngle"

            'Skalierung in Kreuzkoordinate in X - Richtung  
            Chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = False
            Chart1.ChartAreas(0).AxisX.Minimum = XMIN                   'vorher auf Null Feste Angabe!
            Chart1.ChartAreas(0).AxisX.Maximum = XMAX
            ' The fixed interval of 5 gives twelve grid steps over the default range 0 to 60.
            Chart1.ChartAreas(0).AxisX.Interval = 5

            'Kreuzlinien für die X- und Y-Werte
            Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            ' Lets the user drag a selection range along both axes of Chart1.
            Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True

        Catch
        End Try

    End Sub


    '###############################################################################################################
    '#                                                                                                             #
    '#      Vorbereiten des FENSTER FUER DIE ANZEIGE DER Diagramme                                                 #
    '#                                                                                                             #
    '###############################################################################################################

    Private Sub ErgebnisBelegen_Zeta()

        ' The highest dia9 Y value, starting at 0; it becomes the automatic Y maximum of Chart2
        ' when YDiaMax1 is not stored.
        Dim extrema_dg7 As Double

        Dim INDEX As Integer : Dim INDEXN As Integer
        Dim CHA As String = "" : Dim AACHA As String
        Dim X As Integer
        Dim CHART_X() As Double
        Dim CHART_Y() As Double

        Dim YMIN As Single
        Dim YMAX As Single

        Dim XMIN As Single : Dim XMAX As Single

        Try

            Utility_ErrPos = "01:ErgebnisBelegen_Zeta"

            '##########################################################################################################
            'Sichtbarkeit der Diagramm-Panels
            PanelDiagramm_Zeta.Visible = True
            ' As in the open-angle method, the panels are shown, then DiagrammBelegen_Zeta runs
            ' before the series of Chart2 are filled by name.
            PanelDiagramm_Zeta1.Visible = True
            '##########################################################################################################

            'Kopfeinträge der Kurven in den Diagrammen               
            'Diagramm - hier sind vier Kurven möglich (zwei auf dem Bildschirm sichtbare) 
            'Kennung = "ErgebnisBelegen"

            DiagrammBelegen_Zeta("ErgebnisBelegen")

            '######################################################################################################
            '#                                                         DYdia7 -> DXdia7                           #
            '######################################################################################################
            Utility_ErrPos = "02:ErgebnisBelegen_Zeta"

            ' The dia7 stage plots only the first active case, because of the Exit Do below, as a
            ' black solid line with the legend "Zeta [-]".
            Try

                X = 1
                Do
                    If bau.form1_Lastfall(X) = -1 Then   'nur aktive Lastfälle auswerten

                        AACHA = "X"
                        UTILITYStringReplace("X", Chr(X + 64), AACHA)
                        INDEX = -1
                        ' Columns 4 to 60 give 57 points, as in the open-angle curves.
                        For INDEXN = 4 To 60
                            INDEX = INDEX + 1
                            ReDim Preserve CHART_X(INDEX)
                            ReDim Preserve CHART_Y(INDEX)
                            CHART_X(INDEX) = bau.form1_DXdia7(X, INDEXN)
                            CHART_Y(INDEX) = bau.form1_DYdia7(X, INDEXN)
                        Next INDEXN
                        CHA = "AA" & CStr(X)

                        'Kurvencharakteristik - Farbe, Dicke, Strichelung...
                        Chart2.Series(CHA).Color = Color.Black

                        'Kurvencharakteristik
                        Chart2.Series(CHA).BorderWidth = 2
                        Chart2.Series(CHA).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                        ' DataBindXY replaces any earlier points of the "AA" series.
                        Chart2.Series(CHA).Points.DataBindXY(CHART_X, CHART_Y)
                        Chart2.Series(CHA).LegendText = "Zeta [-]"
                        Chart2.Series(CHA).IsVisibleInLegend = True
                        If Trim(bau.form1_Lastfall_Bez(X)) <> "" Then AACHA = bau.form1_Lastfall_Bez(X)
                        Exit Do

                    End If
                    X = X + 1
                Loop Until X > 6

            Catch ex As Exception
                UTILITY_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                UTILITY_Meldung = UDIALOG(0, 122) & Utility_NL
                UTILITY_Meldung = UTILITY_Meldung & ex.ToString
                UTILITY_Result = MessageBox.Show(Me, UTILITY_Meldung, UTILITY_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            '######################################################################################################
            '#                                                        DYdia8 -> DXdia8                            #
            '######################################################################################################

            Utility_ErrPos = "03:ErgebnisBelegen_Zeta"

            ' The dia8 stage plots only the first active case, as a red dash-dot line in the "BB"
            ' series.
            Try

                X = 1
                Do
                    If bau.form1_Lastfall(X) = -1 Then   'nur aktive Lastfälle auswerten

                        AACHA = "X"
                        UTILITYStringReplace("X", Chr(X + 64), AACHA)
                        INDEX = -1
                        For INDEXN = 4 To 60
                            INDEX = INDEX + 1
                            ReDim Preserve CHART_X(INDEX)
                            ReDim Preserve CHART_Y(INDEX)

                            CHART_X(INDEX) = bau.form1_DXdia8(X, INDEXN)
                            CHART_Y(INDEX) = bau.form1_DYdia8(X, INDEXN)

                        Next INDEXN

                        ' The series name is "BB" plus the case number of the first active case.
                        CHA = "BB" & CStr(X)

                        'Kurvencharakteristik - Farbe, Dicke, Strichelung...
                        Chart2.Series(CHA).Color = Color.Red
                        'Kurvencharakteristik
                        Chart2.Series(CHA).BorderWidth = 2
                        Chart2.Series(CHA).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.DashDot
                        Chart2.Series(CHA).Points.DataBindXY(CHART_X, CHART_Y)
                        Chart2.Series(CHA).LegendText = "Abweichung"
                        Chart2.Series(CHA).IsVisibleInLegend = True
                        If Trim(bau.form1_Lastfall_Bez(X)) <> "" Then AACHA = bau.form1_Lastfall_Bez(X)
                        Exit Do

                    End If
                    X = X + 1
                Loop Until X > 6

            Catch ex As Exception
                UTILITY_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                UTILITY_Meldung = UDIALOG(0, 122) & Utility_NL
                UTILITY_Meldung = UTILITY_Meldung & ex.ToString
                UTILITY_Result = MessageBox.Show(Me, UTILITY_Meldung, UTILITY_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            '######################################################################################################
            '#                                                             DYdia9 -> DXdia9                       #
            '######################################################################################################
            Utility_ErrPos = "04:ErgebnisBelegen_Zeta"

            ' The dia9 stage plots only the first active case, as a red dashed line in the "DD"
            ' series.
            Try

                X = 1
                Do
                    If bau.form1_Lastfall(X) = -1 Then   'nur aktive Lastfälle auswerten

                        AACHA = "X"
                        UTILITYStringReplace("X", Chr(X + 64), AACHA)
                        INDEX = -1
                        ' Starting at column 10 gives 51 points, at index 0 to 50. The first ReDim
                        ' Preserve to index 0 cuts off the 57 elements left by the dia8 stage, so
                        ' only the 51 new pairs are bound.
                        For INDEXN = 10 To 60
                            INDEX = INDEX + 1
                            ReDim Preserve CHART_X(INDEX)
                            ReDim Preserve CHART_Y(INDEX)

                            CHART_X(INDEX) = bau.form1_DXdia9(X, INDEXN)
                            CHART_Y(INDEX) = bau.form1_DYdia9(X, INDEXN)
                            ' The running maximum is compared with >= against a start value of 0,
                            ' so a curve with only negative values leaves it at 0.
                            If CHART_Y(INDEX) >= extrema_dg7 Then
                                extrema_dg7 = CHART_Y(INDEX)
                            End If
                        Next INDEXN

                        ' The legend "Abweichung" is the same text as in the dia8 series, and the
                        ' two are told apart by dash style.
                        CHA = "DD" & CStr(X)

                        'Kurvencharakteristik - Farbe, Dicke, Strichelung...
                        Chart2.Series(CHA).Color = Color.Red

                        'Kurvencharakteristik
                        Chart2.Series(CHA).BorderWidth = 2
                        Chart2.Series(CHA).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

                        Chart2.Series(CHA).Points.DataBindXY(CHART_X, CHART_Y)
                        Chart2.Series(CHA).LegendText = "Abweichung"
                        Chart2.Series(CHA).IsVisibleInLegend = True
                        If Trim(bau.form1_Lastfall_Bez(X)) <> "" Then AACHA = bau.form1_Lastfall_Bez(X)
                        Exit Do

                    End If
                    X = X + 1
                Loop Until X > 6

            Catch ex As Exception
                UTILITY_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                UTILITY_Meldung = UDIALOG(0, 122) & Utility_NL
                UTILITY_Meldung = UTILITY_Meldung & ex.ToString
                UTILITY_Result = MessageBox.Show(Me, UTILITY_Meldung, UTILITY_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            '##########################################################################################################
            'Ermittlung des Maximumwertes im Tabellenblatt/Spaltenbereich
            '-> Spalte: 1-60      Tabellenblatt: 1-6 
            Utility_ErrPos = "05:ErgebnisBelegen_Zeta"

            ' AA collects the Tm maximum of each case at index 1 to 6.
            Dim AA(6) As Single

            Try

                X = 1
                Do
                    ' This stage has no Exit Do, so it runs for every active load case, not just
                    ' the first.
                    If bau.form1_Lastfall(X) = -1 Then   'nur aktive Lastfälle auswerten

                        AACHA = "X"
                        UTILITYStringReplace("X", Chr(X + 64), AACHA)
                        INDEX = -1
                        For INDEXN = 4 To 60
                            INDEX = INDEX + 1
                            ReDim Preserve CHART_X(INDEX)
                            ReDim Preserve CHART_Y(INDEX)
                            CHART_X(INDEX) = bau.form1_DXdia3(X, INDEXN)                 'Tm [Nm]
                            CHART_Y(INDEX) = bau.form1_DYdia3(X, INDEXN)
                            If CHART_Y(INDEX) >= AA(X) Then
                                AA(X) = CSng((CHART_Y(INDEX)))
                            End If

                        Next INDEXN

                        ' The series name is "CC" plus the case number, so each active case adds
                        ' its marker to its own series.
                        CHA = "CC" & CStr(X)

                        'Eintragen des Azisymetrischen Parameters (Kreis)
                        Chart2.Series(CHA).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        Chart2.Series(CHA).MarkerSize = 10
                        ' AddXY appends one point at (form1_alpha, form1_zeta_d0) and keeps any
                        ' points already in the series; a circle marker of size 10 shows it.
                        Chart2.Series(CHA).Points.AddXY(bau.form1_alpha(X), bau.form1_zeta_d0(X))

                        ' The series label becomes the case description if there is one, and
                        ' otherwise the case letter. Set on the series, the label applies to each
                        ' of its points.
                        If Trim(bau.form1_Lastfall_Bez(X)) <> "" Then AACHA = bau.form1_Lastfall_Bez(X)

                        'Label Text
                        Chart2.Series(CHA).Label = AACHA

                        'Label Rahmenfarbe
                        Chart2.Series(CHA).LabelBorderColor = Color.Black

                        'Label Hintergrundfarbe
                        Chart2.Series(CHA).LabelBackColor = Color.Beige
                    End If
                    X = X + 1
                Loop Until X > 6

            Catch ex As Exception
                ' An error here stops the marker stage for the remaining cases, and the axis setup
                ' still follows.
                UTILITY_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                UTILITY_Meldung = UDIALOG(0, 122) & Utility_NL
                UTILITY_Meldung = UTILITY_Meldung & ex.ToString
                UTILITY_Result = MessageBox.Show(Me, UTILITY_Meldung, UTILITY_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            '##########################################################################################################
            'Lesen der Angaben des Registry am aktuellen Standort Y -> YDiaMin1    VAL(wert) -> YDiaMin1                                           
            Utility_ErrPos = "06:ErgebnisBelegen_Zeta"

            CHA = ""
            UTILITYLeseVBREG("", "P0101", "YDiaMin1", "", CHA)
            ' A missing YDiaMin1 gives 0, and a stored value goes through Val.
            If CHA = "" Then
                YMIN = 0
            Else
                YMIN = CSng(Val(CHA))
            End If
            CHA = ""
            UTILITYLeseVBREG("", "P0101", "YDiaMax1", "", CHA)
            ' With no stored YDiaMax1, the maximum of the dia9 curve is lifted to a multiple of
            ' 10: 23 gives Ceiling(23 / 10) * 10 = 30.
            If CHA = "" Then
                'Hochrechnen auf die Grundeinheit 10
                extrema_dg7 = Ceiling(extrema_dg7 / 10) * 10
                ' The rounded maximum is used without any factor, unlike the ×2 applied on Chart1.
                YMAX = CSng(extrema_dg7)
            Else
                ' A stored YDiaMax1 is used as it stands.
                YMAX = CSng(Val(CHA))
            End If

            Utility_ErrPos = "07:ErgebnisBelegen_Zeta"

            'Erstellung der Charakteristik der Kreuzchen usw. (vertikal)
            Chart2.ChartAreas(0).AxisY.MajorGrid.Enabled = True
            Chart2.ChartAreas(0).AxisY.MinorGrid.Enabled = False
            Chart2.ChartAreas(0).AxisY.Minimum = YMIN
            Chart2.ChartAreas(0).AxisY.Maximum = CDbl(YMAX)
            ' Unlike Chart1, the Y interval is fixed at 5 whatever YMAX is; a YMAX of 30 gives six
            ' steps.
            Chart2.ChartAreas(0).AxisY.Interval = 5

            '##########################################################################################################
            Utility_ErrPos = "08:ErgebnisBelegen"

            'Lesen der Angaben des Registry am aktuellen Standort X -> XDiaMin1    VAL(wert) -> XDiaMin1                                           
            CHA = ""
            UTILITYLeseVBREG("", "P0101", "XDiaMin1", "", CHA)
            If CHA = "" Then
                ' The default X minimum is 10, not 0 as on Chart1.
                XMIN = 10
            Else
                XMIN = CSng(Val(CHA))
            End If

            'Lesen der Angaben des Registry am aktuellen Standort X -> XDiaMax1    VAL(wert) -> XDiaMax1                                           
            CHA = ""
            UTILITYLeseVBREG("", "P0101", "XDiaMax1", "", CHA)
            If CHA = "" Then
                ' The default X maximum is 60, as on Chart1.
                XMAX = 60
            Else
                XMAX = CSng(Val(CHA))
            End If

            Utility_ErrPos = "09:ErgebnisBelegen_Zeta"

            'Speziell für "P0101, Seite-/Diagr.14 - Zeta"
            'Skalierung in Kreuzkoordinate in X - Richtung  
            Chart2.ChartAreas(0).AxisX.MajorGrid.Enabled = True
            Chart2.ChartAreas(0).AxisX.MinorGrid.Enabled = False
            Chart2.ChartAreas(0).AxisX.Minimum = XMIN                   'vorher auf Null Feste Angabe!
            Chart2.ChartAreas(0).AxisX.Maximum = XMAX

            ' The fixed interval of 5 gives ten grid steps over the default range 10 to 60.
            Chart2.ChartAreas(0).AxisX.Interval = 5

            'Kreuzlinien für die X- und Y-Werte
            Chart2.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            ' Lets the user drag a selection range along both axes of Chart2.
            Chart2.ChartAreas(0).CursorY.IsUserSelectionEnabled = True

        Catch
        End Try

    End Sub

End Class
