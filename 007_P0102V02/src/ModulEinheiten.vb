' Shows every unit of one group in a list view so the user can pick a replacement unit. On load,
' FormMitWertenBelegen reads the group, unit and value from labels, fills the list box LB1 through
' Einheiten, then walks its items to build one LV1 row per item with a name, a converted value and
' a remark. Selecting a row in LV1 selects the same index in LB1, whose handler copies the item
' text into LabelGewaehlt. The OK button or a double-click stores that text under NeueEinheit and
' closes the form. NichtAusfuehren keeps both selection handlers idle until loading is done.
Option Strict Off
Option Explicit On

Imports DatenLibrary

Public Class ModulEinheiten
    ''' <summary>
    ''' True while the controls are filled, so that the selections FormMitWertenBelegen makes do not
    ''' run the SelectedIndexChanged handlers; Load clears it only after filling and positioning.
    ''' </summary>
    Dim NichtAusfuehren As Boolean = True

    Private Sub Moduleinheiten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Utility_ErrPos is a shared marker string that is updated before each step, so it always
        ' names the last step that was reached.
        Utility_ErrPos = "01:START"
        Cursor.Current = Cursors.WaitCursor

        NichtAusfuehren = True

        ' SET TEXT PROPERTIES *********************************************************************************************************************************
        Utility_ErrPos = "02:START"
        Me.Text = UDIALOG(16, 0) ' Einheiten
        LV1.Columns(0).Text = UDIALOG(16, 2) ' Einheit
        LV1.Columns(1).Text = UDIALOG(16, 4) ' Wert
        LV1.Columns(2).Text = UDIALOG(16, 3) ' Bemerkung
        Label1.Text = UDIALOG(16, 5) ' durch einen Doppelklick...

        Utility_ErrPos = "03:START"
        ToolBarButton1.ToolTipText = UDIALOG(16, 1) ' OK

        ' LADE DATEN AUS DEN EINHEITENDATEIEN
        Utility_ErrPos = "04:START"
        If FormMitWertenBelegen("LOAD") = False Then

        End If

        Utility_ErrPos = "05:START"
        ' Size and position are set after filling, just before the handlers are enabled.
        FormPosition()

        Utility_ErrPos = "06:START"
        NichtAusfuehren = False

        TopMost = True
        LV1.Focus()


        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim Button As Integer

        Button = ToolBar1.Buttons.IndexOf(e.Button)

        Select Case Button
            Case 0 ' Beenden
                ' die gewählte Einheit zwischenspeichern
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", LabelGewaehlt.Text)

                Me.Close()
                Me.Dispose()
        End Select
    End Sub

    Private Sub ModulEinheiten_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
    End Sub
    Private Sub ModulEinheiten_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub

    Private Sub FormPosition()
        Dim FormGroesse As System.Drawing.Size
        Dim ObenLinks As System.Drawing.Rectangle

        On Error Resume Next

        ' FORMPOSITION ********************************************************************************************************************************
        Utility_ErrPos = "01:FormPosition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.AutoScroll = False
        ' DEFINIERE DIALOG GRÖSSE UND VERSCHIEBEN
        If Utility_Arbeitsflaeche.Width > 440 Then
            FormGroesse.Width = 440
        Else
            FormGroesse.Width = Utility_Arbeitsflaeche.Width
        End If
        If Utility_Arbeitsflaeche.Height > 300 Then
            FormGroesse.Height = 300
        Else
            FormGroesse.Height = Utility_Arbeitsflaeche.Height
        End If

        ' MaximumSize caps the form, so setting DesktopBounds below with the full work area size
        ' still leaves it at most 440 by 300.
        Me.MaximumSize = FormGroesse
        Me.Size = FormGroesse
        ' DEFINIERE DIALOG POSITION
        ObenLinks.X = CInt((Utility_Arbeitsflaeche.Width - Me.Width) / 2)
        ObenLinks.Y = CInt((Utility_Arbeitsflaeche.Height - Me.Height) / 2)
        ObenLinks.Width = Utility_Arbeitsflaeche.Width
        ObenLinks.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = ObenLinks
        ' FORMPOSITION ********************************************************************************************************************************

    End Sub

    Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim Bezeichnung As String
        Dim Index As Integer
        Dim akt_Gruppe As Integer
        Dim akt_Einheit As Integer
        Dim neu_Einheit As Integer
        Dim MarkierterIndex As Integer
        Dim sIndex As Integer
        Dim Wert As Single
        Dim temp_Einheit As Object
        On Error Resume Next

        ' INITIALISIEREN
        FormMitWertenBelegen = False
        ' Lesen des Texts aus dem Label, um Alt-Gruppe und Alt-Einheit mit denselben Wert zu belegen, wie die neu zu bestimmende 
        akt_Gruppe = CInt(LabelGruppe.Text)
        akt_Einheit = CInt(LabelEinheit.Text)
        neu_Einheit = akt_Einheit
        ' temp_Einheit keeps the label's unit, so every row below is converted from that same
        ' source unit while neu_Einheit changes per row.
        temp_Einheit = neu_Einheit
        Wert = CSng(LabelWert.Text)

        ' LADE DIE LISTBOX MIT ALLEN EINHEITEN ZU Gruppe
        Call Einheiten.UnitListboxBelegen(Me.LB1, Utility_Sprache, akt_Gruppe)
        ' MARKIERE DEN AKTUELLEN WERT AUS DEN EINHEITENDATEIEN
        Call Einheiten.UnitListboxMarkieren(Me.LB1, akt_Einheit)
        ' LESE DEREN TEXT
        Bezeichnung = Me.LB1.SelectedItem.ToString
        LabelGewaehlt.Text = Bezeichnung
        ' This remembers the marked item, because the loop below moves the selection through every
        ' item and must restore it afterwards.
        MarkierterIndex = Me.LB1.SelectedIndex

        For Index = 0 To LB1.Items.Count - 1
            ' Each item is selected only so that SelectedItem can return its text;
            ' UnitBestimmenIndex then puts that item's unit number into neu_Einheit.
            LB1.SelectedIndex = Index
            Bezeichnung = LB1.SelectedItem.ToString
            Einheiten.UnitBestimmenIndex(Bezeichnung, neu_Einheit)
            Einheiten.UnitBestimmenText(Utility_Sprache, akt_Gruppe, neu_Einheit, Einheiten.UNITText, Einheiten.UNITBemerkung)

            ' LISTVIEW1 (1. SPALTE) BELEGEN
            ' =============================
            sIndex = InStr(Bezeichnung, "[[")
            ' This keeps the text before "[[". For example, "Meter [[x]]" gives sIndex 7 and
            ' Mid(…,1,6) gives "Meter". Without "[[", Mid fails and the assignment is skipped, so
            ' the full text stays.
            Bezeichnung = Trim(Mid(Bezeichnung, 1, sIndex - 1))
            LV1.Items.Add(Bezeichnung)

            ' LISTVIEW1 (2. SPALTE) BELEGEN
            ' =============================
            If Trim(LabelWert.Text) = "" Then
                LV1.Items.Item(Index).SubItems.Add("")
            Else

                Einheiten.UNITWert = Wert
                Einheiten.UNITGruppe = akt_Gruppe
                Einheiten.UNITEinheitNeu = neu_Einheit
                Einheiten.UNITEinheit = temp_Einheit

                ' This converts Wert from the label's unit into the row's unit, giving
                ' UNITErgebnis. UnitAufbereiten then formats that result into UNITra using the
                ' decimal setting.
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                ' der Wert 0 hat hier keine Bedeutung, da er später benutzt wird
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility_sdecimal, Einheiten.UNITra, 0)
                UTILITYFestFormat("F10.00", Einheiten.UNITra)
                LV1.Items.Item(Index).SubItems.Add(Einheiten.UNITra)  ' ra ist das Ergebnis der Umrechnung

            End If

            ' LISTVIEW1 (3. SPALTE) BELEGEN
            ' =============================
            If Trim(Einheiten.UNITBemerkung) <> "" Then
                LV1.Items.Item(Index).SubItems.Add(Einheiten.UNITBemerkung)
                LB2.Items.Add(Einheiten.UNITBemerkung)
            Else
                LV1.Items.Item(Index).SubItems.Add("-")
                LB2.Items.Add("-")
            End If

        Next Index

        ' ANZEIGE DER VERSCHIEDENEN EINHEIT
        ' =================================
        ' Listbox SELEKTIEREN
        LB1.SelectedIndex = MarkierterIndex
        ' ListView SELEKTIEREN
        LV1.Items.Item(MarkierterIndex).Selected = True
        ' ANZEIGE DER VERSCHIEDENEN EINHEIT

        FormMitWertenBelegen = True

    End Function

    Private Sub LB1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LB1.SelectedIndexChanged
        Dim Text As String

        On Error Resume Next
        If NichtAusfuehren = True Then Exit Sub

        Text = CType(sender.SelectedItem.ToString, String)
        LabelGewaehlt.Text = Text
    End Sub

    Private Sub LV1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV1.SelectedIndexChanged
        Dim Index As Integer
        Dim Temp As Integer

        On Error Resume Next
        If NichtAusfuehren = True Then Exit Sub

        ' LISTBOX SELEKTIEREN
        Temp = -1
        ' The loop takes the first selected row. Temp stays -1 when the selection has just been
        ' cleared, and LB1 is then left unchanged.
        For Index = 0 To LV1.Items.Count - 1
            If LV1.Items.Item(Index).Selected = True Then
                Temp = Index
                Exit For
            End If
        Next Index
        If Temp = -1 Then Exit Sub
        ' LV1 rows and LB1 items share their indexes because the loading loop adds one row per
        ' item in order. Setting LB1 here fires its handler, which updates LabelGewaehlt.
        LB1.SelectedIndex = Temp
    End Sub

    Private Sub LV1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV1.DoubleClick
        ' die gewählte Einheit zwischenspeichern
        ' dies wirkt wie ein OK oder ein Beenden - Button


        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", LabelGewaehlt.Text)


        Me.Close()
        Me.Dispose()

    End Sub

End Class
