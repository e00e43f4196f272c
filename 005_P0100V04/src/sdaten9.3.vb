' A data-entry form reads pressure, temperature, flow and type/make inputs into the shared `bau`
' record, checks them and decides whether the user may leave. Load sets the captions and help
' text, fills the fields and lays out the form, switching to an alternative layout when
' `bau.form1_iSortiment` is 6. A toolbar click always runs the same sequence: `Auslesen` copies
' every text box into `bau.form28_werte1` and the `bau.form2_*` fields. Next,
' `NochmalRangeKontrolle` checks each field's range, and `EndKontrolle` sets
' `bau.form1_iMedium6_OK` to -1 or 0. Finally, `Global_Navigator`, `form1_iSortiment` and that
' flag decide between `DialogResult.No` and an error message. State is shared only through globals
' and `bau`, so the order Auslesen, range checks, EndKontrolle matters.
Partial Public Class sdaten9
    Inherits System.Windows.Forms.Form

    Private Sub sdaten9_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each routine writes its own tag into `Utility_ErrPos` on entry, so the global always
        ' names the routine last entered.
        Utility_ErrPos = "01:SDATEN9"

        ' `efelder1` and `erlaubt1` get slots 0..15, the same index range used for `form28_werte1`
        ' in `Auslesen`. `efelder2` and `erlaubt2` get slots 0..3. Because these are ReDim without
        ' Preserve, earlier contents are discarded on every load.
        ReDim efelder1(15)
        ReDim erlaubt1(15)
        ReDim efelder2(3)
        ReDim erlaubt2(3)

        ' The wait cursor covers captioning, filling and positioning and is reset to the default
        ' at the end of the handler.
        Cursor.Current = Cursors.WaitCursor
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        ' `NichtAusfuehren` stays True while the form is being filled and positioned, and is
        ' lowered again only after `FormPosition` returns.
        NichtAusfuehren = True
        Global_FormModify = 0
        ' With `KeyPreview` on, the form receives key events before the focused control does.
        Me.KeyPreview = True

        '^Form Beschriftung 
        FormBeschriftung()

        '^Belegen aller Felder in der UI mit Werten (sofern vorhanden)
        If FormMitWertenBelegen("LOAD") = False Then
        End If

        '^Position                                  
        FormPosition()

        ' Loading is finished, so the flag raised before filling is cleared.
        NichtAusfuehren = False

        Cursor.Current = Cursors.Default

    End Sub

    Public Sub FormBeschriftung()

        ' Captions are looked up by row and index in `MDIALOG`. This form uses row 28, and the
        ' toolbar tooltips at the end use row 0.
        Me.Text = MDIALOG(28, 1)           '^Auslegungsdaten
        '-----------------------------------------------------------------------
        Label1_0.Text = MDIALOG(28, 2)      'ptrenn
        Label1_1.Text = MDIALOG(28, 3)      'pgegen
        Label1_2.Text = MDIALOG(28, 4)      'pgegen
        Label1_3.Text = MDIALOG(28, 5)      'temp
        Label1_4.Text = MDIALOG(28, 6)      'massenstrom
        Label1_5.Text = MDIALOG(28, 7)      'volumenstrom
        Label1_10.Text = MDIALOG(28, 13)    'druck eintritt
        Label1_11.Text = MDIALOG(28, 14)    'temp ein
        Label1_12.Text = MDIALOG(28, 15)    'druck austritt
        Label1_13.Text = MDIALOG(28, 16)    'temp aus
        Label1_14.Text = MDIALOG(28, 17)    'pberechnen
        '^gesattdruck 18
        Label1_15.Text = MDIALOG(28, 19)    'eigengegendruck
        GroupBox1.Text = MDIALOG(28, 12)    'alle Daten
        CBAuslegungsdaten.Text = MDIALOG(28, 30) 'Auslegungsdaten werden nicht mehr pflegt
        GroupBox3.Text = MDIALOG(28, 31)    'Spezifische Auslegungsdaten zur Auswahl

        GroupBox4.Text = MDIALOG(28, 8)     'Methoden auswahl
        Option1_0.Text = MDIALOG(28, 9)     'Option1:Hochdruck
        Option1_1.Text = MDIALOG(28, 10)    'Option2:Niederdruck
        '-----------------------------------------------------------------------
        LabelQS1_0.Text = MDIALOG(28, 50)   'eingabe einer der Qs-Daten
        LabelQS1_1.Text = MDIALOG(28, 51)   'eingabe einer der Qs-Daten
        LabelQS1_2.Text = MDIALOG(28, 52)   'eingabe einer der Qs-Daten

        LabelQS4_0.Text = MDIALOG(28, 53)   'über Medium QS4
        LabelQS4_1.Text = MDIALOG(28, 54)   'wobei für die Marke und Type
        LabelQS4_2.Text = MDIALOG(28, 55)   'kein Abnahmezeugnis vorhanden ist!
        Label2_1.Text = MDIALOG(28, 56)     'Wasserdampf-Soll-Luftfeuchte

        Label2_2.Text = MDIALOG(28, 59)     'Kunden-Type
        Label2_3.Text = MDIALOG(28, 60)     'Kunden-Marke

        GroupBox6.Text = MDIALOG(28, 57)    'Wasserdampf-Soll-Luftfeuchte
        GroupBox7.Text = MDIALOG(28, 58)    'Ihre Initialen

        ButtonQS.Text = MDIALOG(28, 61)    '^Auslegungsdaten
        ToolTip1.SetToolTip(ButtonQS, MDIALOG(28, 62))
        '-----------------------------------------------------------------------
        RTB1.ReadOnly = False
        ' `RTB1` was made writable just before this so it can be cleared and filled. It is set
        ' read-only again once the help text is in.
        RTB1.Clear()
        RTB1.WordWrap = False

        ' The return value is not used, and the text box keeps whatever `NochMehrHilfe` wrote into
        ' it.
        If NochMehrHilfe(RTB1, "", "_ErwHilfe_Eingaben") = 0 Then
        End If
        '------
        If bau.form1_iSortiment <> 6 Then
        End If
        ' From here on, the user can only read `RTB1`.
        RTB1.ReadOnly = True
        '-----------------------------------
        'RTB3:
        RTB3.ReadOnly = False
        ' Like `RTB1`, `RTB3` is writable only while the help text from `IDIALOG(2, 0)` is written
        ' into it in red Arial 10.
        RTB3.Clear()
        RTB3.WordWrap = True
        'Hilfeinfos aus der Datenbank übernehmen:
        RTBInfoboxFuerEingabeHilfe_Beschreiben(RTB3, IDIALOG(2, 0), "", "Arial", 10, "RED", 0, 0)
        RTB3.ReadOnly = True
        '-----------------------------------------------------------------------
        ToolBarButton1.ToolTipText = MDIALOG(0, 50) 'ZURÜCK
        ToolBarButton2.ToolTipText = MDIALOG(0, 51) 'WEITER
        ToolBarButton3.ToolTipText = MDIALOG(0, 52) 'ABBRUCH
    End Sub

    '^FormPosition: Formular Positionieren
    Private Sub FormPosition()

        ' A failing assignment is skipped and the next line runs, so a bad bound or position never
        ' stops the layout half way.
        On Error Resume Next

        Utility_ErrPos = "01:FormPosition"

        '^Absicherungen vorprogrammieren um im Fehlerfalle auf die
        'Standard Einstellungen zurück zu springen:
        '-----------------------------------------------------------------------
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        '-----------------------------------------------------------------------
        Dim MaxSize As New Size
        ' The maximum size is set before `Size` and `DesktopBounds`, so WinForms caps both later
        ' assignments at 964 x 665, even when the work area is larger.
        MaxSize.Width = 964
        MaxSize.Height = 665
        Me.MaximumSize = MaxSize
        Me.Size = MaxSize
        '-----------------------------------------------------------------------
        '^Graphik- Bereich 
        Dim Position As New Rectangle
        ' The window's origin comes from the globals `Global_FormLinks` and `Global_FormOben`, and
        ' its size from `Utility_Arbeitsflaeche`, clipped by the maximum size above.
        Position.X = Global_FormLinks
        Position.Y = Global_FormOben
        Position.Width = Utility_Arbeitsflaeche.Width
        Position.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = Position
        '-----------------------------------------------------------------------

        Me.AutoScroll = True
        GroupBox1.Left = 0
        GroupBox1.Top = 51

        ' `GroupBox6` and `GroupBox7` start hidden and are moved over the places of `GroupBox2`
        ' and `GroupBox3`. When `form1_iSortiment` is 6 they are shown in those places instead of
        ' the hidden `GroupBox2` controls. `GroupBox7` takes only `GroupBox3`'s top and keeps its
        ' own left.
        GroupBox6.Visible = False       '^Wasserdampf-Soll-Luftfeuchte
        GroupBox7.Visible = False       '^Initailen

        GroupBox6.Top = GroupBox2.Top
        GroupBox6.Left = GroupBox2.Left
        GroupBox7.Top = GroupBox3.Top

        ' This is the default help-box geometry. In the Sortiment 6 layout the box starts at 160
        ' with height 406 instead of 28 with 538, so its bottom stays at 566 (28+538 = 160+406)
        ' and only the space above it is freed.
        RTB1.Width = 516
        RTB1.Height = 538
        RTB1.Left = 420
        RTB1.Top = 28
        '-----------------------------------------------------------------------
        GroupBox3.Visible = True            '^spez. Auslegungsdaten auswahl
        '-----------------------------------------------------------------------
        If bau.form1_iSortiment = 6 Then
            RTB1.Width = 516
            RTB1.Height = 406
            RTB1.Left = 420
            RTB1.Top = 160
            '--------------------------------------------------------------------
            '^GroupBox2 sichtbar oder nicht
            CBAuslegungsdaten.Visible = False       '^CheckBox: 
            GroupBox2.Visible = False               '^GroupBox: Auslegungsdatenpflegen
            '--------------------------------------------------------------------
            '^sichtbar machen
            GroupBox6.Visible = True                '^Wasserdampf-Soll-Luftfeuchte
            GroupBox7.Visible = True                '^Ihre Initailen
        End If
    End Sub

    '^Cmd 1 (ZURÜCK) 2 (WEITER) 3 (ABBRUCH) Button
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        '-----------------------------------------------------------------------
        Dim sicherzahler As Integer
        ' `Button` holds the zero-based position of the clicked button in `ToolBar1.Buttons`.
        Dim Button As Integer


        '-----------------------------------------------------------------------
        'Welcher Button in der Button-Menu-Leiste wurde gedrückt ???
        '-----------------------------------------------------------------------
        Button = ToolBar1.Buttons.IndexOf(e.Button)

        ' Only indexes 0 to 3 do anything. Any other index, including -1 for a button not in the
        ' collection, leaves the handler without reading or checking data.
        Select Case Button
            Case 0, 1, 2, 3
                '-----------------------------------------------------------------------
                Global_Navigator = "?" 'Trick
                ' The index becomes the navigation code: 0 gives "", 1 gives "Z" and 2 gives "V".
                ' Index 3 keeps the "?" set just before. The code is stored in `Global_Navigator`,
                ' which later decides how the form is left.
                If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = ""
                If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z"
                If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V"
                '-----------------------------------------------------------------------
                '^Alle Daten aus den Feldzuweisungen auslesen
                Auslesen()                                              '^Moment ohne Dateieintrag ???
                '-----------------------------------------------------------------------
                '^Range Kontrolle Lauf mit ermittelten Lesewerten in den Zuweisungsvariablen 'u=unit
                sicherzahler = -1

                ' Every field is checked even after one fails, so each bad field shows its own
                ' message box. `sicherzahler` starts at -1, and a single failure sets it to 0,
                ' which ends the click before `EndKontrolle` runs.
                If NochmalRangeKontrolle(Text1_0) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_1) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_2) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_3) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_4) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_5) = False Then sicherzahler = 0

                If NochmalRangeKontrolle(Text1_10) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_11) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_12) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_13) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_14) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text1_15) = False Then sicherzahler = 0

                If NochmalRangeKontrolle(Text2_1) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text2_2) = False Then sicherzahler = 0
                If NochmalRangeKontrolle(Text2_3) = False Then sicherzahler = 0
                '-----------------------------------------------------------------------
                If sicherzahler = 0 Then Exit Sub
                '-----------------------------------------------------------------------
                'Letzte Kontrolle der eingegebenen Felder - Vollständigkeit und Richtigkeit:
                '-----------------------------------------------------------------------
                EndKontrolle()
                '-----------------------------------------------------------------------
                '^Situation in welcher form1_iSortiment=1,2,3,4,5,6
                '-----------------------------------------------------------------------
                If bau.form1_iSortiment <> 6 Then
                    ' Outside Sortiment 6: if `EndKontrolle` found missing data (flag 0) and the
                    ' code is "V", only the message appears and the form stays open. With "", "Z"
                    ' or "?", or with complete data, `DialogResult` becomes `No`, which closes a
                    ' form shown with `ShowDialog`.
                    If bau.form1_iMedium6_OK = 0 Then          '^Auslegungsdaten sind da ???
                        If Global_Navigator = "V" Then
                            '#-----------------------------------------------------------
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = MDIALOG(1, 34)
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                            '#-----------------------------------------------------------
                        Else                                '^Navigator mit Z und ?
                            DialogResult = DialogResult.No  '^Dialog aktivieren der Buttons
                            '#-----------------------------------------------------------
                        End If
                    Else
                        DialogResult = DialogResult.No      '^Dialog aktivieren der Buttons
                    End If
                Else
                    ' In Sortiment 6, incomplete data blocks only "V". After that, "" and "Z"
                    ' leave at once whether or not the data is complete. "V" with complete data,
                    ' and "?" in any case, leave only if `form1_iQuerschnittBerechnet_OK` is -1.
                    ' For example, "V" with complete data but that flag at 0 shows `MDIALOG(1,
                    ' 31)`, moves focus to `ButtonQS` and keeps the form open.
                    If bau.form1_iSortiment = 6 Then
                        If bau.form1_iMedium6_OK = 0 Then           '^Auslegungsdaten sind da ???
                            If Global_Navigator = "V" Then      '#--------------------------------------------------------------------
                                Utility_Titel = UDIALOG(0, 0)
                                Utility_Meldung = MDIALOG(1, 34)
                                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                                '#----------------------------------------------------------------------
                                Exit Sub
                            End If
                        End If
                        '^Situation Auslegungsdaten sind da mit form1_iMedium6_OK=0 oder form1_iMedium6_OK=-1 ???
                        '#------------------------------------------------------------------------
                        If Global_Navigator = "" Or Global_Navigator = "Z" Then 'Aufruf ?
                            DialogResult = DialogResult.No  '^Dialog aktivieren der Buttons
                            '#--------------------------------------------------------------------
                            Exit Sub
                        End If

                        If bau.form1_iQuerschnittBerechnet_OK = -1 Then
                            DialogResult = DialogResult.No  '^Dialog aktivieren der Buttons
                        Else
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = MDIALOG(1, 31)
                            '#-------------------------------------------------------------------
                            'Berechnung durchführen ???
                            '#-------------------------------------------------------------------
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
                            '#-------------------------------------------------------------------
                            ButtonQS.Focus()
                        End If
                        '^Situation in welcher form1_iSortiment=1,2,3,4,5,6
                        '-----------------------------------------------------------------------
                    Else
                    End If
                End If
                '-----------------------------------------------------------------------
                Exit Sub
                '-----------------------------------------------------------------------
        End Select
    End Sub

    Public Sub EndKontrolle(Optional ByVal woher As String = "")

        ' A failing step is skipped and the remaining checks still run.
        On Error Resume Next

        Utility_ErrPos = "01:EndKontrolle"

        woher = woher.ToUpper()

        ' The result is assumed complete (-1) and is set to 0 at the end only if any check below
        ' failed. The caller reads `bau.form1_iMedium6_OK` rather than a return value.
        bau.form1_iMedium6_OK = -1

        Dim sicherzahler As Integer
        '-----------------------------------------------------------------------
        'Alle noch offenen Variablen wieder freigeben:
        'Kontrolle und Plausibilität überprüfen.
        sicherzahler = -1
        ' Methods 1 to 3 require values 0, 14, 1, 2 and 3, and value 14 must not be below value 0.
        ' For example, 0 = 10 and 14 = 8 shows the `MDIALOG(28, 18)` message. Because each failing
        ' check calls `Focus`, the field of the last failure in this order ends up focused.
        If bau.form28_bmethode = 1 Or bau.form28_bmethode = 2 Or bau.form28_bmethode = 3 Then
            If bau.form28_werte1(0) = MDEF Then       'ptrenn
                sicherzahler = 0
                Text1_0.Focus()
            End If
            If bau.form28_werte1(14) = MDEF Then      'pberechnen
                sicherzahler = 0
                Text1_14.Focus()
            End If
            '-------------------------------------------------------------------
            If bau.form28_werte1(14) < bau.form28_werte1(0) Then 'ptrenn
                Utility_Titel = UDIALOG(0, 1)           'Sinnvolle Eingaben...
                Utility_Meldung = MDIALOG(28, 18)       'Der berechnete Druck muss...
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                sicherzahler = 0
                Text1_14.Focus()
            End If
            '-------------------------------------------------------------------
            If bau.form28_werte1(1) = MDEF Then       'pgegen
                sicherzahler = 0
                Text1_1.Focus()
            End If
            '---------------------------------------------------------------
            If bau.form2_u_pansprech = 2 Or bau.form2_u_pansprech = 4 Or bau.form2_u_pansprech = 6 Or bau.form2_u_pansprech = 14 Or bau.form2_u_pansprech = 16 Then 'Was für Einheit
                ' This rule applies only when `form2_u_pansprech` is one of 2, 4, 6, 14 or 16, and
                ' then value 1 must be strictly positive. That unit field is filled from
                ' `form28_unit(0)` by `Auslesen`.
                If bau.form28_werte1(1) <= 0 Then   'größer 0 ist notwendig
                    sicherzahler = 0
                    Text1_1.Focus()
                End If
            End If
            '-------------------------------------------------------------------
            If bau.form28_werte1(2) = MDEF Then       'pgegen
                sicherzahler = 0
                Text1_2.Focus()
            End If
            '-------------------------------------------------------------------
            If bau.form28_werte1(3) = MDEF Then       'temp
                sicherzahler = 0
                Text1_3.Focus()
            End If
        End If
        '-----------------------------------------------------------------------
        If bau.form28_bmethode = 4 Or bau.form28_bmethode = 5 Then
            If bau.form28_bmethodewas = 1 Then

                If bau.form28_werte1(0) = MDEF Then       'ptrenn
                    sicherzahler = 0
                    Text1_0.Focus()
                End If
                If bau.form28_werte1(14) = MDEF Then      'pberechnen
                    sicherzahler = 0
                    Text1_14.Focus()
                End If
                '---------------------------------------------------------------
                If bau.form28_werte1(14) > bau.form28_werte1(0) Then 'ptrenn
                    Utility_Titel = UDIALOG(0, 1)           'Sinnvolle Eingaben...
                    Utility_Meldung = MDIALOG(28, 18)       'Der berechnete Druck muss...
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                    sicherzahler = 0
                    Text1_14.Focus()
                End If
                '---------------------------------------------------------------
                If bau.form28_werte1(1) = MDEF Then       'pgegen
                    sicherzahler = 0
                    Text1_1.Focus()
                End If
                If bau.form2_u_pansprech = 2 Or bau.form2_u_pansprech = 4 Or bau.form2_u_pansprech = 6 Or bau.form2_u_pansprech = 14 Or bau.form2_u_pansprech = 16 Then 'Was für Einheit
                    If bau.form28_werte1(1) <= 0 Then   'größer 0 ist notwendig
                        sicherzahler = 0
                        Text1_1.Focus()
                    End If
                End If
                '---------------------------------------------------------------
                If bau.form28_werte1(2) = MDEF Then       'pgegen
                    sicherzahler = 0
                    Text1_2.Focus()
                End If
            Else
                If bau.form28_bmethodewas = 2 Then
                    If bau.form28_werte1(3) = MDEF Then       'temp
                        sicherzahler = 0
                        Text1_3.Focus()
                    End If
                End If
            End If
        End If
        '-----------------------------------------------------------------------
        '^Situation Medium5 mit qsalpha=0 und qsfeuchte=0
        '-----------------------------------------------------------------------
        '-----------------------------------------------------------------------
        If bau.form28_werte1(4) = MDEF And bau.form28_werte1(5) = MDEF Then
            sicherzahler = 0
            Text1_4.Focus()
        End If
        '-----------------------------------------------------------------------
        If sicherzahler = 0 Then
            bau.form1_iMedium6_OK = 0
        End If
        '-----------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Returns False after showing `FehlerText` when `EingabeKontrolle` reports code 1 or 2, and
    ''' returns True for any other code.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean

        Dim antwort As Boolean
        Dim Rcode As Integer

        Dim FehlerText As String = ""
        Dim FelderRangeKontroll As String = ""
        Dim Feld As String = ""
        Dim Wert As String = ""
        Dim Wert1 As String = ""

        ' A failing lookup or check is skipped, so `antwort` keeps its True, and the field then
        ' passes.
        On Error Resume Next
        '-----------------------------------------------------------------------
        'Range Kontrolle; erst nachdem alle Neu-Werte vorliegen:
        'sender mit Feld und text
        '-----------------------------------------------------------------------
        antwort = True

        ' `Name` and `Text` are read late-bound from the passed object, so any control with those
        ' members can be checked.
        Feld = sender.name
        Wert = sender.text

        Dim FeldImArray As Integer
        ' The field name is looked up in the "EFELDER" table. The range text and array index
        ' passed on to `EingabeKontrolle` are taken from this lookup.
        DatenZurTextboxErmitteln("EFELDER", Feld, FelderRangeKontroll, FeldImArray)

        ' The last argument, -1, and the empty `Wert1` are passed the same way for every field.
        ' Only `Rcode` and `FehlerText` are read back.
        EingabeKontrolle(Rcode, FehlerText, FelderRangeKontroll, Wert, Wert1, FeldImArray, -1)
        '-----------------------------------------------------------------------
        If Rcode = 1 Then
            antwort = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = FehlerText
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
        End If

        If Rcode = 2 Then
            antwort = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = FehlerText
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Utility_Titel)
        End If
        '-----------------------------------------------------------------------
        Return antwort
    End Function

    Public Sub Auslesen(Optional ByVal woher As String = "")
        ''-----------------------------------------------------------------------
        Dim aFABRIKAT_Je_SPERRE As String
        Dim aFABRIKAT_Je_DB As String
        Dim UnicodeEncoding As New System.Text.UnicodeEncoding
        ' A failure in any step is skipped, and the copying carries on with the following fields.
        On Error Resume Next
        ''-----------------------------------------------------------------------
        Utility_ErrPos = "01:Auslesen"
        ''-----------------------------------------------------------------------
        woher = woher.ToUpper()
        ''-----------------------------------------------------------------------
        'ListboxAuswahl:
        '-----------------------------------------------------------------------
        aFABRIKAT_Je_SPERRE = List1.SelectedItem.ToString
        ' The method number is taken from the list item text from character 61 on. `Val` reads the
        ' leading digits, so text " 4 ..." there gives method 4, and text with no leading number
        ' gives 0.
        aFABRIKAT_Je_DB = Mid(aFABRIKAT_Je_SPERRE, 61)
        bau.form28_bmethode = Val(aFABRIKAT_Je_DB)          '^Value1 Db-methode
        ' Methods 1 to 3 reset `bmethodewas` to 0. Methods 4 and 5 take 1 or 2 from the option
        ' buttons, and if neither is checked the previous `bmethodewas` stays. Any other method
        ' number leaves it unchanged.
        If bau.form28_bmethode = 1 Or bau.form28_bmethode = 2 Or bau.form28_bmethode = 3 Then
            bau.form28_bmethodewas = 0
        End If
        '-----------------------------------------------------------------------
        If bau.form28_bmethode = 4 Or bau.form28_bmethode = 5 Then
            If Option1_0.Checked Then
                bau.form28_bmethodewas = 1                  'Hochdruck trennschicht
            ElseIf Option1_1.Checked Then
                bau.form28_bmethodewas = 2                  'Niederdruck trennschicht
            Else
            End If
        End If
        '-----------------------------------------------------------------------
        '^Feld-Werte werden übernommen
        '-----------------------------------------------------------------------
        'Type
        bau.form2_QSTypBezeichnung = Trim(Text2_2.Text)
        ' `GetBytes` returns a new array that replaces the one from ReDim. Its length follows the
        ' text, with two UTF-16 bytes per character, so "AB" gives 4 bytes.
        ReDim bau.form2_QSTypBezeichnungUnicode(320)
        bau.form2_QSTypBezeichnungUnicode = UnicodeEncoding.GetBytes(bau.form2_QSTypBezeichnung)

        'Fabrikat-Marke
        bau.form2_QSFabrikat = Trim(Text2_3.Text)
        ReDim bau.form2_QSFabrikatUnicode(320)
        bau.form2_QSFabrikatUnicode = UnicodeEncoding.GetBytes(bau.form2_QSFabrikat)
        '-----------------------------------------------------------------------
        WertAuslesen(Text1_0, bau.form28_werte1(0)) 'ptrenn
        WertAuslesen(Text1_1, bau.form28_werte1(1)) 'pgegen
        WertAuslesen(Text1_2, bau.form28_werte1(2)) 'pgegenvar
        WertAuslesen(Text1_3, bau.form28_werte1(3)) 'temp()
        WertAuslesen(Text1_4, bau.form28_werte1(4)) 'massenstrom()
        WertAuslesen(Text1_5, bau.form28_werte1(5)) 'volumenstrom()

        '^spezielle neue Werte auch aufnehmen:
        WertAuslesen(Text1_10, bau.form28_werte1(10)) 'druck eintritt
        WertAuslesen(Text1_11, bau.form28_werte1(11)) 'temp eintritt
        WertAuslesen(Text1_12, bau.form28_werte1(12)) 'druck austritt
        WertAuslesen(Text1_13, bau.form28_werte1(13)) 'temp austritt
        WertAuslesen(Text1_14, bau.form28_werte1(14)) 'duck berechnen    ?
        WertAuslesen(Text1_15, bau.form28_werte1(15)) 'Eigengegendruck   ?

        WertAuslesen(Text2_1, bau.form2_QSAlphawert) 'Qs-alpha-Wert

        '-----------------------------------------------------------------------
        If bau.form28_werte1(1) = MDEF Then
            UNITRcode = UnitUmrechnen(0, bau.form28_unit(1), 1, 1, UNITErgebnis) '=0 Bei Fehler
            'RUnit:bisherige Unit             Runit: auf welche Unit von P1 soll es umgerechnet werden
            If UNITErgebnis = MDEF Then
                UNITErgebnis = 0
            End If
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0) '=0 bei Fehler
            UNITErgebnis = UNITra
            '----------------------------------------------------------------------------------------------------
            bau.form28_werte1(1) = UNITErgebnis
            WertAufbereiten1(bau.form28_werte1(1), efelder1(1), Text1_1, 0)
        End If
        '-----------------------------------------------------------------------
        If bau.form28_werte1(2) = MDEF Then
            UNITRcode = UnitUmrechnen(0, bau.form28_unit(2), 1, 1, UNITErgebnis) '=0 Bei Fehler
            'RUnit:bisherige Unit             Runit: auf welche Unit von P1 soll es umgerechnet werden
            If UNITErgebnis = MDEF Then
                UNITErgebnis = 0
            End If
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0) '=0 bei Fehler
            UNITErgebnis = UNITra
            '----------------------------------------------------------------------------------------------------
            bau.form28_werte1(2) = UNITErgebnis
            WertAufbereiten1(bau.form28_werte1(2), efelder1(2), Text1_2, 0)
        End If
        '-----------------------------------------------------------------------

        '-----------------------------------------------------------------------
        If bau.form28_werte1(14) = MDEF Then
            bau.form28_werte1(14) = bau.form28_werte1(0)
            Text1_14.Text = Text1_0.Text
        End If
        '-----------------------------------------------------------------------
        bau.form2_pansprech = bau.form28_werte1(0)              'Druck Trennschicht
        bau.form2_pgegen_kon = bau.form28_werte1(1)             'Gegendruck, konstant
        bau.form2_pgegen_var = bau.form28_werte1(2)             'Gegendruck, veränderlich zeitlich
        bau.form2_temp = bau.form28_werte1(3)
        bau.form2_massenstrom = bau.form28_werte1(4)
        bau.form2_volumenstrom = bau.form28_werte1(5)

        'speciellen
        bau.form2_ADruckEintritt = bau.form28_werte1(10)
        bau.form2_ATempEintritt = bau.form28_werte1(11)
        bau.form2_ADruckAustritt = bau.form28_werte1(12)
        bau.form2_ATempAustritt = bau.form28_werte1(13)
        bau.form2_pberechnen = bau.form28_werte1(14)
        bau.form2_peigengegendruck = bau.form28_werte1(15)

        ' Units are copied slot for slot. `form2_u_pansprech` is the unit `EndKontrolle` tests
        ' before requiring value 1 to be positive.
        bau.form2_u_pansprech = bau.form28_unit(0)          'Druck Trennschicht
        bau.form2_u_pgegen_kon = bau.form28_unit(1)         'Gegendruck, konstant
        bau.form2_u_pgegen_var = bau.form28_unit(2)         'Gegendruck, veränderlich zeitlich
        bau.form2_u_temp = bau.form28_unit(3)
        bau.form2_u_massenstrom = bau.form28_unit(4)
        bau.form2_u_volumenstrom = bau.form28_unit(5)

        'speciellen
        bau.form2_u_ADruckEintritt = bau.form28_unit(10)
        bau.form2_u_ATempEintritt = bau.form28_unit(11)
        bau.form2_u_ADruckAustritt = bau.form28_unit(12)
        bau.form2_u_ATempAustritt = bau.form28_unit(13)
        bau.form2_u_pberechnen = bau.form28_unit(14)
        bau.form2_u_peigengegendruck = bau.form28_unit(15)

        ' Mass flow takes priority: 1 if a mass flow is given, otherwise 2 if a volume flow is
        ' given, otherwise 0. For example, entering both gives 1.
        bau.form27_m_oder_v = 0
        If bau.form2_massenstrom <> MDEF Then
            bau.form27_m_oder_v = 1
        Else
            If bau.form2_volumenstrom <> MDEF Then
                bau.form27_m_oder_v = 2
            End If
        End If
        '-----------------------------------------------------------------------
    End Sub

End Class
