Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class START
    Inherits System.Windows.Forms.Form

    '---- Ergebnisse löschen: die Berechnung muss wiederholt werden (Berechnen, Schritt 01)
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        ' Utility_ErrPos is set to a "step:method" marker before each stage, so it always names
        ' the stage currently running.
        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper() : aktion = aktion.ToUpper()
        ' Berechnet is set to 1 and BerechnetOK is emptied, which puts bau into the
        ' not-yet-calculated state that the header describes.
        bau.Berechnet = 1 : bau.BerechnetOK = ""
        StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        ' Any cleared result also flags the module as unsaved and shows "T". ToolStripLOAD_Click
        ' sets the flag back to False and the panel to "F" after a successful load.
        Utility_MussModulGespeichertWerden = True : StatusBarPanelSpeicherstatus.Text = "T"

        Utility_ErrPos = "02:ErgebnisClear"
        RTB1.Clear()
        ' Result slots 15, 18 and 19 get 3.0E+33F. ErgebnisWert treats this value as "no value"
        ' and prints it as "-/-". The three WertAufbereiten1 calls then refresh Text6_15, Text6_18
        ' and Text6_19 from these slots.
        bau.form1_werte6(15) = 3.0E+33F : bau.form1_werte6(18) = 3.0E+33F : bau.form1_werte6(19) = 3.0E+33F
        WertAufbereiten1(bau.form1_werte6(15), efelder6(15), Text6_15, 0)
        WertAufbereiten1(bau.form1_werte6(18), efelder6(18), Text6_18, 0)
        WertAufbereiten1(bau.form1_werte6(19), efelder6(19), Text6_19, 0)
        ' Both panels of each diagram are hidden. The DiagrammBelegen calls below then empty every
        ' series and reset the axis titles, so no old curve survives a change.
        PanelDiagramm_OpenAngle.Visible = False : PanelDiagramm_OpenAngle1.Visible = False
        PanelDiagramm_Zeta.Visible = False : PanelDiagramm_Zeta1.Visible = False
        DiagrammBelegen_OpenAngle("ErgebnisClear")
        DiagrammBelegen_Zeta("ErgebnisClear")

    End Sub

    '---- Ergebnistext je aktivem Lastfall in RTB1, Diagramme bei der Berechnung mit Diagrammen
    Private Sub ErgebnisBelegen(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Dim i As Integer
        Dim t As String

        Utility_ErrPos = "01:ErgebnisBelegen"
        Woher = Woher.ToUpper() : aktion = aktion.ToUpper()
        ' The box is made writable only while the text is appended. It is set back to read-only at
        ' the end of this method.
        RTB1.Clear() : RTB1.ReadOnly = False

        ' The loop covers load cases 1 to 6. Only cases whose form1_Lastfall entry is -1 produce a
        ' block; all other values are skipped silently.
        For i = 1 To 6
            If bau.form1_Lastfall(i) = -1 Then
                Utility_ErrPos = "02:ErgebnisBelegen"
                ' Chr(i + 64) turns the index into the case letter: i = 1 gives Chr(65) = "A", and
                ' i = 6 gives "F".
                t = MDIALOG(1, 297) & Chr(i + 64)
                ' The case description is added after " - " only when it is not blank after
                ' trimming.
                If Trim(bau.form1_Lastfall_Bez(i)) <> "" Then t = t & " - " & Trim(bau.form1_Lastfall_Bez(i))
                RTB1.AppendText(t & vbLf)
                ' form1_dn and form1_d0 are not indexed by i, so every block repeats the same two
                ' diameters.
                RTB1.AppendText(MDIALOG(1, 298) & ErgebnisWert(bau.form1_dn, "0", "mm") & vbLf)
                RTB1.AppendText(MDIALOG(1, 299) & ErgebnisWert(bau.form1_d0, "0", "mm") & vbLf)
                ' Medium kinds 1, 2 and 4 each select their own text. Any other value, such as 0
                ' or 3, falls through to text 328.
                Select Case bau.form1_medium_art(i)
                    Case 1 : RTB1.AppendText(MDIALOG(1, 302) & vbLf)
                    Case 2 : RTB1.AppendText(MDIALOG(1, 300) & vbLf)
                    Case 4 : RTB1.AppendText(MDIALOG(1, 301) & vbLf)
                    Case Else : RTB1.AppendText(MDIALOG(1, 328) & vbLf)
                End Select
                ' Each value goes through ErgebnisWert, so an unset 3.0E+33F shows as "-/-"
                ' instead of a huge number.
                RTB1.AppendText(MDIALOG(1, 303) & ErgebnisWert(bau.form1_dichte(i), "0.000", "kg/m³") & vbLf)
                RTB1.AppendText(MDIALOG(1, 304) & ErgebnisWert(bau.form1_alpha(i), "0.0", "°") & vbLf)
                RTB1.AppendText(MDIALOG(1, 305) & ErgebnisWert(bau.form1_pv(i), "0.0000", "bar") & vbLf)
                RTB1.AppendText(MDIALOG(1, 306) & ErgebnisWert(bau.form1_v_dn(i), "0.00", "m/s") & vbLf)
                RTB1.AppendText(MDIALOG(1, 307) & ErgebnisWert(bau.form1_v_d0(i), "0.00", "m/s") & vbLf)
                RTB1.AppendText(MDIALOG(1, 308) & ErgebnisWert(bau.form1_zeta_dn(i), "0.000", "") & vbLf)
                RTB1.AppendText(MDIALOG(1, 309) & ErgebnisWert(bau.form1_zeta_d0(i), "0.000", "") & vbLf)
                ' The mass-flow and percentage lines appear only when form1_NachPetkovic is not 0.
                If bau.form1_NachPetkovic <> 0 Then
                    RTB1.AppendText(MDIALOG(1, 327) & ErgebnisWert(bau.form1_m10Grad(i), "0.000", "kg/s") & vbLf)
                    RTB1.AppendText(MDIALOG(1, 329) & ErgebnisWert(bau.form1_zeta_d0_prozent(i), "0.0", "%") & vbLf)
                End If
                '---- Hinweise zum Öffnungswinkel
                If bau.form1_alpha(i) <> 3.0E+33F Then
                    ' The hints are added only when the angle has a real value. An angle of 60 or
                    ' more adds texts 51 and 52, and an angle below 10 adds texts 330 to 332. For
                    ' example, 45 falls between the two and adds nothing.
                    If bau.form1_alpha(i) >= 60 Then
                        RTB1.AppendText(MDIALOG(1, 51) & vbLf & MDIALOG(1, 52) & vbLf)
                    ElseIf bau.form1_alpha(i) < 10 Then
                        RTB1.AppendText(MDIALOG(1, 330) & vbLf & MDIALOG(1, 331) & vbLf & MDIALOG(1, 332) & vbLf)
                    End If
                End If
                ' An empty line separates the block of one load case from the next.
                RTB1.AppendText(vbLf)
            End If
        Next i

        Utility_ErrPos = "03:ErgebnisBelegen"
        ' VB's And evaluates both tests. The diagram series are filled only when
        ' form1_NachPetkovic is not 0 and form1_MitDiagramm is anything other than 1.
        If bau.form1_NachPetkovic <> 0 And bau.form1_MitDiagramm <> 1 Then
            ErgebnisBelegen_OpenAngle()
            ErgebnisBelegen_Zeta()
        End If

        Utility_ErrPos = "99:ErgebnisBelegen"
        ' The box becomes read-only again, and the caret moves to the start and is scrolled into
        ' view, so the first load case is shown.
        RTB1.ReadOnly = True : RTB1.SelectionStart = 0 : RTB1.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' The value is formatted with the mask and any "." is replaced by Utility_sdecimal, then a
    ''' space and the unit are added. For example, if 2.5 with mask "0.0" formats as "2.5" and
    ''' Utility_sdecimal is ",", the unit "m/s" gives "2,5 m/s". An empty unit leaves a trailing
    ''' space.
    ''' </summary>
    Private Function ErgebnisWert(ByVal wert As Single, ByVal Maske As String, ByVal Einheit As String) As String
        If wert = 3.0E+33F Then Return "-/-"
        Return Replace(Format(wert, Maske), ".", Utility_sdecimal) & " " & Einheit
    End Function

    '---- Grösse und Lage des Formulars (wie die anderen Module: höchstens 1024 x 768, mittig)
    Private Sub FormPosition()

        ' On Error Resume Next lets a failing step be skipped while the remaining sizing and
        ' placement still run.
        On Error Resume Next
        Dim prc As Rectangle, prcSize As System.Drawing.Size

        Utility_ErrPos = "01:FormPosition"
        TabControl1.SelectedIndex = 0
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        ' The size is capped at 1024 x 768 but never exceeds the work area. A 1920 x 1040 area
        ' gives 1024 x 768, and an 800 x 600 area gives 800 x 600.
        prcSize.Width = Math.Min(1024, Utility_Arbeitsflaeche.Width)
        prcSize.Height = Math.Min(768, Utility_Arbeitsflaeche.Height)
        Me.MaximumSize = prcSize : Me.Size = prcSize
        ' The form is centred in the work area: (1920 - 1024) / 2 = 448 and (1040 - 768) / 2 =
        ' 136. The Double result of "/" is rounded when it is stored in the Integer field.
        prc.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
        prc.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2
        ' The bounds ask for the whole work area, but the MaximumSize set above keeps the form at
        ' prcSize.
        prc.Width = Utility_Arbeitsflaeche.Width : prc.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = prc
        ' AutoScroll lets content larger than the capped size be scrolled.
        Me.AutoScroll = True
        UTILITYSchreibe_FormGroesse(Me)

    End Sub

    ''' <summary>
    ''' Only "EXIT" does anything. It closes the form, and it ends the whole application as well
    ''' when Utility_abbruch is set.
    ''' </summary>
    Private Sub Schaltknoepfe(ByVal welcher As String)

        If welcher = "EXIT" Then
            Me.Close()
            If Utility_abbruch Then
                Application.Exit()
            End If
        End If

    End Sub

    '---- gewählte Berechnungsmethode (RB0 = 0, RB1 = 1) in den Bauteilbuffer
    Private Sub BerechnungsMethode()
        ' If neither radio button is checked, form1_Berechnungsmethode keeps its previous value.
        If RB0.Checked = True Then
            bau.form1_Berechnungsmethode = 0
        ElseIf RB1.Checked = True Then
            bau.form1_Berechnungsmethode = 1
        End If
    End Sub

    '---- Lastfall A..F (CB_A..CB_F): Eingabefelder des Lastfalls frei bzw. gesperrt
    Private Sub LastfallVerwalten(ByVal CB As CheckBox, ByVal Aktiv As Boolean)
        ' The fourth character of the check box name is the case letter: "CB_C" gives "C".
        ' Controls.Find then searches all nested containers for TextC_bez, TextC_pb, TextC_tb and
        ' TextC_qm, so the check boxes must keep the CB_x naming.
        Dim Buchstabe As String = Mid(CB.Name, 4, 1)
        For Each Feld As String In New String() {"_bez", "_pb", "_tb", "_qm"}
            For Each C As Control In Me.Controls.Find("Text" & Buchstabe & Feld, True)
                C.Enabled = Aktiv
            Next
        Next
    End Sub

    '---- Abmessungen und Gewichte der gewählten Klappe in die Felder der Serie
    Private Sub InfosAktualiesieren(ByVal Serie As String)
        ' Abmessungen and weights come from KlappenAbmessungGewicht. Both callers in this class
        ' pass "LB1".
        Utility_ErrPos = "01:InfosAktualiesieren"
        KlappenAbmessungGewicht(Serie)
    End Sub

    '---- LB1: die Nennweiten der Klappentabelle zur gewählten Serie und zum Anschluss,
    '---- je Eintrag DN (Spalte 1), d0 (Spalte 15) und "|" Zeilenindex (form1_dnpos)
    Private Sub MoeglicheKlappenDN_Fuer_LB1()

        Dim Tabelle() As String = Nothing
        Dim Anschluss As String
        Dim i As Integer

        Utility_ErrPos = "01:MoeglicheKlappenDN_Fuer_LB1"
        ' Series 1, 2 and 3 each read their own connection field. Any other series value uses
        ' form1_GewaehlterAnschluss802.
        Select Case bau.form1_GewaehlteSerie
            Case 1 : Anschluss = bau.form1_GewaehlterAnschluss803neu
            Case 2 : Anschluss = bau.form1_GewaehlterAnschluss803alt
            Case 3 : Anschluss = bau.form1_GewaehlterAnschluss801
            Case Else : Anschluss = bau.form1_GewaehlterAnschluss802
        End Select
        ' Series 1 and 2 share the 803 tables. Connection "D" selects set 1, "A" selects set 2,
        ' and anything else selects set 0. The same rule applies to the 801 and 802 tables.
        If bau.form1_GewaehlteSerie = 1 Or bau.form1_GewaehlteSerie = 2 Then
            If Anschluss = "D" Then Tabelle = Typ803bauformen1 Else If Anschluss = "A" Then Tabelle = Typ803bauformen2 Else Tabelle = Typ803bauformen0
        ElseIf bau.form1_GewaehlteSerie = 3 Then
            If Anschluss = "D" Then Tabelle = Typ801bauformen1 Else If Anschluss = "A" Then Tabelle = Typ801bauformen2 Else Tabelle = Typ801bauformen0
        Else
            If Anschluss = "D" Then Tabelle = Typ802bauformen1 Else If Anschluss = "A" Then Tabelle = Typ802bauformen2 Else Tabelle = Typ802bauformen0
        End If

        Utility_ErrPos = "02:MoeglicheKlappenDN_Fuer_LB1"
        LB1.Items.Clear()
        ' If no table was found, LB1 stays empty and nothing is selected.
        If Tabelle Is Nothing Then Exit Sub
        For i = 0 To UBound(Tabelle)
            ' Characters 1 to 7 of the row are trimmed and padded or cut to 14 characters, and
            ' characters 9 to 15 to 5 characters, followed by "|" and the row index. For example,
            ' row 2 with "  100  " and "  95   " gives "100" plus 11 spaces, "95" plus 3 spaces,
            ' and "|2".
            LB1.Items.Add(Mid(Trim(Mid(Tabelle(i), 1, 7)) & Space(14), 1, 14) & Mid(Trim(Mid(Tabelle(i), 9, 7)) & Space(5), 1, 5) & "|" & i)
        Next i
        If LB1.Items.Count > 0 Then
            ' The stored form1_dnpos is restored when it lies inside the list, otherwise the first
            ' entry is selected. Setting SelectedIndex raises LB1_SelectedIndexChanged, which
            ' returns early when the index equals form1_dnpos.
            If bau.form1_dnpos >= 0 And bau.form1_dnpos < LB1.Items.Count Then
                LB1.SelectedIndex = bau.form1_dnpos
            Else
                LB1.SelectedIndex = 0
            End If
        End If

    End Sub

    '---- Diagramm Öffnungswinkel (Chart1): Kurven AA1..AA6 (Tf je Lastfall) und CC1..CC6 (Tm)
    Private Sub DiagrammVorbereiten_OpenAngle(ByVal woher As String)
        Utility_ErrPos = "01:DiagrammVorbereiten_OpenAngle"
        DiagrammVorbereiten(Chart1, New String() {"AA", "CC"}, "")
    End Sub

    '---- Diagramm Zeta (Chart2): AA (Zeta), BB/DD (Abweichung), CC (Punkt je Lastfall)
    Private Sub DiagrammVorbereiten_Zeta(ByVal woher As String)
        Utility_ErrPos = "01:DiagrammVorbereiten_Zeta"
        DiagrammVorbereiten(Chart2, New String() {"AA", "BB", "CC", "DD"}, "CC")
    End Sub

    ''' <summary>
    ''' All series are removed, and a chart area is added only if none exists. Each prefix then gets
    ''' six series named prefix plus 1 to 6, so Chart2 ends up with AA1 to DD6, 24 in all. Series
    ''' whose prefix equals Punkte are drawn as points and all others as lines; "" matches no
    ''' prefix, so Chart1 has only lines.
    ''' </summary>
    Private Sub DiagrammVorbereiten(ByVal C As Chart, ByVal Kurven() As String, ByVal Punkte As String)
        Dim S As Series
        C.Series.Clear()
        If C.ChartAreas.Count = 0 Then C.ChartAreas.Add(New ChartArea("ChartArea1"))
        For Each K As String In Kurven
            For X As Integer = 1 To 6
                S = New Series(K & CStr(X))
                S.ChartType = If(K = Punkte, SeriesChartType.Point, SeriesChartType.Line)
                S.IsVisibleInLegend = False
                C.Series.Add(S)
            Next X
        Next K
    End Sub

    '---- Kurven leeren und Achsen beschriften, bevor ErgebnisBelegen_OpenAngle/_Zeta sie füllt
    Private Sub DiagrammBelegen_OpenAngle(ByVal Kennung As String)
        Utility_ErrPos = "01:DiagrammBelegen_OpenAngle"
        DiagrammBelegen(Chart1, "Tf, Tm [Nm]")
    End Sub

    Private Sub DiagrammBelegen_Zeta(ByVal Kennung As String)
        Utility_ErrPos = "01:DiagrammBelegen_Zeta"
        DiagrammBelegen(Chart2, "Zeta [-]")
    End Sub

    ''' <summary>
    ''' Every series loses its points and label and is hidden in the legend. The X title reuses the
    ''' opening-angle text 304 from the result box, with colons removed and " [°]" added.
    ''' ChartAreas(0) must exist, which DiagrammVorbereiten guarantees.
    ''' </summary>
    Private Sub DiagrammBelegen(ByVal C As Chart, ByVal TitelY As String)
        For Each S As Series In C.Series
            S.Points.Clear()
            S.IsVisibleInLegend = False
            S.Label = ""
        Next
        C.ChartAreas(0).AxisX.Title = MDIALOG(1, 304).Replace(":", "").Trim() & " [°]"
        C.ChartAreas(0).AxisY.Title = TitelY
    End Sub

End Class
