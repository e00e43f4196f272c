' Fills the special-valve window from the shared GlobalBufferV4.bau record and keeps the window in
' step with its enable check box. FormMitWertenBelegen first fills the pick lists from the
' [Global] text arrays. Then, for every field, it decodes the stored special value from its
' Unicode form and shows it if it is non-blank; otherwise it shows a default taken from form1_,
' EndAus_ or Geometrie values, masked by the accessory code from
' Kontrolle_S_ZubehoerAufSchweissende. Aufbereiten_Class supplies the default class texts for both
' sides. Check1_CheckedChanged mirrors the check box into GroupBox1 and ToolBarButton2 and then
' calls ErgebnisClear, which sets Global_FormModify and, only when called from ToolBarButton2,
' blanks the special-valve data through BauBlank.
Partial Public Class SSpezialVentil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in fixed groups: valve data, dimensions, connections, construction. In each group every
    ''' SP_ string is first refreshed from its _Unicode twin and then tested, so the decode calls
    ''' must stay ahead of the tests that read their results. The stored value wins whenever its
    ''' trimmed form is non-blank. woher is normalised but not otherwise read, and ergebnis is set
    ''' True and never changed, so every caller gets True back.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        '***********************************************************************************************
        '* Name: FormMitWertenBelegen
        '*
        '*
        '* Parameter   : woher       : Aufruf von wo
        '*               ergebnis    : Function: TRUE    : ok
        '*                                             FALSE   : nicht ok
        '* Beschreibung: Formular: MitWerten belegen
        '*               Alle Textboxen mit Werten belegen, entsprechend den Gegebenheiten
        '*
        '* Aufruf:       lokal
        '*
        '* Datum: 09.03.2010
        '* Update: 10.04.2014
        '* Update: 08.02.2016
        '***********************************************************************************************
        Dim FensterAnschluss_E_Anschlussart As String
        ' These locals are scratch holders that each group reloads, so in later groups a name such
        ' as FensterAnschluss_E_Anschlussart holds SP_Abmasse_A_inch or SP_Konstruktion_SKB rather
        ' than the item it is named after.
        Dim FensterAnschluss_E_Nennweite As String
        Dim FensterAnschluss_E_ClassFlansch As String
        Dim FensterAnschluss_E_Flanschausfuehrung As String
        Dim FensterAnschluss_A_Anschlussart As String
        Dim FensterAnschluss_A_Nennweite As String
        Dim FensterAnschluss_A_ClassFlansch As String
        Dim FensterAnschluss_A_Flanschausfuehrung As String

        Dim FensterAusfuehrungOben As String

        Dim FensterAusfuehrung_Haube As String
        Dim FensterAusfuehrung_Gehaeuse As String
        Dim FensterAusfuehrung_Innenteil As String

        Dim FensterMass As String = ""
        Dim FensterMass_Austritt As String = ""
        ' Receives a code of "+" and "-" characters. In the tests below, a "+" in the first
        ' position changes the E-side defaults (Text3_0, Combo4, dimensions A, C and S), a "+" in
        ' the second position changes the A-side defaults (Text3_4, Combo5, dimension B), and any
        ' "+" masks both weights. Any other value leaves the defaults unmasked.
        Dim FensterKontrolleZubehoer As String = ""

        ' Records the step reached in the shared Utility.Utility_ErrPos. It is set to "99:" only
        ' at the end, so a value still at "01:" shows the method stopped partway.
        Utility.Utility_ErrPos = "01:FormMitWertenBelegen"

        Dim ergebnis As Boolean

        ergebnis = True
        woher = Trim(woher.ToUpper)

        ' Must run before any default is computed, because every masking test below reads the code
        ' it returns.
        Call Kontrolle_S_ZubehoerAufSchweissende(FensterKontrolleZubehoer)

        '----------------------------------------------------------------------
        Check1.Checked = GlobalBufferV4.bau.EndAus_SpezialVentilAktiviert

        ' Assigning Check1.Checked just above also raises Check1_CheckedChanged. The enable state
        ' is set here directly as well, so the window is right even when that handler returns
        ' early.
        If Check1.Checked Then
            GroupBox1.Enabled = True
            ToolBarButton2.Enabled = True
        Else
            GroupBox1.Enabled = False
            ToolBarButton2.Enabled = False
        End If

        ' The lists are cleared before they are refilled, so repeated calls do not add duplicate
        ' entries.
        Combo4.Items.Clear()
        Combo5.Items.Clear()

        Dim uu As Integer

        ' Starts at index 1, so element 0 of each array is never listed. Entries that are blank
        ' after Trim are skipped, but the entry is added in its original, untrimmed form.
        For uu = 1 To UBound([Global].s_eftext)
            If Trim([Global].s_eftext(uu)) = "" Then
            Else
                Combo4.Items.Add([Global].s_eftext(uu))
            End If
        Next uu

        For uu = 1 To UBound([Global].s_aftext)
            If Trim([Global].s_aftext(uu)) = "" Then
            Else
                Combo5.Items.Add([Global].s_aftext(uu))
            End If
        Next uu

        Combo6.Items.Clear()
        ' Unlike Combo4 and Combo5, every entry is added here, including blank ones.
        For uu = 1 To UBound([Global].s_kappe)
            Combo6.Items.Add([Global].s_kappe(uu))
        Next uu

        Combo7.Items.Clear()
        For uu = 1 To UBound([Global].s_sitz)
            ' Mid keeps at most the first 45 characters, so a 60-character seat text appears cut
            ' after character 45, while shorter texts appear whole.
            Combo7.Items.Add(Mid([Global].s_sitz(uu), 1, 45))
        Next uu

        '----------------------------------------------------------------------
        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilMenge_Unicode, GlobalBufferV4.bau.SP_VentilMenge)
        ' Each pair of lines in this group refreshes an SP_ string from its _Unicode twin and
        ' keeps a trimmed copy. Only that copy is tested, so a value made of spaces counts as
        ' empty.
        FensterAnschluss_E_Anschlussart = Trim(GlobalBufferV4.bau.SP_VentilMenge)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilSerie_Unicode, GlobalBufferV4.bau.SP_VentilSerie)
        FensterAnschluss_E_Nennweite = Trim(GlobalBufferV4.bau.SP_VentilSerie)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilHaube_Unicode, GlobalBufferV4.bau.SP_VentilHaube)
        FensterAnschluss_E_ClassFlansch = Trim(GlobalBufferV4.bau.SP_VentilHaube)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilDS_Unicode, GlobalBufferV4.bau.SP_VentilDS)
        FensterAnschluss_E_Flanschausfuehrung = Trim(GlobalBufferV4.bau.SP_VentilDS)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilSKB_Unicode, GlobalBufferV4.bau.SP_VentilSKB)
        FensterAnschluss_A_Anschlussart = Trim(GlobalBufferV4.bau.SP_VentilSKB)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_StellringGewaehlt_Unicode, GlobalBufferV4.bau.SP_StellringGewaehlt)
        FensterAnschluss_A_Nennweite = Trim(GlobalBufferV4.bau.SP_StellringGewaehlt)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Seat_Unicode, GlobalBufferV4.bau.SP_Seat)
        FensterAusfuehrung_Gehaeuse = Trim(GlobalBufferV4.bau.SP_Seat)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Cap_Unicode, GlobalBufferV4.bau.SP_Cap)
        FensterAusfuehrung_Innenteil = Trim(GlobalBufferV4.bau.SP_Cap)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_FlangeE_Unicode, GlobalBufferV4.bau.SP_FlangeE)
        FensterAusfuehrungOben = Trim(GlobalBufferV4.bau.SP_FlangeE)

        '----------------------------------------------------------------------
        If FensterAnschluss_E_Anschlussart = "" Then Text1_0.Text = CStr(GlobalBufferV4.bau.form1_VentilMenge)

        ' Together with the line above, exactly one of two opposite tests runs. A stored SP_ value
        ' is shown untrimmed; otherwise a form1_ or EndAus_ value is used, and the Seat, Cap and
        ' FlangeE fallbacks are trimmed.
        If FensterAnschluss_E_Anschlussart <> "" Then Text1_0.Text = GlobalBufferV4.bau.SP_VentilMenge

        If FensterAnschluss_E_Nennweite = "" Then Text1_1.Text = GlobalBufferV4.bau.form1_VentilSerie

        If FensterAnschluss_E_Nennweite <> "" Then Text1_1.Text = GlobalBufferV4.bau.SP_VentilSerie

        If FensterAnschluss_E_ClassFlansch = "" Then Text1_2.Text = GlobalBufferV4.bau.form1_VentilHaube

        If FensterAnschluss_E_ClassFlansch <> "" Then Text1_2.Text = GlobalBufferV4.bau.SP_VentilHaube

        If FensterAnschluss_E_Flanschausfuehrung = "" Then Text1_3.Text = GlobalBufferV4.bau.form1_VentilDS

        If FensterAnschluss_E_Flanschausfuehrung <> "" Then Text1_3.Text = GlobalBufferV4.bau.SP_VentilDS

        If FensterAnschluss_A_Anschlussart = "" Then Text1_4.Text = GlobalBufferV4.bau.form1_VentilSKB

        If FensterAnschluss_A_Anschlussart <> "" Then Text1_4.Text = GlobalBufferV4.bau.SP_VentilSKB

        If FensterAnschluss_A_Nennweite = "" Then Text1_7.Text = GlobalBufferV4.bau.EndAus_StellringGewaehlt

        If FensterAnschluss_A_Nennweite <> "" Then Text1_7.Text = GlobalBufferV4.bau.SP_StellringGewaehlt

        If FensterAusfuehrung_Gehaeuse = "" Then Text1_8.Text = Trim(GlobalBufferV4.bau.EndAus_Seat)

        If FensterAusfuehrung_Gehaeuse <> "" Then Text1_8.Text = GlobalBufferV4.bau.SP_Seat

        If FensterAusfuehrung_Innenteil = "" Then Text1_9.Text = Trim(GlobalBufferV4.bau.EndAus_Cap)

        If FensterAusfuehrung_Innenteil <> "" Then Text1_9.Text = GlobalBufferV4.bau.SP_Cap


        If FensterAusfuehrungOben = "" Then Text1_10.Text = Trim(GlobalBufferV4.bau.EndAus_FlangeE)

        If FensterAusfuehrungOben <> "" Then Text1_10.Text = GlobalBufferV4.bau.SP_FlangeE

        '----------------------------------------------------------------------
        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_A_inch_Unicode, GlobalBufferV4.bau.SP_Abmasse_A_inch)
        ' From here the scratch locals hold the nine dimension overrides in order: inch A, B, C,
        ' S, lbs, then mm A, B, C, S, kg.
        FensterAnschluss_E_Anschlussart = Trim(GlobalBufferV4.bau.SP_Abmasse_A_inch)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_B_inch_Unicode, GlobalBufferV4.bau.SP_Abmasse_B_inch)
        FensterAnschluss_E_Nennweite = Trim(GlobalBufferV4.bau.SP_Abmasse_B_inch)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_C_inch_Unicode, GlobalBufferV4.bau.SP_Abmasse_C_inch)
        FensterAnschluss_E_ClassFlansch = Trim(GlobalBufferV4.bau.SP_Abmasse_C_inch)


        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_S_inch_Unicode, GlobalBufferV4.bau.SP_Abmasse_S_inch)
        FensterAnschluss_E_Flanschausfuehrung = Trim(GlobalBufferV4.bau.SP_Abmasse_S_inch)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs_Unicode, GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs)
        FensterAnschluss_A_Anschlussart = Trim(GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_A_mm_Unicode, GlobalBufferV4.bau.SP_Abmasse_A_mm)
        FensterAnschluss_A_Nennweite = Trim(GlobalBufferV4.bau.SP_Abmasse_A_mm)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_B_mm_Unicode, GlobalBufferV4.bau.SP_Abmasse_B_mm)
        FensterAnschluss_A_ClassFlansch = Trim(GlobalBufferV4.bau.SP_Abmasse_B_mm)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_C_mm_Unicode, GlobalBufferV4.bau.SP_Abmasse_C_mm)
        FensterAnschluss_A_Flanschausfuehrung = Trim(GlobalBufferV4.bau.SP_Abmasse_C_mm)


        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_S_mm_Unicode, GlobalBufferV4.bau.SP_Abmasse_S_mm)
        FensterAusfuehrung_Haube = Trim(GlobalBufferV4.bau.SP_Abmasse_S_mm)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg_Unicode, GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg)
        FensterAusfuehrung_Gehaeuse = Trim(GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg)

        '----------------------------------------------------------------------
        If FensterAnschluss_E_Anschlussart = "" Then
            ' The inch default is Geometrie_baumass_a_z with leading spaces removed, passed
            ' through UTILITYStringReplace with "." and " ". It becomes "?" when the code is "++"
            ' or "+-".
            FensterMass = LTrim(GlobalBufferV4.bau.Geometrie_baumass_a_z)
            Call Utility.UTILITYStringReplace(".", " ", FensterMass)
            If FensterKontrolleZubehoer = "++" Or FensterKontrolleZubehoer = "+-" Then FensterMass = "?"
            Text2_0.Text = FensterMass
        End If

        If FensterAnschluss_E_Anschlussart <> "" Then Text2_0.Text = GlobalBufferV4.bau.SP_Abmasse_A_inch

        If FensterAnschluss_E_Nennweite = "" Then
            FensterMass = LTrim(GlobalBufferV4.bau.Geometrie_baumass_b_z)
            Call Utility.UTILITYStringReplace(".", " ", FensterMass)
            ' Dimension B is masked on "++" or "-+", i.e. by the second position, whereas A, C and
            ' S are masked by the first.
            If FensterKontrolleZubehoer = "++" Or FensterKontrolleZubehoer = "-+" Then FensterMass = "?"
            Text2_1.Text = FensterMass
        End If

        If FensterAnschluss_E_Nennweite <> "" Then Text2_1.Text = GlobalBufferV4.bau.SP_Abmasse_B_inch

        If FensterAnschluss_E_ClassFlansch = "" Then
            FensterMass = LTrim(GlobalBufferV4.bau.Geometrie_baumass_c_z)
            Call Utility.UTILITYStringReplace(".", " ", FensterMass)
            If FensterKontrolleZubehoer = "++" Or FensterKontrolleZubehoer = "+-" Then FensterMass = "?"
            Text2_2.Text = FensterMass
        End If

        If FensterAnschluss_E_ClassFlansch <> "" Then Text2_2.Text = GlobalBufferV4.bau.SP_Abmasse_C_inch

        If FensterAnschluss_E_Flanschausfuehrung = "" Then
            FensterMass = LTrim(GlobalBufferV4.bau.Geometrie_baumass_s_z)
            Call Utility.UTILITYStringReplace(".", " ", FensterMass)
            If FensterKontrolleZubehoer = "++" Or FensterKontrolleZubehoer = "+-" Then FensterMass = "?"
            Text2_3.Text = FensterMass
        End If

        If FensterAnschluss_E_Flanschausfuehrung <> "" Then Text2_3.Text = GlobalBufferV4.bau.SP_Abmasse_S_inch

        If FensterAnschluss_A_Anschlussart = "" Then
            ' "####.0" rounds to one decimal and drops a leading zero, e.g. 1234.56 gives "1234.6"
            ' and 0.4 gives ".4". InStr masks the weight whenever either position holds "+".
            FensterMass = Format(GlobalBufferV4.bau.Geometrie_masse_lbs, "####.0")
            If InStr(FensterKontrolleZubehoer, "+") > 0 Then FensterMass = "?"
            Text2_4.Text = FensterMass
        End If

        If FensterAnschluss_A_Anschlussart <> "" Then Text2_4.Text = GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs

        '--------------------------------	Beispiel ---------------------------------
        If FensterAnschluss_A_Nennweite = "" Then
            ' "####.00" always prints two decimals, e.g. 12.3 gives "12.30" and 0.75 gives ".75".
            ' The mm fields use the same masking rules as their inch counterparts.
            FensterMass = Format(GlobalBufferV4.bau.Geometrie_baumass_a_m, "####.00")
            If FensterKontrolleZubehoer = "++" Or FensterKontrolleZubehoer = "+-" Then FensterMass = "?"
            Text2_5.Text = FensterMass
        End If

        If FensterAnschluss_A_Nennweite <> "" Then Text2_5.Text = GlobalBufferV4.bau.SP_Abmasse_A_mm

        '--------------------------------	Beispiel ---------------------------------
        If FensterAnschluss_A_ClassFlansch = "" Then
            FensterMass = Format(GlobalBufferV4.bau.Geometrie_baumass_b_m, "####.00")
            If FensterKontrolleZubehoer = "++" Or FensterKontrolleZubehoer = "-+" Then FensterMass = "?"
            Text2_6.Text = FensterMass
        End If

        If FensterAnschluss_A_ClassFlansch <> "" Then Text2_6.Text = GlobalBufferV4.bau.SP_Abmasse_B_mm

        '--------------------------------	Beispiel ---------------------------------
        If FensterAnschluss_A_Flanschausfuehrung = "" Then
            FensterMass = Format(GlobalBufferV4.bau.Geometrie_baumass_c_m, "####.00")
            If FensterKontrolleZubehoer = "++" Or FensterKontrolleZubehoer = "+-" Then FensterMass = "?"
            Text2_7.Text = FensterMass
        End If

        If FensterAnschluss_A_Flanschausfuehrung <> "" Then Text2_7.Text = GlobalBufferV4.bau.SP_Abmasse_C_mm

        '--------------------------------	Beispiel ---------------------------------
        If FensterAusfuehrung_Haube = "" Then
            FensterMass = Format(GlobalBufferV4.bau.Geometrie_baumass_s_m, "####.00")
            If FensterKontrolleZubehoer = "++" Or FensterKontrolleZubehoer = "+-" Then FensterMass = "?"
            Text2_8.Text = FensterMass
        End If

        If FensterAusfuehrung_Haube <> "" Then Text2_8.Text = GlobalBufferV4.bau.SP_Abmasse_S_mm

        If FensterAusfuehrung_Gehaeuse = "" Then
            ' Same one-decimal rule and any-"+" masking as the lbs weight, e.g. 58.25 formatted to
            ' one decimal.
            FensterMass = Format(GlobalBufferV4.bau.Geometrie_masse_kg, "####.0")
            If InStr(FensterKontrolleZubehoer, "+") > 0 Then FensterMass = "?"
            Text2_9.Text = FensterMass
        End If

        If FensterAusfuehrung_Gehaeuse <> "" Then Text2_9.Text = GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg

        '----------------------------------------------------------------------
        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart_Unicode, GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart)
        FensterAnschluss_E_Anschlussart = Trim(GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Nennweite_Unicode, GlobalBufferV4.bau.SP_Anschluss_E_Nennweite)
        FensterAnschluss_E_Nennweite = Trim(GlobalBufferV4.bau.SP_Anschluss_E_Nennweite)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Class_Unicode, GlobalBufferV4.bau.SP_Anschluss_E_Class)
        FensterAnschluss_E_ClassFlansch = Trim(GlobalBufferV4.bau.SP_Anschluss_E_Class)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung_Unicode, GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung)
        FensterAnschluss_E_Flanschausfuehrung = Trim(GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart_Unicode, GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart)
        FensterAnschluss_A_Anschlussart = Trim(GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart)
        '--------------------------------------
        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Nennweite_Unicode, GlobalBufferV4.bau.SP_Anschluss_A_Nennweite)
        FensterAnschluss_A_Nennweite = Trim(GlobalBufferV4.bau.SP_Anschluss_A_Nennweite)
        '--------------------------------------
        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Class_Unicode, GlobalBufferV4.bau.SP_Anschluss_A_Class)
        FensterAnschluss_A_ClassFlansch = Trim(GlobalBufferV4.bau.SP_Anschluss_A_Class)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung_Unicode, GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung)
        FensterAnschluss_A_Flanschausfuehrung = Trim(GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung)


        '--------------------------------	E_Anschluss ---------------------------------
        If FensterAnschluss_E_Anschlussart = "" Then
            ' The E connection default is text 49 and switches to text 50 for "++" or "+-". "-+",
            ' "--" or any other code leaves text 49.
            FensterMass = DRUCKDIALOG(49)
            If FensterKontrolleZubehoer = "++" Then FensterMass = DRUCKDIALOG(50)
            If FensterKontrolleZubehoer = "+-" Then FensterMass = DRUCKDIALOG(50)
            If FensterKontrolleZubehoer = "-+" Then FensterMass = DRUCKDIALOG(49)
            Text3_0.Text = FensterMass
        End If

        If FensterAnschluss_E_Anschlussart <> "" Then Text3_0.Text = GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart

        '--------------------------------	A_Anschluss ---------------------------------
        If FensterAnschluss_A_Anschlussart = "" Then
            ' Mirror of the E side: "++" or "-+" gives text 50, while "+-" and any other code give
            ' text 49.
            FensterMass_Austritt = DRUCKDIALOG(49)
            If FensterKontrolleZubehoer = "++" Then FensterMass_Austritt = DRUCKDIALOG(50)
            If FensterKontrolleZubehoer = "+-" Then FensterMass_Austritt = DRUCKDIALOG(49)
            If FensterKontrolleZubehoer = "-+" Then FensterMass_Austritt = DRUCKDIALOG(50)
            Text3_4.Text = FensterMass_Austritt
        End If

        If FensterAnschluss_A_Anschlussart <> "" Then Text3_4.Text = GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart

        '--------------------------------	E_Nennweite ---------------------------------
        If FensterAnschluss_E_Nennweite = "" Then
            ' The nominal-width defaults come straight from the Geometrie values, passed through
            ' the same "." and " " replacement, with no accessory masking.
            FensterMass = GlobalBufferV4.bau.Geometrie_dn_eintritt_z
            Call Utility.UTILITYStringReplace(".", " ", FensterMass)
            Text3_1.Text = FensterMass
        End If

        If FensterAnschluss_E_Nennweite <> "" Then Text3_1.Text = GlobalBufferV4.bau.SP_Anschluss_E_Nennweite

        '--------------------------------	A_Nennweite ---------------------------------
        If FensterAnschluss_A_Nennweite = "" Then
            FensterMass = GlobalBufferV4.bau.Geometrie_dn_austritt_z
            Call Utility.UTILITYStringReplace(".", " ", FensterMass)
            Text3_5.Text = FensterMass
        End If

        If FensterAnschluss_A_Nennweite <> "" Then Text3_5.Text = GlobalBufferV4.bau.SP_Anschluss_A_Nennweite

        '--------------------------------	E_Class ---------------------------------
        If FensterAnschluss_E_ClassFlansch = "" Then
            ' Aufbereiten_Class writes both locals, overwriting the A connection text left in
            ' FensterMass_Austritt. That text was already shown in Text3_4, so it is not lost.
            Call Aufbereiten_Class(FensterMass, FensterMass_Austritt)
            Text3_2.Text = FensterMass
        End If

        If FensterAnschluss_E_ClassFlansch <> "" Then Text3_2.Text = GlobalBufferV4.bau.SP_Anschluss_E_Class

        '--------------------------------	A_Class ---------------------------------
        If FensterAnschluss_A_ClassFlansch = "" Then
            ' Called again because the E-class block above may have been skipped; only the A-side
            ' result is used here.
            Call Aufbereiten_Class(FensterMass, FensterMass_Austritt)
            Text3_6.Text = FensterMass_Austritt
        End If

        If FensterAnschluss_A_ClassFlansch <> "" Then Text3_6.Text = GlobalBufferV4.bau.SP_Anschluss_A_Class

        '--------------------------------	E_Flanschausfuehrung ---------------------------------
        If FensterAnschluss_E_Flanschausfuehrung = "" Then

            ' Receives the two locals as left by the class step. Afterwards a "+" in the first
            ' position replaces the inlet flange text with "-".
            Call Aufbereiten_S_WahlFlansch(FensterMass, FensterMass_Austritt)

            If FensterKontrolleZubehoer = "++" Then FensterMass = "-"
            If FensterKontrolleZubehoer = "+-" Then FensterMass = "-"
            Combo4.Text = FensterMass

        End If

        If FensterAnschluss_E_Flanschausfuehrung <> "" Then Combo4.Text = GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung

        '--------------------------------	A_Flanschausfuehrung ---------------------------------
        If FensterAnschluss_A_Flanschausfuehrung = "" Then
            ' Runs the flange selection again for the outlet. Here the second position ("++" or
            ' "-+") turns the outlet text into "-".
            Call Aufbereiten_S_WahlFlansch(FensterMass, FensterMass_Austritt)

            If FensterKontrolleZubehoer = "++" Then FensterMass_Austritt = "-"
            If FensterKontrolleZubehoer = "-+" Then FensterMass_Austritt = "-"

            Combo5.Text = FensterMass_Austritt
        End If
        '--------------------------------	A_Flanschausfuehrung ---------------------------------
        If FensterAnschluss_A_Flanschausfuehrung <> "" Then Combo5.Text = GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung

        '----------------------------------------------------------------------
        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_SKB_Unicode, GlobalBufferV4.bau.SP_Konstruktion_SKB)
        ' The construction group reuses the same locals for SKB, bellows, cap and seat overrides.
        FensterAnschluss_E_Anschlussart = Trim(GlobalBufferV4.bau.SP_Konstruktion_SKB)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg_Unicode, GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg)
        FensterAnschluss_E_Nennweite = Trim(GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Kappe_Unicode, GlobalBufferV4.bau.SP_Konstruktion_Kappe)
        FensterAnschluss_E_ClassFlansch = Trim(GlobalBufferV4.bau.SP_Konstruktion_Kappe)

        Call Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Sitz_Unicode, GlobalBufferV4.bau.SP_Konstruktion_Sitz)
        FensterAnschluss_E_Flanschausfuehrung = Trim(GlobalBufferV4.bau.SP_Konstruktion_Sitz)

        If FensterAnschluss_E_Anschlussart = "" Then Text4_0.Text = GlobalBufferV4.bau.form1_VentilSKB

        If FensterAnschluss_E_Anschlussart <> "" Then Text4_0.Text = GlobalBufferV4.bau.SP_Konstruktion_SKB

        If FensterAnschluss_E_Nennweite = "" Then
            ' Cleared first so that any form1_VentilHaube other than "O", "C" or "B" shows an
            ' empty bellows text. For example, "B" gives text 41, while "O" and "C" give text 42.
            FensterMass = ""
            If (GlobalBufferV4.bau.form1_VentilHaube = "O") Then FensterMass = DRUCKDIALOG(42)
            If (GlobalBufferV4.bau.form1_VentilHaube = "C") Then FensterMass = DRUCKDIALOG(42)
            If (GlobalBufferV4.bau.form1_VentilHaube = "B") Then FensterMass = DRUCKDIALOG(41)
            Text4_1.Text = FensterMass
        End If

        If FensterAnschluss_E_Nennweite <> "" Then Text4_1.Text = GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg

        If FensterAnschluss_E_ClassFlansch = "" Then
            ' FensterMass is passed exactly as earlier steps left it, and Combo6 shows whatever it
            ' holds afterwards.
            Call Aufbereiten_S_WahlKappe(FensterMass)
            Combo6.Text = FensterMass
        End If

        If FensterAnschluss_E_ClassFlansch <> "" Then Combo6.Text = GlobalBufferV4.bau.SP_Konstruktion_Kappe

        If FensterAnschluss_E_Flanschausfuehrung = "" Then
            Call Aufbereiten_S_WahlSitz(FensterMass)
            Combo7.Text = FensterMass
        End If

        If FensterAnschluss_E_Flanschausfuehrung <> "" Then Combo7.Text = GlobalBufferV4.bau.SP_Konstruktion_Sitz

        ' Reached only when every step above completed.
        Utility.Utility_ErrPos = "99:FormMitWertenBelegen"

        Return ergebnis

    End Function

    ''' <summary>
    ''' Every call sets Global_FormModify to -1. The special-valve data is blanked only when Woher
    ''' names ToolBarButton2; aktion is normalised but not otherwise read.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "",
                         Optional ByVal aktion As String = "")

        '***********************************************************************************************
        '* Name: ErgebnisClear
        '*
        '* Parameter   : woher: Aufruf von wo
        '*             : aktion
        '* Beschreibung: Formular: Allgemein: Clear
        '*
        '* Aufruf:       lokal
        '*
        '* Datum: 09.03.2010
        '* Update: 10.04.2014
        '***********************************************************************************************
        Utility.Utility_ErrPos = "01:ErgebnisClear"

        ' After ToUpper the test below ignores case, so "ToolBarButton2" matches. There is no
        ' Trim, so surrounding spaces prevent a match. Woher must not be Nothing, or ToUpper
        ' throws.
        Woher = Woher.ToUpper
        aktion = aktion.ToUpper

        Utility.Utility_ErrPos = "02:ErgebnisClear"
        Global_FormModify = -1
        Utility.Utility_ErrPos = "03:ErgebnisClear"

        ' BauBlank receives the fixed section name "SPEZIALVENTIL".
        If Woher = "TOOLBARBUTTON2" Then

            Call BauBlank("SPEZIALVENTIL")

        End If
    End Sub

    ''' <summary>
    ''' Builds "&lt;class number&gt; &lt;text 51&gt;" for the inlet from Geometrie_iclass_e and for
    ''' the outlet from Geometrie_iclass_a, returning both through the ByRef parameters.
    ''' </summary>
    Private Sub Aufbereiten_Class(ByRef RueckgabeE As String, ByRef RueckgabeA As String)
        '--------------------------------------------------------------------------------------------------
        '* Name        : Aufbereiten_Class
        '* Parameter   : Rueckgabe_E: Eingangs-Klasse 
        '*             : Rueckgabe_A: Ausgangs-Klasse 
        '* Datum: 21.09.2005
        ' Update: 14.07.2014
        '--------------------------------------------------------------------------------------------------
        Dim ik_class As Single
        Dim NewKlasse As String

        Dim [Class] As String

        ' The class text is fetched once and appended on both sides.
        [Class] = DRUCKDIALOG(51)

        ik_class = GlobalBufferV4.bau.Geometrie_iclass_e

        ' "#####" rounds to a whole number with no decimals, e.g. 300 gives "300" and 150.6 gives
        ' "151". A zero value formats as an empty string, so the result is just " " followed by
        ' the class text.
        NewKlasse = Format(ik_class, "#####")

        NewKlasse = Trim(NewKlasse) + " " + [Class]

        RueckgabeE = NewKlasse

        ik_class = GlobalBufferV4.bau.Geometrie_iclass_a
        NewKlasse = Format(ik_class, "#####")
        NewKlasse = Trim(NewKlasse) + " " + [Class]

        RueckgabeA = NewKlasse

    End Sub

    ''' <summary>
    ''' Returns at once while NichtAusfuehren is True, leaving the enable state and
    ''' Global_FormModify untouched.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As Object,
                ByVal e As System.EventArgs) _
            Handles Check1.CheckedChanged

        Utility.Utility_ErrPos = "01:Check1_CheckedChanged"

        If NichtAusfuehren Then
            Exit Sub
        End If

        '----------------------------------------------------------------------
        If Check1.Checked Then
            ' Same enable mirroring as in FormMitWertenBelegen. ErgebnisClear then runs with no
            ' arguments, so it only sets Global_FormModify and never reaches BauBlank.
            GroupBox1.Enabled = True
            ToolBarButton2.Enabled = True
        Else
            GroupBox1.Enabled = False
            ToolBarButton2.Enabled = False
        End If
        '----------------------------------------------------------------------

        Call ErgebnisClear()

    End Sub

End Class
