''' <summary>
''' Lets the user pick a range in LV1 and, for that range, a design code (List1), a fluid (List3),
''' two numeric values, UV and V stamps, noise norms (List0) and eight remarks, all kept in the
''' shared bau record. Load fills the controls from bau through SortimentBelegen and
''' FormMitWertenBelegen while NichtAusfuehren holds back the change handlers. After that, each
''' handler adjusts the lists that depend on it and calls ErgebnisClear, which flags the change and
''' copies every control back into bau through Auslesen. The format templates and allowed characters
''' for each box sit in the efelder and erlaubt arrays and are looked up by control name.
''' </summary>
Public Class sdaten1
    ''' <summary>
    ''' Used as the highest index, not as a count: ReDim with 8 gives slots 0 to 8, one for each box
    ''' Text0_0 to Text0_8.
    ''' </summary>
    Const eanz0 As Short = 8       ' Anzahl Text Felder 0 für Char Eingabe
    ''' <summary>
    ''' Template strings for the nine text boxes. FormMitWertenBelegen gives each one the "A-" form,
    ''' and Text1_0_KeyPress swaps the decimal separator only when the first character is "N".
    ''' </summary>
    Dim efelder0() As String       ' Eingabefelder TEXTBOX 0 0-artig
    ''' <summary>
    ''' Allowed characters for the same nine boxes. All of them are set empty, and an empty entry
    ''' makes Text1_0_KeyPress accept any key.
    ''' </summary>
    Dim erlaubt0() As String       ' appropriate characters TEXTBOX 0

    ''' <summary>
    ''' Also the highest index: ReDim with 1 gives two slots, one for Text1_0 and one for Text1_1.
    ''' </summary>
    Const eanz1 As Short = 1       ' Anzahl Text Felder 1 für Zahlen Eingabe
    ''' <summary>
    ''' Templates for the two numeric boxes. WertAufbereiten1 reads characters 25–26 as the unit
    ''' group and 28–29 as the unit, so "N-         0-       100-21-02" gives group 21 and unit 2.
    ''' </summary>
    Dim efelder1() As String       ' Eingabefelder TEXTBOX 1 N0-artig
    ''' <summary>
    ''' Digits, space, the decimal separator and backspace for Text1_0 and Text1_1.
    ''' </summary>
    Dim erlaubt1() As String       ' appropriate characters TEXTBOX 1

    ''' <summary>
    ''' While this flag is True, the KeyPress, list, check box and LV1 change handlers return at
    ''' once. The controls can then be filled during Load without re-reading the form or clearing
    ''' results. Load sets the flag to False only as its last step.
    ''' </summary>
    Dim NichtAusfuehren As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The order of steps matters. The arrays are sized before FormMitWertenBelegen writes into
    ''' them, and every list selection made while filling happens while NichtAusfuehren is still
    ''' True.
    ''' </summary>
    Private Sub sdaten1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '*******************************************************************************************
        '* Beschreibung  : Load - Form Klasse sdaten1                                              *
        '*                                                                                         *
        '* Parameter(in) : sender - Objekt, das die Methode aufruft                                *
        '*               : e - EventArgs                                                           *
        ' *                                                                                        *
        ' * Rückgabewert  : keine                                                                   *
        '*******************************************************************************************

        Utility.Utility_ErrPos = "01:SDATEN1"

        ' ReDim drops the old contents, so each Load starts with empty slots, and
        ' FormMitWertenBelegen then fills them.
        ReDim efelder0(eanz0) : ReDim erlaubt0(eanz0)

        ReDim efelder1(eanz1) : ReDim erlaubt1(eanz1)

        Cursor.Current = Cursors.WaitCursor

        ' The help path is built by plain concatenation, so Utility_ProgPfadSystemHilfe has to end
        ' with the separator that Utility_HilfeDatei needs in front of it.
        HelpProvider1.HelpNamespace = Utility.Utility_ProgPfadSystemHilfe & Utility.Utility_HilfeDatei

        ' nicht Ausführen oder abbrechen
        NichtAusfuehren = True

        ' Both change markers start at 0. ErgebnisClear later sets one of them to -1, depending on
        ' which control changed.
        Global_FormModify = 0 : Global_FormModifyText = 0

        ' With KeyPreview set, the form receives key events before the focused control does.
        KeyPreview = True

        Call FormBeschriftung()

        LV1.Columns.Item(0).Width = 200
        ' A narrower first column is used when Utility_Diktator is -1 or Utility_WelvenorNetz is
        ' set.
        If Utility.Utility_Diktator = -1 Or Utility_WelvenorNetz = True Then LV1.Columns.Item(0).Width = 175

        ' In "[SEP]" mode only the title column is shown. Width 0 hides columns 1 and 2, and
        ' column 0 takes over their space.
        If Utility.Utility_Diverses = "[SEP]" Then
            LV1.Columns.Item(0).Width = 425
            LV1.Columns.Item(1).Width = 0
            LV1.Columns.Item(2).Width = 0
            If Utility.Utility_Diktator = -1 Or Utility_WelvenorNetz = True Then LV1.Columns.Item(0).Width = 400
        End If

        ' Sortimt Select/n
        If SortimentBelegen("LOAD") = False Then
        End If

        ' Form mit Werten belegen
        If FormMitWertenBelegen("LOAD") = False Then
        End If

        ' The window is placed after all controls are filled. LV1 then takes the focus, so the
        ' range list has the keyboard when the form appears.
        Call FormPosition()

        LV1.Select()      ' Focus auf Sortimentsliste

        ' nicht Ausführen oder abbrechen
        NichtAusfuehren = False

        ' Puts back the normal cursor that was switched to waiting at the start of Load.
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Takes every caption and tool tip from the MDIALOG text table: section 2 for this form and
    ''' section 0 for the three toolbar buttons. Only the two stamp picture tool tips use fixed
    ''' German text.
    ''' </summary>
    Sub FormBeschriftung()
        '*******************************************************************************************
        '* Beschreibung : Formz-Beschriftung                                                       *
        '*                                                                                         *
        '* Systemgeber  : keinen                                                                   *
        '*                                                                                         *
        ' * Rückgabewert  : keine                                                                   *
        ' *******************************************************************************************
        Me.Text = MDIALOG(2, 1)
        ' *************************************************

        GroupBox2.Text = MDIALOG(2, 3)
        GroupBox3.Text = MDIALOG(2, 4)
        GroupBox4.Text = MDIALOG(2, 37)
        GroupBox5.Text = MDIALOG(2, 6)
        GroupBox6.Text = MDIALOG(2, 38)

        Label1_0.Text = MDIALOG(2, 5)
        Label1_1.Text = MDIALOG(2, 12)
        CB_VStamp.Text = MDIALOG(2, 7)
        CB_UVStamp.Text = MDIALOG(2, 8)
        Check1.Text = MDIALOG(2, 11)
        LabelInfo.Text = MDIALOG(2, 39)


        Me.ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        Me.ToolBarButton2.ToolTipText = MDIALOG(0, 51)
        Me.ToolBarButton3.ToolTipText = MDIALOG(0, 52)

        Me.ToolTip1.SetToolTip(CB_UVStamp, MDIALOG(2, 9))
        Me.ToolTip1.SetToolTip(List0, MDIALOG(2, 10))

        Me.ToolTip1.SetToolTip(PB_UVStamp, "UV-Stamp nur bei National Board und Regelwerk ASME VIII")
        Me.ToolTip1.SetToolTip(PB_VStamp, "V-Stamp nur bei Abblaseventil SEP und Regelwerk ASME I")

    End Sub
    ''' <summary>
    ''' Sets the window to 990 by 688 pixels, or smaller when the work area is smaller, and places
    ''' it at Global_FormLinks and Global_FormOben. AutoScroll covers any contents that then no
    ''' longer fit.
    ''' </summary>
    Private Sub FormPosition()
        '*******************************************************************************************
        '*  Beschreibung : Position und Größe des Formfensters bestimmen                           *
        '*               :                                                                         *
        '*                                                                                         *
        '* Systemgeber  :                                                                          *
        '*                                                                                         *
        ' * Rückgabewert  :                                                                         *
        '*******************************************************************************************
        On Error Resume Next

        Utility.Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation     ' die vordefinierte

        Dim FormGroesse As Size
        FormGroesse.Width = 990 : FormGroesse.Height = 688

        ' Each side is clamped to the work area. On a 1280 by 720 area the size stays 990 by 688;
        ' on an 800 by 600 area it becomes 800 by 600.
        If Utility.Utility_Arbeitsflaeche.Width < FormGroesse.Width Then
            FormGroesse.Width = Utility.Utility_Arbeitsflaeche.Width
        End If
        If Utility.Utility_Arbeitsflaeche.Height < FormGroesse.Height Then
            FormGroesse.Height = Utility.Utility_Arbeitsflaeche.Height
        End If

        ' MaximumSize is set before DesktopBounds. The work-area width and height passed below are
        ' then cut back to this size, so in practice only X and Y come from the bounds.
        Me.MaximumSize = FormGroesse   ' die vordefinierte Größe nicht überschreiten
        Me.Size = FormGroesse

        Dim pt As New Rectangle
        pt.X = Global_FormLinks
        pt.Y = Global_FormOben
        pt.Width = Utility.Utility_Arbeitsflaeche.Width
        pt.Height = Utility.Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = pt

        Me.AutoScroll = True   ' Bildlaufleisten automatisch einblenden, wenn der 
        '                      Platz zum Anzeigen aller Steuerelemente nicht ausreicht

        Panel1.BorderStyle = BorderStyle.FixedSingle
        ' The panel holding the inputs is put at a fixed offset of 5, 50 in the client area.
        Panel1.Left = 5 : Panel1.Top = 50

    End Sub
    ''' <summary>
    ''' Runs the final checks for any of the first three toolbar buttons. It records the navigation
    ''' value, copies the form into bau, checks every text box again and runs EndKontrolle only when
    ''' all boxes pass.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
    Handles ToolBar1.ButtonClick
        '*******************************************************************************************
        '* Beschreibung : Navigationsbuttons der Toolbar mit Funktion belegen                      *
        '*              :                                                                          *
        '*                                                                                         *
        '* Globale      : Global_Navigator                                                         *
        '*                                                                                         *
        ' * Rückgabewert  :                                                                         *
        '*******************************************************************************************

        Dim anz As Integer
        Dim sz As Int32
        Dim dummy As Integer = -1

        sz = ToolBar1.Buttons.IndexOf(e.Button)

        ' IndexOf gives -1 for a button that is not in the collection. That case, and any button
        ' after the third, ends the handler without doing anything.
        If sz < 0 Or sz > 2 Then Exit Sub

        ' Buttons 0 and 1 clear Global_Navigator and button 2 sets it to "V". The value is only
        ' stored here and not used again in this handler.
        If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then
            Global_Navigator = ""
        End If
        If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then
            Global_Navigator = ""
        End If

        If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then
            Global_Navigator = "V"
        End If

        ' Auslesen runs first so that bau holds the current inputs, including the noise flags that
        ' EndKontrolle looks at.
        Call Auslesen()

        ' RangeKontrolle
        dummy = -1
        If NochmalRangeKontrolle(Text0_0) = False Then dummy = 0
        If NochmalRangeKontrolle(Text0_1) = False Then dummy = 0
        If NochmalRangeKontrolle(Text0_2) = False Then dummy = 0
        If NochmalRangeKontrolle(Text0_3) = False Then dummy = 0
        If NochmalRangeKontrolle(Text0_4) = False Then dummy = 0
        If NochmalRangeKontrolle(Text0_5) = False Then dummy = 0
        If NochmalRangeKontrolle(Text0_6) = False Then dummy = 0
        If NochmalRangeKontrolle(Text0_7) = False Then dummy = 0
        If NochmalRangeKontrolle(Text0_8) = False Then dummy = 0

        If NochmalRangeKontrolle(Text1_0) = False Then dummy = 0
        If NochmalRangeKontrolle(Text1_1) = False Then dummy = 0

        ' anz starts at 0, and EndKontrolle changes it only when it asks its question and the user
        ' answers No (anz = -1). With no question, or with Yes, DialogResult becomes No. After a
        ' No answer, no DialogResult is set here.
        If dummy = -1 Then

            Call EndKontrolle("", anz)
            If anz = 0 Then
                Me.DialogResult = DialogResult.No
            End If

        End If

    End Sub
    ''' <summary>
    ''' Checks that the inputs are complete. When noise calculation is on (form2_SchallAktiviert =
    ''' -1) but none of the four noise norm flags is set, it asks a Yes/No question built from
    ''' MDIALOG(1,23) and MDIALOG(1,24). Yes returns abbruch 0 and No returns -1. In all other cases
    ''' abbruch keeps the value the caller passed in.
    ''' </summary>
    Sub EndKontrolle(ByVal woher As String, ByRef abbruch As Int32)
        '*******************************************************************************************
        ' * Beschreibung  : hier checken auf Vollständigkeit der eingaben                         *
        ' *                                                                                       *
        ' * Parameter(in) : woher                                                                 *
        ' *                 abbruch =  0 => nochmal anzeigen.                                     *
        ' *                            <>0  => weiter mit Form 3                                  *
        ' *                                                                                       *
        ' * Rückgabewert  : keine                                                                 *
        ' *************************************************************************************

        On Error Resume Next

        Utility.Utility_ErrPos = "01:EndKontrolle"

        woher = woher.ToUpper

        ' kontrolle auf vollständigkeit der eingaben ... 
        ' wenn pflicht eingabe nicht gemacht führt das i.allg. zu Fehlfunktion des Programmes

        If bau.form2_SchallAktiviert = -1 Then
            If bau.form2_schallnorm = 0 And bau.form2_schallnorm1 = 0 And _
               bau.form2_schallnorm2 = 0 And bau.form2_schallnorm3 = 0 Then

                Utility.Utility_Titel = Utility.UDIALOG(0, 1)
                Utility.Utility_Meldung = MDIALOG(1, 23) & Utility.Utility_NL
                Utility.Utility_Meldung = Utility.Utility_Meldung & MDIALOG(1, 24)
                Utility.Utility_Result = MessageBox.Show(Me, Utility.Utility_Meldung, Utility.Utility_Titel, _
                                              MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)

                If Utility.Utility_Result = DialogResult.Yes Then
                    abbruch = 0
                Else
                    abbruch = -1
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Repeats the Validating check for one box without holding the focus. It gets the box's
    ''' template, runs EingabeKontrolle on the current text and, for result code 1 or 2, shows a
    ''' critical message and returns False. Unlike Text1_0_Validating, it passes an empty string for
    ''' the corrected text and never changes the box.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean
        '/**********************************************************************************************/
        '/* Eingabe Textboxen auf Erlaubte Werte, Mindestwert/Maximalwerte prüfen                      */
        '/* Aufruf mit Object und nicht Controls.Textbox, weil sonst das Aufrufen der Focusmethode    */
        '/* least ,validating           zum Absturz führt.............                                  */
        '/**********************************************************************************************/

        Dim NeuerText As Boolean
        Dim rcode As Int32
        Dim meldung As String = ""
        Dim efeld As String = ""
        Dim tbn As String = ""
        Dim tn As String = ""
        Dim ZusatzNachkommaStelle As Int32

        On Error Resume Next


        NeuerText = True

        ' sender is typed as Object, so name and text are resolved at run time, and any control
        ' with those members can be passed.
        tbn = sender.name
        tn = sender.text

        Call DatenZurTextboxErmitteln("EFELDER", tbn, efeld, ZusatzNachkommaStelle)

        Call EingabeKontrolle(rcode, meldung, efeld, tn, "", ZusatzNachkommaStelle, -1)

        ' Codes 1 and 2 are treated the same here. Only Validating tells them apart: code 1 clears
        ' the box, code 2 keeps the text.
        If rcode = 1 Then
            NeuerText = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0)
            Utility.Utility_Meldung = meldung
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        End If
        If rcode = 2 Then   ' wenn die Eingabe ausgelesen wird und die Eingabe noch unvollständig ist
            NeuerText = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0)
            Utility.Utility_Meldung = meldung
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        End If

        Return NeuerText

    End Function

    ''' <summary>
    ''' Copies the form into bau. The range part always runs. When called with "LV1", the method
    ''' stops after taking the connection type and design code from the range. Otherwise it goes on
    ''' with the List1 design code, the fluid, both numeric values, the stamps, the noise norms and
    ''' the eight remarks.
    ''' </summary>
    Sub Auslesen(Optional ByVal woher As String = "")
        '*******************************************************************************************
        '*  Beschreibung : Textboxen lesen                                                         *
        '*               :                                                                         *
        '*                                                                                         *
        '* Systemgeber  : woher                                                                    *
        '*                      LV1                                                                *
        '*                                                                                         *
        ' * Rückgabewert  :                                                                         *
        '*******************************************************************************************
        '***************************************************************************************
        '* Code - Page ermitteln und Utf8 Bemmerkungsfeld nach Unicode konvertieren            *
        '* Encoding ist die Klasse, Encodings ist die Codeseite basierend drauf                *
        '* (Utf16 = Unicode, Utf32 usw.....). einfaches string.getbytes geht                   *
        '* nicht, da dann NULL- Bytes zwischen den Buchstaben stehen                           *
        '***************************************************************************************

        On Error Resume Next

        Utility.Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper

        Dim iservice As Int32
        Dim i As Int32
        Dim sortimentnummer As String
        Dim titel As String

        Dim encoding As System.Text.UnicodeEncoding


        ' Sortimentnr ermitteln
        For i = 0 To LV1.Items.Count - 1
            If LV1.Items.Item(i).Selected Then
                sortimentnummer = LV1.Items.Item(i).SubItems.Item(3).Text
                bau.form1_iSortiment = Val(sortimentnummer)
                Exit For
            End If
        Next

        ' Any range other than 6 throws away an earlier cross-section result: the OK flag drops to
        ' 0 and the three area and diameter fields go back to MDEF.
        If bau.form1_iSortiment <> 6 Then
            bau.form1_iQuerschnittBerechnet_OK = 0 : bau.form2_QS_a0eff_mm2 = MDEF
            bau.form2_QS_a0erf_mm2 = MDEF : bau.form2_QS_d0erf_mm = MDEF
        End If
        ' A fixed table: each range sets a connection type and a default design code. For example,
        ' range 5 gives connection 2 and code 4, and range 15 gives connection 1 and code 8.
        ' Numbers outside 1–16 leave both unchanged.
        If bau.form1_iSortiment = 1 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 3
        If bau.form1_iSortiment = 2 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 3
        If bau.form1_iSortiment = 3 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 4 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 5 Then bau.form1_iAnschluss = 2 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 6 Then bau.form1_iAnschluss = 0 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 7 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 8 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 9 Then bau.form1_iAnschluss = 2 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 10 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 6
        If bau.form1_iSortiment = 11 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 6
        If bau.form1_iSortiment = 12 Then bau.form1_iAnschluss = 2 : bau.form2_iregelwerk = 6
        If bau.form1_iSortiment = 13 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 14 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 4
        If bau.form1_iSortiment = 15 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 8
        If bau.form1_iSortiment = 16 Then bau.form1_iAnschluss = 1 : bau.form2_iregelwerk = 8

        ' Range 6 switches off the Zeta, Hubblock and noise flags, clears all four noise norms and
        ' removes both stamps.
        If bau.form1_iSortiment = 6 Then
            bau.form2_ZetaAktiviert = 0 : bau.form2_HubblockAktiviert = 0
            bau.form2_SchallAktiviert = 0 : bau.form2_schallnorm = 0 : bau.form2_schallnorm1 = 0
            bau.form2_schallnorm2 = 0 : bau.form2_schallnorm3 = 0 : bau.form2_uvstamp = 0 : bau.form2_vstamp = 0
        End If

        ' For LV1 the method stops here, so the design code from the table is not overwritten by
        ' the List1 entry of the range selected before. FormMitWertenBelegen then selects the
        ' matching entry in the rebuilt list.
        If woher = "LV1" Then
            Exit Sub
        End If

        ' Regelwerk ermitteln
        titel = List1.SelectedItem.ToString
        iservice = Val(Mid(titel, 51))
        bau.form2_iregelwerk = iservice

        ' Design codes 3 and 8 rule out the Hubblock option, so both its flag and its OK marker
        ' are reset.
        If bau.form2_iregelwerk = 3 Then
            bau.form2_HubblockAktiviert = 0
            bau.form1_iHubblock_OK = 0
        End If
        If bau.form2_iregelwerk = 8 Then
            bau.form2_HubblockAktiviert = 0
            bau.form1_iHubblock_OK = 0
        End If

        ' medium ermitteln
        titel = List3.SelectedItem.ToString
        iservice = Val(Mid(titel, 51))
        bau.form2_imedium = iservice

        ' A blank box gives MDEF, which is replaced by a default for the design code and written
        ' back to the box: 21 for code 2, 3 for code 8 and 10 for codes 1 and 3–7. A code outside
        ' 1–8 leaves MDEF, and the box stays empty.
        Call WertAuslesen(Text1_0, bau.form2_ueberdruck)
        If bau.form2_ueberdruck = MDEF Then
            If bau.form2_iregelwerk = 1 Then bau.form2_ueberdruck = 10
            If bau.form2_iregelwerk = 2 Then bau.form2_ueberdruck = 21
            If bau.form2_iregelwerk = 3 Then bau.form2_ueberdruck = 10
            If bau.form2_iregelwerk = 4 Then bau.form2_ueberdruck = 10
            If bau.form2_iregelwerk = 5 Then bau.form2_ueberdruck = 10
            If bau.form2_iregelwerk = 6 Then bau.form2_ueberdruck = 10
            If bau.form2_iregelwerk = 7 Then bau.form2_ueberdruck = 10
            If bau.form2_iregelwerk = 8 Then bau.form2_ueberdruck = 3
            Call WertAufbereiten1(bau.form2_ueberdruck, efelder1(0), Text1_0)
        End If

        Call WertAuslesen(Text1_1, bau.form2_ueberdruckbar)

        If bau.form2_ueberdruckbar = MDEF Then   ' min.Ansprechdruck => unterdruck
            ' The default is 0.1 for every design code except code 2, which gets 0.
            If bau.form2_iregelwerk = 1 Then bau.form2_ueberdruckbar = 0.1
            If bau.form2_iregelwerk = 2 Then bau.form2_ueberdruckbar = 0
            If bau.form2_iregelwerk = 3 Then bau.form2_ueberdruckbar = 0.1
            If bau.form2_iregelwerk = 4 Then bau.form2_ueberdruckbar = 0.1
            If bau.form2_iregelwerk = 5 Then bau.form2_ueberdruckbar = 0.1
            If bau.form2_iregelwerk = 6 Then bau.form2_ueberdruckbar = 0.1
            If bau.form2_iregelwerk = 7 Then bau.form2_ueberdruckbar = 0.1
            If bau.form2_iregelwerk = 8 Then bau.form2_ueberdruckbar = 0.1
            ' The unit goes back to the input default of group 17 and is written into characters
            ' 28–29 of efelder1(1) (unit 3 becomes "03"). The label and the box are then shown in
            ' that unit.
            bau.form2_u_ueberdruckbar = Einheiten.EinheitEingabe(17)
            Mid(efelder1(1), 28, 2) = Format(bau.form2_u_ueberdruckbar, "00")
            Call UnitLabelBelegen(LabelUnit1_1, Utility.Utility_Sprache, 17, bau.form2_u_ueberdruckbar)
            Call WertAufbereiten1(bau.form2_ueberdruckbar, efelder1(1), Text1_1)
        End If

        ' The stamp flags copy the check boxes. FormMitWertenBelegen unticks a stamp box whenever
        ' it hides it, so a hidden stamp adds 0.
        bau.form2_uvstamp = CB_UVStamp.Checked
        bau.form2_vstamp = CB_VStamp.Checked

        ' All four norm flags are cleared before reading. List0 is only read at indexes 0–2, so
        ' form2_schallnorm3 stays 0 in this method.
        bau.form2_schallnorm = 0 : bau.form2_schallnorm1 = 0 : bau.form2_schallnorm2 = 0 : bau.form2_schallnorm3 = 0

        If List0.GetSelected(0) = True Then bau.form2_schallnorm = -1
        If List0.GetSelected(1) = True Then bau.form2_schallnorm1 = -1
        If List0.GetSelected(2) = True Then bau.form2_schallnorm2 = -1

        ' With noise calculation off, any norm selection is dropped again, so no norm flag is set
        ' without the switch.
        bau.form2_SchallAktiviert = Check1.Checked
        If bau.form2_SchallAktiviert = 0 Then
            bau.form2_schallnorm = 0 : bau.form2_schallnorm1 = 0 : bau.form2_schallnorm2 = 0 : bau.form2_schallnorm3 = 0
        End If

        ' UnicodeEncoding.GetBytes writes UTF-16 little-endian with no byte order mark, two bytes
        ' per character: "Ab" becomes 4 bytes.
        encoding = New System.Text.UnicodeEncoding

        ' GetBytes returns a new array that takes the place of the 321-byte ReDim, so the stored
        ' length follows the trimmed text. Only Text0_1 to Text0_8 are copied into bau here.
        bau.form1_Bemerkung1 = Trim(Text0_1.Text) : ReDim bau.form1_Bemerkung1_Unicode(320)
        bau.form1_Bemerkung1_Unicode = encoding.GetBytes(bau.form1_Bemerkung1)

        bau.form1_Bemerkung2 = Trim(Text0_2.Text) : ReDim bau.form1_Bemerkung2_Unicode(320)
        bau.form1_Bemerkung2_Unicode = encoding.GetBytes(bau.form1_Bemerkung2)

        bau.form1_Bemerkung3 = Trim(Text0_3.Text) : ReDim bau.form1_Bemerkung3_Unicode(320)
        bau.form1_Bemerkung3_Unicode = encoding.GetBytes(bau.form1_Bemerkung3)

        bau.form1_Bemerkung4 = Trim(Text0_4.Text) : ReDim bau.form1_Bemerkung4_Unicode(320)
        bau.form1_Bemerkung4_Unicode = encoding.GetBytes(bau.form1_Bemerkung4)

        bau.form1_Bemerkung5 = Trim(Text0_5.Text) : ReDim bau.form1_Bemerkung5_Unicode(320)
        bau.form1_Bemerkung5_Unicode = encoding.GetBytes(bau.form1_Bemerkung5)

        bau.form1_Bemerkung6 = Trim(Text0_6.Text) : ReDim bau.form1_Bemerkung6_Unicode(320)
        bau.form1_Bemerkung6_Unicode = encoding.GetBytes(bau.form1_Bemerkung6)

        bau.form1_Bemerkung7 = Trim(Text0_7.Text) : ReDim bau.form1_Bemerkung7_Unicode(320)
        bau.form1_Bemerkung7_Unicode = encoding.GetBytes(bau.form1_Bemerkung7)

        bau.form1_Bemerkung8 = Trim(Text0_8.Text) : ReDim bau.form1_Bemerkung8_Unicode(320)
        bau.form1_Bemerkung8_Unicode = encoding.GetBytes(bau.form1_Bemerkung8)

    End Sub
    ''' <summary>
    ''' Fills LV1 with the ranges and selects the row that matches bau.form1_iSortiment. Each
    ''' MDIALOG(2, nr) entry is split at "|" and needs at least four parts: the title, two more
    ''' columns, and the range number used for matching. The function always returns True.
    ''' </summary>
    Private Function SortimentBelegen(ByVal woher As String) As Boolean
        '*******************************************************************************************
        '*  Beschreibung : Sortimentsliste füllen                                                  *
        '*               :                                                                         *
        '* Systemgeber  : woher                                                                    *
        '*                     Keine                                                               *
        '*                     LV1                                                                 *
        '* Globale      : keine                                                                    *
        '*                                                                                         *
        ' * Rückgabewert  : True/False                                                             *
        '*******************************************************************************************
        Dim suchstr As String = ""
        Dim titel As String = ""
        Dim service1 As String = ""
        Dim service2 As String = ""
        Dim str0 As String = ""
        Dim iservice As Int32
        Dim nr As Integer


        ' initwert und Ergebnis

        SortimentBelegen = True
        Utility.Utility_ErrPos = "01:SortimentBelegen"
        woher = Trim(woher.ToUpper)
        Utility.Utility_ErrPos = "02:SortimentBelegen"

        ' In "[SEP]" mode only entries 314 and 315 are listed, and both get image index 1
        ' whichever branch runs.
        If Utility.Utility_Diverses = "[SEP]" Then

            LV1.Items.Clear()
            For nr = 314 To 315
                Dim besen1() As String = Split(MDIALOG(2, nr), "|")
                titel = Trim(besen1(0)) : service1 = Trim(besen1(1))
                service2 = Trim(besen1(2)) : str0 = Trim(besen1(3))

                If Utility.Utility_Diktator = -1 Or Utility_WelvenorNetz = True Then
                    If nr = 314 Then iservice = 1
                    If nr = 315 Then iservice = 1
                Else
                    If nr = 314 Then iservice = 1
                    If nr = 315 Then iservice = 1
                End If

                Dim lvitem As New ListViewItem(titel, iservice)
                lvitem.SubItems.Add(service1) : lvitem.SubItems.Add(service2) : lvitem.SubItems.Add(str0)
                Me.LV1.Items.AddRange(New ListViewItem() {lvitem})

            Next

        Else

            Utility.Utility_ErrPos = "03:SortimentBelegen"

            LV1.Items.Clear()
            ' Normal mode goes through 300–315 but skips 303 and 309–312. The empty branches for
            ' 314 and 315 skip those too, which leaves nine rows, all with image 0.
            For nr = 300 To 315
                If nr = 303 Then Continue For
                If nr = 309 Then Continue For
                If nr = 310 Then Continue For
                If nr = 311 Then Continue For
                If nr = 312 Then Continue For

                Dim besen1() As String = Split(MDIALOG(2, nr), "|")
                titel = Trim(besen1(0)) : service1 = Trim(besen1(1))
                service2 = Trim(besen1(2)) : str0 = Trim(besen1(3))


                iservice = 0
                If nr = 314 Then iservice = 1
                If nr = 315 Then iservice = 1
                If nr = 314 Then
                ElseIf nr = 315 Then
                Else
                    Dim lvitem As New ListViewItem(titel, iservice)
                    lvitem.SubItems.Add(service1) : lvitem.SubItems.Add(service2) : lvitem.SubItems.Add(str0)
                    Me.LV1.Items.AddRange(New ListViewItem() {lvitem})
                End If
            Next

        End If
        ' Listviewitems selektieren
        Try

            ' Selects, focuses and scrolls to the first row whose fourth column parses to the
            ' stored range. If no row matches, nothing is selected, and Auslesen later keeps the
            ' old range number.
            For nr = 0 To LV1.Items.Count - 1
                suchstr = LV1.Items.Item(nr).SubItems.Item(3).Text
                If Val(suchstr) = bau.form1_iSortiment Then
                    LV1.Items.Item(nr).Selected = True
                    LV1.Items.Item(nr).Focused = True
                    LV1.EnsureVisible(nr)
                    Exit For
                End If
            Next

        Catch
            ' If selecting fails, a message shows the last Utility_ErrPos marker with the error
            ' number and text, and Load goes on.
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = UDIALOG(0, 9) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        End Try

        Utility.Utility_ErrPos = "99:SortimentBelegen"

    End Function
    ''' <summary>
    ''' Rebuilds everything that depends on the range, all from bau: the templates and allowed
    ''' characters, both numeric boxes, the design code list and the fluid list with their
    ''' selections, stamp visibility, the noise norm list and the remark boxes. It always returns
    ''' True.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        '*******************************************************************************************
        ' * Beschreibung  : Form mit Sätzen laden oder neue Sätze vorbereiten
        ' *
        ' * Parameter(in) : woher - aufrufende Form
        ' *
        ' * Rückgabewert  : 
        ' *******************************************************************************************

        Dim iservice As Integer
        Dim lINDEX As Integer
        Dim titel As String
        Dim item As Integer
        Dim QuerschnittsErmittlung As Int32 = 0


        ' initwert und Ergebnis
        FormMitWertenBelegen = True
        Utility.Utility_ErrPos = "01:FormMitWertenBelegen"
        woher = Trim(woher.ToUpper)

        ' Utility_Diktator = -1 allows fluid entry 35 for range 6 further down.
        If Utility.Utility_Diktator = -1 Then QuerschnittsErmittlung = -1

        ' All nine remark boxes share the same "A" template, so KeyPress does not swap separators
        ' in them.
        efelder0(0) = "A-          -          -  -  "
        efelder0(1) = "A-          -          -  -  "
        efelder0(2) = "A-          -          -  -  "
        efelder0(3) = "A-          -          -  -  "
        efelder0(4) = "A-          -          -  -  "
        efelder0(5) = "A-          -          -  -  "
        efelder0(6) = "A-          -          -  -  "
        efelder0(7) = "A-          -          -  -  "
        efelder0(8) = "A-          -          -  -  "

        efelder1(0) = "N-         0-       100-21-02"
        ' The second template takes its unit from bau at characters 28–29, so the box below is
        ' shown in the stored unit.
        efelder1(1) = "N-     -1.00-      1000-17-" & Format(bau.form2_u_ueberdruckbar, "00")

        erlaubt0(0) = "" : erlaubt0(1) = "" : erlaubt0(2) = "" : erlaubt0(3) = ""
        erlaubt0(4) = "" : erlaubt0(5) = "" : erlaubt0(6) = "" : erlaubt0(7) = ""
        erlaubt0(8) = ""
        ' Chr(8) is backspace, so erasing with Backspace passes the allowed-character test.
        erlaubt1(0) = "0123456789 " & Utility_sdecimal & Chr(8)
        erlaubt1(1) = "0123456789 " & Utility_sdecimal & Chr(8)

        Call WertAufbereiten1(bau.form2_ueberdruck, efelder1(0), Text1_0)
        Call WertAufbereiten1(bau.form2_ueberdruckbar, efelder1(1), Text1_1)

        Call UnitLabelBelegen(LabelUnit1_1, Utility.Utility_Sprache, 17, bau.form2_u_ueberdruckbar)

        ' Design codes offered per range: ranges 1–2 get entries 16, 14, 15; 3–5 and 13 get 20,
        ' 17, 18, 14, 15; 7–9 and 14 also get 16; 10–12 get only 14 and 15; 15–16 get only 21.
        ' Range 6 gets all seven and disables GroupBox8. Any other range leaves List1 empty.
        List1.Items.Clear()

        If bau.form1_iSortiment = 1 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 16))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 2 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 16))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 3 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 4 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 5 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 6 Then
            GroupBox8.Enabled = False
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 16))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
            List1.Items.Add(MDIALOG(2, 21))
        End If

        If bau.form1_iSortiment = 7 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 16))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 8 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 16))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 9 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 16))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 10 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 11 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 12 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 13 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 14 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 20))
            List1.Items.Add(MDIALOG(2, 17))
            List1.Items.Add(MDIALOG(2, 16))
            List1.Items.Add(MDIALOG(2, 18))
            List1.Items.Add(MDIALOG(2, 14))
            List1.Items.Add(MDIALOG(2, 15))
        End If

        If bau.form1_iSortiment = 15 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 21))
        End If
        If bau.form1_iSortiment = 16 Then
            GroupBox8.Enabled = True
            List1.Items.Add(MDIALOG(2, 21))
        End If

        ' Steps through List1 until an entry's code equals form2_iregelwerk. If none matches, the
        ' last entry stays selected. Each SelectedIndex assignment raises
        ' List1_SelectedIndexChanged, which only does work when NichtAusfuehren is False, as it is
        ' when LV1 calls this method.
        For lINDEX = 0 To List1.Items.Count - 1
            List1.SelectedIndex = lINDEX
            titel = List1.SelectedItem.ToString
            iservice = Val(Mid(titel, 51))

            If iservice = bau.form2_iregelwerk Then
                Exit For
            End If
        Next

        ' The UV stamp stays available only for range 1 or 2 with design code 3. Otherwise the box
        ' is unticked, the bau flag cleared, and both the box and its picture hidden.
        item = 0
        If bau.form1_iSortiment = 1 And bau.form2_iregelwerk = 3 Then
            item = -1
            CB_UVStamp.Checked = bau.form2_uvstamp
        End If
        If bau.form1_iSortiment = 2 And bau.form2_iregelwerk = 3 Then
            item = -1
            CB_UVStamp.Checked = bau.form2_uvstamp
        End If

        If item = 0 Then
            CB_UVStamp.Checked = 0
            bau.form2_uvstamp = 0
            CB_UVStamp.Visible = False
            PB_UVStamp.Visible = False
        End If

        ' In the same way, the V stamp stays only for range 16 with design code 8.
        item = 0
        If bau.form1_iSortiment = 16 And bau.form2_iregelwerk = 8 Then
            item = -1
            CB_VStamp.Checked = bau.form2_vstamp
        End If

        If item = 0 Then
            CB_VStamp.Checked = 0
            bau.form2_vstamp = 0
            CB_VStamp.Visible = False
            PB_VStamp.Visible = False
        End If

        ' Fluid list: ranges 15 and 16 offer only 33 and 34. For other ranges, design codes 1–4
        ' and 7 offer 30, 31, 33, 34 and 35; code 5 offers 33 and 34; code 6 offers 30, 31, 33,
        ' 34. Any other code leaves List3 empty.
        If bau.form1_iSortiment = 15 Or bau.form1_iSortiment = 16 Then
            List3.Items.Clear()
            List3.Items.Add(MDIALOG(2, 33))
            List3.Items.Add(MDIALOG(2, 34))

        Else

            List3.Items.Clear()
            If bau.form2_iregelwerk = 1 Then
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
                ' For range 6, entry 35 is added only when QuerschnittsErmittlung is -1, which is
                ' when Utility_Diktator = -1.
                If bau.form1_iSortiment <> 6 Then
                    List3.Items.Add(MDIALOG(2, 35))
                Else
                    If QuerschnittsErmittlung = -1 Then
                        List3.Items.Add(MDIALOG(2, 35))
                    End If
                End If
            ElseIf bau.form2_iregelwerk = 2 Then
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
                If bau.form1_iSortiment <> 6 Then
                    List3.Items.Add(MDIALOG(2, 35))
                Else
                    If QuerschnittsErmittlung = -1 Then
                        List3.Items.Add(MDIALOG(2, 35))
                    End If
                End If
            ElseIf bau.form2_iregelwerk = 3 Then
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
                If bau.form1_iSortiment <> 6 Then
                    List3.Items.Add(MDIALOG(2, 35))
                Else
                    If QuerschnittsErmittlung = -1 Then
                        List3.Items.Add(MDIALOG(2, 35))
                    End If
                End If
            ElseIf bau.form2_iregelwerk = 4 Then
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
                If bau.form1_iSortiment <> 6 Then
                    List3.Items.Add(MDIALOG(2, 35))
                Else
                    If QuerschnittsErmittlung = -1 Then
                        List3.Items.Add(MDIALOG(2, 35))
                    End If
                End If
            ElseIf bau.form2_iregelwerk = 5 Then
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
            ElseIf bau.form2_iregelwerk = 6 Then
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
            ElseIf bau.form2_iregelwerk = 7 Then
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
                If bau.form1_iSortiment <> 6 Then
                    List3.Items.Add(MDIALOG(2, 35))
                Else
                    If QuerschnittsErmittlung = -1 Then
                        List3.Items.Add(MDIALOG(2, 35))
                    End If
                End If
            End If
        End If

        ' The same search as for List1, this time for the fluid code form2_imedium. Each selection
        ' raises List3_SelectedIndexChanged under the same guard.
        For lINDEX = 0 To List3.Items.Count - 1
            List3.SelectedIndex = lINDEX
            titel = List3.SelectedItem.ToString
            iservice = Val(Mid(titel, 51))

            If iservice = bau.form2_imedium Then
                Exit For
            End If

        Next

        ' With range 6 and Utility_Diktator = -1, this fixed German notice appears every time the
        ' method runs, including after each range change in LV1.
        If bau.form1_iSortiment = 6 Then
            If QuerschnittsErmittlung = -1 Then
                MsgBox("Bei Sortiment='QUERSCHNITT Berechnung' ist das Medium 'WASSER (mit Ausdampfung' für Sie erfaubt. ")
            End If
        End If

        ' The noise norm list always has three entries, at indexes 0 to 2.
        List0.Items.Clear()
        List0.Items.Add(MDIALOG(2, 40))
        List0.Items.Add(MDIALOG(2, 41))
        List0.Items.Add(MDIALOG(2, 42))

        ' Check1 gets the noise switch back, then List0 selects the stored norms again. If any of
        ' these assignments fails, the Try ends the block without a message.
        Try
            Check1.Checked = bau.form2_SchallAktiviert

            If bau.form2_schallnorm = -1 Then List0.SelectedIndex = 0
            If bau.form2_schallnorm1 = -1 Then List0.SelectedIndex = 1
            If bau.form2_schallnorm2 = -1 Then List0.SelectedIndex = 2
            If bau.form2_schallnorm3 = -1 Then List0.SelectedIndex = 3

        Catch
        End Try

        ' Each remark string is passed to UTILITYUnicode_AufString together with its stored byte
        ' array, then shown trimmed in its box. This is the reverse of the encoding step in
        ' Auslesen.
        Call UTILITYUnicode_AufString(bau.form1_Bemerkung1_Unicode, bau.form1_Bemerkung1)
        Text0_1.Text = Trim(bau.form1_Bemerkung1)

        Call UTILITYUnicode_AufString(bau.form1_Bemerkung2_Unicode, bau.form1_Bemerkung2)
        Text0_2.Text = Trim(bau.form1_Bemerkung2)

        Call UTILITYUnicode_AufString(bau.form1_Bemerkung3_Unicode, bau.form1_Bemerkung3)
        Text0_3.Text = Trim(bau.form1_Bemerkung3)

        Call UTILITYUnicode_AufString(bau.form1_Bemerkung4_Unicode, bau.form1_Bemerkung4)
        Text0_4.Text = Trim(bau.form1_Bemerkung4)

        Call UTILITYUnicode_AufString(bau.form1_Bemerkung5_Unicode, bau.form1_Bemerkung5)
        Text0_5.Text = Trim(bau.form1_Bemerkung5)

        Call UTILITYUnicode_AufString(bau.form1_Bemerkung6_Unicode, bau.form1_Bemerkung6)
        Text0_6.Text = Trim(bau.form1_Bemerkung6)

        Call UTILITYUnicode_AufString(bau.form1_Bemerkung7_Unicode, bau.form1_Bemerkung7)
        Text0_7.Text = Trim(bau.form1_Bemerkung7)

        Call UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
        Text0_8.Text = Trim(bau.form1_Bemerkung8)

        Utility.Utility_ErrPos = "99:FormMitWertenBelegen"

    End Function
    ''' <summary>
    ''' Formats one value for display. MDEF leaves the box empty. Otherwise the unit group and unit
    ''' are read from characters 25–26 and 28–29 of the template, and Einheiten.UnitAufbereiten
    ''' writes the text into UNITra, which is right-trimmed into the control. Efeld is passed ByVal,
    ''' so the template is only read.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As System.Windows.Forms.Control, _
                                                   Optional ByVal zusatznachkommastelle As Int32 = 0)
        '*******************************************************************************************
        '*  Beschreibung : Einzelwerte für die Darstellung in der Gui aufbereiten                  *
        '*               : Wenn Wert = 3.0E+33, dann bleibt die Box leer                           *
        '*                                                                                         *
        '* Systemgeber  : keinen                                                                   *
        '*                                                                                         *
        ' * Rückgabewert  : keine                                                                   *
        '*******************************************************************************************
        Dim buffer As String = ""

        ' Ergebnis und Initwerte

        If wert <> MDEF Then

            ' UNITGruppe, UNITEinheitNeu, UNITErgebnis, UNITRcode and UNITra are not declared in
            ' this method, so their last values stay set after it returns.
            UNITGruppe = Val(Mid(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = Einheiten.UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, UNITra, zusatznachkommastelle)
            buffer = RTrim(UNITra)
        End If

        C.Text = buffer

    End Sub
    ''' <summary>
    ''' Empty or all-space text gives MDEF rather than 0, so a blank box can be told apart from a
    ''' zero. Other text goes through CSng under the current culture: "1,5" reads as 1.5 only where
    ''' the comma is the decimal separator. Text that CSng rejects raises an error to the caller.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As System.Windows.Forms.Control, ByRef wert As Single)
        '*******************************************************************************************
        '*  Beschreibung : Textbox auslesen                                                        *
        '*               :                                                                         *
        '* Systemgeber  : C    - Control ( z. B. !.controls("text"&iz " )                          *
        '*                 wert                                                                    *
        '*                                                                                         *
        ' * Rückgabewert  : wert                                                                    *
        '*******************************************************************************************

        If C.Text = Space(Len(C.Text)) Then
            wert = MDEF   ' intern soll nicht 0 stehen
        Else
            wert = CSng(C.Text)
        End If

    End Sub
    ''' <summary>
    ''' Called after every accepted change. It flags the form as modified and copies all controls
    ''' back into bau through Auslesen. For any fluid other than code 1, it also sets
    ''' form2_MolaresNormvolumen to 22.4 and form2_u_massenstrom to 1.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        '*******************************************************************************************
        '*  Beschreibung : ERGEBNISCLEAR()                                                         *
        '*               : Sectionausdruck Ergebnisfelder löschen                                  *
        '*                                                                                         *
        '* Systemgeber  : Woher                                                                    *
        '*                      aktion ="   " = Lesen und Schreiben                                *
        '*                             = "READ"                                                    *
        '*                                                                                         *
        '* Globale      : Global_FormModifyClear                                                   *
        '*                                                                                         *
        ' * Rückgabewert  : Sub kein Rückgabewert                                                   *
        '*******************************************************************************************
        Utility.Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper
        aktion = aktion.ToUpper

        Utility.Utility_ErrPos = "02:ErgebnisClear"
        ' Changes in boxes whose names start with "TEXT0_" set Global_FormModifyText. Any other
        ' source, including the empty default, sets Global_FormModify.
        If Mid(Woher, 1, 6) = "TEXT0_" Then
            Global_FormModifyText = -1
        Else
            Global_FormModify = -1
        End If

        Call Auslesen()

        If bau.form2_imedium <> 1 Then
            bau.form2_MolaresNormvolumen = 22.4
            bau.form2_u_massenstrom = 1
        End If


    End Sub
    ''' <summary>
    ''' Looks up, by box name, either the allowed characters ("ERLAUBT") or the template
    ''' ("EFELDER"). The action and name are compared in upper case, so "Text1_0" matches. An
    ''' unknown name or action leaves v1 as it was passed in, and ZusatzNachkommanStelle always
    ''' comes back as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, _
                                                 ByRef v1 As String, ByRef ZusatzNachkommanStelle As Int32)

        '* ******************************************************************************************
        '* Beschreibung : Textfelder ermitteln
        '*              :
        '* Systemgeber  :
        '*
        ' * \Rückgabewert  : v1   "ERLAUBT""EFELDER"
        '         ZusatzNachkommanStelle
        '* ******************************************************************************************

        Utility.Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper : TextboxName = TextboxName.ToUpper
        ZusatzNachkommanStelle = 0
        Utility.Utility_ErrPos = "02:DatenZurTextboxErmitteln"

        Utility.Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then  ' erlaubte funktionen
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)

            If TextboxName = "TEXT0_0" Then v1 = erlaubt0(0)
            If TextboxName = "TEXT0_1" Then v1 = erlaubt0(1)
            If TextboxName = "TEXT0_2" Then v1 = erlaubt0(2)
            If TextboxName = "TEXT0_3" Then v1 = erlaubt0(3)
            If TextboxName = "TEXT0_4" Then v1 = erlaubt0(4)
            If TextboxName = "TEXT0_5" Then v1 = erlaubt0(5)
            If TextboxName = "TEXT0_6" Then v1 = erlaubt0(6)
            If TextboxName = "TEXT0_7" Then v1 = erlaubt0(7)
            If TextboxName = "TEXT0_8" Then v1 = erlaubt0(8)
        End If

        Utility.Utility_ErrPos = "04:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT0_0" Then v1 = efelder0(0)
            If TextboxName = "TEXT0_1" Then v1 = efelder0(1)
            If TextboxName = "TEXT0_2" Then v1 = efelder0(2)
            If TextboxName = "TEXT0_3" Then v1 = efelder0(3)
            If TextboxName = "TEXT0_4" Then v1 = efelder0(4)
            If TextboxName = "TEXT0_5" Then v1 = efelder0(5)
            If TextboxName = "TEXT0_6" Then v1 = efelder0(6)
            If TextboxName = "TEXT0_7" Then v1 = efelder0(7)
            If TextboxName = "TEXT0_8" Then v1 = efelder0(8)
        End If
    End Sub
    ''' <summary>
    ''' Delete raises no KeyPress, so this handler is the only place where deleting with the Delete
    ''' key clears results. All eleven boxes share it, and it does not check NichtAusfuehren.
    ''' </summary>
    Private Sub Text0_0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
               Handles Text1_0.KeyDown, Text1_1.KeyDown, Text0_0.KeyDown, Text0_1.KeyDown, Text0_2.KeyDown, Text0_3.KeyDown, Text0_4.KeyDown, Text0_5.KeyDown, Text0_6.KeyDown, Text0_7.KeyDown, Text0_8.KeyDown
        Dim woher As String = ""

        woher = sender.name : woher = woher.ToUpper

        If e.KeyCode = Keys.Delete Then

            Call ErgebnisClear(woher)

        End If
    End Sub
    ''' <summary>
    ''' Filters keys for all eleven boxes. Enter turns into Tab, numeric boxes get the decimal
    ''' separator adjusted, and a key missing from the allowed string is refused with a beep.
    ''' Accepted keys call ErgebnisClear. KeyPress comes before the key reaches the box, so Auslesen
    ''' still reads the text without this character.
    ''' </summary>
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles Text1_0.KeyPress, Text1_1.KeyPress, Text0_0.KeyPress, Text0_1.KeyPress, Text0_2.KeyPress, Text0_3.KeyPress, Text0_4.KeyPress, Text0_5.KeyPress, Text0_6.KeyPress, Text0_7.KeyPress, Text0_8.KeyPress

        '/**********************************************************************************************/
        '/* Eingabe auf Gültigkeit prüfen    Numerische Felder mit Nachkommastellen                   */
        '/**********************************************************************************************/

        Dim pos As Int32
        Dim Zeichen As String = ""
        Dim efeld As String = ""
        Dim woher As String = ""
        Dim ZusatzNachkommanStelle As Int32

        ' Init

        If NichtAusfuehren = True Then
            Exit Sub
        End If

        ' Enter is swallowed and a Tab is sent, so focus moves on to the next control.
        If e.KeyChar = vbCr Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        Else

            ' Punkt und Komma sind für uns immer variabel. Es kann sein das in einer Zahl mehr Pinkte
            ' als Kommas drinstehen, daher Variabel

            Call DatenZurTextboxErmitteln("EFELDER", sender.name, efeld, ZusatzNachkommanStelle)

            ' Numeric boxes accept either separator. When the separator is ",", a typed "."
            ' becomes ","; when it is ".", a typed "," becomes ".".
            If Mid(efeld, 1, 1) = "N" Then  ' nur numerische Werte ein...........
                Zeichen = e.KeyChar
                If Zeichen = "." And Utility.Utility_sdecimal = "," Then
                    e.KeyChar = Utility.Utility_sdecimal
                ElseIf Zeichen = "," And Utility.Utility_sdecimal = "." Then
                    e.KeyChar = Utility.Utility_sdecimal
                End If

            End If

            ' Durchsuchenstring

            woher = sender.name : woher = woher.ToUpper()

            ' Called with the upper-case name, this fetches the allowed string into efeld and
            ' replaces the template read above.
            Call DatenZurTextboxErmitteln("ERLAUBT", woher, efeld, ZusatzNachkommanStelle)

            ' ab hier auf appropriate characters check'en
            If efeld = "" Then GoTo Handled

            ' mache check
            Zeichen = e.KeyChar
            ' The test uses the possibly swapped character. For example, "7" is found in
            ' "0123456789 ," and passes, while "x" gives -1 and is refused.
            pos = efeld.IndexOf(Zeichen)

            If pos = -1 Then
                ' A refused key leaves before ErgebnisClear runs, so results are not touched.
                Beep() : e.Handled = True : Exit Sub
            End If


' Reached for every accepted key, and for boxes whose allowed string is empty.
Handled:
            Call ErgebnisClear(woher)


        End If

    End Sub
    ''' <summary>
    ''' Selects the whole text when a box is entered. sender is resolved at run time, so this works
    ''' for any of the eleven boxes.
    ''' </summary>
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Text1_0.Enter, Text1_1.Enter, Text0_0.Enter, Text0_1.Enter, Text0_2.Enter, Text0_3.Enter, Text0_4.Enter, Text0_5.Enter, Text0_6.Enter, Text0_7.Enter, Text0_8.Enter 'Weil kein Textchanged da ist............
        '/**********************************************************************************************/
        '/* Die Textbox wird komplett rechtsbündig dargestellt, oder, wenn zuviel Zeichen drin sind    */
        '/* abends bei nach dem Einlesen blockweise angezeigt, je nachdem ob Cursor auf dem Feld sitzt.*/
        '/* Während der Eingabe soll nun aber der Blick auf die Feldeinträge behalten werden, deshalb */
        '/* wird bei Focus die gesamte Box ausgewählt, d.h. bei zuvielen Einträgen wird der Anfang des*/
        '/* Feldeintrages angezeigt........                                                            */
        '/**********************************************************************************************/
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub
    ''' <summary>
    ''' Runs EingabeKontrolle when focus leaves a box. Code 1 clears the text and keeps the focus.
    ''' Code 2 keeps both the text and the focus so the entry can be finished. Any other code
    ''' accepts the box with the right-trimmed text EingabeKontrolle returned in tbneu. Unlike the
    ''' change handlers, this one also runs while NichtAusfuehren is True.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles Text1_0.Validating, Text1_1.Validating, Text0_0.Validating, Text0_1.Validating, Text0_2.Validating, Text0_3.Validating, Text0_4.Validating, Text0_5.Validating, Text0_6.Validating, Text0_7.Validating, Text0_8.Validating
        '/**********************************************************************************************/
        '/* Eingabe Textboxen auf Erlaubte Werte, Mindestwert/Maximalwerte prüfen                      */
        '/* Effekt, wird nur bei veränderter Box gestartet und dann beim wegklicken.                   */
        '/* Damit entfällt ein TextChange, der beim Laden des Formes in die Variableneingabe eingreift */
        '/**********************************************************************************************/

        Dim meldung As String = ""
        Dim woher As String = ""
        Dim efeld As String = ""
        Dim rcode As Int32
        Dim tbneu As String = ""

        Dim str As String = ""
        Dim ZusatzNachkommaStelle As Int32

        woher = sender.name
        Call DatenZurTextboxErmitteln("EFELDER", woher, efeld, ZusatzNachkommaStelle)

        str = sender.text

        Call EingabeKontrolle(rcode, meldung, efeld, str, tbneu, ZusatzNachkommaStelle, -1)

        If rcode = 1 Then
            sender.text = ""
            e.Cancel = True
            Utility.Utility_Titel = Utility.UDIALOG(0, 0)
            Utility.Utility_Meldung = meldung
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        ElseIf rcode = 2 Then
            e.Cancel = True
            Utility.Utility_Titel = Utility.UDIALOG(0, 0)
            Utility.Utility_Meldung = meldung
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        Else
            sender.text = RTrim(tbneu)
        End If

        Exit Sub

    End Sub
    ''' <summary>
    ''' Keeps the noise norm choice in step with the fluid. Unless List3's code is 1, 2 or 3,
    ''' entries 1 and 2 are deselected, which leaves at most the first norm. ErgebnisClear then
    ''' stores the result.
    ''' </summary>
    Private Sub List0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List0.SelectedIndexChanged
        '*******************************************************************************************
        '*  Beschreibung : List0.SelectedIndexChanged                                              *
        '*               : Listenauswahl der Schallnormen anpassen                                 *
        '*                                                                                         *
        '* Systemgeber  : WER                                                                      *
        '*                                                                                         *
        ' * Rückgabewert  :                                                                         *
        '*******************************************************************************************

        Dim seleitem As String
        Dim ftyp As Integer


        Utility.Utility_ErrPos = "01:List0.SelectedIndexChanged"

        If NichtAusfuehren = True Then
            Exit Sub
        End If

        ' Reads List3, not List0, because which norms are allowed depends on the fluid code.
        seleitem = List3.SelectedItem.ToString
        ftyp = Val(Mid(seleitem, 51))

        If ftyp = 1 Or ftyp = 2 Or ftyp = 3 Then
        Else
            If List0.GetSelected(1) = True Then List0.SetSelected(1, 0)
            If List0.GetSelected(2) = True Then List0.SetSelected(2, 0)
        End If

        Call ErgebnisClear()

    End Sub
    ''' <summary>
    ''' Runs when the design code changes. It rebuilds the fluid list for the new code, keeps the
    ''' old fluid if it is still offered (otherwise the first one), writes the code's default values
    ''' into both numeric boxes, and shows or hides the stamp boxes. ErgebnisClear then stores
    ''' everything in bau.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged

        Dim seleitem As String
        Dim ftyp As Integer
        Dim ftyp1 As Integer
        Dim ix As Integer
        Dim index As Integer
        Dim stelle As Integer

        Dim P1 As Single
        Dim QuerschnittsErmittlung As Int32 = 0


        ' initwert und Ergebnis

        Utility.Utility_ErrPos = "01:List1.SelectedIndexChanged"
        If NichtAusfuehren = True Then
            Exit Sub
        End If

        If Utility.Utility_Diktator = -1 Then QuerschnittsErmittlung = -1

        ' ftyp is the newly chosen design code, and ftyp1 is the fluid that was selected before
        ' List3 is rebuilt.
        seleitem = List1.SelectedItem.ToString
        ftyp = Val(Mid(seleitem, 51))

        seleitem = List3.SelectedItem.ToString
        ftyp1 = Val(Mid(seleitem, 51))

        If bau.form1_iSortiment = 15 Or bau.form1_iSortiment = 16 Then
            List3.Items.Clear()
            List3.Items.Add(MDIALOG(2, 33))
            List3.Items.Add(MDIALOG(2, 34))
        Else

            ' These are the same fluid sets as in FormMitWertenBelegen, chosen here by the new
            ' code. Code 8 outside ranges 15 and 16 matches no branch and leaves List3 unchanged.
            If ftyp = 1 Or ftyp = 2 Or ftyp = 3 Or ftyp = 4 Then
                List3.Items.Clear()
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
                If bau.form1_iSortiment <> 6 Then
                    List3.Items.Add(MDIALOG(2, 35))
                Else
                    If QuerschnittsErmittlung = -1 Then
                        List3.Items.Add(MDIALOG(2, 35))
                    End If
                End If

            ElseIf ftyp = 7 Then
                List3.Items.Clear()
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))

                If bau.form1_iSortiment <> 6 Then
                    List3.Items.Add(MDIALOG(2, 35))
                Else
                    If QuerschnittsErmittlung = -1 Then
                        List3.Items.Add(MDIALOG(2, 35))
                    End If
                End If
            ElseIf ftyp = 6 Then
                List3.Items.Clear()
                List3.Items.Add(MDIALOG(2, 30))
                List3.Items.Add(MDIALOG(2, 31))
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
            ElseIf ftyp = 5 Then
                List3.Items.Clear()
                List3.Items.Add(MDIALOG(2, 33))
                List3.Items.Add(MDIALOG(2, 34))
            End If

        End If

        ' Each SelectedIndex step raises List3_SelectedIndexChanged, which may deselect norms and
        ' call ErgebnisClear. stelle records whether the old fluid was found; if not, index 0 is
        ' used.
        stelle = 0
        For ix = 0 To List3.Items.Count - 1
            List3.SelectedIndex = ix
            seleitem = List3.SelectedItem.ToString
            index = Val(Mid(seleitem, 51))
            If ftyp1 = index Then
                stelle = -1 : Exit For
            End If
        Next

        If stelle = 0 Then List3.SelectedIndex = 0

        ' The defaults overwrite whatever the boxes held. Code 2 writes 21 and 0, and code 8
        ' writes 3 and 0.1. P1 starts at 3.0E+33, and a box is rewritten only when P1 then differs
        ' from MDEF.
        P1 = 3.0E+33
        If ftyp = 1 Then P1 = 10
        If ftyp = 2 Then P1 = 21
        If ftyp = 3 Then P1 = 10
        If ftyp = 4 Then P1 = 10
        If ftyp = 5 Then P1 = 10
        If ftyp = 6 Then P1 = 10
        If ftyp = 7 Then P1 = 10
        If ftyp = 8 Then P1 = 3
        If P1 <> MDEF Then
            Call WertAufbereiten1(P1, efelder1(0), Text1_0)
        End If

        P1 = 3.0E+33
        If ftyp = 1 Then P1 = 0.1
        If ftyp = 2 Then P1 = 0.0
        If ftyp = 3 Then P1 = 0.1
        If ftyp = 4 Then P1 = 0.1
        If ftyp = 5 Then P1 = 0.1
        If ftyp = 6 Then P1 = 0.1
        If ftyp = 7 Then P1 = 0.1
        If ftyp = 8 Then P1 = 0.1
        If P1 <> MDEF Then
            ' As in Auslesen, the second box's unit goes back to the input default of group 17
            ' before the value is shown.
            bau.form2_u_ueberdruckbar = Einheiten.EinheitEingabe(17)
            Mid(efelder1(1), 28, 2) = Format(bau.form2_u_ueberdruckbar, "00")
            Call UnitLabelBelegen(LabelUnit1_1, Utility.Utility_Sprache, 17, bau.form2_u_ueberdruckbar)
            Call WertAufbereiten1(P1, efelder1(1), Text1_1)
        End If

        seleitem = List1.SelectedItem.ToString
        ftyp = Val(Mid(seleitem, 51))

        ' The UV stamp is offered only for ranges 1 and 2 with design code 3. In that case the box
        ' shows the stored flag again.
        If bau.form1_iSortiment <> 1 And bau.form1_iSortiment <> 2 Then
            CB_UVStamp.Checked = 0
            bau.form2_uvstamp = 0
            CB_UVStamp.Visible = False
            PB_UVStamp.Visible = False
        Else
            If ftyp <> 3 Then
                CB_UVStamp.Checked = 0
                bau.form2_uvstamp = 0
                CB_UVStamp.Visible = False
                PB_UVStamp.Visible = False
            Else
                CB_UVStamp.Checked = bau.form2_uvstamp
                CB_UVStamp.Visible = True
                PB_UVStamp.Visible = True
            End If

        End If

        ' The V-stamp flag is cleared unless range 16 with design code 8 is chosen. In that case
        ' the stored value is shown again.
        If bau.form1_iSortiment <> 16 Or ftyp <> 8 Then
            CB_VStamp.Checked = 0
            bau.form2_vstamp = 0
            CB_VStamp.Visible = False
            PB_VStamp.Visible = False
        End If

        seleitem = List1.SelectedItem.ToString
        ftyp = Val(Mid(seleitem, 51))

        If bau.form1_iSortiment = 16 Then
            If ftyp = 8 Then
                CB_VStamp.Checked = bau.form2_vstamp
                CB_VStamp.Visible = True
                PB_VStamp.Visible = True
            End If
        End If

        ' ErgebnisClear runs Auslesen, which reads the new design code, fluid and both values back
        ' into bau.
        Call ErgebnisClear()

    End Sub
    Private Sub List3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List3.SelectedIndexChanged

        Dim seleitem As String
        Dim ftyp As Integer


        Utility.Utility_ErrPos = "01:List3.SelectedIndexChanged"
        If NichtAusfuehren = True Then
            Exit Sub
        End If

        seleitem = List3.SelectedItem.ToString
        ftyp = Val(Mid(seleitem, 51))

        ' A fluid outside codes 1–3 drops the second and third noise norms.
        If ftyp = 1 Or ftyp = 2 Or ftyp = 3 Then
        Else
            If List0.GetSelected(1) = True Then List0.SetSelected(1, 0)
            If List0.GetSelected(2) = True Then List0.SetSelected(2, 0)
        End If

        ' The re-read stores the new fluid in bau.form2_imedium along with any norm flags that
        ' were dropped above.
        Call ErgebnisClear()

    End Sub

    ''' <summary>
    ''' Switching noise calculation re-reads the form. Turning it off therefore clears all four norm
    ''' flags in bau through Auslesen.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged

        Utility.Utility_ErrPos = "01:Check1_CheckedChanged"
        If NichtAusfuehren = True Then
            Exit Sub
        End If

        Call ErgebnisClear()

    End Sub
    ''' <summary>
    ''' A stamp change reaches bau through the same re-read. The guard stops this during Load, but
    ''' when LV1 triggers FormMitWertenBelegen, its unticking of a box does raise the re-read.
    ''' </summary>
    Private Sub uv_stempel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_UVStamp.CheckedChanged

        Utility.Utility_ErrPos = "01:uv_stempel_CheckedChanged"
        If NichtAusfuehren = True Then
            Exit Sub
        End If

        Call ErgebnisClear()

    End Sub
    ''' <summary>
    ''' Does the same for CB_VStamp as the UV stamp handler does for its box.
    ''' </summary>
    Private Sub v_stempel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_VStamp.CheckedChanged

        Utility.Utility_ErrPos = "01:v_stempel_CheckedChanged"
        If NichtAusfuehren = True Then
            Exit Sub
        End If

        Call ErgebnisClear()

    End Sub
    ''' <summary>
    ''' Handles a new range choice. The loop notes the focused row and stops at the first selected
    ''' one. If no row is selected, the focused row is selected again, which raises this event once
    ''' more. With a selection, Auslesen("LV1") takes the range values, FormMitWertenBelegen
    ''' rebuilds the dependent controls and ErgebnisClear reads the whole form.
    ''' </summary>
    Private Sub LV1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LV1.SelectedIndexChanged

        '/************************************************************************************************/
        '/*  LV1.SelectedIndexChanged                                                                    */
        '/*  Hier erfolgt eine Versorgung der anderen Listfelder sobald der Index geändert wird          */
        '/************************************************************************************************/

        Dim i As Int32
        Dim iNummerSel As Int32 = -1
        Dim ifocus As Int32 = -1

        Utility.Utility_ErrPos = "01:LV1_SelectedIndexChanged"
        If NichtAusfuehren = True Then
            Exit Sub
        End If

        ' Focus und selected gesetzt ?
        For i = 0 To LV1.Items.Count - 1
            ' ifocus only changes for rows up to the selected one, because the loop stops there.
            If LV1.Items.Item(i).Focused = True Then ifocus = i
            If LV1.Items.Item(i).Selected = True Then iNummerSel = i : Exit For
        Next

        If iNummerSel = -1 Then
            ' kein selected gesetzt...........
            If ifocus <> -1 Then LV1.Items.Item(ifocus).Selected = True
        Else
            Call Auslesen("LV1")
            ' Select/en Anzeigen neu laden
            Call FormMitWertenBelegen("LV1")
            Call ErgebnisClear() ' Ergebnis noch löschen

        End If

    End Sub
    ''' <summary>
    ''' Changes the unit of the second numeric box only; the handler is wired to ButtonUnit1_1
    ''' alone. EinheitAusFormWaehlen receives the label, group 17, the current unit and the
    ''' template. When it returns True, the new unit is stored both as the output unit of group 17
    ''' and as form2_u_ueberdruckbar, and ErgebnisClear reads the form again.
    ''' </summary>
    Private Sub ButtonUnit1_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ButtonUnit1_1.Click

        '************************************************************************************************************/
        '* Button Click                                                                                             */
        '* Unit ändern  folgende Felder sind hinterlegt:                                                            */
        '* ButtonUnit1_0, ButtonUnit1_1, Efelder(0),Efelder(1), LabelUnit1_0, LabelUnit1_1                          */
        '************************************************************************************************************/


        Dim Label As System.Windows.Forms.Label
        Dim Gruppe As Integer
        Dim UAkt As Integer
        Dim UNeu As Integer


        Utility.Utility_ErrPos = "01:ButtonUnit1_0_Click"

        Dim objSender As String
        objSender = sender.name : objSender = objSender.ToUpper

        If objSender = "BUTTONUNIT1_1" Then

            Label = LabelUnit1_1 : Gruppe = 17 : UAkt = bau.form2_u_ueberdruckbar
            If EinheitAusFormWaehlen(Label, 1, Gruppe, UAkt, efelder1(1), UNeu) = True Then

                bau.AusgabeUnit(Gruppe) = UNeu
                bau.form2_u_ueberdruckbar = UNeu
                Call ErgebnisClear()

            End If

        End If
    End Sub
    ''' <summary>
    ''' Enter works like Tab in the lists, LV1 and these check boxes too, just as in the text boxes.
    ''' </summary>
    Private Sub LV1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                            Handles List0.KeyPress, Check1.KeyPress, List1.KeyPress, CB_UVStamp.KeyPress, List3.KeyPress, LV1.KeyPress

        If e.KeyChar = vbCr Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        Else

        End If

    End Sub

End Class
