''' <summary>
''' A selection dialog that lists the units of one group and stores the one the user picks. Load
''' fills the captions from UDIALOG, then FormMitWertenBelegen fills LB1 for the group in
''' LabelGruppe, marks the unit in LabelEinheit, and mirrors every LB1 entry into LV1 (name and
''' remark) and LB2 (remark). NichtAusfuehren keeps both selection handlers silent until all lists
''' are filled. Selecting an LV1 row selects the same row in LB1, whose handler copies the entry
''' into LabelGewaehlt. Toolbar button 0 or a double-click stores that text as "NeueEinheit" and
''' sets DialogResult OK, the only result that lets the dialog close.
''' </summary>
Public Class ModulEinheiten
   ''' <summary>
   ''' Starts True so SelectedIndexChanged events raised while the lists are built are ignored; Load
   ''' sets it False only as its last setup step.
   ''' </summary>
   Private NichtAusfuehren As Boolean = True

   Private Sub Moduleinheiten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Utility_ErrPos = "01:START"
      Cursor.Current = Cursors.WaitCursor                                             'MDI-Explorer
      NichtAusfuehren = True

      Utility_ErrPos = "02:START"
      Me.Text = UDIALOG(16, 0)
      LV1.Columns.Item(0).Text = UDIALOG(16, 2)
      LV1.Columns.Item(1).Text = UDIALOG(16, 3)

      Utility_ErrPos = "03:START"
      ToolBarButton1.ToolTipText = UDIALOG(16, 1)

      Utility_ErrPos = "04:START"
      ' Runs while NichtAusfuehren is still True, so the SelectedIndex changes its loop makes
      ' never reach LB1_SelectedIndexChanged.
      If FormMitWertenBelegen("LOAD") = False Then
      End If

      Utility_ErrPos = "05:START"
      FormPosition()

      Utility_ErrPos = "06:START"
      NichtAusfuehren = False
      TopMost = True
      LV1.Focus()

      Cursor.Current = Cursors.Default                                                'MDI-Explorer
   End Sub

   Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

      ' Only button 0 is acted on; a click on any other button leaves the dialog open.
      Dim Index As Integer = ToolBar1.Buttons.IndexOf(e.Button)

      Select Case Index

         Case 0
            ' The stored value is the full LB1 entry from LabelGewaehlt, including any "[[" part
            ' that LV1 cuts off.
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", LabelGewaehlt.Text)

            ' The DialogResult ends the dialog; ModulEinheiten_Closing lets only that close it.
            Me.DialogResult = DialogResult.OK

      End Select

   End Sub

   Private Sub ModulEinheiten_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
      ' Every close request but the chosen unit's DialogResult is cancelled.
      e.Cancel = Me.DialogResult <> DialogResult.OK
      Exit Sub
   End Sub

   Private Sub ModulEinheiten_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

   End Sub

   ''' <summary>
   ''' Caps the size at 330 x 500 or the work area, allows growth by 200 in each direction, and
   ''' centres the form. For a 1280 x 1024 work area: Size 330 x 500, MaximumSize 530 x 700, Left
   ''' 475, Top 262.
   ''' </summary>
   Private Sub FormPosition()
      On Error Resume Next

      Dim BildgroesseSoll As Drawing.Size
      Dim BildgroesseMaximum As Drawing.Size

      Utility_ErrPos = "01:FormPosition"
      Me.StartPosition = FormStartPosition.CenterParent
      Me.AutoScroll = False

      If Utility_Arbeitsflaeche.Width > 330 Then
         BildgroesseSoll.Width = 330
      Else
         BildgroesseSoll.Width = Utility_Arbeitsflaeche.Width
      End If

      If Utility_Arbeitsflaeche.Height > 500 Then
         BildgroesseSoll.Height = 500
      Else
         BildgroesseSoll.Height = Utility_Arbeitsflaeche.Height
      End If

      Me.Size = BildgroesseSoll
      BildgroesseMaximum.Width = BildgroesseSoll.Width + 200
      BildgroesseMaximum.Height = BildgroesseSoll.Height + 200
      Me.MaximumSize = BildgroesseMaximum

      Me.Left = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
      Me.Top = (Utility_Arbeitsflaeche.Height - Me.Height) / 2

   End Sub

   ''' <summary>
   ''' Walks LB1 by selecting each row in turn, looks up its remark into UNITBemerkung, and appends
   ''' one row to LV1 and LB2, so row i of all three lists is the same unit. LV1 must start empty
   ''' for Items.Item(i) to hit the row just added.
   ''' </summary>
   Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean
      On Error Resume Next

      Dim Gruppe As Integer
      Dim Einheit As Integer
      Dim n As Integer
      Dim i As Integer
      Dim lngZeile As Integer
      Dim strText As String

      Gruppe = CInt(LabelGruppe.Text)
      Einheit = CInt(LabelEinheit.Text)
      UnitListboxBelegen(LB1, Utility_Sprache, Gruppe)
      UnitListboxMarkieren(LB1, Einheit)
      ' Set here because LB1_SelectedIndexChanged is still blocked during loading.
      strText = LB1.SelectedItem.ToString
      LabelGewaehlt.Text = strText
      lngZeile = LB1.SelectedIndex

      For i = 0 To LB1.Items.Count - 1
         LB1.SelectedIndex = i
         strText = LB1.SelectedItem.ToString

         UnitBestimmenIndex(strText, Einheit)
         UnitBestimmenText(Utility_Sprache, Gruppe, Einheit, UNITText, UNITBemerkung)

         ' Keeps the text before "[["; for "bar [[x]]" n is 5 and the row reads "bar". Without
         ' "[[" n is 0, Mid fails on length -1, the error is skipped and the whole entry is added.
         n = InStr(strText, "[[")
         strText = Trim(Mid(strText, 1, (n - 1)))
         LV1.Items.Add(strText)
         If Trim(UNITBemerkung) <> "" Then
            LV1.Items.Item(i).SubItems.Add(UNITBemerkung)
            LB2.Items.Add(UNITBemerkung)
         Else
            LV1.Items.Item(i).SubItems.Add("-")
            LB2.Items.Add("-")
         End If

      Next

      ' Restores the marked unit, since the loop left the last row selected.
      LB1.SelectedIndex = lngZeile
      LV1.Items.Item(lngZeile).Selected = True

   End Function

   Private Sub LB1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LB1.SelectedIndexChanged
      On Error Resume Next
      Dim Text As String

      If NichtAusfuehren = True Then Exit Sub
      Text = sender.SelectedItem.ToString
      LabelGewaehlt.Text = Text

   End Sub

   Private Sub LV1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV1.SelectedIndexChanged
      On Error Resume Next
      Dim i As Integer
      Dim lngMark As Integer = -1

      If NichtAusfuehren = True Then Exit Sub
      ' Takes the first selected row; when none is selected, LB1 keeps its row and LabelGewaehlt
      ' is unchanged.
      For i = 0 To LV1.Items.Count - 1
         If LV1.Items.Item(i).Selected = True Then
            lngMark = i
            Exit For
         End If
      Next

      If lngMark = -1 Then Exit Sub
      ' Setting LB1's row fires LB1_SelectedIndexChanged, which updates LabelGewaehlt; this relies
      ' on LV1 and LB1 rows being in the same order.
      LB1.SelectedIndex = lngMark

   End Sub

   Private Sub LV1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV1.DoubleClick

      ' Same as the toolbar button: store the chosen unit, then the DialogResult ends the dialog.
      UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", LabelGewaehlt.Text)

      Me.DialogResult = DialogResult.OK

   End Sub

End Class
