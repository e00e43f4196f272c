' Partial form that loads material data into tabbed list views for the valve assortment selected
' in GlobalBufferV4.bau, and checks the valve status when the user leaves through the toolbar. On
' load, the assortment code sets the label mode (iAnsi) that FormBeschriftung uses for tab
' captions. Four option checkboxes are restored from stored settings, and the shared wait window's
' progress bars and label are handed to shared fields. Then either the SEP path or the general
' path removes tab pages and fills the lists. FormPosition and FormBeschriftung run inside Load
' before any filling starts. Each toolbar button sets Global_Navigator, reads the form back
' through Auslesen, lets EndKontrolle turn form1_VentilStatus into the OK flag plus a message, and
' then sets DialogResult to No.
Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form

#Region " SOURCECODE EINTRAGEN NACH GENERIEREN DES FENSTERS "

#End Region

#Region "SOURCECODE EINTRAGEN NACH GENERIEREN DES FENSTERS"

    Private Sub sdaten7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The shared error-position string is set to this form's load step. FormPosition and
        ' EndKontrolle overwrite it later with their own markers.
        Utility.Utility_ErrPos = "01:SDATEN7"
        ' ReDim without Preserve discards whatever an earlier load left in these arrays and leaves
        ' each with a single element, index 0.
        ReDim efelder1(0)
        ReDim erlaubt1(0)

        Dim SMCheck1 As String = ""
        Dim SMCheck2 As String = ""
        Dim SMCheck3 As String = ""
        Dim SMCheck4 As String = ""
        ' ianz becomes -1 only for assortment codes 1–4, 7, 8 and 13–16. Any other code leaves it
        ' at 0.
        Dim ianz As Integer = 0

        If GlobalBufferV4.bau.form1_iSortiment = 1 Then ianz = -1
        If GlobalBufferV4.bau.form1_iSortiment = 2 Then ianz = -1
        If GlobalBufferV4.bau.form1_iSortiment = 3 Then ianz = -1
        If GlobalBufferV4.bau.form1_iSortiment = 4 Then ianz = -1

        If GlobalBufferV4.bau.form1_iSortiment = 7 Then ianz = -1
        If GlobalBufferV4.bau.form1_iSortiment = 8 Then ianz = -1

        If GlobalBufferV4.bau.form1_iSortiment = 13 Then ianz = -1
        If GlobalBufferV4.bau.form1_iSortiment = 14 Then ianz = -1
        If GlobalBufferV4.bau.form1_iSortiment = 15 Then ianz = -1
        If GlobalBufferV4.bau.form1_iSortiment = 16 Then ianz = -1

        ' iAnsi is only ever set to -1 here, never back to 0, so for other assortment codes it
        ' keeps whatever value it already had. This must run before FormBeschriftung, which reads
        ' iAnsi to choose the tab captions.
        If ianz = -1 Then iAnsi = -1

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        HelpProvider1.HelpNamespace = Utility.Utility_ProgPfadSystemHilfe & Utility.Utility_HilfeDatei
        ' NichtAusfuehren stays True for the whole load and is cleared only after the filled list
        ' counts have been shown.
        NichtAusfuehren = True
        Global_FormModify = 0
        ' KeyPreview makes the form receive key events before the focused control does.
        Me.KeyPreview = True
        FormPosition()
        FormBeschriftung()

        ' All four boxes are cleared first, so after this only the stored settings below decide
        ' which ones end up checked.
        CB1.Checked = False
        CB2.Checked = False
        CB3.Checked = False
        CB4.Checked = False

        ' Each call reads key CB1–CB4 from section "P0100_INIT" into its SMCheck variable by
        ' reference, passing "FALSE" as the default argument.
        UTILITYLeseVBREG("", "P0100_INIT", "CB1", "FALSE", SMCheck1)
        UTILITYLeseVBREG("", "P0100_INIT", "CB2", "FALSE", SMCheck2)
        UTILITYLeseVBREG("", "P0100_INIT", "CB3", "FALSE", SMCheck3)
        UTILITYLeseVBREG("", "P0100_INIT", "CB4", "FALSE", SMCheck4)

        ' Trimming and uppercasing let stored values such as " true " match the "TRUE"/"FALSE"
        ' tests below.
        SMCheck1 = UCase(Trim(SMCheck1))
        SMCheck2 = UCase(Trim(SMCheck2))
        SMCheck3 = UCase(Trim(SMCheck3))
        SMCheck4 = UCase(Trim(SMCheck4))
        ' When all four are "FALSE", CB1 is checked as the fallback. Otherwise each box is checked
        ' only on an exact "TRUE". Example: CB2 "TRUE" and the rest "FALSE" checks only CB2.
        ' Example: one value "X" and the rest "FALSE" takes the Else branch and checks none.
        If SMCheck1 = "FALSE" And SMCheck2 = "FALSE" And SMCheck3 = "FALSE" And SMCheck4 = "FALSE" Then
            CB1.Checked = True
        Else
            If SMCheck1 = "TRUE" Then CB1.Checked = True
            If SMCheck2 = "TRUE" Then CB2.Checked = True
            If SMCheck3 = "TRUE" Then CB3.Checked = True
            If SMCheck4 = "TRUE" Then CB4.Checked = True
        End If

        ' The wait window's height is saved and restored after loading. It is enlarged to 270 with
        ' Panel1 shown only when Global_NeuRechnen is 0, but it is restored and Panel1 hidden in
        ' every case.
        Dim nHeight As Single
        nHeight = MyWaitGlobal.Height
        If Global_NeuRechnen = 0 Then
            MyWaitGlobal.Height = 270
            MyWaitGlobal.Panel1.Visible = True
        End If
        ' All five progress bars restart at 0 before the window is shown.
        MyWaitGlobal.cPBar1.Value = 0
        MyWaitGlobal.cPBar2.Value = 0
        MyWaitGlobal.cPBar3.Value = 0
        MyWaitGlobal.cPBar4.Value = 0
        MyWaitGlobal.cPBar5.Value = 0
        MyWaitGlobal.Show()
        MyWaitGlobal.Text = "P0100"
        MyWaitGlobal.Refresh()

        MyWaitGlobal.LabelInfo.Text = "Bitte warten... / Please wait..."
        MyWaitGlobal.LabelInfo.Refresh()
        MyWaitGlobal.Refresh()

        ' These shared fields point at the wait window's second label and its bars, so fill
        ' routines that use them update this window directly.
        clabelinfo1 = MyWaitGlobal.LabelInfo2
        pbar1 = MyWaitGlobal.cPBar1
        pbar2 = MyWaitGlobal.cPBar2
        pbar3 = MyWaitGlobal.cPBar3
        pbar4 = MyWaitGlobal.cPBar4
        pbar5 = MyWaitGlobal.cPBar5

        ' The shared listbox fields alias this form's listboxes. They are emptied before filling
        ' so the counts shown afterwards cover only this load.
        cLBMatcode = LBMatcode
        cLBMassenstrom = LBMassenstrom
        cLBMatcode.Items.Clear()
        cLBMassenstrom.Items.Clear()

        ' "[SEP]" mode fills anything only for assortments 15 and 16. For other assortment codes
        ' in this mode, no page is removed and no fill routine runs.
        If Utility_Diverses = "[SEP]" Then
            If GlobalBufferV4.bau.form1_iSortiment = 15 Or GlobalBufferV4.bau.form1_iSortiment = 16 Then
                TabControl1.TabPages.Remove(SM_TP)   'Zur Zeit Bilder zu zeitaufwendig
                TabControl1.TabPages.Remove(SDIN_TP) 'Zur Zeit Bilder zu zeitaufwendig
                TabControl1.TabPages.Remove(SAPI_TP) 'Zur Zeit Bilder zu zeitaufwendig
                TabControl1.TabPages.Remove(VSE_TP)  'Zur Zeit Bilder zu zeitaufwendig
                ' Unter Mono bleibt die allein übrige Seite nach dem Entfernen der gewählten verborgen.
                SEP_TP.Show()
                ' The SEP check runs before the SEP fill. The Boolean result of the fill is not
                ' acted on: both outcomes continue the same way.
                Kontrolle_Berechnung_Aufheben_SEP()
                If FormMitWertenBelegenSEP("LOAD") = False Then
                End If
            End If
        Else

            ' Outside SEP mode the SEP page is always removed. The MaxiS check runs only for
            ' assortments 1 and 2, and before FormMitWertenBelegen, which runs for every
            ' assortment.
            TabControl1.TabPages.Remove(SEP_TP)
            If GlobalBufferV4.bau.form1_iSortiment = 1 Or GlobalBufferV4.bau.form1_iSortiment = 2 Then
                Kontrolle_Berechnung_Aufheben_MaxiS()
            End If
            If FormMitWertenBelegen("LOAD") = False Then
            End If

        End If

        ' The item counts are Integers assigned to Text, so they are converted to strings
        ' implicitly.
        LabelAnzahl1.Text = cLBMatcode.Items.Count
        LabelAnzahl2.Text = cLBMassenstrom.Items.Count

        NichtAusfuehren = False

        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' The wait window is hidden and reset here whichever branch ran above, so the next user
        ' sees its original height.
        MyWaitGlobal.Hide()
        MyWaitGlobal.Height = nHeight
        MyWaitGlobal.Panel1.Visible = False
    End Sub
#End Region

#Region "FORMPOSITION und FARBEN FESTLEGEN"
    ''' <summary>
    ''' Loads the result images and localized texts (UDIALOG and MDIALOG with group and index) into
    ''' the form's controls. Only the image and legend blocks are wrapped in Try; an exception from
    ''' the MDIALOG part propagates to Load.
    ''' </summary>
    Sub FormBeschriftung()
        'Grafikdateien zuweisen
        Try
            ' Image.FromFile throws if a file is missing. The empty Catch then skips the later
            ' images of its block only, so the labels and tooltips are still set. A loaded image
            ' also keeps its file open while the image exists.
            PBErgebnisOK.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "OK.BMP")
            PBErgebnisNO.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "NO.BMP")
            PBErgebnisINFO.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "INFO.BMP")
            PBergebnisWARN.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "WARN.BMP")
        Catch
        End Try
        ' An exception in this block skips the rest of it. OK1.BMP is loaded last, so a missing
        ' OK1 image costs only that image, while a failing UDIALOG call also skips the image.
        Try

            LabelErgebnisOK.Text = UDIALOG(0, 75)       'OK?"                            ' Zeile 6 ab Spalte 1 (für Buttons)
            LabelErgebnisNO.Text = UDIALOG(0, 76)       'KEIN"                           ' Zeile 6 ab Spalte 1 (für Buttons)
            LabelErgebnisINFO.Text = UDIALOG(0, 79)     'INFORMATION"                    ' Zeile 6 ab Spalte 1 (für Buttons)
            LabelErgebnisWARN.Text = UDIALOG(0, 81)     'WARNUNG"                        ' Zeile 6 ab Spalte 1 (für Buttons)

            ToolTip1.SetToolTip(PBErgebnisOK, UDIALOG(0, 77))
            ToolTip1.SetToolTip(LabelErgebnisOK, UDIALOG(0, 77))
            ToolTip1.SetToolTip(PBErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(LabelErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(PBErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(LabelErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(PBergebnisWARN, UDIALOG(0, 82))
            ToolTip1.SetToolTip(LabelErgebnisWARN, UDIALOG(0, 82))

            PBergebnisOK1.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "OK1.BMP")
        Catch
        End Try
        Try
            LabelErgebnisOK1.Text = UDIALOG(0, 99)      'OK1"
            ToolTip1.SetToolTip(PBergebnisOK1, UDIALOG(0, 100))
            ToolTip1.SetToolTip(LabelErgebnisOK1, UDIALOG(0, 100))

            ' The four legend boxes reuse the same bitmap files. A missing file skips the boxes
            ' after it in this block.
            PB1.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "OK.BMP")
            PB2.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "OK1.BMP")
            PB3.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "WARN.BMP")
            PB4.Image = Image.FromFile(Utility_ProgPfadSystemBilder & "NO.BMP")
        Catch

        End Try

        Me.Text = MDIALOG(8, 1)         'Materialdatenerfassung | Material-Parameter Zylinder und Kolben

        ' Both branches set identical captions except SAPI_TP (106 versus 2) and SDIN_TP (20
        ' versus 3).
        If iAnsi = -1 Then
            SM_TP.Text = MDIALOG(8, 14)         'Kolben-Zylinder (Tab-Beschriftung)
            SAPI_TP.Text = MDIALOG(8, 106)      'Ansaugplatten (Tab-Beschriftung)
            SDIN_TP.Text = MDIALOG(8, 20)       'Druckplatten (Tab-Beschriftung)
            VSE_TP.Text = MDIALOG(8, 15)        'Vorschubeinrichtung (Tab-Beschriftung)
            SEP_TP.Text = MDIALOG(8, 108)       'Separat (Tab-Beschriftung)
        Else
            SM_TP.Text = MDIALOG(8, 14)         'Kolben-Zylinder (Tab-Beschriftung)
            SAPI_TP.Text = MDIALOG(8, 2)        'Saugplatten (Tab-Beschriftung)
            SDIN_TP.Text = MDIALOG(8, 3)        'Druckplatten (Tab-Beschriftung)
            VSE_TP.Text = MDIALOG(8, 15)        'Vorschubeinrichtung (Tab-Beschriftung)
            SEP_TP.Text = MDIALOG(8, 108)       'Separat (Tab-Beschriftung)
        End If

        Label1.Text = MDIALOG(8, 16)        'Bitte wählen Sie eine Haube aus ...

        TabPage1.Text = MDIALOG(8, 21)      'Parameter
        CB1.Text = MDIALOG(8, 22)           'Beim Aufbereiten der Wertekette bei fehlenden Werten das Betriebsfenster einsetzen
        CB2.Text = MDIALOG(8, 23)           'Die ggf. bei OK fehlenden Pflichtfelder vorbelegen
        CB3.Text = MDIALOG(8, 24)           'Die ggf. bei OK1 fehlenden Pflichtfelder vorbelegen mit zuletzt gewählten Werten
        CB4.Text = MDIALOG(8, 25)           'Die Pflichtfelder sowieso mit Werten vorbelegen (SC & SR)

        SM_HAUBE_TP1.Text = MDIALOG(8, 5)   'Zylinder
        SM_HAUBE_TP2.Text = MDIALOG(8, 6)   'Kolben
        ' Columns 0–6 are addressed by index, so each SM, SAPI, SDIN and VSE list view needs at
        ' least seven columns, and LV_SEP_O at least six.
        LV_SM_C.Columns.Item(0).Text = MDIALOG(8, 7)        'Pos.
        LV_SM_B.Columns.Item(0).Text = MDIALOG(8, 7)    'Pos.
        LV_SM_C.Columns.Item(1).Text = MDIALOG(8, 8)        'Status
        LV_SM_B.Columns.Item(1).Text = MDIALOG(8, 8)    'Status
        LV_SM_C.Columns.Item(2).Text = MDIALOG(8, 9)        'Parameter
        LV_SM_B.Columns.Item(2).Text = MDIALOG(8, 9)    'Parameter
        LV_SM_C.Columns.Item(3).Text = MDIALOG(8, 10)       'Einheit
        LV_SM_B.Columns.Item(3).Text = MDIALOG(8, 10)   'Einheit
        LV_SM_C.Columns.Item(4).Text = MDIALOG(8, 11)       'Wert
        LV_SM_B.Columns.Item(4).Text = MDIALOG(8, 11)   'Wert
        LV_SM_C.Columns.Item(5).Text = MDIALOG(8, 13)       'Grenze
        LV_SM_B.Columns.Item(5).Text = MDIALOG(8, 13)   'Grenze
        LV_SM_C.Columns.Item(6).Text = MDIALOG(8, 107)      'Quelle
        LV_SM_B.Columns.Item(6).Text = MDIALOG(8, 107)  'Quelle

        SAPI_HAUBE_TP1.Text = MDIALOG(8, 4) 'Oberplatte
        SAPI_HAUBE_TP2.Text = MDIALOG(8, 5) 'Deckelpl.
        SAPI_HAUBE_TP3.Text = MDIALOG(8, 6) 'Bodenpl.
        LV_SAPI_O.Columns.Item(0).Text = MDIALOG(8, 7)      'Pos.
        LV_SAPI_C.Columns.Item(0).Text = MDIALOG(8, 7) 'Pos.
        LV_SAPI_B.Columns.Item(0).Text = MDIALOG(8, 7) 'Pos.
        LV_SAPI_O.Columns.Item(1).Text = MDIALOG(8, 8)      'Status
        LV_SAPI_C.Columns.Item(1).Text = MDIALOG(8, 8) 'Status
        LV_SAPI_B.Columns.Item(1).Text = MDIALOG(8, 8) 'Status
        LV_SAPI_O.Columns.Item(2).Text = MDIALOG(8, 9)      'Parameter
        LV_SAPI_C.Columns.Item(2).Text = MDIALOG(8, 9) 'Parameter
        LV_SAPI_B.Columns.Item(2).Text = MDIALOG(8, 9) 'Parameter
        LV_SAPI_O.Columns.Item(3).Text = MDIALOG(8, 10)         'Einheit
        LV_SAPI_C.Columns.Item(3).Text = MDIALOG(8, 10) 'Einheit
        LV_SAPI_B.Columns.Item(3).Text = MDIALOG(8, 10) 'Einheit
        LV_SAPI_O.Columns.Item(4).Text = MDIALOG(8, 11)         'Wert
        LV_SAPI_C.Columns.Item(4).Text = MDIALOG(8, 11) 'Wert
        LV_SAPI_B.Columns.Item(4).Text = MDIALOG(8, 11) 'Wert
        LV_SAPI_O.Columns.Item(5).Text = MDIALOG(8, 13)    'Grenze
        LV_SAPI_C.Columns.Item(5).Text = MDIALOG(8, 13)  'Grenze
        LV_SAPI_B.Columns.Item(5).Text = MDIALOG(8, 13)  'Grenze
        LV_SAPI_O.Columns.Item(6).Text = MDIALOG(8, 107)    'Quelle
        LV_SAPI_C.Columns.Item(6).Text = MDIALOG(8, 107) 'Quelle
        LV_SAPI_B.Columns.Item(6).Text = MDIALOG(8, 107) 'Quelle

        SDIN_HAUBE_TP1.Text = MDIALOG(8, 4) 'Oberplatte
        SDIN_HAUBE_TP2.Text = MDIALOG(8, 5) 'Deckelpl.
        SDIN_HAUBE_TP3.Text = MDIALOG(8, 6) 'Bodenpl.
        LV_SDIN_O.Columns.Item(0).Text = MDIALOG(8, 7)      'Pos.
        LV_SDIN_C.Columns.Item(0).Text = MDIALOG(8, 7)  'Pos.
        LV_SDIN_B.Columns.Item(0).Text = MDIALOG(8, 7)  'Pos.
        LV_SDIN_O.Columns.Item(1).Text = MDIALOG(8, 8)      'Status
        LV_SDIN_C.Columns.Item(1).Text = MDIALOG(8, 8)  'Status
        LV_SDIN_B.Columns.Item(1).Text = MDIALOG(8, 8)  'Status
        LV_SDIN_O.Columns.Item(2).Text = MDIALOG(8, 9)      'Parameter
        LV_SDIN_C.Columns.Item(2).Text = MDIALOG(8, 9)  'Parameter
        LV_SDIN_B.Columns.Item(2).Text = MDIALOG(8, 9)  'Parameter
        LV_SDIN_O.Columns.Item(3).Text = MDIALOG(8, 10)         'Einheit
        LV_SDIN_C.Columns.Item(3).Text = MDIALOG(8, 10) 'Einheit
        LV_SDIN_B.Columns.Item(3).Text = MDIALOG(8, 10) 'Einheit
        LV_SDIN_O.Columns.Item(4).Text = MDIALOG(8, 11)         'Wert
        LV_SDIN_C.Columns.Item(4).Text = MDIALOG(8, 11) 'Wert
        LV_SDIN_B.Columns.Item(4).Text = MDIALOG(8, 11) 'Wert
        LV_SDIN_O.Columns.Item(5).Text = MDIALOG(8, 13)    'Grenze
        LV_SDIN_C.Columns.Item(5).Text = MDIALOG(8, 13) 'Grenze
        LV_SDIN_B.Columns.Item(5).Text = MDIALOG(8, 13) 'Grenze
        LV_SDIN_O.Columns.Item(6).Text = MDIALOG(8, 107)    'Quelle
        LV_SDIN_C.Columns.Item(6).Text = MDIALOG(8, 107) 'Quelle
        LV_SDIN_B.Columns.Item(6).Text = MDIALOG(8, 107) 'Quelle

        VSE_HAUBE_TP1.Text = MDIALOG(8, 150)    'Steuerung / Hubkolben
        VSE_HAUBE_TP2.Text = MDIALOG(8, 151)    'Kniegelenk 1
        VSE_HAUBE_TP3.Text = MDIALOG(8, 152)    'Kniegelenk 2
        VSE_HAUBE_TP4.Text = MDIALOG(8, 153)    'Steuerschieber
        VSE_HAUBE_TP5.Text = MDIALOG(8, 154)    'Montageteile
        ' Only list views 0, 1, 2, 4 and 5 receive VSE headers here. Their columns hold point,
        ' entered X/Y, calculated X/Y, radius and source.
        LV_VSE_0.Columns.Item(0).Text = MDIALOG(8, 155)         'Punkt
        LV_VSE_1.Columns.Item(0).Text = MDIALOG(8, 155)         'Punkt
        LV_VSE_2.Columns.Item(0).Text = MDIALOG(8, 155)         'Punkt
        LV_VSE_4.Columns.Item(0).Text = MDIALOG(8, 155)         'Punkt
        LV_VSE_5.Columns.Item(0).Text = MDIALOG(8, 155)         'Punkt
        LV_VSE_0.Columns.Item(1).Text = MDIALOG(8, 156)         'X Eingabe
        LV_VSE_1.Columns.Item(1).Text = MDIALOG(8, 156)         'X Eingabe
        LV_VSE_2.Columns.Item(1).Text = MDIALOG(8, 156)         'X Eingabe
        LV_VSE_4.Columns.Item(1).Text = MDIALOG(8, 156)         'X Eingabe
        LV_VSE_5.Columns.Item(1).Text = MDIALOG(8, 156)         'X Eingabe
        LV_VSE_0.Columns.Item(2).Text = MDIALOG(8, 157)         'Y Eingabe
        LV_VSE_1.Columns.Item(2).Text = MDIALOG(8, 157)         'Y Eingabe
        LV_VSE_2.Columns.Item(2).Text = MDIALOG(8, 157)         'Y Eingabe
        LV_VSE_4.Columns.Item(2).Text = MDIALOG(8, 157)         'Y Eingabe
        LV_VSE_5.Columns.Item(2).Text = MDIALOG(8, 157)         'Y Eingabe
        LV_VSE_0.Columns.Item(3).Text = MDIALOG(8, 158)         'X berechnet
        LV_VSE_1.Columns.Item(3).Text = MDIALOG(8, 158)         'X berechnet
        LV_VSE_2.Columns.Item(3).Text = MDIALOG(8, 158)         'X berechnet
        LV_VSE_4.Columns.Item(3).Text = MDIALOG(8, 158)         'X berechnet
        LV_VSE_5.Columns.Item(3).Text = MDIALOG(8, 158)         'X berechnet
        LV_VSE_0.Columns.Item(4).Text = MDIALOG(8, 159)         'Y berechnet
        LV_VSE_1.Columns.Item(4).Text = MDIALOG(8, 159)         'Y berechnet
        LV_VSE_2.Columns.Item(4).Text = MDIALOG(8, 159)         'Y berechnet
        LV_VSE_4.Columns.Item(4).Text = MDIALOG(8, 159)         'Y berechnet
        LV_VSE_5.Columns.Item(4).Text = MDIALOG(8, 159)         'Y berechnet
        LV_VSE_0.Columns.Item(5).Text = MDIALOG(8, 160)         'Radius
        LV_VSE_1.Columns.Item(5).Text = MDIALOG(8, 160)         'Radius
        LV_VSE_2.Columns.Item(5).Text = MDIALOG(8, 160)         'Radius
        LV_VSE_4.Columns.Item(5).Text = MDIALOG(8, 160)         'Radius
        LV_VSE_5.Columns.Item(5).Text = MDIALOG(8, 160)         'Radius
        LV_VSE_0.Columns.Item(6).Text = MDIALOG(8, 107)         'Quelle
        LV_VSE_1.Columns.Item(6).Text = MDIALOG(8, 107)         'Quelle
        LV_VSE_2.Columns.Item(6).Text = MDIALOG(8, 107)         'Quelle
        LV_VSE_4.Columns.Item(6).Text = MDIALOG(8, 107)         'Quelle
        LV_VSE_5.Columns.Item(6).Text = MDIALOG(8, 107)         'Quelle

        SEP_HAUBE_TP1.Text = MDIALOG(8, 4) 'Oberplatte
        LV_SEP_O.Columns.Item(0).Text = MDIALOG(8, 7)       'Pos.
        LV_SEP_O.Columns.Item(1).Text = MDIALOG(8, 8)           'Status
        LV_SEP_O.Columns.Item(2).Text = MDIALOG(8, 9)           'Parameter
        LV_SEP_O.Columns.Item(3).Text = MDIALOG(8, 10)      'Einheit
        LV_SEP_O.Columns.Item(4).Text = MDIALOG(8, 11)      'Wert
        LV_SEP_O.Columns.Item(5).Text = MDIALOG(8, 13)     'Grenze

        ' The tooltip order matches the toolbar handler's cases: index 0 saves, 1 sets navigator
        ' "Z", and 2 sets "V".
        ToolBarButton1.ToolTipText = MDIALOG(0, 50) 'Form-Daten sichern
        ToolBarButton2.ToolTipText = MDIALOG(0, 51) 'Vorherigen Datensatz öffnen
        ToolBarButton3.ToolTipText = MDIALOG(0, 52) 'Nächsten Datensatz öffnen

    End Sub

    ''' <summary>
    ''' Sets panel size, tab selection and the window's size and position from the shared work-area
    ''' rectangle. On Error Resume Next skips any failing statement and continues with the next one.
    ''' </summary>
    Private Sub FormPosition()
        On Error Resume Next
        Panel1.Width = 968
        Panel1.Height = 630

        ' Each tab control starts on its first page. Tab pages that Load removes later are no
        ' longer in these collections.
        TabControl1.SelectedIndex = 0
        TCSM.SelectedIndex = 0
        TCSAPI.SelectedIndex = 0
        TCSDIN.SelectedIndex = 0
        TCVSE.SelectedIndex = 0
        TCSEP.SelectedIndex = 0
        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        ' Fenstergröße in Pixel festlegen
        Dim FormMaxSize As New Size
        ' The window is capped at 1024×720 and shrunk to the work area when that is smaller. For a
        ' 1280×700 work area, the result is 1024×700.
        FormMaxSize.Width = 1024
        FormMaxSize.Height = 720
        If Utility_Arbeitsflaeche.Width < FormMaxSize.Width Then FormMaxSize.Width = Utility_Arbeitsflaeche.Width
        If Utility_Arbeitsflaeche.Height < FormMaxSize.Height Then FormMaxSize.Height = Utility_Arbeitsflaeche.Height
        Me.MaximumSize = FormMaxSize
        Me.Size = FormMaxSize

        ' Position der linken oberen Ecke des Fensters auf dem Bildschirm festlegen
        Dim FormArbeitsfeld As New Rectangle
        ' The bounds use the stored left/top position with the full work-area size. MaximumSize
        ' set above still limits the size, so the 1280×700 example stays at 1024×700.
        FormArbeitsfeld.X = Global_FormLinks
        FormArbeitsfeld.Y = Global_FormOben
        FormArbeitsfeld.Width = Utility_Arbeitsflaeche.Width
        FormArbeitsfeld.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = FormArbeitsfeld

        ' With AutoScroll, scroll bars appear whenever the 968×630 panel at (25, 48) does not fit
        ' the client area.
        Me.AutoScroll = True

        Panel1.BorderStyle = BorderStyle.FixedSingle
        Panel1.Left = 25
        Panel1.Top = 48

        PanelInfo.Left = 0
        PanelInfo.Top = 0
    End Sub

#End Region

#Region "Diverse Buttons"
    ''' <summary>
    ''' The pressed button is found by its index in ToolBar1.Buttons, so reordering the buttons
    ''' changes the action. Each case reads the form and runs EndKontrolle before setting
    ''' DialogResult. Indices other than 0–2 do nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            Case 0
                ' An empty Global_Navigator marks a plain save. "Z" and "V" in the other cases go
                ' with the previous-record and next-record tooltips set in FormBeschriftung.
                Global_Navigator = ""
                Call Auslesen("")
                Call EndKontrolle()
                Me.DialogResult = System.Windows.Forms.DialogResult.No
            Case 1
                Global_Navigator = "Z"
                Call Auslesen("")                                                                       'Form auslesen
                Call EndKontrolle()
                Me.DialogResult = System.Windows.Forms.DialogResult.No
            Case 2
                Global_Navigator = "V"
                Call Auslesen("")                                                                       'Form auslesen
                Call EndKontrolle()
                Me.DialogResult = System.Windows.Forms.DialogResult.No

        End Select
    End Sub

    ''' <summary>
    ''' Converts form1_VentilStatus into form1_iVentilGewaehlt_OK and shows the matching message. On
    ''' Error Resume Next lets a failing statement be skipped rather than stop the check.
    ''' </summary>
    Public Sub EndKontrolle(Optional ByVal woher As String = "")
        On Error Resume Next
        Utility_ErrPos = "01:EndKontrolle"
        woher = woher.ToUpper()
        ' The flag is reset to 0 first and set to -1 for "OK", "OK1", "WARNUNG", and "ERROR" with
        ' form2_BereichSpezial -1. Any other status, including "ERROR" with a BereichSpezial other
        ' than 0 or -1, leaves it at 0 with no message.
        GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = 0
        ' "OK" sets the flag silently. Every other accepted status also shows an information box.
        If GlobalBufferV4.bau.form1_VentilStatus = "OK" Then
            GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = -1
        ElseIf GlobalBufferV4.bau.form1_VentilStatus = "OK1" Then
            GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = -1
            Utility_Titel = UDIALOG(0, 1)                       'Information
            Utility_Meldung = MDIALOG(8, 62)                    '"Das gesamte Ventil ist nicht vollständig bestimmt!!" & Chr(13) &  "Überprüfen Sie die Lieferobjekt."
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
        ElseIf GlobalBufferV4.bau.form1_VentilStatus = "WARNUNG" Then
            GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = -1
            Utility_Titel = UDIALOG(0, 1)                       'Information
            Utility_Meldung = MDIALOG(8, 47)                    'Die Datensätze sind gesichert !" & Chr(13) & "Das Ventil kann konfiguriert werden!! "
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
        ElseIf GlobalBufferV4.bau.form1_VentilStatus = "ERROR" And GlobalBufferV4.bau.form2_BereichSpezial = 0 Then
            ErgebnisClear("", "")
            Utility_Titel = UDIALOG(0, 0)                       'Fehler !!!
            Utility_Meldung = MDIALOG(8, 48) 'Die Datensätze wurden nicht gesichert! & Chr(13) & "Das geforderte Ventil kann nicht konfiguriert werden!"
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        ElseIf GlobalBufferV4.bau.form1_VentilStatus = "ERROR" And GlobalBufferV4.bau.form2_BereichSpezial = -1 Then
            GlobalBufferV4.bau.form1_iVentilGewaehlt_OK = -1
            Utility_Titel = UDIALOG(0, 1)                       'Information
            Utility_Meldung = MDIALOG(8, 60)                    'Der aktuelle Zylinderdurchmesser ist laut Ventilkatalog nicht erlaubt. | Die Geometriedaten wurden durch Eingabewerte (Kundendaten) ersetzt!"
            Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
        End If
    End Sub

#End Region


End Class
