' Partial class of the START form: fills the form's captions, sets starting control values,
' answers text-box lookups and lays out the window and its controls. FormBeschriftung pulls nearly
' every caption, header and tooltip from MDIALOG by text number in row 1, and builds three
' read-only rich-text help panes. FormMitWertenBelegen sets initial checks and fills erlaubt1(0),
' which DatenZurTextboxErmitteln later hands back to callers. Both FormBeschriftung and
' FormMitWertenBelegen touch RB1_0, so their call order decides which LVReport2 header set is
' shown. FormPosition sizes the window from Utility_Arbeitsflaeche and places panels, boxes and
' icons relative to PB1Bild, Panel3 and ToolStrip1.
Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets every visible caption from lookup tables. Running it again re-reads MDIALOG and the
    ''' radio buttons, so it can relabel the form after those change.
    ''' </summary>
    Public Sub FormBeschriftung()
        'Alle Beschriftungen der Controls auf dem Formular

        Utility_ErrPos = "01:Formbeschriftung"

100:
        ToolStripLabel1.Text = ""

        Me.Text = MDIALOG(1, 1)
        ' The instance number is appended only when it is positive. For example, with value 2 the
        ' title becomes the text of MDIALOG(1, 1) followed by " - {Instanz:2}". With 0 the plain
        ' title from the line above stays.
        If UTILITY_DasWievielteBABSY32 > 0 Then
            Me.Text = MDIALOG(1, 1) & " - {Instanz:" & UTILITY_DasWievielteBABSY32 & "}"
        End If

        TabPageModule.Text = MDIALOG(1, 5)
        TabPageVorhandeneDaten.Text = MDIALOG(1, 8)
        TabPageWordDokumente.Text = MDIALOG(1, 57)
        TabPageSuchen.Text = MDIALOG(1, 120)
        TabPageKommissionsDaten.Text = MDIALOG(1, 14)

        Label7.Text = MDIALOG(1, 121)
        Label8.Text = MDIALOG(1, 121)

        cbReporterstellung.Text = MDIALOG(1, 59)
        CB2.Text = MDIALOG(1, 223)
        Button4.Text = MDIALOG(1, 60)
        Button5.Text = MDIALOG(1, 61)
        Button6.Text = MDIALOG(1, 59)
        Button13.Text = MDIALOG(1, 223)
        Button15.Text = MDIALOG(1, 452)
        ButtonAModus.Text = MDIALOG(1, 457)
        ButtonAModus1.Text = MDIALOG(1, 490)
        Button17.Text = MDIALOG(1, 467)
        Button18.Text = MDIALOG(1, 472)
        Label1.Text = MDIALOG(1, 473)
        Label12.Text = MDIALOG(1, 453)

        ' The three output-language labels get the same text: a fixed prefix UDIALOG(7, 0) joined
        ' to the entry that Utility_DruckSprache selects in row 7.
        LabelAusgabesprache.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)
        LabelAusgabesprache1.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)
        LabelAusgabesprache2.Text = UDIALOG(7, 0) & UDIALOG(7, Utility_DruckSprache)

        GroupBox2.Text = MDIALOG(1, 138)
        GroupBox5.Text = MDIALOG(1, 173)

        Label1_0.Text = MDIALOG(1, 189) & Global_DatenordnerAnzeigen
        Label1_2.Text = MDIALOG(1, 189) & Global_DatenordnerAnzeigen
        RB1_0.Text = MDIALOG(1, 191)
        RB1_1.Text = MDIALOG(1, 192)

        ' Column 0 of LV1 is given no header text. The remaining headers reuse text numbers also
        ' used for LVReport columns, for example 56 and 12.
        LV1.Columns(0).Text = ""
        LV1.Columns(1).Text = MDIALOG(1, 228)
        LV1.Columns(2).Text = MDIALOG(1, 229)
        LV1.Columns(3).Text = MDIALOG(1, 56)
        LV1.Columns(4).Text = MDIALOG(1, 12)

        ' LVReport and LVReport1 get identical headers from the same text numbers. Only columns 0
        ' to 6 and 15 are labelled here, so the columns in between keep whatever text they already
        ' had.
        LVReport.Columns(0).Text = MDIALOG(1, 54)
        LVReport.Columns(1).Text = MDIALOG(1, 55)
        LVReport.Columns(2).Text = MDIALOG(1, 56)
        LVReport.Columns(3).Text = MDIALOG(1, 12)
        LVReport.Columns(4).Text = MDIALOG(1, 37)
        LVReport.Columns(5).Text = MDIALOG(1, 176)
        LVReport.Columns(6).Text = MDIALOG(1, 179)
        LVReport.Columns(15).Text = MDIALOG(1, 488)

        LVReport1.Columns(0).Text = MDIALOG(1, 54)
        LVReport1.Columns(1).Text = MDIALOG(1, 55)
        LVReport1.Columns(2).Text = MDIALOG(1, 56)
        LVReport1.Columns(3).Text = MDIALOG(1, 12)
        LVReport1.Columns(4).Text = MDIALOG(1, 37)
        LVReport1.Columns(5).Text = MDIALOG(1, 176)
        LVReport1.Columns(6).Text = MDIALOG(1, 179)
        LVReport1.Columns(15).Text = MDIALOG(1, 488)

        ' The LVReport2 header set depends on RB1_0 at the moment of the call. When it is checked,
        ' 21 columns come from text numbers 151 to 165, 241 to 246 and 142 to 143, and columns 19
        ' and 20 are blank. Otherwise only column 0 (text 190) and column 21 (text 142) get text.
        If RB1_0.Checked Then
            LVReport2.Columns(0).Text = MDIALOG(1, 151)
            LVReport2.Columns(1).Text = MDIALOG(1, 152)
            LVReport2.Columns(2).Text = MDIALOG(1, 153)
            LVReport2.Columns(3).Text = MDIALOG(1, 154)
            LVReport2.Columns(4).Text = MDIALOG(1, 155)
            LVReport2.Columns(5).Text = MDIALOG(1, 156)
            LVReport2.Columns(6).Text = MDIALOG(1, 157)
            LVReport2.Columns(7).Text = MDIALOG(1, 158)
            LVReport2.Columns(8).Text = MDIALOG(1, 159)
            LVReport2.Columns(9).Text = MDIALOG(1, 160)
            LVReport2.Columns(10).Text = MDIALOG(1, 163)
            LVReport2.Columns(11).Text = MDIALOG(1, 164)
            LVReport2.Columns(12).Text = MDIALOG(1, 165)
            LVReport2.Columns(13).Text = MDIALOG(1, 241)
            LVReport2.Columns(14).Text = MDIALOG(1, 242)
            LVReport2.Columns(15).Text = MDIALOG(1, 243)
            LVReport2.Columns(16).Text = MDIALOG(1, 244)
            LVReport2.Columns(17).Text = MDIALOG(1, 245)
            LVReport2.Columns(18).Text = MDIALOG(1, 246)
            LVReport2.Columns(19).Text = ""
            LVReport2.Columns(20).Text = ""
            LVReport2.Columns(21).Text = MDIALOG(1, 142)
            LVReport2.Columns(22).Text = MDIALOG(1, 143)
        Else
            LVReport2.Columns(0).Text = MDIALOG(1, 190)
            LVReport2.Columns(1).Text = ""
            LVReport2.Columns(2).Text = ""
            LVReport2.Columns(3).Text = ""
            LVReport2.Columns(4).Text = ""
            LVReport2.Columns(5).Text = ""
            LVReport2.Columns(6).Text = ""
            LVReport2.Columns(7).Text = ""
            LVReport2.Columns(8).Text = ""
            LVReport2.Columns(9).Text = ""
            LVReport2.Columns(10).Text = ""
            LVReport2.Columns(11).Text = ""
            LVReport2.Columns(12).Text = ""
            LVReport2.Columns(13).Text = ""
            LVReport2.Columns(14).Text = ""
            LVReport2.Columns(15).Text = ""
            LVReport2.Columns(16).Text = ""
            LVReport2.Columns(17).Text = ""
            LVReport2.Columns(18).Text = ""
            LVReport2.Columns(19).Text = ""
            LVReport2.Columns(20).Text = ""
            LVReport2.Columns(21).Text = MDIALOG(1, 142)
            LVReport2.Columns(22).Text = ""
        End If

        LVReport3.Columns(0).Text = MDIALOG(1, 370)
        LVReport3.Columns(1).Text = MDIALOG(1, 371)
        LVReport3.Columns(2).Text = MDIALOG(1, 372)
        LVReport3.Columns(3).Text = MDIALOG(1, 373)
        LVReport3.Columns(4).Text = MDIALOG(1, 374)
        LVReport3.Columns(5).Text = MDIALOG(1, 375)
        LVReport3.Columns(6).Text = MDIALOG(1, 376)
        LVReport3.Columns(7).Text = MDIALOG(1, 377)
        LVReport3.Columns(8).Text = MDIALOG(1, 378)
        LVReport3.Columns(9).Text = MDIALOG(1, 379)
        LVReport3.Columns(10).Text = MDIALOG(1, 380)
        LVReport3.Columns(11).Text = MDIALOG(1, 381)
        LVReport3.Columns(12).Text = MDIALOG(1, 382)
        LVReport3.Columns(13).Text = MDIALOG(1, 383)
        LVReport3.Columns(14).Text = MDIALOG(1, 384)
        LVReport3.Columns(15).Text = MDIALOG(1, 385)
        LVReport3.Columns(16).Text = MDIALOG(1, 386)
        LVReport3.Columns(17).Text = MDIALOG(1, 387)
        LVReport3.Columns(18).Text = MDIALOG(1, 388)
        LVReport3.Columns(19).Text = MDIALOG(1, 389)
        LVReport3.Columns(20).Text = MDIALOG(1, 390)
        LVReport3.Columns(21).Text = MDIALOG(1, 391)
        LVReport3.Columns(22).Text = MDIALOG(1, 392)

        ' The CB1_0 to CB1_12 checkboxes use exactly the text numbers of LVReport2 columns 0 to 12
        ' in the first header set. Each box therefore reads the same as the column it sits beside
        ' in that list.
        CB1_0.Text = MDIALOG(1, 151)
        CB1_1.Text = MDIALOG(1, 152)
        CB1_2.Text = MDIALOG(1, 153)
        CB1_3.Text = MDIALOG(1, 154)
        CB1_4.Text = MDIALOG(1, 155)
        CB1_5.Text = MDIALOG(1, 156)
        CB1_6.Text = MDIALOG(1, 157)
        CB1_7.Text = MDIALOG(1, 158)
        CB1_8.Text = MDIALOG(1, 159)
        CB1_9.Text = MDIALOG(1, 160)
        CB1_10.Text = MDIALOG(1, 163)
        CB1_11.Text = MDIALOG(1, 164)
        CB1_12.Text = MDIALOG(1, 165)

        ' CB2_n gets text number 370+n, the same number LVReport3 column n received above. For
        ' example, CB2_22 and LVReport3 column 22 both show text 392.
        CB2_0.Text = MDIALOG(1, 370)
        CB2_1.Text = MDIALOG(1, 371)
        CB2_2.Text = MDIALOG(1, 372)
        CB2_3.Text = MDIALOG(1, 373)
        CB2_4.Text = MDIALOG(1, 374)
        CB2_5.Text = MDIALOG(1, 375)
        CB2_6.Text = MDIALOG(1, 376)
        CB2_7.Text = MDIALOG(1, 377)
        CB2_8.Text = MDIALOG(1, 378)
        CB2_9.Text = MDIALOG(1, 379)
        CB2_10.Text = MDIALOG(1, 380)
        CB2_11.Text = MDIALOG(1, 381)
        CB2_12.Text = MDIALOG(1, 382)
        CB2_13.Text = MDIALOG(1, 383)
        CB2_14.Text = MDIALOG(1, 384)
        CB2_15.Text = MDIALOG(1, 385)
        CB2_16.Text = MDIALOG(1, 386)
        CB2_17.Text = MDIALOG(1, 387)
        CB2_18.Text = MDIALOG(1, 388)
        CB2_19.Text = MDIALOG(1, 389)
        CB2_20.Text = MDIALOG(1, 390)
        CB2_21.Text = MDIALOG(1, 391)
        CB2_22.Text = MDIALOG(1, 392)

        Label5.Text = MDIALOG(1, 99)

        LabelInfo1_0.Text = MDIALOG(1, 100)
        LabelInfo1_1.Text = MDIALOG(1, 101)
        LabelInfo1_2.Text = MDIALOG(1, 102)
        LabelInfo1_3.Text = MDIALOG(1, 103)
        LabelInfo1_4.Text = MDIALOG(1, 104)
        LabelInfo1_5.Text = MDIALOG(1, 105)
        LabelInfo1_6.Text = MDIALOG(1, 106)
        LabelInfo1_7.Text = MDIALOG(1, 107)
        LabelInfo1_8.Text = MDIALOG(1, 108)
        LabelInfo1_9.Text = MDIALOG(1, 109)

        GroupBox1.Text = MDIALOG(1, 205)
        CB10.Text = MDIALOG(1, 206)
        CB11.Text = MDIALOG(1, 207)
        CB12.Text = MDIALOG(1, 208)
        CB13.Text = MDIALOG(1, 62)
        Button3.Text = MDIALOG(1, 209)

        ' The help text is built by setting SelectionFont and SelectionColor and then assigning
        ' SelectedText, which inserts at the caret with that formatting. ReadOnly is switched off
        ' while building and restored at the end.
        RTB2.Clear()
        RTB2.ReadOnly = False
        RTB2.SelectionIndent = 5
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectionColor = Color.Black
        RTB2.SelectedText = MDIALOG(1, 95) & vbCr
        RTB2.SelectedText = vbCr
        'Arbeitspfad
        RTB2.SelectionFont = New Font("Arial", 8, FontStyle.Underline)
        ' The colour is set again before every blue or red line, so each inserted line gets it
        ' whatever the previous insert left behind.
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectedText = MDIALOG(1, 320) & vbCr
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectedText = MDIALOG(1, 321) & vbCr
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectedText = MDIALOG(1, 322) & vbCr
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectedText = MDIALOG(1, 323) & vbCr
        RTB2.SelectionColor = Color.Blue
        RTB2.SelectedText = MDIALOG(1, 324) & vbCr
        RTB2.SelectionFont = New Font("Arial", 8, FontStyle.Underline)
        RTB2.SelectionColor = Color.Red
        RTB2.SelectedText = MDIALOG(1, 330) & vbCr
        RTB2.SelectionColor = Color.Red
        RTB2.SelectedText = MDIALOG(1, 331) & vbCr
        RTB2.SelectionColor = Color.Red
        RTB2.SelectedText = MDIALOG(1, 332) & vbCr
        RTB2.SelectionColor = Color.Red
        RTB2.SelectedText = MDIALOG(1, 333) & vbCr

        'Odnerstruktur
        RTB2.SelectionColor = Color.Black
        RTB2.SelectionFont = New Font("Arial", 8, FontStyle.Underline)
        RTB2.SelectedText = MDIALOG(1, 299) & vbCr
        RTB2.SelectionFont = New Font("Arial", 8)
        RTB2.SelectedText = MDIALOG(1, 300) & vbCr
        RTB2.SelectedText = MDIALOG(1, 301) & vbCr
        ' The local temp directory is placed in front of text 302, so this one line shows a
        ' machine-specific path.
        RTB2.SelectedText = Utility_Lokal_Babsy32TempDir & MDIALOG(1, 302) & vbCr
        RTB2.SelectedText = vbCr
        RTB2.SelectedText = MDIALOG(1, 303) & vbCr
        RTB2.SelectedText = MDIALOG(1, 304) & vbCr
        RTB2.SelectedText = MDIALOG(1, 305) & vbCr
        RTB2.SelectedText = vbCr
        RTB2.SelectedText = MDIALOG(1, 306) & vbCr
        RTB2.SelectedText = MDIALOG(1, 307) & vbCr
        RTB2.SelectedText = MDIALOG(1, 308) & vbCr
        RTB2.ReadOnly = True

        ' The second help pane opens with a 10-point line that ends in Utility_DefaultKomPfadDaten
        ' and a full stop. It then switches to 8 point, and its last three lines are blue.
        RTB3.Clear() 'FilesOrigin
        RTB3.ReadOnly = False
        RTB3.SelectionIndent = 5
        RTB3.SelectionFont = New Font("Arial", 10)
        RTB3.SelectedText = MDIALOG(1, 350) & Utility_DefaultKomPfadDaten & "." & vbCr
        RTB3.SelectionFont = New Font("Arial", 8)
        RTB3.SelectedText = MDIALOG(1, 351) & vbCr
        RTB3.SelectedText = MDIALOG(1, 352) & vbCr
        RTB3.SelectedText = MDIALOG(1, 353) & vbCr
        RTB3.SelectedText = MDIALOG(1, 354) & vbCr
        RTB3.SelectedText = MDIALOG(1, 355) & vbCr
        RTB3.SelectedText = MDIALOG(1, 356) & vbCr
        RTB3.SelectedText = MDIALOG(1, 357) & vbCr
        RTB3.SelectedText = MDIALOG(1, 358) & vbCr
        RTB3.SelectionColor = Color.Blue
        RTB3.SelectedText = MDIALOG(1, 359) & vbCr
        RTB3.SelectionColor = Color.Blue
        RTB3.SelectedText = MDIALOG(1, 360) & vbCr
        RTB3.SelectionColor = Color.Blue
        RTB3.SelectedText = MDIALOG(1, 361) & vbCr
        RTB3.ReadOnly = True

        RTB4.Clear() 'GrafikOrigin
        RTB4.ReadOnly = False
        RTB4.SelectionIndent = 5
        ' d keeps the default Date value unless UTILITYFindeDatei reports the file present. In
        ' that case it takes the file's last write time. Either way, d is concatenated into the
        ' text shown below.
        Dim d As Date
        If UTILITYFindeDatei(Utility_ProgPfadSystem & "KOMISSIONPOSITION.DAT", "") Then
            d = System.IO.File.GetLastWriteTime(Utility_ProgPfadSystem & "KOMISSIONPOSITION.DAT")
        End If
        RTB4.SelectionFont = New Font("Arial", 10)
        ' The file name in this line is followed by a full stop inside the literal, so the path
        ' reads as the end of a sentence.
        RTB4.SelectedText = MDIALOG(1, 400) & Utility_ProgPfadSystem & "KOMISSIONPOSITION.DAT." & vbCr
        RTB4.SelectionColor = Color.Red
        RTB4.SelectionFont = New Font("Arial", 10)
        ' From here on, the red colour applies to the following inserts until blue is set for the
        ' last two lines.
        RTB4.SelectedText = MDIALOG(1, 401) & d & vbCr
        RTB4.SelectedText = MDIALOG(1, 402) & vbCr
        RTB4.SelectedText = MDIALOG(1, 403) & vbCr
        RTB4.SelectedText = MDIALOG(1, 404) & vbCr
        RTB4.SelectedText = MDIALOG(1, 405) & vbCr
        RTB4.SelectedText = MDIALOG(1, 406) & vbCr
        RTB4.SelectionColor = Color.Blue
        RTB4.SelectedText = MDIALOG(1, 407) & vbCr
        RTB4.SelectionColor = Color.Blue
        RTB4.SelectedText = MDIALOG(1, 408) & vbCr
        RTB4.ReadOnly = True

        ToolStripLabelVelviria.Text = ""
        ' User name, SID and Windows version are shown only when Utility_WelvenorNetz is True.
        ' Otherwise the label stays empty.
        If Utility_WelvenorNetz = True Then
            ' The label shows two lines: the network user name with the local user name in
            ' parentheses, then the SID with the Windows version in parentheses. The tooltip shows
            ' each value on its own line, labelled with its name.
            ToolStripLabelVelviria.Text = Utility_NWUserName & " (" & Utility_UserName & ")" & Utility_NL & Utility_SID & " (" & Utility_WinVersion & ")"
            ToolStripLabelVelviria.ToolTipText = "Netzwerk-Username=" & Utility_NWUserName & Utility_NL & "Username=" & Utility_UserName & Utility_NL & "SID=" & Utility_SID & Utility_NL & "Win-Version=" & Utility_WinVersion
        End If

        ToolStripEXIT.ToolTipText = MDIALOG(1, 2)
        ToolStripMATERIALERSTELLEN.ToolTipText = MDIALOG(1, 26)
        ToolStripMATERIALZEIGEN.ToolTipText = MDIALOG(1, 28)
        ToolStripSPEZIFIKATIONZEIGEN.ToolTipText = MDIALOG(1, 29)
        ToolStripOPTIONEN.ToolTipText = MDIALOG(1, 3)
        ToolStripMODULGRUNDLAGEN.ToolTipText = MDIALOG(1, 36)
        ToolStripNEWS.ToolTipText = MDIALOG(1, 150)
        ToolStripFAQ.ToolTipText = MDIALOG(1, 119)
        ToolStripINFO.ToolTipText = MDIALOG(1, 149)
        ToolStripMAIL.ToolTipText = MDIALOG(1, 455)
        ToolStripLIZENZ.ToolTipText = MDIALOG(1, 459)
        ' The two update tooltips share text 482 and differ only in the target appended: the
        ' update server or the UNC path.
        ToolStripUpdateInternet.ToolTipText = MDIALOG(1, 482) & " " & Update_UpdateServer
        ToolStripUpdateNetz.ToolTipText = MDIALOG(1, 482) & " " & Utility_BABSY32_UNC_WelvenorNetz

        ' Controls that belong together share a text. Button1 and Button2 both use 147, Button7
        ' and Button8 both use 178, and the three InfoLabels all use 188.
        ToolTip1.SetToolTip(Me.PB1Bild, MDIALOG(1, 92))
        ToolTip1.SetToolTip(Me.RTB1, MDIALOG(1, 93))
        ToolTip1.SetToolTip(Me.LVReport2, MDIALOG(1, 162))
        ToolTip1.SetToolTip(Me.Button1, MDIALOG(1, 147))
        ToolTip1.SetToolTip(Me.Button2, MDIALOG(1, 147))
        ToolTip1.SetToolTip(Me.Button7, MDIALOG(1, 178))
        ToolTip1.SetToolTip(Me.Button8, MDIALOG(1, 178))
        ToolTip1.SetToolTip(Me.InfoLabel2, MDIALOG(1, 188))
        ToolTip1.SetToolTip(Me.InfoLabel3, MDIALOG(1, 188))
        ToolTip1.SetToolTip(Me.InfoLabel5, MDIALOG(1, 188))
        ToolTip1.SetToolTip(Me.LabelAusgabesprache, MDIALOG(1, 450))
        ToolTip1.SetToolTip(Me.LabelAusgabesprache1, MDIALOG(1, 450))
        ToolTip1.SetToolTip(Me.LabelAusgabesprache2, MDIALOG(1, 450))
        ToolTip1.SetToolTip(Me.Button9, MDIALOG(1, 194))
        ToolTip1.SetToolTip(Me.Button10, MDIALOG(1, 193))
        ToolTip1.SetToolTip(Me.Button11, MDIALOG(1, 193))
        ToolTip1.SetToolTip(Me.Button12, MDIALOG(1, 194))
        ToolTip1.SetToolTip(Me.Button14, MDIALOG(1, 454))

        ToolTip1.SetToolTip(Me.BSortUnDo, MDIALOG(1, 487))
        ToolTip1.SetToolTip(Me.ButtonAModus, MDIALOG(1, 458))
        ToolTip1.SetToolTip(Me.ButtonAModus1, MDIALOG(1, 491))
        ToolTip1.SetToolTip(Me.Button17, MDIALOG(1, 468))
        ToolTip1.SetToolTip(Me.Button18, MDIALOG(1, 451))
        ToolTip1.SetToolTip(Me.TBSuchText, MDIALOG(1, 469))

        ToolTip1.SetToolTip(Me.PBDriveType, MDIALOG(1, 483))
    End Sub

    ''' <summary>
    ''' Puts the form into its start state and always returns True. Calling it after
    ''' FormBeschriftung does not relabel LVReport2, even though it checks RB1_0.
    ''' </summary>
    Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Utility_ErrPos = "01:FormMitWertenBelegen"

        FormMitWertenBelegen = True

        ' The argument is trimmed and upper-cased here; the shown code does not read it again
        ' afterwards.
        woher = Trim(woher.ToUpper)
100:

        CB10.Checked = True
        CB13.Checked = False

        ' LVReport1 is shown without checkboxes and RB1_0 is selected, which picks the full
        ' LVReport2 header set on the next FormBeschriftung call.
        LVReport1.CheckBoxes = False

        RB1_0.Checked = True
302:
        Utility_ErrPos = "02:FormMitWertenBelegen"
        ' The allowed-character set holds the digits, a space and the backspace character.
        ' DatenZurTextboxErmitteln returns this string for TEXTBOX42, so this method must have run
        ' before that lookup gives a filled value.
        erlaubt1(0) = "1234567890 " & vbBack
    End Function

    ''' <summary>
    ''' Answers a lookup for a text box by action and box name, both compared upper-cased, so
    ''' "erlaubt" and "ERLAUBT" match alike. Only the pair ERLAUBT/TEXTBOX42 and EFELDER/TEXTBOX42
    ''' write v1. Any other pair leaves v1 as the caller passed it, while ZusatzNachkommanStelle is
    ''' always reset to 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"

        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper

        ZusatzNachkommanStelle = 0
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXTBOX42" Then
                v1 = erlaubt1(0)
            End If
        End If

        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXTBOX42" Then
                v1 = efelder1(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' On Error Resume Next makes any failing statement be skipped, and the layout carries on with
    ''' the following lines.
    ''' </summary>
    Private Sub FormPosition()
        'the size of form and its controls

        On Error Resume Next
        Dim GroesseMainForm As System.Drawing.Size
        Dim NeueVerloreneGroesse As System.Drawing.Rectangle
        Dim TB As Integer = 0
        Dim lb As Integer = 0
        Dim anpass As Single
        Utility_ErrPos = "01:FormPosition"

        Me.StartPosition = FormStartPosition.WindowsDefaultLocation

        'keine Verkleinerung des Programmfensters, auch nicht verstellbar
        If Utility_Arbeitsflaeche.Width > 1024 Then
            GroesseMainForm.Width = Utility_Arbeitsflaeche.Width
            TB = -1
        Else
            GroesseMainForm.Width = 1024
            PBar2.Width = PBar2.Width + 8
            PB1Bild.Width = PB1Bild.Width + 8
        End If

        ' For heights of 768 or less, 740 is used only when the work-area height is 0. Otherwise
        ' the work-area height itself is taken, so a 720-high area gives 720.
        If Utility_Arbeitsflaeche.Height > 768 Then
            GroesseMainForm.Height = Utility_Arbeitsflaeche.Height
            lb = -1
        Else
            GroesseMainForm.Height = 740
            If Utility_Arbeitsflaeche.Height <> 0 Then
                GroesseMainForm.Height = Utility_Arbeitsflaeche.Height
            End If
        End If

        ' MaximumSize is set to the same size as Size, so the window cannot be enlarged beyond it.
        ' DesktopBounds then moves it to the origin, using the work-area rectangle.
        Me.MaximumSize = GroesseMainForm

        Me.Size = GroesseMainForm

        NeueVerloreneGroesse.X = 0
        NeueVerloreneGroesse.Y = 0
        NeueVerloreneGroesse.Width = Utility_Arbeitsflaeche.Width
        NeueVerloreneGroesse.Height = Utility_Arbeitsflaeche.Height
        Me.DesktopBounds = NeueVerloreneGroesse

        ' Infolb8_1 takes a 60-pixel strip at the top of Panel3. InfoLB8's height is the panel
        ' height minus that strip.
        Infolb8_1.Left = 0
        Infolb8_1.Top = 0
        Infolb8_1.Width = Panel3.Width
        Infolb8_1.Height = 60

        InfoLB8.Left = 0
        InfoLB8.Top = 0
        InfoLB8.Width = Panel3.Width
        InfoLB8.Height = Panel3.Height - Infolb8_1.Height

        InfoLB3.Left = 0
        InfoLB3.Top = 0
        InfoLB3.Width = Panel3.Width - 500
        InfoLB3.Height = Panel3.Height

        ' Button7 and Button8 are moved onto the positions of Button1 and Button2, so each pair
        ' occupies the same spot.
        Button7.Left = Button1.Left
        Button7.Top = Button1.Top
        Button8.Left = Button2.Left
        Button8.Top = Button2.Top

        ' A column width of -2 makes the ListView size each LVReport3 column to its header text,
        ' or to fill the remaining space for the last column.
        LVReport3.Columns(0).Width = -2
        LVReport3.Columns(1).Width = -2
        LVReport3.Columns(2).Width = -2
        LVReport3.Columns(3).Width = -2
        LVReport3.Columns(4).Width = -2
        LVReport3.Columns(5).Width = -2
        LVReport3.Columns(6).Width = -2
        LVReport3.Columns(7).Width = -2
        LVReport3.Columns(8).Width = -2
        LVReport3.Columns(9).Width = -2
        LVReport3.Columns(10).Width = -2
        LVReport3.Columns(11).Width = -2
        LVReport3.Columns(12).Width = -2
        LVReport3.Columns(13).Width = -2
        LVReport3.Columns(14).Width = -2
        LVReport3.Columns(15).Width = -2
        LVReport3.Columns(16).Width = -2
        LVReport3.Columns(17).Width = -2
        LVReport3.Columns(18).Width = -2
        LVReport3.Columns(19).Width = -2
        LVReport3.Columns(20).Width = -2
        LVReport3.Columns(21).Width = -2
        LVReport3.Columns(22).Width = -2

        '2nd box to inform over news updatges
        If (Utility_Arbeitsflaeche.Height > 770) Or (Utility_Arbeitsflaeche.Height > 768) Then
            TB = -1
            anpass = 125
        Else
            TB = 0
        End If

        ' RTBGarantie covers the lower part of PB1Bild, starting the offset below its top. For
        ' example, with PB1Bild at top 50 and height 600, the 125 offset gives top 175 and height
        ' 475.
        If TB = -1 Then
            RTBGarantie.Top = CInt(PB1Bild.Top + anpass)
            RTBGarantie.Left = PB1Bild.Left
            RTBGarantie.Width = PB1Bild.Width
            RTBGarantie.Height = CInt(PB1Bild.Height - anpass)
        Else
            RTBGarantie.Top = PB1Bild.Top + 407
            RTBGarantie.Left = PB1Bild.Left
            RTBGarantie.Width = PB1Bild.Width
            RTBGarantie.Height = PB1Bild.Height - 407
        End If

        ' The update box starts at the left edge, directly under the toolstrip, with a fixed
        ' height of 500.
        RTBUpdate.Left = 0
        RTBUpdate.Top = Me.ToolStrip1.Height
        RTBUpdate.Height = 500

        Me.PBDriveType.Visible = False
        PBDriveType1.Visible = False
        ' Both drive-type icons sit 3 pixels inside the bottom-right corner of PB1Bild, and both
        ' positions use PBDriveType's size. The bottom-right anchor keeps them in that corner when
        ' the form resizes.
        Me.PBDriveType.Top = Me.PB1Bild.Top + Me.PB1Bild.Height - Me.PBDriveType.Height - 3
        Me.PBDriveType.Left = Me.PB1Bild.Left + Me.PB1Bild.Width - Me.PBDriveType.Width - 3
        Me.PBDriveType.Anchor = (AnchorStyles.Bottom Or AnchorStyles.Right)
        Me.PBDriveType1.Top = Me.PB1Bild.Top + Me.PB1Bild.Height - Me.PBDriveType.Height - 3
        Me.PBDriveType1.Left = Me.PB1Bild.Left + Me.PB1Bild.Width - Me.PBDriveType.Width - 3
        Me.PBDriveType1.Anchor = (AnchorStyles.Bottom Or AnchorStyles.Right)
        ' At most one icon is shown. PBDriveType appears when
        ' Utility_BABSY32VonUSBGestartet_Erlaubt is "JA". Otherwise PBDriveType1 appears only for
        ' drive type 2 with a non-empty serial number.
        If Utility_BABSY32VonUSBGestartet_Erlaubt = "JA" Then
            Me.PBDriveType.Visible = True
        Else
            If Utility_ProgPfad_iDriveType = 2 Then
                If Utility_BABSY32VonUSBGestartet_SNr <> "" Then
                    Me.PBDriveType1.Visible = True
                End If
            End If
        End If

        ' The label is right-aligned in the client area, as tall as the toolstrip. It becomes
        ' visible only when the network flag is set and the program path contains the literal text
        ' below.
        LabelEntwicklung.Left = Me.ClientSize.Width - LabelEntwicklung.Width
        LabelEntwicklung.Height = Me.ToolStrip1.Height
        LabelEntwicklung.Top = 0
        If Utility_WelvenorNetz = True Then
            If InStr(Utility_ProgPfad, "__Torvibex: Dieser String soll nie gefunden werden__") > 0 Then
                LabelEntwicklung.Visible = True
            End If
        End If

        ' InfoLB6 is as wide as InfoLB3 and as tall as Panel3. Its top is Panel3.Height pixels
        ' down, directly below that height.
        InfoLB6.Width = Panel3.Width - 500
        InfoLB6.Height = Panel3.Height
        InfoLB6.Left = 0
        InfoLB6.Top = Panel3.Height
    End Sub

End Class
