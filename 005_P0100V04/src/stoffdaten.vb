''' <summary>
''' Lists substance data in a WinForms dialog and shows the selected row's values in labels. The
''' dialog closes with DialogResult Yes, through Button1 or a double-click, or with No, through
''' toolbar button 0. On Load, captions are set first, then the size, and then FormMitWertenBelegen
''' fills LV1 from the global Stoffdaten_* arrays. Those arrays are filled by EXCELStoffdatenGelesen
''' at most once, guarded by Global_Stoffdaten_EXCELDatenGelesen. The global Utility_DruckSprache
''' picks both the caption language suffix and which name array gives the visible row text.
''' Selecting a row, including the first one selected automatically after filling, copies its
''' formula and numeric columns into the labels.
''' </summary>
Public Class Stoffdaten

    '******************************************************************************************
    '* BESCHREIBUNG:                                                                          *
    '* FORMULARROUTINEN DES FORMULARS Stoffdaten                                              *
    '* PROGRAMMIERSPRACHE: MICROSOFT VISUAL BASIC 2013 (Version 12.0)                         *
    '* ENTWICKLUNGSDATUM: 06-JANUAR-2017                                                      *
    '* LETZTE PROGRAMMANPASSUNG: 06-JANUAR-2017                                               *
    '* GLOBALE VARIABLEN/ZEICHENFOLGE: UTILITY_ /.../ FUUtility                               *
    '******************************************************************************************


    '----------------------------------------------------------------------------
    'Ereignisroutine: Stoffdaten_LOAD                    ' ZULETZT BEARBEITET AM: 17-JUNI-2008
    '----------------------------------------------------------------------------
    Private Sub Stoffdaten_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each routine writes its name and step into the shared Utility_ErrPos, for example
        ' "01:START" here and "99:FormMitWertenBelegen" when filling completes.
        Utility_ErrPos = "01:START"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.KeyPreview = True             'GESAMTE FORM BEHANDELT DIE TASTATUR

        ' Captions and size are set before the list is filled.
        Call FormBeschriftung()
        Call FormPosition()

        ' The result is not acted upon; FormMitWertenBelegen returns True on every path that
        ' reaches its end.
        If Not FormMitWertenBelegen("LOAD") Then    'FORM MIT WERTEN BELEGEN
        End If

        Me.TopMost = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    '----------------------------------------------------------------------------
    'Prozedur: FormBeschriftung
    '----------------------------------------------------------------------------
    Sub FormBeschriftung()

        ' Texts come from MDIALOG row 10, entries 1 to 9. Only LV1 columns 0–5 get headings here;
        ' the hidden columns 6–12 keep their designer texts.
        Me.Text = MDIALOG(10, 1) '"~Stoffdaten"

        LV1.Columns(0).Text = MDIALOG(10, 2)
        LV1.Columns(1).Text = MDIALOG(10, 3)
        LV1.Columns(2).Text = MDIALOG(10, 4)
        LV1.Columns(3).Text = MDIALOG(10, 5)
        LV1.Columns(4).Text = MDIALOG(10, 6)
        LV1.Columns(5).Text = MDIALOG(10, 7)

        Button1.Text = MDIALOG(10, 8)

        ' The label is UDIALOG(7, 0) followed by the entry for the current Utility_DruckSprache,
        ' the same index that selects the list language.
        LabelAusgabesprache.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)

        ToolBarButton1.ToolTipText = MDIALOG(0, 50)

        ToolTip1.SetToolTip(LV1, MDIALOG(10, 9))

    End Sub

    '----------------------------------------------------------------------------
    'Prozedur: FormPosition                 ' AM: 04-MARZ-2008
    '----------------------------------------------------------------------------
    Private Sub FormPosition()
        ' If any step of the sizing fails, it is skipped and the form keeps whatever size it has
        ' reached.
        On Error Resume Next                     ' BEI FEHLER DIE NÄCHSTEN BEFEHLE AUSFÜHREN

        Utility_ErrPos = "01:FormPosition"

        Dim myFormSize As Size                    ' GRÖßE DES FORMULARS
        ' StartPosition is assigned twice; CenterParent, set at the end, is the value in effect
        ' when the form is shown.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.AutoScroll = False                    ' KEINE BILDLAUFLEISTE

        ' The size is clamped to the working area but at most 800 x 500. A 1280 x 1024 area gives
        ' 800 x 500, and a 640 x 480 area gives 640 x 480. MaximumSize uses the same value, so the
        ' user cannot enlarge the form beyond it.
        If Utility_Arbeitsflaeche.Width > 800 Then   ' BEI EINER BREITE VON > 800 PIXELN
            myFormSize.Width = 800                  ' BREITE AUF 800 FIXIEREN
        Else
            myFormSize.Width = Utility_Arbeitsflaeche.Width  ' ANSONSTEN AUF DER GANZEN BREITE
        End If

        If Utility_Arbeitsflaeche.Height > 500 Then   ' BEI EINER HÖHE VON > 500 PIXELN
            myFormSize.Height = 500                  ' HÖHE AUF 500 FIXIEREN
        Else
            myFormSize.Height = Utility_Arbeitsflaeche.Height  ' ANSONSTEN AUF DER GANZEN HÖHE
        End If

        Me.MaximumSize = myFormSize
        Me.Size = myFormSize
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent

    End Sub

    '-----------------------------------------------------------------------------
    'Funktion: FormMitWertenBelegen
    '-----------------------------------------------------------------------------
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean

        ' Nothing sets this to False, so the function reports success.
        Dim bBelegungOK As Boolean = True
        Dim s As Integer
        Dim ts As String = ""
        Dim tempFarbe1 As System.Drawing.Color
        Dim tempFarbe2 As System.Drawing.Color
        Dim LabelLWoher As String = ""

        Utility_ErrPos = "01:FormMitWertenBelegen"

        woher = Trim(woher.ToUpper())

        ' The list is cleared so that a repeated call does not duplicate rows.
        LV1.Items.Clear()

        ' The flag goes to -1 before the read, so the read is not started again on a later call,
        ' even if it did not complete.
        If Global_Stoffdaten_EXCELDatenGelesen = 0 Then     'EXCEL-DATEN LESEN
            Global_Stoffdaten_EXCELDatenGelesen = -1
            EXCELStoffdatenGelesen()
        End If

        ' When LabelWoher reads FLUESSIGKEIT, the visible data cells (formula to norm) are drawn
        ' gray; the name and the hidden columns stay black.
        LabelLWoher = UCase(Trim(LabelWoher.Text))
        tempFarbe1 = Color.Black
        tempFarbe2 = Color.White

        If LabelLWoher = "FLUESSIGKEIT" Then tempFarbe1 = Color.Gray

        ' Indexing starts at 1, so element 0 of each array is never shown. UBound of the German
        ' array bounds the loop, so every other Stoffdaten array needs at least as many elements.
        For s = 1 To UBound(Stoffdaten_Deutsch) : With Me.LV1
                ' For a Utility_DruckSprache outside 1–7, no case matches and ts keeps its
                ' previous value. On the first pass that is "", so the row is skipped; later it is
                ' the previous row's leftover text.
                Select Case Utility_DruckSprache
                    Case 1
                        ts = Trim(Stoffdaten_Deutsch(s))
                    Case 2
                        ts = Trim(Stoffdaten_Englisch(s))
                    Case 3
                        ts = Trim(Stoffdaten_Russisch(s))
                    Case 4
                        ts = Trim(Stoffdaten_Schwedisch(s))
                    Case 5
                        ts = Trim(Stoffdaten_Bulgarisch(s))
                    Case 6
                        ts = Trim(Stoffdaten_Franzoesisch(s))
                    Case 7
                        ts = Trim(Stoffdaten_Spanisch(s))
                End Select                'Verhindern das ein leerer Name kommt
                ' Rows whose name is empty in the chosen language are skipped, so a list index
                ' need not equal the array index s.
                If ts <> "" Then
                    Dim mylistitem1 As New ListViewItem(ts, 0)
                    mylistitem1.ForeColor = Color.Black
                    ' Without this, the per-subitem colours and font given below would be ignored.
                    mylistitem1.UseItemStyleForSubItems = False

                    'CHEMISCHE FORMEL
                    ts = Trim(Stoffdaten_Formel(s))
                    mylistitem1.SubItems.Add(ts, tempFarbe1, tempFarbe2, New System.Drawing.Font("Courier New", 8.25!))

                    'MOLARE MASSE
                    UNITGruppe = 21
                    ' Commas become periods because Val reads only a period as the decimal point.
                    ' "28,97" becomes 28.97, while a non-numeric or empty text gives 0.
                    ' UnitAufbereiten then formats the value into UNITra, and UTILITYFixWert(8, 3,
                    ' ...) reshapes that string; the return code in UNITRcode is not checked.
                    UNITEinheitNeu = 3
                    ts = Stoffdaten_MolareMasse(s)
                    Call UTILITYStringReplace(",", ".", ts)
                    UNITWert = Val(ts)
                    UNITRcode = Einheiten.UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sDecimal, UNITra, 0)
                    Call UTILITYFixWert(8, 3, UNITra, "")

                    ts = UNITra
                    mylistitem1.SubItems.Add(ts, tempFarbe1, tempFarbe2, New System.Drawing.Font("Courier New", 8.25!))

                    'ISENTROPENEXPONENT
                    UNITGruppe = 21
                    ' The same group 21, unit 3 pipeline as for the molar mass.
                    UNITEinheitNeu = 3
                    ts = Stoffdaten_Isentropenexponent(s)
                    Call UTILITYStringReplace(",", ".", ts)
                    UNITWert = Val(ts)
                    UNITRcode = Einheiten.UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sDecimal, UNITra, 0)
                    Call UTILITYFixWert(8, 3, UNITra, "")

                    ts = UNITra
                    mylistitem1.SubItems.Add(ts, tempFarbe1, tempFarbe2, New System.Drawing.Font("Courier New", 8.25!))

                    'REALGASFAKTOR
                    UNITGruppe = 21
                    ' The same group 21, unit 3 pipeline again.
                    UNITEinheitNeu = 3
                    ts = Stoffdaten_Realgasfaktor(s)
                    Call UTILITYStringReplace(",", ".", ts)
                    UNITWert = Val(ts)
                    UNITRcode = Einheiten.UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITWert, Utility_sDecimal, UNITra, 0)
                    Call UTILITYFixWert(8, 3, UNITra, "")

                    ts = UNITra
                    mylistitem1.SubItems.Add(ts, tempFarbe1, tempFarbe2, New System.Drawing.Font("Courier New", 8.25!))


                    'NORMBEDINGUNG
                    ts = Trim(Stoffdaten_Norm(s))
                    ' The norm condition is shown as stored, without numeric formatting.
                    mylistitem1.SubItems.Add(ts, tempFarbe1, tempFarbe2, New System.Drawing.Font("Courier New", 8.25!))

                    'VERSTECKTE DATEN
                    'DEUTSCH
                    ts = Trim(Stoffdaten_Deutsch(s))
                    mylistitem1.SubItems.Add(ts, Color.Black, Color.White, New System.Drawing.Font("Courier New", 8.25!))
                    'ENGLISCH
                    ts = Trim(Stoffdaten_Englisch(s))
                    mylistitem1.SubItems.Add(ts, Color.Black, Color.White, New System.Drawing.Font("Courier New", 8.25!))
                    'RUSSISCH
                    ts = Trim(Stoffdaten_Russisch(s))
                    mylistitem1.SubItems.Add(ts, Color.Black, Color.White, New System.Drawing.Font("Courier New", 8.25!))
                    'SCHWEDISCH
                    ts = Trim(Stoffdaten_Schwedisch(s))
                    mylistitem1.SubItems.Add(ts, Color.Black, Color.White, New System.Drawing.Font("Courier New", 8.25!))
                    'BULGARISCH
                    ts = Trim(Stoffdaten_Bulgarisch(s))
                    mylistitem1.SubItems.Add(ts, Color.Black, Color.White, New System.Drawing.Font("Courier New", 8.25!))
                    'FRANZÖSISCH
                    ts = Trim(Stoffdaten_Franzoesisch(s))
                    mylistitem1.SubItems.Add(ts, Color.Black, Color.White, New System.Drawing.Font("Courier New", 8.25!))
                    'SPANISCH
                    ts = Trim(Stoffdaten_Spanisch(s))
                    mylistitem1.SubItems.Add(ts, Color.Black, Color.White, New System.Drawing.Font("Courier New", 8.25!))

                    ' The finished item, with subitems 1–12, is appended as one row.
                    .Items.AddRange(New System.Windows.Forms.ListViewItem() {mylistitem1})

                End If
            End With
        Next s

        ' Width -1 fits the widest cell and -2 fits the header; width 0 hides columns 6–12, so LV1
        ' needs 13 columns.
        LV1.Columns(0).Width = -1
        LV1.Columns(1).Width = -1
        LV1.Columns(2).Width = -2
        LV1.Columns(3).Width = -2
        LV1.Columns(4).Width = -2
        LV1.Columns(5).Width = -1
        LV1.Columns(6).Width = 0
        LV1.Columns(7).Width = 0
        LV1.Columns(8).Width = 0
        LV1.Columns(9).Width = 0
        LV1.Columns(10).Width = 0
        LV1.Columns(11).Width = 0
        LV1.Columns(12).Width = 0

        ' Selecting row 0 raises SelectedIndexChanged, which fills the labels. On an empty list
        ' Items(0) throws, and the catch leaves the labels unchanged.
        LV1.Select()
        Try
            LV1.Items(0).Selected = True
            LV1.Items(0).Focused = True
        Catch
        End Try
        Utility_ErrPos = "99:FormMitWertenBelegen"
        Return bBelegungOK      'Belegungs-Returncode
    End Function

    '-----------------------------------------------------------------------------
    'Ereignisroutine: BUTTON (ToolBar1)                 ' AM: 18-AUG-2006
    '-----------------------------------------------------------------------------
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
            Handles ToolBar1.ButtonClick

        Dim gedrückt As Integer                    'INDEX DES GEDRÜCKTEN TOOLBUTTONS

        Utility_ErrPos = "01:ToolBar1_ButtonClick"

        ' Only index 0 is handled. Setting DialogResult on a modally shown form closes it with No.
        gedrückt = Me.ToolBar1.Buttons.IndexOf(e.Button)

        Select Case gedrückt

            Case 0 'SCHLIEßEN
                Me.DialogResult = System.Windows.Forms.DialogResult.No
                Exit Sub

        End Select

    End Sub


    '-----------------------------------------------------------------------------
    'Ereignisroutine: LV1_SelectedIndexChanged         ' ZULETZT BEARBEITET AM: 02-MAI-2009
    '-----------------------------------------------------------------------------
    Private Sub LV1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                       Handles LV1.SelectedIndexChanged

        Dim i As Integer                            'ZÄHLER
        Dim SelectedItmIndex As Integer = -1        'INDEX DES AUSGEWÄHLTEN OBJEKTS
        Dim ts As String
        Utility_ErrPos = "01:LV1_SelectedIndexChanged"

        ' The first selected row is used. The event also fires on deselection; then the index
        ' stays -1 and the labels keep their old text.
        For i = 0 To LV1.Items.Count - 1
            If LV1.Items(i).Selected = True Then
                SelectedItmIndex = i
                Exit For
            End If
        Next i
        Utility_ErrPos = "02:LV1_SelectedIndexChanged"
        If SelectedItmIndex = -1 Then Exit Sub
        Utility_ErrPos = "03:LV1_SelectedIndexChanged"

        'MEDIUMBENENNUNG
        ts = LV1.Items(SelectedItmIndex).Text
        Me.LabelMedium.Text = Trim(ts)

        'CHEMISCHE FORMEL
        ts = LV1.Items(SelectedItmIndex).SubItems(1).Text
        Me.LabelFormel.Text = Trim(ts)

        'MOLARE MASSE
        ts = LV1.Items(SelectedItmIndex).SubItems(2).Text
        Call UTILITYStringReplace(",", ".", ts)
        Me.LabelMolaremasse.Text = Trim(ts)

        'ISENTROPENEXPONENT
        ts = LV1.Items(SelectedItmIndex).SubItems(3).Text
        Call UTILITYStringReplace(",", ".", ts)
        Me.LabelIsentropenexponent.Text = Trim(ts)

        'REALGASFAKTOR
        ts = LV1.Items(SelectedItmIndex).SubItems(4).Text
        Call UTILITYStringReplace(",", ".", ts)
        Me.LabelRealgasfaktor.Text = Trim(ts)

    End Sub

    '-----------------------------------------------------------------------------
    'Ereignisroutine: BUTTON1 (BUTTON1)                      ' AM: 03-FEBR-2010
    '-----------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setting DialogResult to Yes closes a modally shown form with that result.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub


    '-----------------------------------------------------------------------------
    'Ereignisroutine: LV1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    '-----------------------------------------------------------------------------
    Private Sub LV1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV1.DoubleClick

        ' A double-click on a row has the same effect as Button1.
        Call Button1_Click(sender, e)

    End Sub

End Class
