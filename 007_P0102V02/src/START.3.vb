' Localizes the START form and moves its inputs between the text boxes and the shared record
' GlobalBufferV2.bau. FormBeschriftung sets every caption and tooltip from the MDIALOG and UDIALOG
' text tables. Auslesen copies the boxes into the record. FormMitWertenBelegen fills the boxes
' back from the record and ends with ErgebnisBelegen. The value 3.0E+33 marks an empty numeric box
' throughout: WertAuslesen produces it, Auslesen replaces it with fallbacks, and WertAufbereiten1
' turns it back into empty text. FormMitWertenBelegen fills efelder1 before it calls
' WertAufbereiten1, because each entry's unit columns control how the value is formatted.
Partial Public Class START
    Inherits Form

    ''' <summary>
    ''' Looks up every visible text by a (group, entry) pair, using MDIALOG or UDIALOG, so changing
    ''' the language tables relabels the form without touching this code.
    ''' </summary>
    Public Sub FormBeschriftung()
        Dim a As String = ""
        a = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).LegalCopyright
        LabelCopyright.Text = a

        ' If a bitmap is missing, the exception skips the later bitmaps of its block only, so the
        ' result labels and tooltips are still set.
        Try
            ' Bilder den Labels zuordnen 
            PBErgebnisOK.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "OK.BMP")
            PBErgebnisNO.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "NO.BMP")
            PBErgebnisINFO.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "INFO.BMP")
            PBergebnisWARN.Image = System.Drawing.Image.FromFile(Utility_ProgPfadSystemBilder & "WARN.BMP")
        Catch
        End Try
        Try
            ' Sits in its own Try, so a failing lookup skips only the remaining result labels and
            ' tooltips of this block.
            LabelErgebnisOK.Text = UDIALOG(0, 75)
            LabelErgebnisNO.Text = UDIALOG(0, 76)
            LabelErgebnisINFO.Text = UDIALOG(0, 79)
            LabelErgebnisWARN.Text = UDIALOG(0, 81)
            ' Tooltips anpassen
            ToolTip1.SetToolTip(PBErgebnisOK, UDIALOG(0, 77))
            ' The picture box and the label of each result share one tooltip entry, so hovering
            ' over either shows the same hint.
            ToolTip1.SetToolTip(LabelErgebnisOK, UDIALOG(0, 77))
            ToolTip1.SetToolTip(PBErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(LabelErgebnisNO, UDIALOG(0, 78))
            ToolTip1.SetToolTip(PBErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(LabelErgebnisINFO, UDIALOG(0, 80))
            ToolTip1.SetToolTip(PBergebnisWARN, UDIALOG(0, 82))
            ToolTip1.SetToolTip(LabelErgebnisWARN, UDIALOG(0, 82))

        Catch
        End Try

        ' ALLE Labels neu beschriften

        Text = MDIALOG(1, 1)

        ' From here on the assignments are not wrapped in Try, so an exception from MDIALOG or
        ' UDIALOG leaves the later captions unset and passes to the caller.
        Label0_0.Text = MDIALOG(1, 2)
        Label1_0.Text = MDIALOG(1, 4)
        Label1_1.Text = MDIALOG(1, 5)
        Label1_2.Text = MDIALOG(1, 6)

        btGroessenbestimmung.Text = MDIALOG(1, 7)
        btAntriebsbestimmung.Text = MDIALOG(1, 8)

        LabelInfo.Text = MDIALOG(1, 39)
        GroupBox1.Text = MDIALOG(1, 40)

        GroupBox4.Text = MDIALOG(1, 37)
        GroupBox6.Text = MDIALOG(1, 38)

        TabPage1.Text = MDIALOG(1, 36)
        TabPage2.Text = MDIALOG(1, 35)
        TabPage3.Text = MDIALOG(1, 34)
        TabPage4.Text = MDIALOG(1, 17)

        ' Joins a fixed prefix, entry 0 of group 7, with the group-7 entry selected by
        ' Utility_DruckSprache.
        LabelAusgabesprache1.Text = UDIALOG(7, 0) + UDIALOG(7, Utility_DruckSprache)

        ' The numbers shown match the fallbacks Auslesen stores for empty boxes: 80 for Text1_0
        ' and 6 for Text1_1. Format$ with "0.00" renders 80 as "80.00". For zeta the caption shows
        ' 0, while an empty Text1_2 is stored as the 3.0E+33 marker.
        LabelGas.Text = Format$(80, "0.00") + " m/s = " + MDIALOG(23, 7)
        LabelFluessigkeit.Text = Format$(6, "0.00") + " m/s = " + MDIALOG(23, 8)
        LabelZeta.Text = Format$(0, "0.00") + " = " + MDIALOG(23, 9)

        Label3.Text = MDIALOG(23, 17)
        Label15.Text = MDIALOG(23, 17)
        Label33.Text = MDIALOG(23, 17)

        Label5.Text = MDIALOG(23, 18)
        Label13.Text = MDIALOG(23, 18)
        Label31.Text = MDIALOG(23, 18)

        Label2.Text = MDIALOG(23, 16)
        Label16.Text = MDIALOG(23, 16)
        Label34.Text = MDIALOG(23, 16)

        Label8.Text = MDIALOG(23, 10)
        Label10.Text = MDIALOG(23, 10)
        Label19.Text = MDIALOG(23, 11)

        GroupBox2.Text = MDIALOG(23, 5)
        GroupBox3.Text = MDIALOG(23, 6)
        GroupBox5.Text = MDIALOG(23, 20)

        ToolStripEXIT.ToolTipText = MDIALOG(0, 10)
        ToolStripLOAD.ToolTipText = MDIALOG(0, 11)
        ToolStripSAVE.ToolTipText = MDIALOG(0, 12)
        ToolStripWORDNEU.ToolTipText = MDIALOG(0, 13)
        ToolStripMODULGRUNDLAGEN.ToolTipText = MDIALOG(0, 14)
        ToolStripINFO.ToolTipText = MDIALOG(0, 23)
        ToolStripOPTIONEN.ToolTipText = MDIALOG(0, 15)
        ToolStripWORDDRUCKEN.ToolTipText = MDIALOG(0, 16)
        ToolStripWORDANZEIGEN.ToolTipText = MDIALOG(0, 18)
        ToolStripWORDNEU1.ToolTipText = MDIALOG(0, 21)
        StatusBarPanelDateinamen.ToolTipText = MDIALOG(0, 1)
        StatusBarPanelBerechnungsstatus.ToolTipText = MDIALOG(0, 2)
        StatusBarPanelModulversion.ToolTipText = MDIALOG(0, 3)
        StatusBarPanelSpeicherstatus.ToolTipText = MDIALOG(0, 4)

        ToolTip1.SetToolTip(Text0_0, MDIALOG(1, 3))

    End Sub
    ''' <summary>
    ''' Copies the form's text and numeric boxes into GlobalBufferV2.bau. It is the counterpart of
    ''' FormMitWertenBelegen, which reads the same fields back.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")
        ' Any failing statement, including an exception raised inside WertAuslesen, resumes at the
        ' next statement here, so one bad box does not stop the other fields from being read.
        On Error Resume Next
        Utility_ErrPos = "01:Auslesen"
        woher = woher.ToUpper
        Dim werte As Single
        Dim trenner As Integer
        Dim dummy As String
        ' ReDim Preserve keeps the existing elements and sets each upper bound to 1000, which
        ' gives 1001 elements.
        ReDim Preserve GlobalBufferV2.bau.SingleDummy(1000)
        ReDim Preserve GlobalBufferV2.bau.IntegerDummy(1000)
        ReDim Preserve GlobalBufferV2.bau.StringDummy(1000)

        GlobalBufferV2.bau.ModulBezeichnung = Trim(Text0_0.Text)
        dummy = GlobalBufferV2.bau.ModulBezeichnung
        ' UnicodeEncoding produces UTF-16 little-endian bytes. GetBytes returns a new array that
        ' replaces the ReDim one, so the stored length is two bytes per UTF-16 code unit; for
        ' example, "Abc" gives 6 bytes.
        Dim u As New System.Text.UnicodeEncoding()
        ReDim GlobalBufferV2.bau.ModulBezeichnungUnicode(160)
        GlobalBufferV2.bau.ModulBezeichnungUnicode = u.GetBytes(dummy)
        ' Each of the twelve remarks is stored twice, as trimmed text and as its UTF-16 bytes,
        ' following the same pattern as the module name.
        GlobalBufferV2.bau.form1_Bemerkung1 = Trim(Text0_1.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung1_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung1_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung1)
        GlobalBufferV2.bau.form1_Bemerkung2 = Trim(Text0_2.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung2_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung2_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung2)
        GlobalBufferV2.bau.form1_Bemerkung3 = Trim(Text0_3.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung3_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung3_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung3)
        GlobalBufferV2.bau.form1_Bemerkung4 = Trim(Text0_4.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung4_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung4_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung4)
        GlobalBufferV2.bau.form1_Bemerkung5 = Trim(Text0_5.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung5_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung5_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung5)
        GlobalBufferV2.bau.form1_Bemerkung6 = Trim(Text0_6.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung6_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung6_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung6)
        GlobalBufferV2.bau.form1_Bemerkung7 = Trim(Text0_7.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung7_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung7_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung7)
        GlobalBufferV2.bau.form1_Bemerkung8 = Trim(Text0_8.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung8_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung8_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung8)
        GlobalBufferV2.bau.form1_Bemerkung9 = Trim(Text0_9.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung9_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung9_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung9)
        GlobalBufferV2.bau.form1_Bemerkung10 = Trim(Text0_10.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung10_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung10_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung10)
        GlobalBufferV2.bau.form1_Bemerkung11 = Trim(Text0_11.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung11_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung11_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung11)
        GlobalBufferV2.bau.form1_Bemerkung12 = Trim(Text0_12.Text)
        ReDim GlobalBufferV2.bau.form1_Bemerkung12_Unicode(320)
        GlobalBufferV2.bau.form1_Bemerkung12_Unicode = u.GetBytes(GlobalBufferV2.bau.form1_Bemerkung12)

        ' Each numeric box yields either its parsed value or the 3.0E+33 marker for an empty box,
        ' and the marker is replaced by a fallback. For example, an empty Text1_4 stores 80 in
        ' form23_bisVG, while "50" stores 50.
        WertAuslesen(Text1_0, werte)
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_konmaxVG = 80.0! Else GlobalBufferV2.bau.form23_konmaxVG = werte
        WertAuslesen(Text1_1, werte)
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_konmaxVF = 6.0! Else GlobalBufferV2.bau.form23_konmaxVF = werte
        WertAuslesen(Text1_2, werte)
        ' Both branches store werte, so an empty zeta box keeps the 3.0E+33 marker instead of a
        ' number. The check below and WertAufbereiten1 both treat that marker as empty.
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_konzetasitz = werte Else GlobalBufferV2.bau.form23_konzetasitz = werte
        WertAuslesen(Text1_3, werte)
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_vonVG = 0.0! Else GlobalBufferV2.bau.form23_vonVG = werte
        WertAuslesen(Text1_4, werte)
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_bisVG = 80.0! Else GlobalBufferV2.bau.form23_bisVG = werte
        WertAuslesen(Text1_5, werte)
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_vonVF = 0.0! Else GlobalBufferV2.bau.form23_vonVF = werte
        WertAuslesen(Text1_6, werte)
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_bisVF = 6.0! Else GlobalBufferV2.bau.form23_bisVF = werte
        WertAuslesen(Text1_7, werte)
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_vonDruck = 0.0! Else GlobalBufferV2.bau.form23_vonDruck = werte
        WertAuslesen(Text1_8, werte)
        ' The upper pressure bound falls back to 101 when Text1_8 is empty.
        If werte = 3.0E+33! Then GlobalBufferV2.bau.form23_bisDruck = 101.0! Else GlobalBufferV2.bau.form23_bisDruck = werte

        ' form23_modify becomes -1 when any of the three constants differs from its empty-box
        ' default. For example, 80, 6 and an empty zeta box give 0, and typing 80 explicitly gives
        ' 0 as well. A zeta of 0.5 gives -1. The range boxes Text1_3 to Text1_8 never affect the
        ' flag.
        trenner = 0
        If Not GlobalBufferV2.bau.form23_konmaxVG = 80.0! Then trenner = -1
        If Not GlobalBufferV2.bau.form23_konmaxVF = 6.0! Then trenner = -1
        If Not GlobalBufferV2.bau.form23_konzetasitz = 3.0E+33! Then trenner = -1
        If trenner = -1 Then GlobalBufferV2.bau.form23_modify = -1 Else GlobalBufferV2.bau.form23_modify = 0

    End Sub
    ''' <summary>
    ''' Because wert is ByRef, the marker assignment reaches the caller's variable before CSng runs.
    ''' If CSng throws, the caller therefore still holds the marker.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)
        ' Space(Len(text)) equals the text only when the text is empty or all spaces. So "   "
        ' gives the marker, while " 5" goes to CSng.
        If C.Text = Space(Len(C.Text)) Then
            wert = 3.0E+33!
        Else
            ' CSng uses the current culture, so the decimal separator must be the one in
            ' Utility_sdecimal. If the text does not parse, the error is resumed in Auslesen and
            ' werte keeps the blank marker, so the box is treated as blank.
            wert = 3.0E+33!
            wert = CSng(C.Text)
        End If
    End Sub
    ''' <summary>
    ''' Writes a stored Single into a box, formatted by unit. The unit group is taken from columns
    ''' 25–26 of Efeld and the unit from columns 28–29. The 3.0E+33 marker produces an empty box.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)
        Dim ee As String = ""
        If wert = 3.0E+33! Then GoTo lMember
        ' Mid$ is 1-based. For "N-       0.0-      9999-09-01" the slice at 25 is "09", which Val
        ' turns into group 9, and the slice at 28 is "01", giving unit 1.
        UNITGruppe = CInt(Val(Mid$(Efeld, 25, 2)))
        UNITEinheitNeu = CInt(Val(Mid$(Efeld, 28, 2)))
        UNITErgebnis = wert
        ' UNITGruppe, UNITEinheitNeu, UNITErgebnis, UNITra and UNITRcode are not declared in this
        ' method. UnitAufbereiten returns its text in UNITra and its return code in UNITRcode.
        ' Utility_sdecimal and the optional extra decimal places control the output.
        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
        ee = RTrim(UNITra)
' Both paths reach this point. For the marker, ee is still empty, so the box is cleared.
lMember:
        C.Text = ee
    End Sub
    ''' <summary>
    ''' Fills the form from GlobalBufferV2.bau. The result is set to True at the start and never
    ''' changed here, so the function returns True whenever it finishes normally.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Utility_ErrPos = "01:FormMitWertenBelegen"
        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper)
        RTB1.Clear()
        Try
            ' Saves the three pictures' current images to files in the local temp directory. Any
            ' failure, such as a picture box without an image, skips the remaining saves of this
            ' block silently.
            POptimal.Image.Save(Utility_Lokal_Babsy32TempDir & "optimal.bmp")
            PUeber.Image.Save(Utility_Lokal_Babsy32TempDir & "ueber.bmp")
            PUnter.Image.Save(Utility_Lokal_Babsy32TempDir & "unter.bmp")
        Catch
        End Try
        Utility_ErrPos = "02:FormMitWertenBelegen"
        ' The two opposite tests always leave exactly one of "T" or "F" in the panel.
        If Utility_MussModulGespeichertWerden Then StatusBarPanelSpeicherstatus.Text = "T"
        If Not Utility_MussModulGespeichertWerden Then StatusBarPanelSpeicherstatus.Text = "F"
        ' Only Berechnet values 0, 1 and 2 pick a status text. Any other value leaves the panel's
        ' previous text in place.
        If GlobalBufferV2.bau.Berechnet = 0 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 17)
        If GlobalBufferV2.bau.Berechnet = 1 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        If GlobalBufferV2.bau.Berechnet = 2 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)

        Utility_ErrPos = "03:FormMitWertenBelegen"
        ' Uses the same column layout as efelder1, but with blank unit columns.
        efelder0(0) = "A-          -          -  -  "
        efelder0(1) = "A-          -          -  -  "
        efelder0(2) = "A-          -          -  -  "
        efelder0(3) = "A-          -          -  -  "
        efelder0(4) = "A-          -          -  -  "
        efelder0(5) = "A-          -          -  -  "
        efelder0(6) = "A-          -          -  -  "
        efelder0(7) = "A-          -          -  -  "
        efelder0(8) = "A-          -          -  -  "
        efelder0(9) = "A-          -          -  -  "
        efelder0(10) = "A-          -          -  -  "
        efelder0(11) = "A-          -          -  -  "
        efelder0(12) = "A-          -          -  -  "


        ' Entries 0 to 8 pair with Text1_0 to Text1_8 through the calls further down. Entries 2, 7
        ' and 8 (konzetasitz, vonDruck, bisDruck) use unit group 21, unit 2. The others use group
        ' 9, unit 1.
        efelder1(0) = "N-       0.0-      9999-09-01"
        efelder1(1) = "N-       0.0-      9999-09-01"
        efelder1(2) = "N-       0.0-      9999-21-02"
        efelder1(3) = "N-       0.0-      9999-09-01"
        efelder1(4) = "N-       0.0-      9999-09-01"
        efelder1(5) = "N-       0.0-      9999-09-01"
        efelder1(6) = "N-       0.0-      9999-09-01"
        efelder1(7) = "N-       0.0-      9999-21-02"
        efelder1(8) = "N-       0.0-      9999-21-02"

        Utility_ErrPos = "04:FormMitWertenBelegen"
        ' Each of the nine numeric boxes gets the digits 0–9 (codes 48–57), space,
        ' Utility_sdecimal and backspace (Chr(8)). Utility_sdecimal is the same separator that
        ' WertAufbereiten1 passes to UnitAufbereiten, so formatted values use only characters from
        ' this set.
        erlaubt1(0) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        erlaubt1(1) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        erlaubt1(2) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        erlaubt1(3) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        erlaubt1(4) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        erlaubt1(5) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        erlaubt1(6) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        erlaubt1(7) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        erlaubt1(8) = Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(32) & Utility_sdecimal & Chr(8)
        Utility_ErrPos = "05:FormMitWertenBelegen"
        erlaubt0(0) = ""
        erlaubt0(1) = ""
        erlaubt0(2) = ""
        erlaubt0(3) = ""
        erlaubt0(4) = ""
        erlaubt0(5) = ""
        erlaubt0(6) = ""
        erlaubt0(7) = ""
        erlaubt0(8) = ""
        erlaubt0(9) = ""
        erlaubt0(10) = ""
        erlaubt0(11) = ""
        erlaubt0(12) = ""
        Utility_ErrPos = "06:FormMitWertenBelegen"

        ' Neue Texte aufnehmen
        UTILITYUnicode_AufString(GlobalBufferV2.bau.ModulBezeichnungUnicode, GlobalBufferV2.bau.ModulBezeichnung)
        Text0_0.Text = Trim(GlobalBufferV2.bau.ModulBezeichnung)
        ' This reverses Auslesen: each stored UTF-16 byte array is passed to
        ' UTILITYUnicode_AufString together with its string field, and the trimmed string is then
        ' shown. Remarks 1 to 4 are also copied to Label2_0 to Label2_3, while remarks 5 to 12
        ' appear only in their text boxes.
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung1_Unicode, GlobalBufferV2.bau.form1_Bemerkung1)
        Text0_1.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung1)
        Label2_0.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung1)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung2_Unicode, GlobalBufferV2.bau.form1_Bemerkung2)
        Text0_2.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung2)
        Label2_1.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung2)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung3_Unicode, GlobalBufferV2.bau.form1_Bemerkung3)
        Text0_3.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung3)
        Label2_2.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung3)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung4_Unicode, GlobalBufferV2.bau.form1_Bemerkung4)
        Text0_4.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung4)
        Label2_3.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung4)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung5_Unicode, GlobalBufferV2.bau.form1_Bemerkung5)
        Text0_5.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung5)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung6_Unicode, GlobalBufferV2.bau.form1_Bemerkung6)
        Text0_6.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung6)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung7_Unicode, GlobalBufferV2.bau.form1_Bemerkung7)
        Text0_7.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung7)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung8_Unicode, GlobalBufferV2.bau.form1_Bemerkung8)
        Text0_8.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung8)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung9_Unicode, GlobalBufferV2.bau.form1_Bemerkung9)
        Text0_9.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung9)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung10_Unicode, GlobalBufferV2.bau.form1_Bemerkung10)
        Text0_10.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung10)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung11_Unicode, GlobalBufferV2.bau.form1_Bemerkung11)
        Text0_11.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung11)
        UTILITYUnicode_AufString(GlobalBufferV2.bau.form1_Bemerkung12_Unicode, GlobalBufferV2.bau.form1_Bemerkung12)
        Text0_12.Text = Trim(GlobalBufferV2.bau.form1_Bemerkung12)

        Utility_ErrPos = "07:FormMitWertenBelegen"
        ' Values come back through WertAufbereiten1. In a round trip through Auslesen, only an
        ' empty zeta box stays empty. The other empty boxes return as their fallbacks; for
        ' example, an empty Text1_0 reappears as 80 in the units of group 9, unit 1.
        WertAufbereiten1(GlobalBufferV2.bau.form23_konmaxVG, efelder1(0), Text1_0)
        WertAufbereiten1(GlobalBufferV2.bau.form23_konmaxVF, efelder1(1), Text1_1)
        WertAufbereiten1(GlobalBufferV2.bau.form23_konzetasitz, efelder1(2), Text1_2)
        WertAufbereiten1(GlobalBufferV2.bau.form23_vonVG, efelder1(3), Text1_3)
        WertAufbereiten1(GlobalBufferV2.bau.form23_bisVG, efelder1(4), Text1_4)
        WertAufbereiten1(GlobalBufferV2.bau.form23_vonVF, efelder1(5), Text1_5)
        WertAufbereiten1(GlobalBufferV2.bau.form23_bisVF, efelder1(6), Text1_6)
        WertAufbereiten1(GlobalBufferV2.bau.form23_vonDruck, efelder1(7), Text1_7)
        WertAufbereiten1(GlobalBufferV2.bau.form23_bisDruck, efelder1(8), Text1_8)
        Utility_ErrPos = "99:FormMitWertenBelegen"
        ' ErgebnisBelegen runs last, after every text and numeric box has been filled.
        ErgebnisBelegen("FORMMITWERTENBELEGEN", "")
    End Function
End Class
