Option Strict Off
Option Explicit On
Partial Public Class vdaten1
	Inherits System.Windows.Forms.Form

#Region "Vom Windows Form-Designer generierter Code "

#End Region

	''' <summary>
	''' Fills the locked specification form from bau. If the final design was not accepted, it first
	''' recomputes a proposal. Always returns True.
	''' </summary>
	Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
		'*********************************************************************
		' Teil von : Private Function FormMitWertenBelegen(ByVal woher As String) as boolean
		'
		' aus P0100Menu
		' Aufgabe ::: Ventil auslegen ** VSE **
		'*********************************************************************
		
        Dim vText As String = ""
		Dim vWert As Single
		Dim etempLetzte As String = ""
		
		' Records progress for error reporting; "99" marks that the end was reached.
		Utility_ErrPos = "01:FormMitWertenBelegen"
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		FormMitWertenBelegen = True
		woher = Trim(woher.ToUpper)
		RTB1.Clear()
        ' The box is writable only while the bitmap and text are inserted; it is locked again at
        ' the end.
        RTB1.ReadOnly = False
		SpezialVentilStringsAufbereiten()

		'Initialisierung
		efelder1(0) = "A-          -          -  -  "
		efelder1(1) = "A-          -          -  -  "
		efelder1(2) = "A-          -          -  -  "
		efelder1(3) = "A-          -          -  -  "
		efelder1(4) = "A-          -          -  -  "
		efelder1(5) = "A-          -          -  -  "
		efelder1(6) = "A-          -          -  -  "
		efelder1(7) = "A-          -          -  -  "
		efelder1(8) = "A-          -          -  -  "
		efelder1(9) = "A-          -          -  -  "
		efelder1(10) = "A-          -          -  -  "
		efelder1(11) = "A-          -          -  -  "
		
		efelder2(0) = "A-          -          -  -  "
		efelder2(1) = "A-          -          -  -  "
		efelder2(2) = "A-          -          -  -  "
		efelder2(3) = "A-          -          -  -  "
		efelder2(4) = "A-          -          -  -  "
		efelder2(5) = "A-          -          -  -  "
		efelder2(6) = "A-          -          -  -  "
		efelder2(7) = "A-          -          -  -  "

		erlaubt1(0) = "" 'Text1_0
		erlaubt1(1) = "" 'Text1_1
		erlaubt1(2) = "" 'Text1_2
		erlaubt1(3) = "" 'Text1_3
		erlaubt1(4) = "" 'Text1_4
		erlaubt1(5) = "" 'Text1_5
		erlaubt1(6) = "" 'Text1_6
		erlaubt1(7) = "" 'Text1_7
		erlaubt1(8) = "" 'Text1_8
		erlaubt1(9) = "" 'Text1_9
		erlaubt1(10) = "" 'Text1_10
		erlaubt1(11) = "" 'Text1_11
		
		erlaubt2(0) = "" 'List2_0
		erlaubt2(1) = "" 'List2_1
		erlaubt2(2) = "" 'List2_2
		erlaubt2(3) = "" 'List2_3
		erlaubt2(4) = "" 'List2_4
		erlaubt2(5) = "" 'List2_5
		erlaubt2(6) = "" 'List2_6
		erlaubt2(7) = "" 'List2_7
		
		'Benötigte Felder schwarz einfärben
		If bau.form1_VentilHaube = "0" Then
			' Enabled fields are the required ones. Bonnet "0" needs the E and A couplings but no
			' adjusting ring. Every other bonnet needs the adjusting ring and no couplings.
			Text1_2.Enabled = True 'Ventilkörper
			Text1_3.Enabled = True 'Ventilhaube (VSE)
			Text1_4.Enabled = False 'Stellring
			Text1_5.Enabled = True 'Stockscheibe
			Text1_6.Enabled = False 'Edelstahlbalg
			Text1_7.Enabled = True 'Feder
			Text1_8.Enabled = True 'E-Kupplung
			Text1_9.Enabled = False 'E-Gewinde
			Text1_10.Enabled = True 'A-Kupplung
			Text1_11.Enabled = False 'A-Gewinde
		Else
			Text1_2.Enabled = True 'Ventilkörper
			Text1_3.Enabled = True 'Ventilhaube (VSE)
			Text1_4.Enabled = True 'Stellring
			Text1_5.Enabled = True 'Stockscheibe
			Text1_6.Enabled = False 'Edelstahlbalg
			Text1_7.Enabled = True 'Feder
			Text1_8.Enabled = False 'E-Kupplung
			Text1_9.Enabled = False 'E-Gewinde
			Text1_10.Enabled = False 'A-Kupplung
			Text1_11.Enabled = False 'A-Gewinde
			
			' Soll zwischen EDELSTAHLMEMBRANE und FEDER auswaehlen
			If bau.form1_VentilHaube = "4" Then
				Text1_7.Enabled = False 'Feder
			End If
			
			If bau.form1_VentilHaube = "5" Then
				Text1_6.Enabled = True 'Edelstahlbalg
			End If
		End If
		
		LabelStueckzahl.Text = CStr(bau.form1_VentilMenge) & " " & MDIALOG(39, 2)
		LabelSerie.Text = bau.form1_VentilSerie
		LabelHaube.Text = bau.form1_VentilHaube
		LabelDNE.Text = bau.form1_VentilDNE
		LabelSKB.Text = bau.form1_VentilSKB
		LabelDNA.Text = bau.form1_VentilDNA
		
		'Kontrolle ob bei AUFSCHWEISSENDE - Zubehoer eingegeben wurde
		'Wenn Ja, dann Kontrolle ob durch + Zeichen und Nummer eingerückt zubehör am ende angekängt wurde.
		'Wenn Ja DS-Nummer nicht anzeigen (weil zu gross für Label)
		Dim vKZ As String = ""
		
		' vKZ is filled by reference. A "+" means accessories were appended, so the DS number is
		' too long for the label and "..." is shown instead.
		Call Kontrolle_VSE_ZubehoerAufSchweissende(vKZ)
		
		If InStr(vKZ, "+") > 0 Then
			LabelDS.Text = "..."
		Else
			LabelDS.Text = bau.form1_VentilDS
		End If
		
		'ToolTip für Baureihe (aber nur Interne Ventilserie)
		etempLetzte = MDIALOG(39, 18) & bau.form1_VentilSerieIntern
		ToolTip1.SetToolTip(LabelSerie, etempLetzte)
		
		'ToolTip für Stringring
		etempLetzte = MDIALOG(39, 19)
		ToolTip1.SetToolTip(LabelStellring, etempLetzte)
		
		'Felder für Spezialventile
		ToolBarButton4.Visible = False
		TextDS.Visible = False
		' -1 shows the DS entry field. Otherwise SP_VentilPN is cleared, so TextDS always mirrors
		' LabelDS.
		If bau.form2_BereichSpezial = -1 Then
			TextDS.Visible = True
		Else
			bau.SP_VentilPN = ""
		End If
		' This must run after LabelDS is set: when SP_VentilPN is empty, TextDS copies the label,
		' including "..." when accessories were appended.
		If Trim(bau.SP_VentilPN) = "" Then
			TextDS.Text = LabelDS.Text
		Else
			TextDS.Text = bau.SP_VentilPN
		End If


        ' Only these four status values set an icon; any other status leaves the previous image.
        ' Image.FromFile throws FileNotFoundException if a bitmap is missing.
        If bau.form1_VentilStatus = "ERROR" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "NO.BMP")
        ElseIf bau.form1_VentilStatus = "OK" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "OK.BMP")
        ElseIf bau.form1_VentilStatus = "OK1" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "OK1.BMP")
        ElseIf bau.form1_VentilStatus = "WARNUNG" Then
            Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "WARN.BMP")
        End If
		
		'ToolTip für Haube
		vText = bau.form1_VentilHaube
		
		' At most one branch applies, since each replaces vText with the longer text. Bonnet "3"
		' or an unknown code leaves just the bare code as tooltip.
		If vText = "0" Then
			vText = MDIALOG(39, 12) & vText & MDIALOG(8, 166) 'Haubenlos
		End If
		
		If vText = "1" Then
			vText = MDIALOG(39, 12) & vText & MDIALOG(8, 167) 'Flachdichtung
		End If
		
		If vText = "2" Then
			vText = MDIALOG(39, 12) & vText & MDIALOG(8, 168) 'Membran
		End If
		
		If vText = "4" Then
			vText = MDIALOG(39, 12) & vText & MDIALOG(8, 169) 'Metallbalg
		End If
		
		If vText = "5" Then
			vText = MDIALOG(39, 12) & vText & MDIALOG(8, 170) 'Edelstahlmembran
		End If
		
		ToolTip1.SetToolTip(LabelHaube, vText)
		
		'Anzeige der Baureihe bei hublosen Ventilen
		vText = bau.form1_VentilHaube
		
		' Bonnet "0" has no series, so the label is emptied and hidden.
		If vText = "0" Then
			LabelBaureihe.Text = ""
			LabelBaureihe.Visible = False
		Else
			LabelBaureihe.Text = bau.form1_VentilBaureihe
			LabelBaureihe.Visible = True
		End If
		
		'ToolTip für DS- Nummer
		etempLetzte = MDIALOG(39, 17)
		ToolTip1.SetToolTip(LabelDS, etempLetzte)
		ToolTip1.SetToolTip(TextDS, etempLetzte)
		
		'ToolTip für SKB- Nummer
		etempLetzte = MDIALOG(39, 9) & bau.form1_VentilSKB & " , "
		etempLetzte = etempLetzte & MDIALOG(39, 13)
		ToolTip1.SetToolTip(LabelSKB, etempLetzte)
		
		'*************************************
		' Fixes Bild = INFO.BMP laden
		'*************************************
        UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
		
		'Anzeige des gesperrten Formulars
		RTB1.SelectionColor = System.Drawing.Color.Black
		RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
		RTB1.SelectedText = MDIALOG(39, 22) 'Verbotene Daten
		RTB1.SelectedText = vbCr
		RTB1.Refresh()

		
		'*********************
		' Berechnung vollstaendige Spezifikationsdaten **NEU**
		'*********************
        VSEMakeDatenbelegen(Utility_Sprache)

        ' With Option Strict Off, True compares as -1, so accepted means -1 and not accepted means
        ' 0. Any other value runs neither of the two blocks.
        If bau.form1_iEndauslegung_OK = True Then
            'Anzeige der Ventildaten die der Kunde selbst im BABSY eingegeben hat.
            '******************************************
            ' Stellring
            '******************************************
            LabelStellring.Text = bau.EndAus_StellringGewaehlt
            ' "R" selects the regulating option and "E" the limit switch. Other values leave both
            ' options as they were.
            If bau.EndAus_StellringGewaehlt = "R" Then
                option1_0.Checked = True
            ElseIf bau.EndAus_StellringGewaehlt = "E" Then
                option1_1.Checked = True
            End If
            ' The ring options stay selectable only when the stored ring is "*". Any fixed value
            ' locks both.
            If bau.EndAus_Stellring <> "*" Then
                option1_0.Enabled = False
                option1_1.Enabled = False
            End If
        End If

        If bau.form1_iEndauslegung_OK = 0 Then
            'VSEDaten-Endauslegung wurde nicht akzeptiert
            '********************************************************************************
            'Die errechnete Endauslegung inkl. der dazugehörige Spezifikationsdaten wird als Vorschlag angezeigt
            '********************************************************************************
            'Es werden die Spezifikationsdaten lediglich als Vorschlag angezeigt.
            'Der Kunde kann diese Endauslegung akzeptieren oder nicht! Abhängig davon wird in
            'der Menütabelle entweder ein Hubblock gesucht oder aber der/die Spezifischen Sitz-Kappen-
            'E-flanische-Zubehör-Mat_Code korrigiert. bau.form1_iEndauslegung_OK = -1 oder 0 ist dann wichtig.
            '********************************************************************************

            'Spezialdaten abspeichern
            bau.EndAus_MatCode = bau.form1_VentilMatCode

            'Sitzbelegen etc. wenn keine Endauslegung statt gefunden hat
            bau.EndAus_Seat = ""
            bau.EndAus_Cap = ""
            bau.EndAus_FlangeE = ""

            'Einheit für Überdruck berechnen
            If bau.form2_u_pansprech = 2 Or bau.form2_u_pansprech = 4 Or
               bau.form2_u_pansprech = 6 Or bau.form2_u_pansprech = 14 Or
               bau.form2_u_pansprech = 16 Then


                'Druckunterschied muss vorher berechnet werden:
                '---------------------------------------------
                UNITGruppe = 1
                If bau.form2_u_pansprech = 2 Then UNITEinheit = 2
                If bau.form2_u_pansprech = 4 Then UNITEinheit = 4
                If bau.form2_u_pansprech = 6 Then UNITEinheit = 6
                If bau.form2_u_pansprech = 14 Then UNITEinheit = 14
                If bau.form2_u_pansprech = 16 Then UNITEinheit = 16

                If bau.AusgabeUnit(UNITGruppe) = 2 Then UNITEinheitNeu = 1
                If bau.AusgabeUnit(UNITGruppe) = 4 Then UNITEinheitNeu = 3
                If bau.AusgabeUnit(UNITGruppe) = 6 Then UNITEinheitNeu = 5
                If bau.AusgabeUnit(UNITGruppe) = 14 Then UNITEinheitNeu = 13
                If bau.AusgabeUnit(UNITGruppe) = 16 Then UNITEinheitNeu = 15

                UNITWert = bau.form2_pansprech
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu,
                                          UNITGruppe, UNITEinheit,
                                          UNITErgebnis)
                ' Rounded to 4 decimals before it becomes the differential pressure.
                UNITErgebnis = CSng(System.Math.Round(UNITErgebnis, 4))

                UNITWert1 = bau.form2_pgegen_kon
                UNITRcode = UnitUmrechnen(UNITWert1, UNITEinheitNeu,
                                          UNITGruppe, UNITEinheit,
                                          vWert)

                'No Data = gleich als keinen GEgendruck  =0 siehe 3e+33
                If vWert = MDEF Then vWert = 0
                vWert = CSng(System.Math.Round(vWert, 4))
            Else
                ' Units other than the five listed are used unconverted.
                UNITErgebnis = bau.form2_pansprech
                vWert = bau.form2_pgegen_kon
            End If


            ' For bonnet "5" the cold differential pressure is the set pressure alone and
            ' backpressure is ignored. For the other bonnets it is set pressure minus
            ' backpressure, e.g. 10 − 2 = 8. A copy is kept in the _save field.
            If bau.form1_VentilHaube = "5" Then
                bau.form2_cold_diffUeberdruck = UNITErgebnis
                bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
            Else
                vWert = vWert
                'No Data = gleich als keinen GEgendruck  =0 siehe 3e+33
                If vWert = MDEF Then vWert = 0
                bau.form2_cold_diffUeberdruck = UNITErgebnis - vWert
                bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
            End If

            'Stellring Regulierend oder Endschalter
            bau.EndAus_Stellring = bau.form1_VentilStellring
            ' "*" is the only free choice, preset to limit switch "E" with both options left
            ' enabled. "E" is forced and locks both options. Any other value leaves
            ' EndAus_StellringGewaehlt as it was.
            If bau.EndAus_Stellring = "*" Then
                bau.EndAus_StellringGewaehlt = "E"
                option1_1.Checked = True 'Immer Endschalter voreingestellt
            ElseIf bau.EndAus_Stellring = "E" Then
                bau.EndAus_StellringGewaehlt = "E"
                option1_1.Checked = True
                option1_0.Enabled = False
                option1_1.Enabled = False
            End If
            LabelStellring.Text = bau.EndAus_StellringGewaehlt

            'Wichtige Variable auf Anfang
            bau.form1_iHubblock_OK = 0
			bau.form27_qmerfblock = 3.0E+33
			bau.form27_qverfblock = 3.0E+33
			bau.form27_HubblockInMM = 3.0E+33
            Call VSE_Berechnen2()

        End If

        '******************************************
        ' Skb-Ventilquerschnitt anzeigen (of = open Flow)
        '******************************************
        UNITra = "" 'Anzeige des Feldes leeren
		' Cross-section is converted from mm² to cm² for display: 1 cm² = 100 mm², e.g. 314.16 mm²
		' shows as 3.1416 cm².
		UNITWert = bau.form9_vorh_querschnitt
		UNITGruppe = 4 'Querschnitt
		UNITEinheit = 1 'mm2
		UNITEinheitNeu = 3 'cm2
		UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu,
								  UNITGruppe, UNITEinheit,
								  UNITErgebnis)
		UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu,
									UNITErgebnis, Utility_sdecimal,
									UNITra, 0)
		Call UnitBestimmenText(Utility_Sprache, UNITGruppe,
							   UNITEinheitNeu, UNITText)

		'ToolTip für SKB- Nummer
		etempLetzte = MDIALOG(39, 9) & bau.form1_VentilSKB & " , "
		etempLetzte = etempLetzte & MDIALOG(39, 13) & UNITra & " " & UNITText
		ToolTip1.SetToolTip(LabelSKB, etempLetzte)

		LabelMatCode.Text = bau.EndAus_MatCode 'Anzeige von der Neuen Mat_Code auf Label
		LabelMatCodeM.Text = bau.EndAus_vse_mat_code 'Anzeige von der Neuen Mat_Code auf Label
		
		'Achtung Label_MatCode mit Tooltip, wenn eingegebener Code von akzeptierten Code sich unterscheiden 
		'Hier müssen beide -wegen Leerzeichen- getrinmt werden
		Dim neu As String = ""
		Dim alt As String = ""
		' Both codes are trimmed before comparing, so padding alone never marks a difference. A
		' real difference turns the label red and puts the new code in its tooltip.
		neu = Trim(bau.EndAus_MatCode)
		alt = Trim(bau.form1_VentilMatCode)
		
		If neu <> alt Then  'Anzeige von Code-Unterschiede orientiert auf bau.form1_ventilmatcode
            LabelMatCode.ForeColor = System.Drawing.Color.Red
            ToolTip1.SetToolTip(LabelMatCode, MDIALOG(39, 11) & neu)
        Else
            LabelMatCode.ForeColor = System.Drawing.Color.Black
            ' vbNullString removes the tooltip when the codes match.
            ToolTip1.SetToolTip(LabelMatCode, vbNullString)
        End If

        'MatCodeEingabeUnveraendert? Wenn ja kein Update möglich
        If bau.EndAus_MatcodeEingabe = True Then
            Check2.Checked = True
            List2_0.Enabled = False
            LabelMatCode.Visible = False
            LabelMatCodeM.Visible = True
            'nicht Focusfähig
            List2_0.DrawMode() = System.Windows.Forms.DrawMode.Normal
        Else
            Check2.Checked = False
            List2_0.Enabled = True
            LabelMatCode.Visible = True
            LabelMatCodeM.Visible = False
            'Focusfähig
            List2_0.DrawMode() = System.Windows.Forms.DrawMode.OwnerDrawFixed
        End If


        'Mark in Feld ausgeben, falls Endauslegungswert tatsächlich zutreffen.
        '====================================================================
        If bau.EndAus_MatcodeMark = True Then
			LabelMatcodeMark.Text = "X"
			Check1.Checked = True
		Else
			LabelMatcodeMark.Text = ""
			Check1.Checked = False
		End If

        'Anzeige von Sitz-/Kappen/ E-Flanschen -Zubehoer mit Mat_Code des neuen SKB- Typen.
        Call sitz_belegen()
        Call kappe_belegen()
        Call eflansch_belegen()
        Call zube_belegen()
        Call mat_belegen()

        '************************************************
        ' Blowdown krefeld berechnen und anzeigen
        '************************************************
        Call VSEBlowdown("R")
        ' EndAus_blowdown is overwritten by each VSEBlowdown call, so it is read right after the
        ' "R" call and again after the "E" call. The no-data value prints as "?".
        etempLetzte = MDIALOG(39, 5) 'Blowdown ="XX %"
        If Not bau.EndAus_blowdown = MDEF Then
			UTILITYStringReplace("XX", CStr(bau.EndAus_blowdown), etempLetzte)
		Else
			UTILITYStringReplace("XX", "?", etempLetzte)
		End If


		option1_0.Text = option1_0.Text & " , " & etempLetzte
		Call VSEBlowdown("E")
		etempLetzte = MDIALOG(39, 6) 'Blowdown ="XX %"
		If Not bau.EndAus_blowdown = MDEF Then
			UTILITYStringReplace("XX", CStr(bau.EndAus_blowdown), etempLetzte)
		Else
			UTILITYStringReplace("XX", "?", etempLetzte)
		End If


		option1_1.Text = option1_1.Text & " , " & etempLetzte
		
		'****************************************************
		' Werte aller Felder anzeigen (Mat_Code der Eingabe),
		' um Anzeige von ** und == zu sehen etc.
		'****************************************************
		'Von Unicode- auf Ansi-Sprache umwandeln
		'**************************************************
		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_code_Unicode, bau.EndAus_vse_mat_code)
		Text1_0.Text = Trim(bau.EndAus_vse_mat_code)

		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_code_text_Unicode, bau.EndAus_vse_mat_code_text)
		Text1_1.Text = Trim(bau.EndAus_vse_mat_code_text)
		
		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_body_Unicode, bau.EndAus_vse_mat_body)
		Text1_2.Text = Trim(bau.EndAus_vse_mat_body)
		
		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_bonnet_Unicode, bau.EndAus_vse_mat_bonnet)
		Text1_3.Text = Trim(bau.EndAus_vse_mat_bonnet)

		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_nozzle_Unicode, bau.EndAus_vse_mat_nozzle)
		Text1_4.Text = Trim(bau.EndAus_vse_mat_nozzle)

		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_disc_Unicode, bau.EndAus_vse_mat_disc)
		Text1_5.Text = Trim(bau.EndAus_vse_mat_disc)
		
		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_bellows_Unicode, bau.EndAus_vse_mat_bellows)
		Text1_6.Text = Trim(bau.EndAus_vse_mat_bellows)

		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_spring_Unicode, bau.EndAus_vse_mat_spring)
		Text1_7.Text = Trim(bau.EndAus_vse_mat_spring)
		
		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_eflange_Unicode, bau.EndAus_vse_mat_eflange)
		Text1_8.Text = Trim(bau.EndAus_vse_mat_eflange)
		
		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_egew_Unicode, bau.EndAus_vse_mat_egew)
		Text1_9.Text = Trim(bau.EndAus_vse_mat_egew)
		
		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_aflange_Unicode, bau.EndAus_vse_mat_aflange)
		Text1_10.Text = Trim(bau.EndAus_vse_mat_aflange)
		
		Call UTILITYUnicode_AufString(bau.EndAus_vse_mat_agew_Unicode, bau.EndAus_vse_mat_agew)
		Text1_11.Text = Trim(bau.EndAus_vse_mat_agew)
		

		'Formular für die Anzeige sperren
		RTB1.ReadOnly = True

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Utility_ErrPos = "99:FormMitWertenBelegen"
		
	End Function
	
	''' <summary>
	''' Special-valve variant: it only hides the special-valve marker and always returns True.
	''' </summary>
	Private Function FormMitWertenBelegenSpezialVentil(ByVal woher As String) As Boolean
		'*********************************************************************
		' Teil von : Private Function FormMitWertenBelegenSpezialVentil(ByVal woher As String) as boolean
		'
		' aus P0100Menu
		' Aufgabe ::: Ventil auslegen ** VSE ** hier anzeigen wenn Spezial Ventil
		'*********************************************************************
		
		Utility_ErrPos = "01:FormMitWertenBelegenSpezialVentil"
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		FormMitWertenBelegenSpezialVentil = True
		woher = Trim(woher.ToUpper)
		
		LabelSpezialVentilX.Visible = False

    End Function
	
	''' <summary>
	''' Always marks the form modified. Only LIST2_1, OPTION1_0 and OPTION1_1, matched
	''' case-insensitively, rebuild the blank via BauBlank("SPEZIALVENTIL").
	''' </summary>
	Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
		'*********************************************************************
		' Teil von : Private Sub ErgebnisClear() ** VSE **
		'
		' aus :Link
		' Aufgabe : Neuauslegung des Blanks und Menü (Option1_0 und Option1_1 Feld aktivieren.
		'*********************************************************************
		
		Dim ia As Integer

        '*********************
        'Defintion Variablen
        '*********************
        Utility_ErrPos = "01:ErgebnisClear"

		Woher = Woher.ToUpper
		aktion = aktion.ToUpper


        Utility_ErrPos = "02:ErgebnisClear"
		
		Global_FormModify = True
		
		ia = 0
		
		If Woher = "LIST2_1" Then
			ia = -1
		End If
		
		If Woher = "OPTION1_0" Then
			ia = -1
		End If
		
		If Woher = "OPTION1_1" Then
			ia = -1
		End If
		
		If ia = -1 Then
            Call BauBlank("SPEZIALVENTIL")
        End If
		
	End Sub
	
	Private Sub sitz_kontrolle()
		
	End Sub
	
	Private Sub sitz_belegen()
		'*******Sitz*******
	End Sub
	
	Private Sub kappe_belegen()
		'*******Kappe*******
	End Sub
	
	Private Sub VentilStatusBildSetzen(ByVal datei As String)
		Dim altesBild As System.Drawing.Image = PBVentilStatus.Image
		PBVentilStatus.Image = System.Drawing.Image.FromFile(datei)
		If altesBild IsNot Nothing Then altesBild.Dispose()
	End Sub
	
End Class
