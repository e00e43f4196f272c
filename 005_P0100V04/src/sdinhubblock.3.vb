' Drives the stroke-block dialog for a valve. FormMitWertenBelegen fills four entry boxes, their
' limit strings and the result labels from the shared bau record. The toolbar handler reads the
' boxes back through Auslesen, clears the block's values when its checkbox is off, range-checks
' each box and, once all pass, runs EndKontrolle to append a special code to the valve
' designations. bau.form27_m_oder_v selects the mass side (boxes 0 and 2) or the volume side
' (boxes 1 and 3), and bau.form27_qm_oder_hub records whether the flow (1) or the stroke (2) was
' entered. Blank entries are stored as 3.0E+33.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Partial Public Class sdinhubblock
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Pulls every caption and tooltip from the localized text table MDIALOG, with section 27
    ''' holding this dialog's strings and section 0 the shared toolbar texts. GroupBox4 and
    ''' GroupBox5 get the same captions as GroupBox2 and GroupBox3, which FormPosition places them
    ''' on top of.
    ''' </summary>
    Public Sub FormBeschriftung()

        Me.Text = MDIALOG(27, 1) ' Elektrische Stellungsregler/Magnetventile/End- und Grenzschalter

        Check1.Text = MDIALOG(27, 2) ' Check

        Label1_4.Text = MDIALOG(27, 3) ' Min. Hub
        Label1_5.Text = MDIALOG(27, 4) ' Nennhub
        Label1_10.Text = MDIALOG(27, 5) ' Max. Hub
        Label1_11.Text = MDIALOG(27, 6) ' Hubsteigerung
        GroupBox2.Text = MDIALOG(27, 7) ' Qm
        GroupBox3.Text = MDIALOG(27, 8) ' Requ
        GroupBox4.Text = MDIALOG(27, 7) ' Qm
        GroupBox5.Text = MDIALOG(27, 8) ' Requ

        Label1_0.Text = MDIALOG(27, 9) ' Qm min. Hub
        Label1_1.Text = MDIALOG(27, 10) ' Qm max. Hub
        Label1_2.Text = MDIALOG(27, 14) ' Requ min. Hub
        Label1_3.Text = MDIALOG(27, 14) ' Requ min. Hub

        Button1.Text = MDIALOG(27, 12) ' Berechnen

        ToolBarButton1.ToolTipText = MDIALOG(0, 50) 'Zurück / Änderungen verwerfen
        ToolBarButton2.ToolTipText = MDIALOG(0, 51) 'Änderungen übernehmen und Verlassen
        ToolBarButton3.ToolTipText = MDIALOG(0, 52) 'Hilfe

        ToolTip1.SetToolTip(Text1_0, MDIALOG(27, 15)) 'min. Hub
        ToolTip1.SetToolTip(Text1_2, MDIALOG(27, 15)) 'min. Hub
        ToolTip1.SetToolTip(Text1_1, MDIALOG(27, 16)) 'max. Hub
        ToolTip1.SetToolTip(Text1_3, MDIALOG(27, 16)) 'max. Hub

        ToolTip1.SetToolTip(Label1_6, MDIALOG(27, 17)) 'Qm D
        ToolTip1.SetToolTip(Label1_12, MDIALOG(27, 18)) 'Requ

    End Sub
    ''' <summary>
    ''' Fixes the window at 500 by 510 and caps it there with MaximumSize. The later DesktopBounds
    ''' assignment asks for the full work-area size from Utility_Arbeitsflaeche, which WinForms
    ''' clamps to MaximumSize, so in effect it only moves the window to
    ''' Global_FormLinks/Global_FormOben. On Error Resume Next skips a failing assignment instead of
    ''' stopping the layout.
    ''' </summary>
    Private Sub FormPosition()

        ' Formposition berechnen
        On Error Resume Next

        ' FormPosition berechnen
        Width = 500
        Height = 510
        GroupBox1.Width = 476
        GroupBox1.Height = 396
        Utility_ErrPos = "01:FormPosition"
        StartPosition = FormStartPosition.WindowsDefaultLocation

        Dim sdingr As New Drawing.Size
        sdingr.Width = 500
        sdingr.Height = 510
        MaximumSize = sdingr
        Size = sdingr
        Dim sdinlo As New Rectangle
        sdinlo.X = Global_FormLinks           ' x-Position des linken oberen Punktes zentriert
        sdinlo.Y = Global_FormOben            ' y-Position des linken oberen Punktes zentriert
        sdinlo.Width = Utility_Arbeitsflaeche.Width ' breite des Fensters
        sdinlo.Height = Utility_Arbeitsflaeche.Height ' Höhe des Fensters
        DesktopBounds = sdinlo
        AutoScroll = False
        ' Stacks the volume-side group boxes exactly over the mass-side ones; FormMitWertenBelegen
        ' then hides the side the current mode does not use.
        GroupBox4.Top = GroupBox2.Top
        GroupBox4.Left = GroupBox2.Left
        GroupBox5.Top = GroupBox3.Top
        GroupBox5.Left = GroupBox3.Left
        Panel1.BorderStyle = BorderStyle.None
        Panel1.Left = 0
        Panel1.Top = 51

    End Sub
    ''' <summary>
    ''' IndexOf gives the pressed button's position (-1 if it is not in the collection), and only
    ''' positions 0 to 2 are acted on. Each sets Global_Navigator to "", "Z" or "V" and still reads
    ''' and checks the entries, so every one of the three runs the range checks.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Prüfen welcher Button gedrückt wurde

        Dim RückKanal As Integer
        Dim KKenner As Integer

        ' Index des ausgewählten Buttons entnehmen
        RückKanal = ToolBar1.Buttons.IndexOf(e.Button)

        ' Prüfen ob der Button einen gültigen index hat
        Select Case RückKanal

            Case 0 To 2
                If ToolBar1.Buttons.IndexOf(e.Button) = 0 Then Global_Navigator = ""
                If ToolBar1.Buttons.IndexOf(e.Button) = 1 Then Global_Navigator = "Z"
                If ToolBar1.Buttons.IndexOf(e.Button) = 2 Then Global_Navigator = "V"

                ' Auslesen must run first, because the test below uses the checkbox state it
                ' copies into bau.form2_HubblockAktiviert.
                Auslesen()

                ' Überflüssige Steuerparameter löschen
                If bau.form2_HubblockAktiviert = 0 Then
                    ' With the block switched off, all four entries and both block flows are reset
                    ' to the blank marker 3.0E+33 and the mode returns to 1 (flow entered), so no
                    ' block values leave the dialog.
                    bau.form27_werte1(0) = 3.0E+33
                    bau.form27_werte1(1) = 3.0E+33
                    bau.form27_werte1(2) = 3.0E+33
                    bau.form27_werte1(3) = 3.0E+33
                    bau.form27_qmerfblock = 3.0E+33
                    bau.form27_qverfblock = 3.0E+33
                    bau.form27_qm_oder_hub = 1
                End If

                ' Prüfen ob eine Eingabe nachzuholen ist und Meldung ausgeben
                KKenner = -1
                ' Every box is checked without stopping at the first failure, so each out-of-range
                ' entry gets its own message box; KKenner stays -1 only when all four pass.
                If NochmalRangeKontrolle(Text1_0) = False Then KKenner = 0
                If NochmalRangeKontrolle(Text1_1) = False Then KKenner = 0
                If NochmalRangeKontrolle(Text1_2) = False Then KKenner = 0
                If NochmalRangeKontrolle(Text1_3) = False Then KKenner = 0

                ' Assigning DialogResult closes the form when it is shown modally, so a failed
                ' check keeps the dialog open and leaves the designations untouched.
                If KKenner = -1 Then Call EndKontrolle() : DialogResult = Windows.Forms.DialogResult.No

        End Select
    End Sub
    ''' <summary>
    ''' The work is done in SDIN_Zubehoer150; woher does not affect it.
    ''' </summary>
    Public Sub EndKontrolle(Optional ByVal woher As String = "")
        ' Bestellnummer prüfen
        On Error Resume Next

        ' Übergabeparameter aufbereiten
        Utility_ErrPos = "01:EndKontrolle"
        woher = woher.ToUpper()

        ' hier wird die Bestellnummer für SDIN_Zubehör150 zusammengebaut
        Call SDIN_Zubehoer150()
    End Sub
    ''' <summary>
    ''' Acts only when the block is switched on and also marked valid through
    ''' bau.form1_iHubblock_OK. It normalizes the valve designation and appends the first five
    ''' characters of sdin_sonderheit_150 as a separate word. The InStr test makes this repeatable:
    ''' a designation that already contains the code is left as it is, so calling it twice still
    ''' yields one copy.
    ''' </summary>
    Private Sub SDIN_Zubehoer150()
        If bau.form2_HubblockAktiviert = True And
            bau.form1_iHubblock_OK = True Then
            Dim zuba As String
            Dim ImString As String
            zuba = bau.form1_VentilBezEndauslegung
            ' The replacements run from ten spaces down to two, each turning a gap into a single
            ' space, so wide gaps are shortened before narrower ones and the words end up
            ' single-spaced before the code is appended.
            Call UTILITYStringReplace("          ", " ", zuba)
            Call UTILITYStringReplace("         ", " ", zuba)
            Call UTILITYStringReplace("        ", " ", zuba)
            Call UTILITYStringReplace("       ", " ", zuba)
            Call UTILITYStringReplace("      ", " ", zuba)
            Call UTILITYStringReplace("     ", " ", zuba)
            Call UTILITYStringReplace("    ", " ", zuba)
            Call UTILITYStringReplace("   ", " ", zuba)
            Call UTILITYStringReplace("  ", " ", zuba)
            ' Mid returns the whole string when sdin_sonderheit_150 is shorter than five
            ' characters.
            ImString = Mid(sdin_sonderheit_150, 1, 5)
            If InStr(zuba, ImString) = 0 Then
                zuba = zuba + " " + ImString
            End If
            bau.form1_VentilBezEndauslegung = zuba

            ' -1 is Visual Basic's numeric True, so this branch runs when the special-valve flag
            ' is set; the special designation is trimmed first and then treated the same way.
            If bau.EndAus_SpezialVentilAktiviert = -1 Then
                zuba = Trim(bau.SP_VentilBezEndauslegung)
                Call UTILITYStringReplace("          ", " ", zuba)
                Call UTILITYStringReplace("         ", " ", zuba)
                Call UTILITYStringReplace("        ", " ", zuba)
                Call UTILITYStringReplace("       ", " ", zuba)
                Call UTILITYStringReplace("      ", " ", zuba)
                Call UTILITYStringReplace("     ", " ", zuba)
                Call UTILITYStringReplace("    ", " ", zuba)
                Call UTILITYStringReplace("   ", " ", zuba)
                Call UTILITYStringReplace("  ", " ", zuba)
                ImString = Mid(sdin_sonderheit_150, 1, 5)
                If InStr(zuba, ImString) = 0 Then
                    zuba = zuba + " " + ImString
                End If
                bau.SP_VentilBezEndauslegung = zuba

                Dim ImUnicodeEncoding As New System.Text.UnicodeEncoding
                ' The stored array is the one GetBytes returns, replacing the 301-byte array
                ' created just before: UTF-16 little-endian, two bytes per character, so 40
                ' characters give 80 bytes.
                bau.SP_VentilBezEndauslegung_Unicode = New Byte(300) {}
                bau.SP_VentilBezEndauslegung_Unicode = ImUnicodeEncoding.GetBytes(bau.SP_VentilBezEndauslegung)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender is untyped, so Name and Text are fetched by late binding under Option Strict Off. The
    ''' box name is looked up in the EFELDER data to get its field definition and position, and
    ''' EingabeKontrolle checks the current text against them. Return codes 1 and 2 both mean
    ''' failure and show EingabeKontrolle's message in a critical box titled with UDIALOG(0, 0); any
    ''' other code passes.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender) As Boolean
        ' Bereichskontrolle und Ausgabe Meldung
        On Error Resume Next

        ' Rückgabewert setzen
        NochmalRangeKontrolle = True

        Dim rcode As Integer
        Dim rmeldung As String = ""
        Dim efeldi As String = ""
        Dim tfeldname As String = ""
        Dim tfeldinhalt As String = ""
        Dim ErrFlag As String = ""

        tfeldname = sender.name
        tfeldinhalt = sender.text

        'Efeld ermitteln
        Dim stelle1 As Integer
        Call DatenZurTextboxErmitteln("EFELDER", tfeldname, efeldi, stelle1)

        ' Bereichskontrolle durchführen
        Call EingabeKontrolle(rcode, rmeldung, efeldi, tfeldinhalt, ErrFlag, stelle1, 0)

        ' Prüfergebnis auswerten
        If rcode = 1 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = rmeldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

        ' Prüfergebnis auswerten
        If rcode = 2 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = rmeldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If

    End Function
    ''' <summary>
    ''' Copies the four boxes into bau.form27_werte1 (a blank box becomes 3.0E+33) and the checkbox
    ''' into bau.form2_HubblockAktiviert, then works out which quantity was entered. In mass mode
    ''' (m_oder_v 1) box 0 is the flow and box 2 the stroke; in volume mode these are boxes 1 and 3.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")
        ' Daten aus den Form auslesen

        On Error Resume Next

        ' Übergabeparameter aufbereiten
        Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper()

        ' hub1 einlesen
        Call WertAuslesen(Text1_0, bau.form27_werte1(0))

        ' hub2 einlesen
        Call WertAuslesen(Text1_1, bau.form27_werte1(1))

        ' hub3 einlesen
        Call WertAuslesen(Text1_2, bau.form27_werte1(2))

        ' hub4 einlesen
        Call WertAuslesen(Text1_3, bau.form27_werte1(3))

        ' Checkbox Hubblock auslesen
        bau.form2_HubblockAktiviert = Check1.Checked

        ' Exactly one of flow and stroke must be filled to change anything; when both or neither
        ' are filled, bau.form27_qm_oder_hub and the block flows keep their earlier values. With
        ' the flow entered (1), the block flows come straight from entries 0 and 1; with the
        ' stroke entered (2), they come from the text of LabelQM and LabelQV, converted
        ' implicitly.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) <> MDEF And
               bau.form27_werte1(2) = MDEF Then
                bau.form27_qm_oder_hub = 1
                bau.form27_qmerfblock = bau.form27_werte1(0)
                bau.form27_qverfblock = bau.form27_werte1(1)
            End If
            If bau.form27_werte1(0) = MDEF And
               bau.form27_werte1(2) <> MDEF Then
                bau.form27_qm_oder_hub = 2
                bau.form27_qmerfblock = LabelQM.Text
                bau.form27_qverfblock = LabelQV.Text
            End If
        Else
            If bau.form27_m_oder_v = 2 Then
                If bau.form27_werte1(1) <> MDEF And
                bau.form27_werte1(3) = MDEF Then
                    bau.form27_qm_oder_hub = 1
                    bau.form27_qmerfblock = bau.form27_werte1(0)
                    bau.form27_qverfblock = bau.form27_werte1(1)
                End If
                If bau.form27_werte1(1) = MDEF And
                    bau.form27_werte1(3) <> MDEF Then
                    bau.form27_qm_oder_hub = 2
                    bau.form27_qmerfblock = LabelQM.Text
                    bau.form27_qverfblock = LabelQV.Text
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the dialog from bau and derives the input limits. It builds the field definitions,
    ''' presets the flow entry when nothing was entered, fills the boxes and shows the actual and
    ''' calculated flow of the active side. It then narrows the flow limits to those two figures and
    ''' the stroke limits to the computed stroke range, writes the stroke hints to RTB1 and reruns
    ''' the block calculation matching bau.form27_qm_oder_hub. The result is set to True at the
    ''' start and never changed.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean

        Dim s As String = ""
        Dim u2 As String = ""

        Dim hman180max As Single
        Dim voldr_alt As Single

        Utility_ErrPos = "01:FormMitWertenBelegen"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Rückgabewert setzen
        FormMitWertenBelegen = True

        woher = Trim(woher.ToUpper())

        ' ElementenBlock aufbereiten für Masseneinheit 1
        If bau.form2_imedium = 1 Then
            ' Field definition layout, read back by WertAufbereiten1: columns 1-2 "N-", 3-12 lower
            ' limit, 13 "-", 14-23 upper limit, 24 "-", 25-26 unit group, 27 "-", 28-29 unit. The
            ' mass-flow group is 16 for medium 1 and 07 otherwise, and the user's unit is
            ' formatted to two digits, so unit 3 gives "...-16-03".
            efelder1(0) = "N-      0.00-   9999999-16-" + Format(bau.form2_u_massenstrom, "00")
        Else
            efelder1(0) = "N-      0.00-   9999999-07-" + Format(bau.form2_u_massenstrom, "00")
        End If

        ' ElementenBlock aufbereiten für Volumeneinheit 2
        efelder1(1) = "N-      0.00-   9999999-08-" + Format(bau.form2_u_volumenstrom, "00")

        ' ElementenBlock aufbereiten für min. und max. Hub
        efelder1(2) = "N-     0.001-     10.00-03-03"
        efelder1(3) = "N-     0.001-     10.00-03-03"

        ' erlaubte Eingabezeichen aufbereiten für Masseneinheit 1
        erlaubt1(0) = "0123456789 " + Utility_sdecimal + Chr(8)
        erlaubt1(1) = "0123456789 " + Utility_sdecimal + Chr(8)
        erlaubt1(2) = "0123456789 " + Utility_sdecimal + Chr(8)
        erlaubt1(3) = "0123456789 " + Utility_sdecimal + Chr(8)

        ' On the mass side, an entry with neither flow nor stroke is preset with the process mass
        ' flow, and the volume-side entries are blanked because their boxes are disabled below.
        ' The mode is then set from which of flow and stroke is filled, as in Auslesen.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) = MDEF And
               bau.form27_werte1(2) = MDEF Then
                bau.form27_werte1(0) = bau.form2_massenstrom
            End If
            bau.form27_werte1(1) = 3.0E+33
            bau.form27_werte1(3) = 3.0E+33
            If bau.form27_werte1(0) <> MDEF And
               bau.form27_werte1(2) = MDEF Then bau.form27_qm_oder_hub = 1
            If bau.form27_werte1(0) = MDEF And
               bau.form27_werte1(2) <> MDEF Then bau.form27_qm_oder_hub = 2
        Else
            ' Mirrors the mass branch for volume mode, using entries 1 and 3 and the process
            ' volume flow.
            If bau.form27_m_oder_v = 2 Then
                bau.form27_werte1(0) = 3.0E+33
                bau.form27_werte1(2) = 3.0E+33
                If bau.form27_werte1(1) = MDEF And
                   bau.form27_werte1(3) = MDEF Then
                    bau.form27_werte1(1) = bau.form2_volumenstrom
                End If
                If bau.form27_werte1(1) <> MDEF And
                bau.form27_werte1(3) = MDEF Then bau.form27_qm_oder_hub = 1
                If bau.form27_werte1(1) = MDEF And
                   bau.form27_werte1(3) <> MDEF Then bau.form27_qm_oder_hub = 2
            End If
        End If

        ' Wert aufbereiten und Efeld
        Call WertAufbereiten1(bau.form27_werte1(0), efelder1(0), Text1_0)
        Call WertAufbereiten1(bau.form27_werte1(1), efelder1(1), Text1_1)
        Call WertAufbereiten1(bau.form27_werte1(2), efelder1(2), Text1_2)
        Call WertAufbereiten1(bau.form27_werte1(3), efelder1(3), Text1_3)

        ' Checkbox aufbereiten   (bau.form2_HubblockAktiviert)
        Check1.Checked = bau.form2_HubblockAktiviert

        ' GroupBox enable ?
        If Check1.Checked = True Then GroupBox1.Enabled = True Else GroupBox1.Enabled = False

        ' Molar mass, molar norm volume and norm density are passed to UnitUmrechnen1, which is
        ' used for the medium-1 mass-flow conversions; other media go through UnitUmrechnen.
        Dim hmolmasse As Single
        Dim hmolares_Normvolumen As Single
        Dim hrho_n_gas As Single
        hmolmasse = bau.form2_molmasse
        hmolares_Normvolumen = bau.form2_MolaresNormvolumen
        hrho_n_gas = bau.form2_bez_rho_gas

        ' Anzeige MassenEinheit 1 Massenstrom Qm pro Ventil
        If bau.form27_m_oder_v = 1 Then

            ' First line: the process mass flow, converted from its own unit into that same unit,
            ' so the step only formats it and looks up the unit text for Label1_6 and Label1_7. A
            ' value equal to MDEF leaves both labels empty.
            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            UNITEinheit = bau.form2_u_massenstrom
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = bau.form2_massenstrom
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form19.01:FormMitWertenBelegen", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, hmolmasse, hmolares_Normvolumen, hrho_n_gas, hman180max, voldr_alt)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, UNITra, 0)
                Call UnitBestimmenText(utility_sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_6.Text = UNITra
            Label1_7.Text = UNITText

            If bau.form2_imedium = 1 Then
                UNITGruppe = 16
            Else
                UNITGruppe = 7
            End If
            ' Second line: the calculated mass flow, taken as unit 1 and multiplied by
            ' bau.form1_VentilMenge before conversion into the user's unit. For example, 2.5 with
            ' VentilMenge 4 gives 10 in unit 1, which is then converted.
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_massenstrom
            UNITWert = bau.form9_rechn_massenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge
            If UNITWert <> MDEF Then
                If bau.form2_imedium = 1 Then
                    UNITRcode = UnitUmrechnen1("Form19.02:FormMitWertenBelegen", UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis, hmolmasse, hmolares_Normvolumen, hrho_n_gas, hman180max, voldr_alt)
                Else
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                End If
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, UNITra, 0)
                Call UnitBestimmenText(utility_sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_8.Text = UNITra
            Label1_9.Text = UNITText

            ' überzähliges Zeug löschen
            Label1_12.Text = ""
            Label1_14.Text = ""
            Label1_13.Text = ""
            Label1_15.Text = ""
            GroupBox4.Visible = False

            ' in Groupbox 1 das Ausgabetext definieren
            LabelUnit1_0.Text = Label1_7.Text
            LabelUnit1_1.Text = Label1_14.Text

            ' * disablen der textboxen
            Text1_1.Enabled = False
            Text1_3.Enabled = False

            GroupBox3.Visible = True
            GroupBox5.Visible = False

            ' The actual flow becomes the lower limit and the calculated total flow the upper
            ' limit of the flow field. Commas become dots, and each text is padded or cut to
            ' exactly ten characters, so the Mid statement overwrites columns 3-12 or 14-23
            ' without shifting the rest: "12,5" is stored as "12.5" followed by six spaces.
            s = Label1_6.Text
            Call UTILITYStringReplace(",", ".", s)
            u2 = Label1_8.Text
            Call UTILITYStringReplace(",", ".", u2)
            Mid(efelder1(0), 3, 10) = Mid(s + Space(10), 1, 10)
            Mid(efelder1(0), 14, 10) = Mid(u2 + Space(10), 1, 10)

        End If

        ' Anzeige Volumeneinheit 2 Volumenstrom Qv pro Ventil
        If bau.form27_m_oder_v = 2 Then
            ' Volume mode does the same with group 08 and the volume-flow unit, always through
            ' UnitUmrechnen without the medium-specific values.
            UNITGruppe = 8
            UNITEinheit = bau.form2_u_volumenstrom
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = bau.form2_volumenstrom
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, UNITra, 0)
                Call UnitBestimmenText(utility_sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_12.Text = UNITra
            Label1_14.Text = UNITText

            UNITGruppe = 8
            UNITEinheit = 1
            UNITEinheitNeu = bau.form2_u_volumenstrom
            UNITWert = bau.form9_rechn_volumenstrom
            If UNITWert <> MDEF Then UNITWert = UNITWert * bau.form1_VentilMenge
            If UNITWert <> MDEF Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, UNITra, 0)
                Call UnitBestimmenText(utility_sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
            Else
                UNITra = ""
                UNITText = ""
            End If
            Label1_13.Text = UNITra
            Label1_15.Text = UNITText

            ' Clearing the mass labels means LabelUnit1_0 receives an empty text and only
            ' LabelUnit1_1 shows the volume unit.
            Label1_6.Text = ""
            Label1_7.Text = ""
            Label1_8.Text = ""
            Label1_9.Text = ""
            GroupBox2.Visible = False

            ' in Groupbox 1 das Ausgabetext definieren
            LabelUnit1_0.Text = Label1_7.Text
            LabelUnit1_1.Text = Label1_14.Text

            ' * disablen der textboxen
            Text1_0.Enabled = False
            Text1_2.Enabled = False

            GroupBox3.Visible = False
            GroupBox5.Visible = True

            s = Label1_12.Text
            Call UTILITYStringReplace(",", ".", s)
            u2 = Label1_13.Text
            Call UTILITYStringReplace(",", ".", u2)
            Mid(efelder1(1), 3, 10) = Mid(s + Space(10), 1, 10)
            Mid(efelder1(1), 14, 10) = Mid(u2 + Space(10), 1, 10)

        End If

        ' berechnen und ausgeben
        Call SDIN_Berechnen3MinMaxHub("FormMitWertenBelegen")

        ' min. und max. Hub aufbereiten
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, utility_sdecimal, s, 0)
        Call UTILITYStringReplace(",", ".", s)
        UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, utility_sdecimal, u2, 0)
        Call UTILITYStringReplace(",", ".", u2)
        Mid(efelder1(2), 3, 10) = Mid(s + Space(10), 1, 10)
        Mid(efelder1(2), 14, 10) = Mid(u2 + Space(10), 1, 10)
        Mid(efelder1(3), 3, 10) = Mid(s + Space(10), 1, 10)
        Mid(efelder1(3), 14, 10) = Mid(u2 + Space(10), 1, 10)
        ' The hint text is built only with the block switched on. In each MDIALOG template, "#" is
        ' replaced by the formatted stroke, and the line is inserted after the INFO.BMP picture
        ' from the local temp directory. Assigning SelectedText inserts at the caret, which Clear
        ' leaves at the start, so the lines follow in order; ReadOnly is lifted only while
        ' writing.
        If bau.form2_HubblockAktiviert = True Then

            RTB1.Clear()
            RTB1.ReadOnly = False
            Dim ITextbild As String
            ITextbild = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, utility_sdecimal, UNITra, 0)
            Call UTILITYStringReplace("#", UNITra, ITextbild)
            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8.0!)
            RTB1.SelectedText = ITextbild + Chr(13)

            ITextbild = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, utility_sdecimal, UNITra, 0)
            Call UTILITYStringReplace("#", UNITra, ITextbild)
            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir + "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Courier New", 8.0!)
            RTB1.SelectedText = ITextbild + Chr(13) + Chr(13)
            RTB1.ReadOnly = True

        End If
        ' The block calculation runs only when the block is on and marked valid.
        ' bau.form27_qm_oder_hub 1 computes from the entered flow, 2 from the entered stroke, and
        ' any other value calculates nothing.
        If bau.form2_HubblockAktiviert = True Then
            If bau.form1_iHubblock_OK = True Then
                ' Volumendurchflussberechnugsformeln-SDINEN60534-2-1-DE-T4-1997
                ' auf Seite 97 Bild 31 durchgeführt
                ' Autlegungsgleichung für nicht kompressible Medien
                If bau.form27_qm_oder_hub = 1 Then
                    ' die 3 anderen Berechnungen sind nicht mehr gültig !!
                    Call SDIN_Berechnen3("FormMitWertenBelegen")
                Else
                    If bau.form27_qm_oder_hub = 2 Then
                        ' die 3 anderen Berechnungen sind nicht mehr gültig !!
                        Call SDIN_Berechnen3QausHub("FormMitWertenBelegen")
                    End If
                End If
            End If
        End If

        ' Standardcursor wiederherstellen
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Utility_ErrPos = "99:FormMitWertenBelegen"

    End Function
    ''' <summary>
    ''' Shows a stored value in a box, using the unit group (columns 25-26) and unit (columns 28-29)
    ''' of its field definition; "...-03-03" formats with group 3, unit 3. The value is only
    ''' formatted, not converted, so it must already be in that unit. A value equal to MDEF clears
    ''' the box, and trailing spaces are trimmed.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)
        ' Wert umrechnen

        ' Textvariable deklarieren
        Dim Anzeige As String = ""

        ' Wert umrechnen
        If wert <> MDEF Then

            UNITGruppe = Val(Mid(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, utility_sdecimal, UNITra, zusatznachkommastelle)
            Anzeige = RTrim(UNITra)

        End If

        ' Wert dem Control zuordnen
        C.Text = Anzeige

    End Sub
    ''' <summary>
    ''' Comparing with Space(Len) treats an empty box and one holding only spaces alike, and both
    ''' are stored as 3.0E+33. Any other text goes through Visual Basic's implicit string-to-Single
    ''' conversion, which Option Strict Off allows.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)

        If C.Text = Space(Len(C.Text)) Then
            wert = 3.0E+33
        Else
            wert = C.Text
        End If
    End Sub
End Class
