' Fills the START form with its display texts: captions, group box titles, tab names, list view
' column headers, tool tips and two rich text info panels. Each text is taken from MDIALOG or
' UDIALOG by a group number and an index. FormBeschriftung does all of this in one pass and calls
' LadeStatusBild for the four result bitmaps, which are read from the folder in
' Utility.Utility_ProgPfadSystemBilder. Only the first block, with the bitmaps, the result labels
' and their tool tips, sits in a Try. An exception anywhere after it goes to the caller and leaves
' the remaining texts unset. Nothing here clears the two rich text boxes, so a second call inserts
' the info texts again at the caret.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Globalization.CultureInfo
Imports System.Math

Partial Public Class START
    Inherits System.Windows.Forms.Form
#Region "Deklarationsteil"

#End Region


    ''' <summary>
    ''' Sets every caption and tool tip in a fixed order, so it needs all named controls and the
    ''' list view columns to exist already, and the text tables behind MDIALOG and UDIALOG must be
    ''' loaded before the call.
    ''' </summary>
    Public Sub FormBeschriftung()

        'Image Property
        Try
            ' The bitmap names are appended directly, so Utility_ProgPfadSystemBilder must end
            ' with a path separator. Image.FromFile keeps the file open for as long as the image
            ' lives. A missing or unreadable bitmap is written as a trace warning and its picture
            ' keeps its previous image; the other bitmaps, the result labels and their tool tips
            ' are still set.
            PBErgebnisOK.Image = LadeStatusBild("OK.BMP", PBErgebnisOK.Image)
            PBErgebnisNO.Image = LadeStatusBild("NO.BMP", PBErgebnisNO.Image)
            PBErgebnisINFO.Image = LadeStatusBild("INFO.BMP", PBErgebnisINFO.Image)
            PBergebnisWARN.Image = LadeStatusBild("WARN.BMP", PBergebnisWARN.Image)
            'Caption Property
            LabelErgebnisOK.Text = UDIALOG(0, 75)
            ' LadeStatusBild handles its own errors, so only a failure in UDIALOG or in a control
            ' call reaches the empty Catch. That skips the rest of this block without notice and
            ' moves on to the Word window texts.
            LabelErgebnisNO.Text = UDIALOG(0, 76)
            LabelErgebnisINFO.Text = UDIALOG(0, 79)
            LabelErgebnisWARN.Text = UDIALOG(0, 81)
            'ToolTipText Property
            ToolTip1.SetToolTip(PBErgebnisOK, UDIALOG(0, 77))
            ' Each result picture and its label get the same tool tip index, so hovering either
            ' one shows the same hint.
            ToolTip1.SetToolTip(LabelErgebnisOK, UDIALOG(0, 77))
            ToolTip1.SetToolTip(PBErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(LabelErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(PBErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(LabelErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(PBergebnisWARN, UDIALOG(0, 82))
            ToolTip1.SetToolTip(LabelErgebnisWARN, UDIALOG(0, 82))
        Catch
        End Try


        'Form und Controls auf der Form1.vb
        '---------------------------------------------------------------------------------------------------------
        '-----------------------------------------------WORDFENSTER-----------------------------------------------
        '---------------------------------------------------------------------------------------------------------
        LabelWord.Text = MDIALOG(0, 300)
        ' The Word window texts use group 0, indices 300 to 306, one per group box in order.
        GBWord.Text = MDIALOG(0, 301)
        GBWordBlatt1.Text = MDIALOG(0, 302)
        GBWordBlatt2.Text = MDIALOG(0, 303)
        GBWordBlatt3.Text = MDIALOG(0, 304)
        GBWordBlatt4.Text = MDIALOG(0, 305)
        GBWordBlatt5.Text = MDIALOG(0, 306)
        '---------------------------------------------------------------------------------------------------------
        '-----------------------------------------------HAUPTFENSTER----------------------------------------------
        '---------------------------------------------------------------------------------------------------------
        'Form
        Me.Text = MDIALOG(1, 1)
        'TabControl
        Label0_0.Text = MDIALOG(1, 2)
        'TabPage
        Label1_0.Text = MDIALOG(1, 4)
        Label1_1.Text = MDIALOG(1, 6)
        Label1_2.Text = MDIALOG(1, 7)
        Label1_3.Text = MDIALOG(1, 8)
        Label1_4.Text = MDIALOG(1, 9)
        Label1_5.Text = MDIALOG(1, 10)
        Label1_6.Text = MDIALOG(1, 11)
        Label1_7.Text = MDIALOG(1, 12)
        Label1_8.Text = MDIALOG(1, 13)
        Label1_9.Text = MDIALOG(1, 14)
        Label1_10.Text = MDIALOG(1, 15)
        Label1_11.Text = MDIALOG(1, 16)
        Label1_12.Text = MDIALOG(1, 17)
        Label1_13.Text = MDIALOG(1, 41)

        ' The three drive labels share index 26, so changing that entry changes all three
        ' captions.
        LabelAntrieb803neu.Text = MDIALOG(1, 26)
        LabelAntrieb802.Text = MDIALOG(1, 26)
        LabelAntrieb801.Text = MDIALOG(1, 26)
        Label1.Text = MDIALOG(1, 27)
        LabelBerechnenNichtMoeglich.Text = MDIALOG(1, 249)
        Label2_0.Text = MDIALOG(1, 250)
        Label2_1.Text = MDIALOG(1, 28)
        Label2_2.Text = MDIALOG(1, 29)
        Label2_3.Text = MDIALOG(1, 30)
        Label2_4.Text = MDIALOG(1, 31)
        Label2_5.Text = MDIALOG(1, 32)
        Label2_6.Text = MDIALOG(1, 33)
        Label2_7.Text = MDIALOG(1, 34)
        ' Label2_6 to Label2_15 alternate between indices 33 and 34, giving five pairs with the
        ' same two captions.
        Label2_8.Text = MDIALOG(1, 33)
        Label2_9.Text = MDIALOG(1, 34)
        Label2_10.Text = MDIALOG(1, 33)
        Label2_11.Text = MDIALOG(1, 34)
        Label2_12.Text = MDIALOG(1, 33)
        Label2_13.Text = MDIALOG(1, 34)
        Label2_14.Text = MDIALOG(1, 33)
        Label2_15.Text = MDIALOG(1, 34)
        'Controls
        GroupBox1.Text = MDIALOG(1, 65)
        GroupBox2.Text = MDIALOG(1, 66)
        GroupBox3.Text = MDIALOG(1, 67)
        GroupBox5.Text = MDIALOG(1, 35)
        GroupBox6.Text = MDIALOG(1, 36)
        GroupBox7.Text = MDIALOG(1, 37)
        GroupBox8.Text = MDIALOG(1, 38)
        GroupBox9.Text = MDIALOG(1, 39)
        ' Typ1 to Typ4 use indices 18 to 21. The TabAbmessung tabs use the same indices but map
        ' 801 to 20 and 802 to 21, so both lists must change together to stay matched.
        Typ1.Text = MDIALOG(1, 18)
        Typ2.Text = MDIALOG(1, 19)
        Typ3.Text = MDIALOG(1, 20)
        Typ4.Text = MDIALOG(1, 21)
        TabPage1.Text = MDIALOG(1, 22)
        TabPage2.Text = MDIALOG(1, 23)
        TabPage3.Text = MDIALOG(1, 24)
        TabPage4.Text = MDIALOG(1, 40)
        TabPage5.Text = MDIALOG(1, 251)
        TabPage6.Text = MDIALOG(1, 255)
        TabPage7.Text = MDIALOG(1, 256)
        CBAbmessung803neu.Text = MDIALOG(1, 55)
        CBAbmessung802.Text = MDIALOG(1, 55)
        CBAbmessung801.Text = MDIALOG(1, 55)
        TabAbmessung803neu.Text = MDIALOG(1, 18)
        TabAbmessung803alt.Text = MDIALOG(1, 19)
        TabAbmessung801.Text = MDIALOG(1, 20)
        TabAbmessung802.Text = MDIALOG(1, 21)
        ' The three label pairs each take 56 and 57, one pair per dimension tab.
        Label43.Text = MDIALOG(1, 56)
        Label45.Text = MDIALOG(1, 57)
        Label98.Text = MDIALOG(1, 56)
        Label96.Text = MDIALOG(1, 57)
        Label49.Text = MDIALOG(1, 56)
        Label47.Text = MDIALOG(1, 57)
        Label91.Text = MDIALOG(1, 58)
        LabelInfo2.Text = MDIALOG(1, 60)
        LabelInfo3.Text = MDIALOG(1, 61)
        LabelInfo4.Text = MDIALOG(1, 62)
        Label100.Text = MDIALOG(1, 310)
        Label101.Text = MDIALOG(1, 311)
        Label102.Text = MDIALOG(1, 312)
        Label103.Text = MDIALOG(1, 313)
        Label7.Text = MDIALOG(1, 314)
        Label104.Text = MDIALOG(1, 315)
        Label105.Text = MDIALOG(1, 316)
        Label106.Text = MDIALOG(1, 317)
        Label107.Text = MDIALOG(1, 318)
        Label93.Text = MDIALOG(1, 319)
        Label94.Text = MDIALOG(1, 320)
        Label95.Text = MDIALOG(1, 321)
        Label92.Text = MDIALOG(1, 254)

        'ListView
        LV803neu.Columns(0).Text = MDIALOG(1, 47)
        ' This runs outside the Try, so each list view must have at least four columns. With
        ' fewer, Columns(3) throws and the rest of the method is skipped. All four list views get
        ' the same header indices 47 to 50.
        LV803neu.Columns(1).Text = MDIALOG(1, 48)
        LV803neu.Columns(2).Text = MDIALOG(1, 49)
        LV803neu.Columns(3).Text = MDIALOG(1, 50)
        '
        LV803alt.Columns(0).Text = MDIALOG(1, 47)
        LV803alt.Columns(1).Text = MDIALOG(1, 48)
        LV803alt.Columns(2).Text = MDIALOG(1, 49)
        LV803alt.Columns(3).Text = MDIALOG(1, 50)
        '
        LV801.Columns(0).Text = MDIALOG(1, 47)
        LV801.Columns(1).Text = MDIALOG(1, 48)
        LV801.Columns(2).Text = MDIALOG(1, 49)
        LV801.Columns(3).Text = MDIALOG(1, 50)
        '
        LV802.Columns(0).Text = MDIALOG(1, 47)
        LV802.Columns(1).Text = MDIALOG(1, 48)
        LV802.Columns(2).Text = MDIALOG(1, 49)
        LV802.Columns(3).Text = MDIALOG(1, 50)


        'Ergänzung ab V2.9 für Ausdruck und Datendrucken
        '----------------------------------------------------------------
        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)
        '----------------------------------------------------------------


        ' ---------------------
        ' *** Ergänzung ab V2.8
        ' ---------------------
        GB_BerechnungsMethode.Text = MDIALOG(1, 42)
        ' The two radio buttons take 43 and 44 under the group box caption 42.
        ' LabelAusgabesprache1 above joins the fixed text UDIALOG(7, 0) with the entry at index
        ' Utility_DruckSprache, which must be a valid index in group 7.
        RB0.Text = MDIALOG(1, 43)
        RB1.Text = MDIALOG(1, 44)

        ' This hint comes from UDIALOG group 0, not from MDIALOG like the other control tool tips.
        ToolTip1.SetToolTip(ButtonErgGross, UDIALOG(0, 106))
        ' ---------------------



        'ToolTip Words
        ToolStripEXIT.ToolTipText = MDIALOG(0, 10)
        ' Tool strip items have their own ToolTipText property, so they are set directly rather
        ' than through ToolTip1.SetToolTip.
        ToolStripLOAD.ToolTipText = MDIALOG(0, 11)
        ToolStripSAVE.ToolTipText = MDIALOG(0, 12)
        ToolStripWORDDRUCKEN.ToolTipText = MDIALOG(0, 16)
        ToolStripOPTIONEN.ToolTipText = MDIALOG(0, 15)
        ToolStripWORDNEU.ToolTipText = MDIALOG(0, 13)
        ToolStripMODULGRUNDLAGEN.ToolTipText = MDIALOG(0, 14)
        ToolStripINFO.ToolTipText = MDIALOG(0, 23)
        ToolStripBERECHNEN.ToolTipText = MDIALOG(0, 17)
        ToolStripWORDANZEIGEN.ToolTipText = MDIALOG(0, 18)
        ToolStripMATERIALANZEIGEN.ToolTipText = MDIALOG(0, 19)
        ToolStripSPEZIFIKATIONANZEIGEN.ToolTipText = MDIALOG(0, 20)
        ToolStripWORDNEU1.ToolTipText = MDIALOG(0, 21)
        'ToolTip Statusbar-Texte
        StatusBarPanelDateinamen.ToolTipText = MDIALOG(0, 1)
        ' The status bar panels take group 0 indices 1 to 4 in panel order.
        StatusBarPanelBerechnungsstatus.ToolTipText = MDIALOG(0, 2)
        StatusBarPanelModulversion.ToolTipText = MDIALOG(0, 3)
        StatusBarPanelSpeicherstatus.ToolTipText = MDIALOG(0, 4)
        'ToolTip Controls
        ToolTip1.SetToolTip(Text0_0, MDIALOG(1, 3))
        ' The three dimension combo boxes share index 54, and the three Combo1 boxes below share
        ' 59.
        ToolTip1.SetToolTip(CBAbmessung803neu, MDIALOG(1, 54))
        ToolTip1.SetToolTip(CBAbmessung802, MDIALOG(1, 54))
        ToolTip1.SetToolTip(CBAbmessung801, MDIALOG(1, 54))
        ToolTip1.SetToolTip(Combo1_0, MDIALOG(1, 59))
        ToolTip1.SetToolTip(Combo1_1, MDIALOG(1, 59))
        ToolTip1.SetToolTip(Combo1_2, MDIALOG(1, 59))
        ' All seven pictures share the hint at index 340.
        ToolTip1.SetToolTip(PB803neu, MDIALOG(1, 340))
        ToolTip1.SetToolTip(PB803alt, MDIALOG(1, 340))
        ToolTip1.SetToolTip(PB802, MDIALOG(1, 340))
        ToolTip1.SetToolTip(PB801, MDIALOG(1, 340))
        ToolTip1.SetToolTip(PBSkizze, MDIALOG(1, 340))
        ToolTip1.SetToolTip(PBSkizze1, MDIALOG(1, 340))
        ToolTip1.SetToolTip(PBSkizze2, MDIALOG(1, 340))

        ' Text der Richtextbox 1 (Info 01)
        ' --------------------------------
        RTBInfo.SelectionIndent = 5
        ' SelectionIndent, set just above in pixels, applies to every paragraph inserted after it.
        ' 8.25 pt is the usual default control font size of Windows Forms; the size is a Single
        ' because Font takes one.
        RTBInfo.SelectionFont = New Drawing.Font("Arial", 8.25!)
        ' With no selection, each SelectedText assignment inserts at the caret and leaves the
        ' caret after the new text. The lines therefore appear in code order, and Chr(13) ends
        ' each paragraph. The font set above applies to these five lines.
        RTBInfo.SelectedText = MDIALOG(1, 69) & Chr(13)
        RTBInfo.SelectedText = MDIALOG(1, 70) & Chr(13)
        RTBInfo.SelectedText = MDIALOG(1, 71) & Chr(13)
        RTBInfo.SelectedText = MDIALOG(1, 72) & Chr(13)
        RTBInfo.SelectedText = MDIALOG(1, 73) & Chr(13)

        ' The color is set again before each insertion so that each of the four lines is blue.
        RTBInfo.SelectionColor = System.Drawing.Color.Blue
        RTBInfo.SelectedText = MDIALOG(1, 74) & Chr(13)
        RTBInfo.SelectionColor = System.Drawing.Color.Blue
        RTBInfo.SelectedText = MDIALOG(1, 75) & Chr(13)
        RTBInfo.SelectionColor = System.Drawing.Color.Blue
        RTBInfo.SelectedText = MDIALOG(1, 76) & Chr(13)
        RTBInfo.SelectionColor = System.Drawing.Color.Blue
        RTBInfo.SelectedText = MDIALOG(1, 77) & Chr(13)

        ' The last two paragraphs switch to 10 pt red. Font and color are set again before each of
        ' them so both get the same format.
        RTBInfo.SelectionFont = New Drawing.Font("Arial", 10)
        RTBInfo.SelectionColor = System.Drawing.Color.Red
        RTBInfo.SelectedText = MDIALOG(1, 78) & Chr(13)
        '
        RTBInfo.SelectionFont = New Drawing.Font("Arial", 10)
        RTBInfo.SelectionColor = System.Drawing.Color.Red
        ' No Chr(13) here, so the box ends without an empty paragraph.
        RTBInfo.SelectedText = MDIALOG(1, 79)
        ' ----------------------------

        ' Text der Richtextbox 2
        ' --------------------------------
        RTBInfo1.SelectionIndent = 5
        '
        RTBInfo1.SelectionFont = New Drawing.Font("Arial", 10)
        ' RTBInfo1 gets no smaller first font. Its three black lines are all 10 pt, and the font
        ' is assigned again before each one.
        RTBInfo1.SelectedText = MDIALOG(1, 322) & Chr(13)
        RTBInfo1.SelectionFont = New Drawing.Font("Arial", 10)
        RTBInfo1.SelectedText = MDIALOG(1, 323) & Chr(13)
        RTBInfo1.SelectionFont = New Drawing.Font("Arial", 10)
        RTBInfo1.SelectedText = MDIALOG(1, 324) & Chr(13)

        RTBInfo1.SelectionFont = New Drawing.Font("Arial", 10)
        RTBInfo1.SelectionColor = System.Drawing.Color.Red
        RTBInfo1.SelectedText = MDIALOG(1, 325) & Chr(13)
        '
        RTBInfo1.SelectionFont = New Drawing.Font("Arial", 10)
        RTBInfo1.SelectionColor = System.Drawing.Color.Red
        ' Like the first box, the final line has no trailing paragraph break.
        RTBInfo1.SelectedText = MDIALOG(1, 326)
        ' ----------------------------

    End Sub

    ''' <summary>
    ''' Returns a newly loaded image, or Vorher when loading fails, so a failed load keeps whatever
    ''' the caller had. Vorher may be Nothing if the control had no image.
    ''' </summary>
    Private Function LadeStatusBild(ByVal Datei As String, ByVal Vorher As System.Drawing.Image) As System.Drawing.Image
        Try
            ' Plain concatenation with no separator added: a folder value without a trailing
            ' separator yields a wrong path, the load fails, and the warning branch is taken.
            Return System.Drawing.Image.FromFile(Utility.Utility_ProgPfadSystemBilder & Datei)
        Catch ex As Exception
            ' The warning shows the full path tried and the exception message. It goes to the
            ' configured trace listeners, and nothing is shown to the user.
            System.Diagnostics.Trace.TraceWarning(Utility.Utility_ProgPfadSystemBilder & Datei & ": " & ex.Message)
            ' Handing back the caller's own image lets the assignment in FormBeschriftung leave
            ' the picture unchanged.
            Return Vorher
        End Try
    End Function

End Class
