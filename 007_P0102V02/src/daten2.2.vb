' Partial form code for daten2 that moves numeric values from the shared bau buffer into the
' form's text boxes, sets the form's captions and layout, and runs the calculation that writes its
' report into RTB1. Each displayed value goes through UnitAufbereiten, using the unit group and
' unit codes cut from fixed columns of an efelder1 descriptor string. The value 3.0E+33 marks an
' empty value in both directions: formatting turns it into an empty box, and reading a blank box
' turns it back into 3.0E+33. Shared UNIT* fields carry each conversion's inputs and output, and
' Utility.Utility_ErrPos records the stage reached in each routine.
Imports System
Imports System.Windows.Forms 'for messagebox
Imports System.Windows.Forms.Form
Imports System.Windows.Forms.Control
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices.ComTypes
Imports System.Math
Imports System.String

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.VisualBasic.Strings
Imports FORMELN
Imports Utility
Imports GlobalBufferV2.bau

Partial Public Class daten2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the same six bau values into each of the four tabs' boxes, because every tab has its
    ''' own set of fields for them; value 8 appears only on the second tab, and values 6 and 7 only
    ''' on the third and fourth tabs through AZ.
    ''' </summary>
    Private Sub AlleEingabeFelderBelegen()
        ' Each stage writes a routine-tagged marker into Utility.Utility_ErrPos, so the last
        ' marker written shows how far the routine got.
        Utility.Utility_ErrPos = "01:AlleEingabeFelderBelegen"
        'Values
        WertAufbereiten1(bau.form7_werte1_0, efelder1(0), Me.Text0_0)
        WertAufbereiten1(bau.form7_werte1_1, efelder1(1), Me.Text0_1)
        WertAufbereiten1(bau.form7_werte1_2, efelder1(2), Me.Text0_2)
        WertAufbereiten1(bau.form7_werte1_3, efelder1(3), Me.Text0_3)
        ' The trailing 1 asks UnitAufbereiten for one extra decimal place, which values 4 and 5
        ' get on every tab.
        WertAufbereiten1(bau.form7_werte1_4, efelder1(4), Me.Text0_4, 1)
        WertAufbereiten1(bau.form7_werte1_5, efelder1(5), Me.Text0_5, 1)
        '
        WertAufbereiten1(bau.form7_werte1_0, efelder1(0), Me.Text1_0)
        WertAufbereiten1(bau.form7_werte1_1, efelder1(1), Me.Text1_1)
        WertAufbereiten1(bau.form7_werte1_2, efelder1(2), Me.Text1_2)
        WertAufbereiten1(bau.form7_werte1_3, efelder1(3), Me.Text1_3)
        WertAufbereiten1(bau.form7_werte1_4, efelder1(4), Me.Text1_4, 1)
        WertAufbereiten1(bau.form7_werte1_5, efelder1(5), Me.Text1_5, 1)
        ' Only this tab shows value 8.
        WertAufbereiten1(bau.form7_werte1_8, efelder1(8), Me.Text1_8)
        '
        WertAufbereiten1(bau.form7_werte1_0, efelder1(0), Me.Text2_0)
        WertAufbereiten1(bau.form7_werte1_1, efelder1(1), Me.Text2_1)
        WertAufbereiten1(bau.form7_werte1_2, efelder1(2), Me.Text2_2)
        WertAufbereiten1(bau.form7_werte1_3, efelder1(3), Me.Text2_3)
        WertAufbereiten1(bau.form7_werte1_4, efelder1(4), Me.Text2_4, 1)
        WertAufbereiten1(bau.form7_werte1_5, efelder1(5), Me.Text2_5, 1)
        '
        WertAufbereiten1(bau.form7_werte1_0, efelder1(0), Me.Text3_0)
        WertAufbereiten1(bau.form7_werte1_1, efelder1(1), Me.Text3_1)
        WertAufbereiten1(bau.form7_werte1_2, efelder1(2), Me.Text3_2)
        WertAufbereiten1(bau.form7_werte1_3, efelder1(3), Me.Text3_3)
        WertAufbereiten1(bau.form7_werte1_4, efelder1(4), Me.Text3_4, 1)
        WertAufbereiten1(bau.form7_werte1_5, efelder1(5), Me.Text3_5, 1)

        Utility.Utility_ErrPos = "02:AlleEingabeFelderBelegen"
        ' AZ runs after the table above because it may first replace an empty value 6 or 7 with
        ' its default before showing it.
        AZ("STELLZEIT")

        Utility.Utility_ErrPos = "03:AlleEingabeFelderBelegen"
        AZ("NENNSPANNUNG")

    End Sub
    ''' <summary>
    ''' Shows either the actuating time (value 6) or the nominal voltage (value 7) on the third and
    ''' fourth tabs; any other keyword does nothing.
    ''' </summary>
    Private Sub AZ(ByVal was As String)
        Utility.Utility_ErrPos = "01:AZ"
        ' Upper-casing the keyword makes the comparison ignore case, so "stellzeit" is treated the
        ' same as "STELLZEIT".
        was = UCase(was)

        If was = "STELLZEIT" Then
            ' An empty value is replaced with the default and written back into bau, so the
            ' default stays in the buffer after this call and is not just displayed.
            If bau.form7_werte1_6 = 3.0E+33F Then
                bau.form7_werte1_6 = defaultstellzeit
            End If
            'Parameter [7]
            WertAufbereiten1(bau.form7_werte1_6, efelder1(6), Me.Text2_6)
            WertAufbereiten1(bau.form7_werte1_6, efelder1(6), Me.Text3_6)
        End If

        If was = "NENNSPANNUNG" Then
            ' Same defaulting as above, using defaultnennspannung for value 7.
            If bau.form7_werte1_7 = 3.0E+33F Then
                bau.form7_werte1_7 = defaultnennspannung
            End If
            'Parameter [8]
            WertAufbereiten1(bau.form7_werte1_7, efelder1(7), Me.Text2_7)
            WertAufbereiten1(bau.form7_werte1_7, efelder1(7), Me.Text3_7)
        End If

    End Sub
    ''' <summary>
    ''' Formats one value for a control: group and unit come from the descriptor, the decimal
    ''' separator from Utility.Utility_sdecimal, and the optional argument adds decimal places; an
    ''' empty value clears the control.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, ByVal Optional zusatznachkommastelle As Integer = 0)
        Dim X As String = ""
        If wert <> 3.0E+33F Then
            ' Mid$ is 1-based, so the group is read from characters 25–26 and the unit from
            ' characters 28–29; Val returns 0 for non-numeric or missing characters, so a
            ' descriptor shorter than 25 characters gives group 0.
            UNITGruppe = CInt(Val(Mid$(Efeld, 25, 2)))
            UNITEinheitNeu = CInt(Val(Mid$(Efeld, 28, 2)))
            UNITErgebnis = wert
            ' The formatted text comes back through UNITra, which is right-trimmed before display;
            ' the return code is stored in UNITRcode but not tested here.
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility.Utility_sdecimal, UNITra, zusatznachkommastelle)
            X = RTrim(UNITra)
        End If
        ' Because X starts as "", a value of 3.0E+33 leaves the box empty rather than showing the
        ' number.
        C.Text = X

    End Sub
    ''' <summary>
    ''' Reverse of WertAufbereiten1: reads a box back into a Single, storing blank input as the
    ''' empty marker.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)
        'Leere Felder mit 3e33 füllen UNIT-konform
        If C.Text = Space(Len(C.Text)) Then
            ' Text that is empty or all spaces equals Space(Len) of itself, so both cases store
            ' 3.0E+33.
            wert = 3.0E+33
        Else
            ' CSng parses with the current culture's number format and raises an exception on
            ' non-numeric text.
            wert = CSng(C.Text)
        End If
    End Sub

    ''' <summary>
    ''' Loads the result icons, sets localized captions and tooltips from UDIALOG and MDIALOG by
    ''' group and index, and hides the result indicators.
    ''' </summary>
    Private Sub FormBeschriftung()
        ' An image that fails to load jumps to the Catch, so only the later images of its block
        ' are skipped; the captions, tooltips and remaining steps still run.
        Try
            'TOOLTIP
            PBErgebnisOK.Image = System.Drawing.Image.FromFile(Utility.Utility_ProgPfadSystemBilder + "OK.BMP")
            PBErgebnisNO.Image = System.Drawing.Image.FromFile(Utility.Utility_ProgPfadSystemBilder + "NO.BMP")
            PBErgebnisINFO.Image = System.Drawing.Image.FromFile(Utility.Utility_ProgPfadSystemBilder + "INFO.BMP")
            PBergebnisWARN.Image = System.Drawing.Image.FromFile(Utility.Utility_ProgPfadSystemBilder + "WARN.BMP")
        Catch ex As Exception
        End Try
        Try

            ' The text for each result label and its tooltip comes from neighbouring UDIALOG
            ' indexes, for example 75 for the OK label and 77 for its tooltip.
            LabelErgebnisOK.Text = UDIALOG(0, 75)
            LabelErgebnisNO.Text = UDIALOG(0, 76)
            LabelErgebnisINFO.Text = UDIALOG(0, 79)
            LabelErgebnisWARN.Text = UDIALOG(0, 81)

            Me.ToolTip1.SetToolTip(Me.PBErgebnisOK, UDIALOG(0, 77))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisOK, UDIALOG(0, 77))
            Me.ToolTip1.SetToolTip(Me.PBErgebnisNO, UDIALOG(0, 78))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisNO, UDIALOG(0, 78))
            Me.ToolTip1.SetToolTip(Me.PBErgebnisINFO, UDIALOG(0, 80))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisINFO, UDIALOG(0, 80))
            Me.ToolTip1.SetToolTip(Me.PBergebnisWARN, UDIALOG(0, 82))
            Me.ToolTip1.SetToolTip(Me.LabelErgebnisWARN, UDIALOG(0, 82))
        Catch ex As Exception
        End Try

        Try
            ' All four icons and their labels start hidden.
            PBErgebnisOK.Visible = False
            PBErgebnisNO.Visible = False
            PBErgebnisINFO.Visible = False
            PBergebnisWARN.Visible = False
            LabelErgebnisOK.Visible = False
            LabelErgebnisNO.Visible = False
            LabelErgebnisINFO.Visible = False
            LabelErgebnisWARN.Visible = False
        Catch ex As Exception
        End Try

        'Masken Text
        Me.Text = MDIALOG(7, 0)
        'TAB
        TabPage1.Text = MDIALOG(7, 2)
        ' From the window title onward no Try surrounds the caption calls, so an exception here
        ' propagates to the caller and the remaining captions are not set.
        TabPage2.Text = MDIALOG(7, 3)
        TabPage3.Text = MDIALOG(7, 4)
        TabPage4.Text = MDIALOG(7, 5)
        TabPageDatenpool.Text = MDIALOG(7, 6)
        'RB
        RB1_0.Text = MDIALOG(7, 7)
        RB1_1.Text = MDIALOG(7, 8)
        RB1_2.Text = MDIALOG(7, 9)
        RB1_3.Text = MDIALOG(7, 10)
        ' Group boxes that repeat the same layout on several tabs share one MDIALOG index, so GB6,
        ' GB1, GB7 and GB8 all show text 11.
        GB6.Text = MDIALOG(7, 11)
        GB1.Text = MDIALOG(7, 11)
        GB7.Text = MDIALOG(7, 11)
        GB8.Text = MDIALOG(7, 11)
        Label0_0.Text = MDIALOG(7, 12)
        Label0_1.Text = MDIALOG(7, 13)
        Label0_2.Text = MDIALOG(7, 14)
        Label0_3.Text = MDIALOG(7, 15)
        Label0_4.Text = MDIALOG(7, 16)
        Label0_5.Text = MDIALOG(7, 17)
        Label1_0.Text = MDIALOG(7, 12)
        Label1_1.Text = MDIALOG(7, 13)
        Label1_2.Text = MDIALOG(7, 14)
        Label1_3.Text = MDIALOG(7, 15)
        Label1_4.Text = MDIALOG(7, 16)
        Label1_5.Text = MDIALOG(7, 17)
        Label2_0.Text = MDIALOG(7, 12)
        Label2_1.Text = MDIALOG(7, 13)
        Label2_2.Text = MDIALOG(7, 14)
        Label2_3.Text = MDIALOG(7, 15)
        Label2_4.Text = MDIALOG(7, 16)
        Label2_5.Text = MDIALOG(7, 17)
        Label3_0.Text = MDIALOG(7, 12)
        Label3_1.Text = MDIALOG(7, 13)
        Label3_2.Text = MDIALOG(7, 14)
        Label3_3.Text = MDIALOG(7, 15)
        Label3_4.Text = MDIALOG(7, 16)
        Label3_5.Text = MDIALOG(7, 17)
        GB9.Text = MDIALOG(7, 18)
        GB2.Text = MDIALOG(7, 18)
        GB10.Text = MDIALOG(7, 18)
        GB11.Text = MDIALOG(7, 18)
        GB3.Text = MDIALOG(7, 19)
        GB12.Text = MDIALOG(7, 19)
        GB13.Text = MDIALOG(7, 19)
        GB4.Text = MDIALOG(7, 20)
        GB14.Text = MDIALOG(7, 20)
        GB15.Text = MDIALOG(7, 20)
        ' Labels 2_6/3_6 and 2_7/3_7 take texts 22 and 23 for the two values that AZ fills.
        Label1_8.Text = MDIALOG(7, 21)
        Label2_6.Text = MDIALOG(7, 22)
        Label2_7.Text = MDIALOG(7, 23)
        Label3_6.Text = MDIALOG(7, 22)
        Label3_7.Text = MDIALOG(7, 23)
        'ANTRIEB
        GB5.Text = MDIALOG(7, 24)
        GB16.Text = MDIALOG(7, 24)
        GB17.Text = MDIALOG(7, 24)
        'ERGEBNIS
        GB18.Text = MDIALOG(7, 25)
        GB19.Text = MDIALOG(7, 25)



        ' The force result box uses the separate text range 51–55, while the other result boxes
        ' use 26–41.
        GBErgKraft.Text = MDIALOG(7, 51)
        GBErgHandrad.Text = MDIALOG(7, 26)
        GBErgAUMA.Text = MDIALOG(7, 27)
        GBErgEMG.Text = MDIALOG(7, 28)
        LabelErgText0_0.Text = MDIALOG(7, 52)
        LabelErgText0_1.Text = MDIALOG(7, 53)
        LabelErgText0_2.Text = MDIALOG(7, 54)
        LabelErgText0_3.Text = MDIALOG(7, 55)

        LabelErgText1_0.Text = MDIALOG(7, 29)
        LabelErgText1_1.Text = MDIALOG(7, 30)
        LabelErgText1_2.Text = MDIALOG(7, 31)
        LabelErgText1_3.Text = MDIALOG(7, 32)
        LabelErgText1_4.Text = MDIALOG(7, 33)

        LabelErgText2_0.Text = MDIALOG(7, 34)
        LabelErgText2_1.Text = MDIALOG(7, 35)
        LabelErgText2_2.Text = MDIALOG(7, 36)
        LabelErgText2_3.Text = MDIALOG(7, 37)
        LabelErgText2_4.Text = MDIALOG(7, 38)
        LabelErgText2_5.Text = MDIALOG(7, 39)
        LabelErgText2_6.Text = MDIALOG(7, 40)
        LabelErgText2_7.Text = MDIALOG(7, 41)
        LabelErgText3_0.Text = MDIALOG(7, 34)
        LabelErgText3_1.Text = MDIALOG(7, 35)
        LabelErgText3_2.Text = MDIALOG(7, 36)
        LabelErgText3_3.Text = MDIALOG(7, 37)
        LabelErgText3_4.Text = MDIALOG(7, 38)
        LabelErgText3_5.Text = MDIALOG(7, 39)
        LabelErgText3_6.Text = MDIALOG(7, 40)
        LabelErgText3_7.Text = MDIALOG(7, 41)

        'ERGEBNIS
        LabelInfo.Text = MDIALOG(7, 61)

        Me.ToolStripEXIT.ToolTipText = MDIALOG(0, 50)       'Beenden
        Me.ToolStripBerechnen.ToolTipText = MDIALOG(0, 52)  'Berechnen

        ' The enlarge button takes its tooltip from UDIALOG, while both drive lists share MDIALOG
        ' text 56.
        ToolTip1.SetToolTip(Me.ButtonErgGross, UDIALOG(0, 106))
        ToolTip1.SetToolTip(Me.LBAntriebAUMA, MDIALOG(7, 56))
        ToolTip1.SetToolTip(Me.LBAntriebEMG, MDIALOG(7, 56))

    End Sub

    ''' <summary>
    ''' Sizes and places the form inside the usable screen area and centres the panels and result
    ''' boxes inside their containers.
    ''' </summary>
    Private Sub FormPosition()
        ' With On Error Resume Next, any failing line is skipped and the remaining layout still
        ' runs.
        On Error Resume Next
        Utility.Utility_ErrPos = "01:FormPosition"
        ' Index 1 is the tab that Berechnen selects when bau.form7_Agew is 0.
        TabControl1.SelectedIndex = 1
        Utility.Utility_ErrPos = "02:FormPosition"
        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Dim NewSize As System.Drawing.Size
        Dim initDesktopBounds As System.Drawing.Rectangle
        Dim breite As Integer = 936
        Dim hoehe As Integer = 568

        ' The default 936×568 is clamped to the work area: on an 800-pixel-wide work area the
        ' width becomes 800 and the height stays 568.
        If (Utility.Utility_Arbeitsflaeche.Width < 936) Then
            breite = Utility.Utility_Arbeitsflaeche.Width
        End If

        If (Utility.Utility_Arbeitsflaeche.Height < 568) Then
            hoehe = Utility.Utility_Arbeitsflaeche.Height
        End If

        NewSize.Width = breite
        NewSize.Height = hoehe

        ' MaximumSize uses the same clamped size, so the form cannot be enlarged beyond it.
        Me.MaximumSize = NewSize
        Me.Size = NewSize

        ' The position comes from Global_FormLinks and Global_FormOben, while the requested width
        ' and height are the whole work area.
        initDesktopBounds.X = Global_FormLinks
        initDesktopBounds.Y = Global_FormOben
        initDesktopBounds.Width = Utility.Utility_Arbeitsflaeche.Width
        initDesktopBounds.Height = Utility.Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = initDesktopBounds
        Me.AutoScroll = True
        '
        Me.Panel1.BorderStyle = BorderStyle.None
        Me.TabControl1.Width = Me.Panel1.Width - 5
        Me.TabControl1.Left = 2
        Me.PanelKraefte.BorderStyle = BorderStyle.None
        ' Centring divides the free width by two: with a 900-wide tab and an 800-wide panel, Left
        ' becomes 50; a panel wider than its tab gets a negative Left.
        Me.PanelKraefte.Left = (Me.TabPage1.Width - Me.PanelKraefte.Width) / 2
        Me.PanelHandrad.BorderStyle = BorderStyle.None
        Me.PanelHandrad.Left = (Me.TabPage2.Width - Me.PanelHandrad.Width) / 2
        Me.PanelAUMA.BorderStyle = BorderStyle.None
        Me.PanelAUMA.Left = (Me.TabPage3.Width - Me.PanelAUMA.Width) / 2
        Me.PanelEMG.BorderStyle = BorderStyle.None
        Me.PanelEMG.Left = (Me.TabPage4.Width - Me.PanelEMG.Width) / 2
        ' Result boxes are centred both horizontally and vertically inside their result panels.
        Me.GBErgKraft.Left = (Me.PanelErgKraft.Width - Me.GBErgKraft.Width) / 2
        Me.GBErgKraft.Top = (Me.PanelErgKraft.Height - Me.GBErgKraft.Height) / 2
        Me.GBErgHandrad.Left = (Me.PanelErgHandrad.Width - Me.GBErgHandrad.Width) / 2
        Me.GBErgHandrad.Top = (Me.PanelErgHandrad.Height - Me.GBErgHandrad.Height) / 2
        Me.GBErgAUMA.Left = (Me.PanelErgAUMA.Width - Me.GBErgAUMA.Width) / 2
        Me.GBErgAUMA.Top = (Me.PanelErgAUMA.Height - Me.GBErgAUMA.Height) / 2
        Me.GBErgEMG.Left = (Me.PanelErgEMG.Width - Me.GBErgEMG.Width) / 2
        Me.GBErgEMG.Top = (Me.PanelErgEMG.Height - Me.GBErgEMG.Height) / 2

    End Sub

    ''' <summary>
    ''' Runs the calculation and returns True only when BerechGlobal leaves IBerechnen2 at 0; RTB1
    ''' is opened for writing and hidden while the report is built.
    ''' </summary>
    Private Function Berechnen() As Boolean
        Utility.Utility_ErrPos = "01:Berechnen"

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Results from an earlier run are cleared before RTB1 is refilled.
        ErgebnisClear("BERECHNEN", "")
        Berechnen = False
        Dim IBerechnen2 = 0

        'Ausgabefeld Freischalten
        Me.RTB1.ReadOnly = False
        Me.RTB1.Clear()
        Me.RTB1.Visible = False
        ' A 400-pixel height while hidden gives the report room as it is written; it drops to 4 at
        ' the end.
        Me.RTB1.Height = 400

        ' bau.form7_Agew picks the tab: 5 selects tab 0, and 0, 1 and 2 select tabs 1, 2 and 3;
        ' any other value leaves the current tab unchanged.
        Utility.Utility_ErrPos = "02:Berechnen"
        'Aktuellen Tab auf Berechnungstab setzen
        If bau.form7_Agew = 5 Then
            TabControl1.SelectedIndex = 0 'Drehmomentkennlinie
        ElseIf bau.form7_Agew = 0 Then
            TabControl1.SelectedIndex = 1 'Handrad
        ElseIf bau.form7_Agew = 1 Then
            TabControl1.SelectedIndex = 2 'AUMA
        ElseIf bau.form7_Agew = 2 Then
            TabControl1.SelectedIndex = 3 'EMG
        End If

        Utility.Utility_ErrPos = "03:Berechnen"
        Me.RTB1.SelectionColor = Color.Black
        ' The heading is inserted as selected text, so the colour and underlined font set just
        ' before apply only to it.
        Me.RTB1.SelectionFont = New Font("Arial", 10, FontStyle.Underline)
        Me.RTB1.SelectedText = MDIALOG(7, 107) + vbCr 'Berechnung der Leistungsreserve

        ' BerechGlobal writes the rest of the report and reports failure as a non-zero
        ' IBerechnen2.
        BerechGlobal(IBerechnen2)

        ' A non-zero code leaves the return value False and the bau status fields unchanged.
        If IBerechnen2 <> 0 Then

        Else
            Utility.Utility_ErrPos = "04:Berechnen"
            Berechnen = True
            ' Success marks this part as calculated and sets the printout page count, both to 2.
            bau.TeilBerechnet_3 = 2
            bau.BlattzahlAusdruck = 2
        End If

        Utility.Utility_ErrPos = "99:Berechnen"

        'Ausgabefeld sperren
        Me.RTB1.ReadOnly = True
        ' RTB1 is locked again before it is shown.
        Me.RTB1.Visible = True
        Me.RTB1.Height = 4
        ' The cursor goes back to the default after both the success and the failure paths.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Function

End Class
