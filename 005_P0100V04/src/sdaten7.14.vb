' Keeps the selected row of each result ListView in view when tabs change, builds the progress
' caption for each valve series, repaints the form when a checkbox is clicked, and clears a
' selection flag for data files last written before a fixed reference point. Every tab handler
' uses the same scroll step: jump to the last item, then back to the first selected item, with
' redraw suspended in between. Shared globals such as Utility_ErrPos and GlobalBufferV4.bau carry
' state between these routines and the rest of the program. ListViewItemComparer sorts ListView
' rows by the text of one column.
Imports System.Globalization
Imports System.IO
Imports System.Threading
Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form


    Private Sub TCSM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCSM.SelectedIndexChanged
        Dim lv As ListView
        Dim i As Integer = 0
        Dim cx As String = ""

        ' Utility_ErrPos is a shared position marker: "01" is written on entry and, where present,
        ' "99" on exit, so the last value shows how far the handler got.
        Utility_ErrPos = "01:TCSM_SelectedIndexChanged"
        ' SelectedTab is Nothing when no page is selected. The resulting exception is swallowed,
        ' cx stays empty and no branch below matches.
        Try
            cx = UCase(Trim(TCSM.SelectedTab.Name.ToString))
        Catch
        End Try

        ' Each tab page maps to one ListView. Only the first selected item is handled, because the
        ' loop exits after it.
        If cx = "SM_HAUBE_TP1" Then
            lv = LV_SM_C
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    ' Scrolling to the last item first and then back to item i makes the list
                    ' scroll upward, so the selected row ends up at the top of the visible area.
                    ' BeginUpdate and EndUpdate suppress the redraw of the intermediate jump.
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "SM_HAUBE_TP2" Then
            lv = LV_SM_B
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        End If
    End Sub


    Private Sub TCSAPI_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCSAPI.SelectedIndexChanged
        Dim lv As ListView
        Dim i As Integer = 0
        Dim cx As String = ""

        Utility_ErrPos = "01:TCSAPI_SelectedIndexChanged"
        Try
            cx = UCase(Trim(TCSAPI.SelectedTab.Name.ToString))
        Catch
        End Try

        ' Same mapping and scroll step as the TCSM handler, here across three pages.
        If cx = "SAPI_HAUBE_TP1" Then
            lv = LV_SAPI_O
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "SAPI_HAUBE_TP2" Then
            lv = LV_SAPI_C
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "SAPI_HAUBE_TP3" Then
            lv = LV_SAPI_B
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub TCSDIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCSDIN.SelectedIndexChanged
        Dim lv As ListView
        Dim i As Integer = 0
        Dim cx As String = ""

        Utility_ErrPos = "01:TCSDIN_SelectedIndexChanged"
        Try
            cx = UCase(Trim(TCSDIN.SelectedTab.Name.ToString))
        Catch
        End Try

        ' Same pattern for the three pages of this tab control.
        If cx = "SDIN_HAUBE_TP1" Then
            lv = LV_SDIN_O
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "SDIN_HAUBE_TP2" Then
            lv = LV_SDIN_C
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "SDIN_HAUBE_TP3" Then
            lv = LV_SDIN_B
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        End If

    End Sub


    Private Sub TCVSE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCVSE.SelectedIndexChanged
        Dim lv As ListView
        Dim i As Integer = 0
        Dim cx As String = ""

        Utility_ErrPos = "01:TCVSE_SelectedIndexChanged"
        Try
            cx = UCase(Trim(TCVSE.SelectedTab.Name.ToString))
        Catch
        End Try

        ' Five pages map to five lists. The fourth page uses the list suffixed 4 and the fifth the
        ' list suffixed 5.
        If cx = "VSE_HAUBE_TP1" Then
            lv = LV_VSE_0
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "VSE_HAUBE_TP2" Then
            lv = LV_VSE_1
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "VSE_HAUBE_TP3" Then
            lv = LV_VSE_2
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "VSE_HAUBE_TP4" Then
            lv = LV_VSE_4
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        ElseIf cx = "VSE_HAUBE_TP5" Then
            lv = LV_VSE_5
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub TCSEP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCSEP.SelectedIndexChanged
        Dim lv As ListView
        Dim i As Integer = 0
        Dim cx As String = ""

        Utility_ErrPos = "01:TCSEP_SelectedIndexChanged"
        Try
            cx = UCase(Trim(TCSEP.SelectedTab.Name.ToString))
        Catch
        End Try

        ' This control has one mapped page, so other pages leave every list unscrolled.
        If cx = "SEP_HAUBE_TP1" Then
            lv = LV_SEP_O
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub PBErgebnisINFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBErgebnisINFO.Click
        ' The panel toggles only when Utility_Diktator equals -1 (the numeric value of True) or
        ' Utility_WelvenorNetz is set. Otherwise the click does nothing.
        If Utility_Diktator = -1 Or Utility_WelvenorNetz Then
            If PanelInfo.Visible Then PanelInfo.Visible = False Else PanelInfo.Visible = True
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim lv As ListView = Nothing
        Dim i As Integer
        Dim z As Integer

        Utility_ErrPos = "01:TabControl1_SelectedIndexChanged"
        ' On every outer tab change, all thirteen lists are walked in turn and each one is
        ' scrolled to its first selected item. Lists with no selection are left as they are.
        For z = 1 To 13
            If z = 1 Then
                lv = LV_SM_C
            End If
            If z = 2 Then
                lv = LV_SM_B
            End If
            If z = 3 Then
                lv = LV_SAPI_O
            End If
            If z = 4 Then
                lv = LV_SAPI_C
            End If
            If z = 5 Then
                lv = LV_SAPI_B
            End If
            If z = 6 Then
                lv = LV_SDIN_O
            End If
            If z = 7 Then
                lv = LV_SDIN_C
            End If
            If z = 8 Then
                lv = LV_SDIN_B
            End If
            If z = 9 Then
                lv = LV_VSE_0
            End If
            If z = 10 Then
                lv = LV_VSE_1
            End If
            If z = 11 Then
                lv = LV_VSE_2
            End If
            If z = 12 Then
                lv = LV_VSE_4
            End If
            If z = 13 Then
                lv = LV_VSE_5
            End If

            ' Same last-then-selected scroll step as the inner tab handlers.
            For i = 0 To lv.Items.Count - 1
                If lv.Items(i).Selected = True Then
                    lv.BeginUpdate()
                    lv.EnsureVisible(lv.Items.Count - 1)
                    lv.EnsureVisible(i)
                    lv.EndUpdate()
                    Exit For
                End If
            Next
        Next z
        Utility_ErrPos = "99:TabControl1_SelectedIndexChanged"

    End Sub

    ''' <summary>
    ''' Writes "Ventilserie n von st , " plus an action label to clabelinfo1 and refreshes it at
    ''' once so the text appears during a long calculation. For example, woher "sapi", was "1" and
    ''' st = 4 give "Ventilserie 2 von 4 , Berechne : SAPI".
    ''' </summary>
    Public Sub AusgabeInfo(ByVal woher As String, ByVal was As String)
        Dim st As Integer
        Dim sv As String = ""
        Dim sp As String = ""
        Dim sp1 As String = ""
        Dim sp2 As String = ""

        Utility_ErrPos = "01:AusgabeInfo"
        ' Both inputs are upper-cased and trimmed, so the comparisons below ignore case and
        ' surrounding spaces. A Nothing argument throws here.
        woher = Trim(woher.ToUpper)
        was = Trim(was.ToUpper)

        ' The "##" format drops a zero, so st = 0 prints an empty count ("von  ,").
        st = AnzahlZuBerechneneSerien
        sp1 = "Berechne : "
        sp2 = "Belege : "

        If woher = "SM" Then
            sv = "Ventilserie 1 von " & Format(st, "##") & " , "
            ' "1" selects the "Berechne" label and "2" the "Belege" label. Any other value leaves
            ' only the series prefix, and an unknown woher leaves the label empty.
            If was = "1" Then sp = sp1 & woher
            If was = "2" Then sp = sp2 & woher
        End If
        If woher = "SAPI" Then
            sv = "Ventilserie 2 von " & Format(st, "##") & " , "
            If was = "1" Then sp = sp1 & woher
            If was = "2" Then sp = sp2 & woher
        End If
        If woher = "SDIN" Then
            sv = "Ventilserie 3 von " & Format(st, "##") & " , "
            If was = "1" Then sp = sp1 & woher
            If was = "2" Then sp = sp2 & woher
        End If
        If woher = "VSE" Then
            sv = "Ventilserie 4 von " & Format(st, "##") & " , "
            If was = "1" Then sp = sp1 & woher
            If was = "2" Then sp = sp2 & woher
        End If
        If woher = "SEP" Then
            sv = "Ventilserie 1 von " & Format(st, "##") & " , "
            If was = "1" Then sp = sp1 & woher
            If was = "2" Then sp = sp2 & woher
        End If

        ' The two parts are joined here and the label is repainted immediately rather than waiting
        ' for the message loop.
        sv = sv & sp
        clabelinfo1.Text = sv
        clabelinfo1.Refresh()

    End Sub
    ''' <summary>
    ''' Shared Click handler for the four checkboxes. The upper-cased name of the clicked box is
    ''' passed on to the routine that fills the form.
    ''' </summary>
    Private Sub CB1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                       CB1.Click, CB2.Click, CB4.Click, CB3.Click

        ' Returns immediately while NichtAusfuehren is set, so nothing is recalculated or
        ' refilled.
        If NichtAusfuehren Then Exit Sub
        Dim s As String = ""

        ' Late-bound access to Name through Object, so the sender must be a control that has a
        ' Name member.
        s = sender.name
        s = s.ToUpper

        ' At least one box must stay checked. If the user has just cleared the last one, CB1 is
        ' checked again.
        If Not (CB1.Checked Or CB2.Checked Or CB3.Checked Or CB4.Checked) Then CB1.Checked = True
        ' In "[SEP]" mode the SEP filler runs only for form1_iSortiment 15 or 16. Any other value
        ' leaves the form unchanged.
        If Utility_Diverses = "[SEP]" Then
            If (GlobalBufferV4.bau.form1_iSortiment = 15) Or (GlobalBufferV4.bau.form1_iSortiment = 16) Then
                FormMitWertenBelegenSEP(s)
            End If
        Else
            FormMitWertenBelegen(s)
        End If
    End Sub

    ''' <summary>
    ''' When the state is "calculated" (Berechnet = 2) and the current data file was last written
    ''' before the reference point, this clears form1_iVentilGewaehlt_OK and shows an information
    ''' message.
    ''' </summary>
    Private Sub Kontrolle_Berechnung_Aufheben_MaxiS()
        Dim vergleichsZeitpunkt As Date
        Dim au As Date
        Dim ci As CultureInfo
        Dim differenz As Long
        Utility_ErrPos = "01:Kontrolle_Berechnung_Aufheben_MaxiS"

        ' The caller's culture is saved and replaced with de-DE because the reference string uses
        ' day.month.year order, which CDate parses by the current culture. It is restored only at
        ' the end, so the timestamps in the message are also formatted in German style.
        ci = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")

        vergleichsZeitpunkt = CDate("24.09.2015")
        If GlobalBufferV4.bau.Berechnet = 2 Then
            If Trim(Utility_AktuelleDatendatei) <> "" Then
                au = File.GetLastWriteTime(Utility_AktuelleDatendatei)
                ' DateDiff returns reference-to-file hours. A file written three hours before the
                ' reference gives -3 and triggers the reset, while a file written at or after the
                ' reference gives 0 or more and is kept.
                differenz = DateDiff("h", vergleichsZeitpunkt, au)
                If differenz < 0 Then
                    GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = 0
                    Utility_Titel = UDIALOG(0, 1)
                    ' The message text comes from MDIALOG(8, 109) and is followed by both
                    ' timestamps, so the user can see why the selection was reset.
                    Utility_Meldung = MDIALOG(8, 109) & Utility_NL & "(" & au & " < " & vergleichsZeitpunkt & ")"
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                End If
            End If
        End If
        Utility_ErrPos = "99:Kontrolle_Berechnung_Aufheben_MaxiS"
        Thread.CurrentThread.CurrentCulture = ci
    End Sub
    ''' <summary>
    ''' Same check as the MaxiS version with its own reference point. Only the constant and the
    ''' error-position tags differ.
    ''' </summary>
    Private Sub Kontrolle_Berechnung_Aufheben_SEP()
        Dim vergleichsZeitpunkt As Date
        Dim au As Date
        Dim ci As CultureInfo
        Dim differenz As Long
        Utility_ErrPos = "01:Kontrolle_Berechnung_Aufheben_SEP"

        ci = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")

        ' Parsed under the de-DE culture set just above.
        vergleichsZeitpunkt = CDate("07.05.2014")
        If GlobalBufferV4.bau.Berechnet = 2 Then
            If Trim(Utility_AktuelleDatendatei) <> "" Then
                au = File.GetLastWriteTime(Utility_AktuelleDatendatei)
                ' A negative hour difference means the file predates the reference point, and the
                ' selection flag is then cleared.
                differenz = DateDiff("h", vergleichsZeitpunkt, au)
                If differenz < 0 Then
                    GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = 0
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = MDIALOG(8, 109) & Utility_NL & "(" & au & " < " & vergleichsZeitpunkt & ")"
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                End If
            End If
        End If
        Utility_ErrPos = "99:Kontrolle_Berechnung_Aufheben_SEP"
        Thread.CurrentThread.CurrentCulture = ci
    End Sub

    ''' <summary>
    ''' Orders ListViewItems ascending by the text of one subitem column using String.Compare, which
    ''' is culture-sensitive and case-sensitive. Numbers are compared as text, so "10" sorts before
    ''' "9".
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer

        ''' <summary>
        ''' Zero-based subitem index. Index 0 is the item's own text.
        ''' </summary>
        Private col As Integer

        Public Sub New()
            col = 0
        End Sub

        Public Sub New(ByVal column As Integer)
            col = column
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' Both arguments must be ListViewItems with more than col subitems. Otherwise the cast
            ' or the SubItems lookup throws.
            Return String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
        End Function
    End Class

End Class
