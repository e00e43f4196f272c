' A dialog form for viewing and editing special-valve data. On load it takes its captions from the
' MDIALOG text table, fits itself to the working area and fills its controls through
' FormMitWertenBelegen while NichtAusfuehren is True. Both toolbar buttons first call Auslesen,
' which copies each control's text into fields of bau and stores most of them again as UTF-16 byte
' arrays. The first button then closes the form with DialogResult.No. The second clears results,
' refills the controls and confirms with a message box.
Option Strict Off
Option Explicit On

Imports System.Text
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class SMSpezialVentil
    Inherits System.Windows.Forms.Form

    Private Sub SMSpezialVentil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each routine in this form writes its own name into Utility_ErrPos on entry, so the last
        ' value written shows where execution was.
        Utility.Utility_ErrPos = "01:SMSpezialVentil"
        ' Both arrays are reset to a single element (index 0) before the form is filled.
        ReDim efelder1(0)
        ReDim erlaubt1(0)
        ' The wait cursor stays until the end of Load.
        Cursor.Current = Cursors.WaitCursor

        Me.HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        ' NichtAusfuehren stays True for the whole setup and is cleared once filling is done;
        ' toolbar button 2 puts the same bracket around its refill.
        NichtAusfuehren = True
        ' Global_FormModify starts at 0 on every load.
        Global_FormModify = 0
        ' KeyPreview lets the form receive key events before the focused control does.
        Me.KeyPreview = True
        Call FormBeschriftung()

        Call FormPosition()

        ' The Boolean result is ignored by the empty If, so loading finishes whether or not
        ' filling succeeded.
        If Not FormMitWertenBelegen("LOAD") Then
        End If

        NichtAusfuehren = False
        Cursor.Current = Cursors.Default
    End Sub

    Sub FormBeschriftung()
        ' All captions come from section 7 of MDIALOG, and the indices don't follow the label
        ' numbers (Label29 uses 15, Label24 uses 17), so check the index here when changing a
        ' label.
        Me.Text = MDIALOG(7, 1)
        ' The UDIALOG(7, 0) prefix is joined with the entry picked by Utility_DruckSprache, so
        ' that value must be a valid second index of UDIALOG.
        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility.Utility_DruckSprache)

        Check1.Text = MDIALOG(7, 2)
        GroupBox2.Text = MDIALOG(7, 3)
        GroupBox3.Text = MDIALOG(7, 4)
        GroupBox4.Text = MDIALOG(7, 5)
        GroupBox5.Text = MDIALOG(7, 6)
        Label1.Text = MDIALOG(7, 7)
        Label2.Text = MDIALOG(7, 8)
        Label3.Text = MDIALOG(7, 9)
        Label4.Text = MDIALOG(7, 10)
        Label5.Text = MDIALOG(7, 11)
        Label6.Text = MDIALOG(7, 12)
        Label7.Text = MDIALOG(7, 13)
        Label8.Text = MDIALOG(7, 14)
        Label24.Text = MDIALOG(7, 17)
        Label25.Text = MDIALOG(7, 18)
        Label26.Text = MDIALOG(7, 19)
        Label27.Text = MDIALOG(7, 20)
        Label29.Text = MDIALOG(7, 15)
        Label30.Text = MDIALOG(7, 16)
        Label31.Text = MDIALOG(7, 21)
        Label32.Text = MDIALOG(7, 22)
        Label33.Text = MDIALOG(7, 23)
        Label34.Text = MDIALOG(7, 24)
        Label48.Text = MDIALOG(7, 29)
        Label49.Text = MDIALOG(7, 33)
        Label54.Text = MDIALOG(7, 35)
        Label55.Text = MDIALOG(7, 36)
        Label56.Text = MDIALOG(7, 37)

        ' The first button's tooltip comes from shared section 0, the second button's from section
        ' 7.
        ToolBarButton1.ToolTipText = MDIALOG(0, 50)
        ToolBarButton2.ToolTipText = MDIALOG(7, 30)

        ' Both thread-text boxes show the same tooltip.
        ToolTip1.SetToolTip(Text1_5, MDIALOG(7, 32))
        ToolTip1.SetToolTip(Text1_6, MDIALOG(7, 32))

    End Sub

    Private Sub FormPosition()
        ' With On Error Resume Next, a failing step is skipped and the remaining layout steps
        ' still run.
        On Error Resume Next
        Utility.Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        Dim m_width As Size

        ' Each side is capped separately: a 1280x1024 working area gives 936x616, and 800x600
        ' stays 800x600.
        If Utility.Utility_Arbeitsflaeche.Width > 936 Then
            m_width.Width = 936
        Else
            m_width.Width = Utility.Utility_Arbeitsflaeche.Width
        End If
        If Utility.Utility_Arbeitsflaeche.Height > 616 Then
            m_width.Height = 616
        Else
            m_width.Height = Utility.Utility_Arbeitsflaeche.Height
        End If

        ' MaximumSize is set before DesktopBounds, so the full working-area rectangle assigned
        ' below is clamped back to these dimensions; only its X and Y, taken from the P0100V04
        ' globals, take effect as given.
        Me.MaximumSize = m_width
        Me.Size = m_width

        'Beginn Positionierung
        Dim FormRechteck As Rectangle
        FormRechteck.X = P0100V04.Global_FormLinks
        FormRechteck.Y = P0100V04.Global_FormOben
        FormRechteck.Width = Utility.Utility_Arbeitsflaeche.Width
        FormRechteck.Height = Utility.Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = FormRechteck
        'Ende Positionierung

        Me.AutoScroll = True

        ' The separator controls are thinned to 1 pixel; numbers 5, 6, 9, 10 and 11 also move 2
        ' pixels right, and 7 and 8 move 2 pixels down.
        linie1.Width = 1
        linie2.Width = 1
        linie3.Width = 1
        linie4.Width = 1
        linie5.Width = 1
        linie6.Width = 1
        linie5.Left = linie5.Left + 2
        linie6.Left = linie6.Left + 2
        linie7.Height = 1
        linie8.Height = 1
        linie7.Top = linie7.Top + 2
        linie8.Top = linie8.Top + 2

        linie9.Width = 1
        linie10.Width = 1
        linie11.Width = 1
        linie9.Left = linie9.Left + 2
        linie10.Left = linie10.Left + 2
        linie11.Left = linie11.Left + 2

        Panel1.BorderStyle = BorderStyle.None
        ' This centres the panel horizontally: a client width of 920 and a panel width of 800 give
        ' Left = 60.
        Panel1.Left = CInt((ClientSize.Width - Panel1.Width) / 2)
        ' This centres the panel in the area below the toolbar: with client height 580, toolbar 40
        ' and panel 400, Top = (580-40-400)/2+40 = 110. CInt rounds exact halves to even.
        Panel1.Top = CInt(((ClientSize.Height - ToolBar1.Height - Panel1.Height) / 2) + ToolBar1.Height)

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons at positions other than 0 and 1 do nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                ' Auslesen runs first so that bau holds the current control values when
                ' DialogResult is set; on a form shown modally, setting DialogResult closes it.
                Call Auslesen()
                DialogResult = Windows.Forms.DialogResult.No

            Case 1
                ' The edits are saved into bau before ErgebnisClear and the refill overwrite the
                ' controls.
                Call Auslesen()
                Call ErgebnisClear("TOOLBARBUTTON2", "")
                NichtAusfuehren = True
                ' The result is ignored here as well.
                If Not FormMitWertenBelegen("TOOLBARBUTTON2") Then
                End If
                NichtAusfuehren = False
                ' The message box comes after the refill, and its return value is kept in
                ' Utility_Antwort.
                Utility.Utility_Titel = UDIALOG(0, 1)
                Utility.Utility_Meldung = MDIALOG(7, 31)
                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)

        End Select

    End Sub

    Sub Auslesen(Optional ByVal woher As String = "")
        ' If Combo1 has no selection, SelectedItem is Nothing and the ToString line fails.
        ' Execution skips it, StrIn stays Nothing, InStr returns 0 and SP_Massbild keeps its
        ' earlier value.
        On Error Resume Next
        Utility.Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper

        ' In VB, CInt of a Boolean gives -1 for True and 0 for False, so the flag is stored as
        ' -1/0.
        bau.EndAus_SpezialVentilAktiviert = CInt(Check1.Checked)
        Dim pos1 As Integer
        Dim StrIn As String
        StrIn = Combo1.SelectedItem.ToString
        ' Massbild becomes the trimmed text after the first "|": for "ABC | 123", pos1 = 5, Mid
        ' from 6 gives " 123", and "123" is stored. Without a "|" the field is left unchanged.
        pos1 = InStr(StrIn, "|")
        If pos1 > 0 Then bau.SP_Massbild = Trim(Mid(StrIn, pos1 + 1))
        bau.SP_VentilMenge = Text1_0.Text  'Menge
        bau.SP_VentilSerie = Text1_1.Text  'Serie
        bau.SP_VentilHaube = Text1_2.Text  'Haube
        bau.SP_VentilDS = Text1_3.Text  'DS
        bau.SP_VentilSKB = Text1_4.Text  'SKB
        ' The DN and thread-text fields are trimmed; the other boxes are copied exactly as typed.
        bau.SP_VentilDNE = Trim(Combo2.Text) 'DN1
        bau.SP_VentilDNA = Trim(Combo3.Text) 'DN2
        bau.SP_GewindeTextEintritt = Trim(Text1_5.Text) 'Gewindetext Eintritt
        bau.SP_GewindeTextAustritt = Trim(Text1_6.Text) 'Gewindetext Austritt

        bau.SP_Seat = Text1_8.Text  'Seat
        bau.SP_Cap = Text1_9.Text  'Cap
        bau.SP_FlangeE = Text1_10.Text  'Flange E

        ' UnicodeEncoding with default settings is UTF-16 little-endian, and GetBytes writes no
        ' byte-order mark, so each character takes two bytes.
        Dim u As New UnicodeEncoding

        ' The array from New is replaced by the GetBytes result, so the stored length follows the
        ' text: "12" gives 4 bytes and an empty box gives 0, whatever size was allocated.
        bau.SP_VentilMenge_Unicode = New Byte(10) {} 'Menge
        bau.SP_VentilMenge_Unicode = u.GetBytes(bau.SP_VentilMenge)
        bau.SP_VentilSerie_Unicode = New Byte(10) {} 'Serie
        bau.SP_VentilSerie_Unicode = u.GetBytes(bau.SP_VentilSerie)
        bau.SP_VentilHaube_Unicode = New Byte(10) {} 'Haube
        bau.SP_VentilHaube_Unicode = u.GetBytes(bau.SP_VentilHaube)
        bau.SP_VentilDS_Unicode = New Byte(10) {} 'DS
        bau.SP_VentilDS_Unicode = u.GetBytes(bau.SP_VentilDS)
        bau.SP_VentilSKB_Unicode = New Byte(10) {} 'SKB
        bau.SP_VentilSKB_Unicode = u.GetBytes(bau.SP_VentilSKB)
        bau.SP_VentilDNE_Unicode = New Byte(20) {} 'DN1
        bau.SP_VentilDNE_Unicode = u.GetBytes(bau.SP_VentilDNE)
        bau.SP_VentilDNA_Unicode = New Byte(20) {} 'DN2
        bau.SP_VentilDNA_Unicode = u.GetBytes(bau.SP_VentilDNA)

        bau.SP_GewindeTextEintritt_Unicode = New Byte(100) {} 'Gewindetext Eintritt
        bau.SP_GewindeTextEintritt_Unicode = u.GetBytes(bau.SP_GewindeTextEintritt)
        bau.SP_GewindeTextAustritt_Unicode = New Byte(100) {} 'Gewindetext Austritt
        bau.SP_GewindeTextAustritt_Unicode = u.GetBytes(bau.SP_GewindeTextAustritt)
        bau.SP_Seat_Unicode = New Byte(10) {} 'Seat
        bau.SP_Seat_Unicode = u.GetBytes(bau.SP_Seat)
        bau.SP_Cap_Unicode = New Byte(10) {} 'Cap
        bau.SP_Cap_Unicode = u.GetBytes(bau.SP_Cap)
        bau.SP_FlangeE_Unicode = New Byte(10) {} 'Flange E
        bau.SP_FlangeE_Unicode = u.GetBytes(bau.SP_FlangeE)

        ' Inch and mm dimensions are copied as separate texts; nothing here converts one into the
        ' other.
        bau.SP_Abmasse_A_inch = Text2_0.Text    'A inch
        bau.SP_Abmasse_B_inch = Text2_1.Text    'B inch
        bau.SP_Abmasse_C_inch = Text2_2.Text    'C inch
        bau.SP_Abmasse_S_inch = Text2_3.Text    'S inch
        bau.SP_Abmasse_Gewicht_Lbs = Text2_4.Text    'Gewicht lbs
        bau.SP_Abmasse_A_mm = Text2_5.Text    'A mm
        bau.SP_Abmasse_B_mm = Text2_6.Text    'B mm
        bau.SP_Abmasse_C_mm = Text2_7.Text    'C mm
        bau.SP_Abmasse_S_mm = Text2_8.Text    'S mm
        bau.SP_Abmasse_Gewicht_kg = Text2_9.Text    'Gewicht kg


        ' The dimension byte arrays follow the same pattern, with lengths set by the text rather
        ' than by the 21-element allocation.
        bau.SP_Abmasse_A_inch_Unicode = New Byte(20) {}    'A inch
        bau.SP_Abmasse_A_inch_Unicode = u.GetBytes(bau.SP_Abmasse_A_inch)
        bau.SP_Abmasse_B_inch_Unicode = New Byte(20) {}    'B inch
        bau.SP_Abmasse_B_inch_Unicode = u.GetBytes(bau.SP_Abmasse_B_inch)
        bau.SP_Abmasse_C_inch_Unicode = New Byte(20) {}    'C inch
        bau.SP_Abmasse_C_inch_Unicode = u.GetBytes(bau.SP_Abmasse_C_inch)
        bau.SP_Abmasse_S_inch_Unicode = New Byte(20) {}    'S inch
        bau.SP_Abmasse_S_inch_Unicode = u.GetBytes(bau.SP_Abmasse_S_inch)
        bau.SP_Abmasse_Gewicht_Lbs_Unicode = New Byte(20) {}    'Gewicht lbs
        bau.SP_Abmasse_Gewicht_Lbs_Unicode = u.GetBytes(bau.SP_Abmasse_Gewicht_Lbs)
        bau.SP_Abmasse_A_mm_Unicode = New Byte(20) {}    'A mm
        bau.SP_Abmasse_A_mm_Unicode = u.GetBytes(bau.SP_Abmasse_A_mm)
        bau.SP_Abmasse_B_mm_Unicode = New Byte(20) {}    'B mm
        bau.SP_Abmasse_B_mm_Unicode = u.GetBytes(bau.SP_Abmasse_B_mm)
        bau.SP_Abmasse_C_mm_Unicode = New Byte(20) {}    'C mm
        bau.SP_Abmasse_C_mm_Unicode = u.GetBytes(bau.SP_Abmasse_C_mm)
        bau.SP_Abmasse_S_mm_Unicode = New Byte(20) {}    'S mm
        bau.SP_Abmasse_S_mm_Unicode = u.GetBytes(bau.SP_Abmasse_S_mm)
        bau.SP_Abmasse_Gewicht_kg_Unicode = New Byte(20) {}    'Gewicht kg
        bau.SP_Abmasse_Gewicht_kg_Unicode = u.GetBytes(bau.SP_Abmasse_Gewicht_kg)

        bau.SP_Anschluss_E_Anschlussart = Text3_0.Text       'E Anschlussart
        bau.SP_Anschluss_E_Nennweite = Text3_1.Text       'E Nennweite
        bau.SP_Anschluss_E_Class = Text3_2.Text       'E Class
        ' The flange type is read from Combo4.Text rather than from the selected item, so a typed
        ' value that isn't in the list is kept too.
        bau.SP_Anschluss_E_Flanschausfuehrung = Combo4.Text       'E Flanschausfuehrung
        bau.SP_Anschluss_A_Anschlussart = Text3_4.Text       'A Anschlussart
        bau.SP_Anschluss_A_Nennweite = Text3_5.Text       'A Nennweite
        bau.SP_Anschluss_A_Class = Text3_6.Text       'A Class
        bau.SP_Anschluss_A_Flanschausfuehrung = Combo5.Text       'A Flanschausfuehrung

        ' The connection fields are encoded the same way; an empty text gives a zero-length array.
        bau.SP_Anschluss_E_Anschlussart_Unicode = New Byte(60) {}       'E Anschlussart
        bau.SP_Anschluss_E_Anschlussart_Unicode = u.GetBytes(bau.SP_Anschluss_E_Anschlussart)
        bau.SP_Anschluss_E_Nennweite_Unicode = New Byte(60) {}       'E Nennweite
        bau.SP_Anschluss_E_Nennweite_Unicode = u.GetBytes(bau.SP_Anschluss_E_Nennweite)
        bau.SP_Anschluss_E_Class_Unicode = New Byte(60) {}       'E Class
        bau.SP_Anschluss_E_Class_Unicode = u.GetBytes(bau.SP_Anschluss_E_Class)
        bau.SP_Anschluss_E_Flanschausfuehrung_Unicode = New Byte(60) {}       'E Flanschausfuehrung
        bau.SP_Anschluss_E_Flanschausfuehrung_Unicode = u.GetBytes(bau.SP_Anschluss_E_Flanschausfuehrung)
        bau.SP_Anschluss_A_Anschlussart_Unicode = New Byte(60) {}       'A Anschlussart
        bau.SP_Anschluss_A_Anschlussart_Unicode = u.GetBytes(bau.SP_Anschluss_A_Anschlussart)
        bau.SP_Anschluss_A_Nennweite_Unicode = New Byte(60) {}       'A Nennweite
        bau.SP_Anschluss_A_Nennweite_Unicode = u.GetBytes(bau.SP_Anschluss_A_Nennweite)
        bau.SP_Anschluss_A_Class_Unicode = New Byte(60) {}       'A Class
        bau.SP_Anschluss_A_Class_Unicode = u.GetBytes(bau.SP_Anschluss_A_Class)
        bau.SP_Anschluss_A_Flanschausfuehrung_Unicode = New Byte(60) {}       'A Flanschausfuehrung
        bau.SP_Anschluss_A_Flanschausfuehrung_Unicode = u.GetBytes(bau.SP_Anschluss_A_Flanschausfuehrung)

        ' Construction details come from two text boxes and two combo boxes, again taking the
        ' combo's typed Text.
        bau.SP_Konstruktion_SKB = Text4_0.Text   'SKB
        bau.SP_Konstruktion_Faltenbalg = Text4_1.Text   'Faltenbalg
        bau.SP_Konstruktion_Kappe = Combo6.Text   'Kappe
        bau.SP_Konstruktion_Sitz = Combo7.Text   'Sitz

        ' This is the same encode step as above, done for the four construction fields.
        bau.SP_Konstruktion_SKB_Unicode = New Byte(100) {}   'SKB
        bau.SP_Konstruktion_SKB_Unicode = u.GetBytes(bau.SP_Konstruktion_SKB)
        bau.SP_Konstruktion_Faltenbalg_Unicode = New Byte(100) {}   'Faltenbalg
        bau.SP_Konstruktion_Faltenbalg_Unicode = u.GetBytes(bau.SP_Konstruktion_Faltenbalg)
        bau.SP_Konstruktion_Kappe_Unicode = New Byte(100) {}   'Kappe
        bau.SP_Konstruktion_Kappe_Unicode = u.GetBytes(bau.SP_Konstruktion_Kappe)
        bau.SP_Konstruktion_Sitz_Unicode = New Byte(100) {}   'Sitz
        bau.SP_Konstruktion_Sitz_Unicode = u.GetBytes(bau.SP_Konstruktion_Sitz)

    End Sub

End Class
