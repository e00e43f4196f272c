''' <summary>
''' A selection window that lists fixed rows of a number, a description and a note, and hands the
''' chosen number back through the VGWST entry written with UTILITYSchreibeVBREG. Load takes
''' captions from UDIALOG group 25, fills LV1 through FormMitWertenBelegen, sizes and centres the
''' window, and only then clears NichtAusfuehren. After that, each selection copies column 0 into
''' LabelGewaehlt. A double-click writes that text to VGWST and disposes the window, while the
''' toolbar button writes an empty value instead. Button1 opens a PDF help file.
''' </summary>
Public Class ModulVGWST

   Dim Global_Woher As String = ""

   ''' <summary>
   ''' Stays True while Load fills and positions the form, so that LV1.SelectedIndexChanged does
   ''' nothing during that time. Load sets it to False as its last setup step.
   ''' </summary>
   Dim NichtAusfuehren As Boolean = True


   Private Sub ModulVGWST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Utility_ErrPos = "01:START"

      Cursor.Current = Cursors.WaitCursor

      NichtAusfuehren = True

      '
      '
      Utility_ErrPos = "02:START"
      '

      Me.Text = UDIALOG(25, 1)

      ' The three columns match the three |-separated fields of each row built in
      ' FormMitWertenBelegen.
      LV1.Columns(0).Text = UDIALOG(25, 2)
      LV1.Columns(1).Text = UDIALOG(25, 3)
		LV1.Columns(2).Text = UDIALOG(25, 6)

		Label1.Text = UDIALOG(25, 7)


		'
		'
		Utility_ErrPos = "03:START"
		'

      Me.ToolStripButton1.ToolTipText = UDIALOG(25, 4)

      Me.ToolTip1.SetToolTip(Me.LV1, UDIALOG(25, 5))


      '
      '
      Utility_ErrPos = "04:START"
      '

      Global_Woher = UCase(Trim(LabelWoher.Text))

      UTILITYStringReplace(".EXE", "", Global_Woher)

      ' Runs while NichtAusfuehren is still True, so any selection event raised while items are
      ' added is ignored.
      If FormMitWertenBelegen("LOAD") = False Then

      End If

      Utility_ErrPos = "05:START"

      FormPosition()


      Utility_ErrPos = "06:START"

      ' From here on, selection changes update LabelGewaehlt.
      NichtAusfuehren = False

      TopMost = True

      LV1.Focus()

      Cursor.Current = Cursors.Default

   End Sub

	Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

		' Writes an empty VGWST value, the same value FormMitWertenBelegen writes on load, so
		' leaving by this button reports no selection.
		UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "VGWST", "")

		' The Closing handler cancels this Close, so the window is removed by the Dispose call
		' that follows.
		Me.Close()
      Me.Dispose()

	End Sub

	Private Sub ModulVGWST_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		' Every close request is cancelled, including the title-bar close box. In the shown code,
		' the window ends only through the Dispose calls in the toolbar and double-click handlers.
		e.Cancel = True
		Exit Sub
   End Sub

	Private Sub ModulVGWST_Closed(sender As Object, e As EventArgs) Handles Me.Closed
	End Sub

   ''' <summary>
   ''' With On Error Resume Next, a failing step is skipped and the next one still runs.
   ''' </summary>
   Private Sub FormPosition()

      On Error Resume Next

      Dim groesse_Maximal As System.Drawing.Size
      Dim groesse_Window As System.Drawing.Size
      Dim ohneMenue_AktuelleAufloesung As System.Drawing.Rectangle

      Utility_ErrPos = "01:FormPosition"

      Me.StartPosition = FormStartPosition.WindowsDefaultLocation
      Me.AutoScroll = False

      ' Each dimension is capped at the work area. For example, a 1280x1024 work area gives a
      ' window of 912x344.
      If Utility_Arbeitsflaeche.Width > 912 Then
         groesse_Window.Width = 912
      Else
         groesse_Window.Width = Utility_Arbeitsflaeche.Width
      End If

		If Utility_Arbeitsflaeche.Height > 344 Then
			groesse_Window.Height = 344
      Else
         groesse_Window.Height = Utility_Arbeitsflaeche.Height
      End If


      ' The user may later enlarge the height up to 400 but never the width beyond 912.
      groesse_Maximal.Width = 912
      groesse_Maximal.Height = 400

		Me.MaximumSize = groesse_Maximal

      Me.Size = groesse_Window

      ohneMenue_AktuelleAufloesung.X = 0
      ohneMenue_AktuelleAufloesung.Y = 0

      ' With the example work area, X = (1280-912)/2 = 184 and Y = (1024-344)/2 = 340. An odd
      ' difference gives a .5 result, which is rounded when stored in the Integer field.
      ohneMenue_AktuelleAufloesung.X = (Utility_Arbeitsflaeche.Width - Me.Width) / 2
      ohneMenue_AktuelleAufloesung.Y = (Utility_Arbeitsflaeche.Height - Me.Height) / 2

      ' Keeps the window size set above, so the centring stays valid.
      ohneMenue_AktuelleAufloesung.Width = Me.Width
      ohneMenue_AktuelleAufloesung.Height = Me.Height

      Me.DesktopBounds = ohneMenue_AktuelleAufloesung

      ' Runs after the centring, so any position it applies to Me replaces the centred bounds.
      UTILITYLeseSetze_FormPosition(Me)

   End Sub

	''' <summary>
	''' Writes an empty VGWST value first, so the entry exists with no selection before the user
	''' picks a row.
	''' </summary>
	Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean

      Dim hilf(100) As String
      Dim i As Integer

      '
      On Error Resume Next  ' 01.07.2011
      '

      Utility_ErrPos = "01:FormMitWertenBelegen"

      '
      ' Dialog-Steuer-Registry roh erstellen ...
      '
      UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "VGWST", "")

      '
      '
      Utility_ErrPos = "02:FormMitWertenBelegen"
      '

      hilf(0) = "   52     |VA500...DN 10, 15                                                      |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
      hilf(1) = "   65     |VA500...DN 25                                                          |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
      hilf(2) = "  100     |VA500...DN 40, 50                                                      |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
      hilf(3) = ""
      hilf(4) = "  100     |VA500...DN ½'', 1''                                                    |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
      hilf(5) = "  150     |VA500...DN 2''                                                         |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
      hilf(6) = ""
      hilf(7) = "  100     |VA510...DN 10, 15, 25                                                  |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
      hilf(8) = "  150     |VA510...DN 40, 50                                                      |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(9) = ""
		hilf(10) = "  100     |VA510...DN ½'', 1''                                                   |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(11) = "  150     |VA510...DN 2''                                                        |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(12) = ""
		hilf(13) = "  100     |VR500...DN 10, 15, 25                                                 |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(14) = "  150     |VR500...DN 40, 50                                                     |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(15) = ""
		hilf(16) = "  100     |VR540...DN 10, 15, 25                                                 |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(17) = "  150     |VR540...DN 40, 50                                                     |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(18) = ""
		hilf(19) = "  250     |GA2...DN 65, 80, 100, 125, 150, 200, 250                              |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(20) = "  500     |GA2...DN 275, 300, 350                                                |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(21) = ""
		hilf(22) = "  250     |GA2...DN 2½'', 3'', 4'', 5'', 6'', 8'', 10''                          |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(23) = "  500     |GA2...DN 12'', 14'', 16''                                             |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"
		hilf(24) = ""
		hilf(25) = "  250     |GA3...DN 2½'', 3'', 4'', 5'', 6'', 8'', 10'', 12'', 14'', 16'', 20''  |Gehäuse (Daten aus ATLAS und/oder OCTOPUS)"

		Dim spaltenJ1 As String
      Dim spaltenJ2 As String
      Dim spaltenJ3 As String

		' The index of the last filled hilf entry; entries beyond it are never read. Adding rows
		' means raising m as well.
		Dim m As Integer = 25

      '
      '
      Utility_ErrPos = "03:FormMitWertenBelegen"
      '

		For i = 0 To m

         ' A blank entry becomes a row of three empty cells, which separates the groups visually.
         ' Selecting such a row leaves LabelGewaehlt empty.
         If Trim(hilf(i)) = "" Then
            spaltenJ1 = ""
            spaltenJ2 = ""
            spaltenJ3 = ""
         Else
            ' A non-blank entry needs at least three fields. For example, "   52     |..." gives
            ' spaltenJ1 = "52".
            Dim spalten() As String = Split(hilf(i), "|")
            spaltenJ1 = Trim(spalten(0))
				spaltenJ2 = Trim(spalten(1))
				spaltenJ3 = Trim(spalten(2))

            ' The first field must convert to Single. spaltenJ1 is then handed to UnitAufbereiten
            ' and UTILITYFestFormat before it becomes the item text, so column 0 shows whatever
            ' text they leave in it.
            UNITRcode = UnitAufbereiten(21, 2, CType(spaltenJ1, Single), Utility_sdecimal, spaltenJ1, 0)
            UTILITYFestFormat("F10.00", spaltenJ1)
         End If

         Dim v1 As New ListViewItem(spaltenJ1)

         ' Without this, the item's own style would override the per-cell backgrounds: WhiteSmoke
         ' for the description and White for the note.
         v1.UseItemStyleForSubItems = False

         v1.SubItems.Add(spaltenJ2, Color.Black, Color.WhiteSmoke, New Font("Arial", 8.25!))
         v1.SubItems.Add(spaltenJ3, Color.Black, Color.White, New Font("Arial", 8.25!))

         LV1.Items.AddRange(New ListViewItem() {v1})
         v1 = Nothing

      Next

      Utility_ErrPos = "99:FormMitWertenBelegen"

      Erase hilf

   End Function

   Private Sub Lv1_SelectedIndexChanged() Handles LV1.SelectedIndexChanged

      '
      On Error Resume Next  ' 01.07.2011
      '

      If NichtAusfuehren = True Then
         Exit Sub
      End If

      LabelGewaehlt.Text = ""

      Dim i2 As Integer = 0
      Dim index As Integer = -1
      Dim uname As String

      ' Takes the first selected item. If nothing is selected, index stays -1 and LabelGewaehlt
      ' keeps the empty text set just above.
      For i2 = 0 To LV1.Items.Count - 1
         If LV1.Items(i2).Selected Then
            index = i2
            Exit For
         End If
      Next i2

      If index <> -1 Then
         uname = LV1.Items(index).Text
         LabelGewaehlt.Text = uname

      End If

   End Sub

   Private Sub LV1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV1.DoubleClick

      ' Double-clicks with no selection or on a separator row are ignored. Otherwise the trimmed
      ' column-0 text is written as the VGWST value.
      If Trim(LabelGewaehlt.Text) = "" Then Exit Sub

      ' Sprung ....
      '
      UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "VGWST", Trim(LabelGewaehlt.Text))


      ' Close is cancelled by the Closing handler, so Dispose is what actually ends the window.
      Me.Close()
      Me.Dispose()

   End Sub

   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

      Utility_ErrPos = "01:Button1_Click"

      Dim dname As String

      dname = "VGWST.PDF"
      ' The file name is appended directly to Utility_ProgPfadSystemHilfe, so that path must
      ' already end with a separator.
      dname = UCase(Trim(Utility_ProgPfadSystemHilfe + dname))

      ' Clearing TopMost lets the window opened by WAPRPDFStarten appear above this one.
      Me.TopMost = False

      Utility_ErrPos = "02:Button1_Click"

		WAPRPDFStarten(dname)

   End Sub


End Class
