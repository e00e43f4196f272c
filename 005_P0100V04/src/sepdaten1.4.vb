' Fills the sepdaten1 form from the shared bau record and keeps the form's controls in line with
' it. FormMitWertenBelegen resets the input field templates and copies valve data into labels.
' When form1_iEndauslegung_OK is 0 it also seeds the EndAus values from the sep_def defaults,
' derives a cold differential pressure and runs SEP_Berechnen2 and Pneumatik_Berechnen, all before
' the list boxes are filled. WertAufbereiten1 and WertAuslesen move Single values between text
' controls and bau, with MDEF standing for an empty field in both directions.
' FormMitWertenBelegenSpezialVentil writes notes into RTB2 and locks or unlocks the seat, cap,
' flange and accessory groups. Unit work runs through the shared UNIT* variables, so each
' conversion call reads what was set just before it.
Option Strict Off
Option Explicit On
Partial Public Class sepdaten1
	Inherits System.Windows.Forms.Form
	
	'****************************************************************************************************************************************************
	'* FormMitWertenBelegen*
	'****************************************************************************************************************************************************
	Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
		
		Dim Rcode As Boolean
		Dim ToolTipBez As String = ""
		Dim pstring As String = ""
		
		Dim kkkk As Integer
		Dim mi1 As Single
		Dim SpezialVentilZubehoearWasAufSchweisseUeberbrueckung As String = ""
		
		' Utility_ErrPos marks progress, "01" on entry and "99" just before the return, so the
		' last value set shows how far the fill got.
		Utility_ErrPos = "01:FormMitWertenBelegen"
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		Rcode = True
		woher = Trim(woher.ToUpper())
		'----------------------------------------------------------------------------
		'RichTextBox löschen
		'----------------------------------------------------------------------------
		RTB1.Clear()
		RTB1.ReadOnly = False
		
		SpezialVentilStringsAufbereiten()
		
		' All eight entries of efelder1 and efelder2 get the same "A-" template, and
		' erlaubt1/erlaubt2 are emptied below. Only index 0 and 1 of the "3" arrays get real
		' formats.
		For kkkk = 0 To 7
			efelder1(kkkk) = "A-          -          -  -  "
		Next 
		For kkkk = 0 To 7
			efelder2(kkkk) = "A-          -          -  -  "
		Next 
		'Endauslegung Sitz, Kappe, Flansch, Kegelwerkstoff, Schutzrohr, Zubehoer
		efelder3(0) = "N-      0.01-        10-01-" & Format(bau.form2_u_pansprech, "00")
		efelder3(1) = "N-      0.00-       100-21-02"
		
		For kkkk = 0 To 7
			erlaubt1(kkkk) = ""
		Next 
		For kkkk = 0 To 7
			erlaubt2(kkkk) = ""
		Next 
		' The allowed characters are the digits, space, the decimal separator in Utility_sdecimal
		' and Chr(8), the backspace character.
		erlaubt3(0) = "0123456789 " & Utility_sdecimal & Chr(8)
		erlaubt3(1) = "0123456789 " & Utility_sdecimal & Chr(8)
		
		LabelStueckzahl.Text = bau.form1_VentilMenge & " " & MDIALOG(33, 2)
		LabelSerie.Text = bau.form1_VentilSerie
		LabelSKB.Text = bau.form1_VentilSKB
		LabelDNE.Text = bau.form1_VentilDNEzoll 'Nennweite vom/nach Zoll holen
		LabelDNA.Text = bau.form1_VentilDNAzoll
		LabelDSE.Text = bau.form1_VentilDS
		LabelDSA.Text = bau.form1_VentilDSa
		
		' The helper fills the flag string. "++" and "+-" write back the values already set just
		' above, and only "-+" changes what is shown, replacing the outlet label with "...". Any
		' other result leaves both labels as set.
		Kontrolle_SEP_ZubehoerAufSchweissende(SpezialVentilZubehoearWasAufSchweisseUeberbrueckung)
		
		If SpezialVentilZubehoearWasAufSchweisseUeberbrueckung = "++" Then
			LabelDSE.Text = bau.form1_VentilDS
			LabelDSA.Text = bau.form1_VentilDSa
		End If
		If SpezialVentilZubehoearWasAufSchweisseUeberbrueckung = "+-" Then
			LabelDSE.Text = bau.form1_VentilDS
		End If
		If SpezialVentilZubehoearWasAufSchweisseUeberbrueckung = "-+" Then
			LabelDSA.Text = "..."
		End If
		
		ToolTipBez = MDIALOG(33, 18) & bau.form1_VentilSerieIntern
		ToolTip1.SetToolTip(LabelSerie, ToolTipBez)
		ToolBarButton4.Visible = False
		
		If bau.form2_BereichSpezial = -1 Then
		End If
		
		If bau.form1_VentilStatus = "ERROR" Then
			Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "NO.BMP")
		ElseIf bau.form1_VentilStatus = "OK" Then
			Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "OK.BMP")
		ElseIf bau.form1_VentilStatus = "OK1" Then
			Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "OK1.BMP")
		ElseIf bau.form1_VentilStatus = "WARNUNG" Then
			Call VentilStatusBildSetzen(Utility_ProgPfadSystemBilder & "WARN.BMP")
		End If
		
		' This tooltip is replaced further down by one that also carries the converted
		' cross-section.
		ToolTipBez = MDIALOG(33, 9) & bau.form1_VentilSKB & " , "
		ToolTipBez = ToolTipBez & MDIALOG(33, 13)
		ToolTip1.SetToolTip(LabelSKB, ToolTipBez)
		
		'----------------------------------------------------------------------------------
		'Info Textbausteine
		'----------------------------------------------------------------------------------
		'Ueberschrift Info
		UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")

		RTB1.SelectionColor = System.Drawing.Color.Black
		RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
		RTB1.SelectedText = MDIALOG(33, 22)
		RTB1.SelectedText = vbCr
		RTB1.Refresh()
		
		Call SEPMakeDatenbelegen(Utility_Sprache)
		
		' -1 shows stored results, and 0 seeds new ones in the block below. Any other value runs
		' neither block, and the labels keep their previous text.
		If bau.form1_iEndauslegung_OK = -1 Then
			
			LabelPneumatik_Berechnet.Text = CStr(bau.EndAus_Pneumatik_WieBerechnet)
			LabelPneumatik_DKBerechnet.Text = CStr(bau.EndAus_Pneumatik_DKBerechnet_mm)
			LabelPneumatik_DiffDruck.Text = CStr(bau.EndAus_Pneumatik_DiffDruck_barg)
			' With WieBerechnet equal to 3, the four open/start labels are not written and keep
			' whatever text they had.
			If bau.EndAus_Pneumatik_WieBerechnet <> 3 Then
				LabelPneumatik_FullyOpen.Text = CStr(bau.SingleDummy001)
				LabelPneumatik_FullyOpen_Prozent.Text = CStr(bau.SingleDummy002)
				LabelPneumatik_StartToOpen.Text = CStr(bau.SingleDummy003)
				LabelPneumatik_StartToOpen_Prozent.Text = CStr(bau.SingleDummy004)
			End If
			
		End If
		
		If bau.form1_iEndauslegung_OK = 0 Then 'initialisieren
			
			bau.EndAus_MatCode = bau.form1_VentilMatCode
			bau.EndAus_Seat = sep_def_seat
			bau.EndAus_Cap = sep_def_cap
			bau.EndAus_FlangeE = sep_def_flange
			bau.EndAus_FailSafeStatus = sep_def_FailSafeStatus
			bau.EndAus_Pneumatik = Trim(sep_def_Pneumatik) ' mit leerstring
			bau.EndAus_PneumatikDruck = sep_def_PneumatikBarg
			bau.EndAus_PneumatikDruckProzent = sep_def_PneumatikProzent
			
			UNITGruppe = 1
			UNITEinheitNeu = bau.form2_u_pansprech 'Pneumatik bar wird in Fainal in der gewünschte Einheit umgerechnet
			UNITEinheit = 1
			UNITWert = bau.EndAus_PneumatikDruck
			' The defaulted pressure is converted from unit 1 into the unit in form2_u_pansprech.
			' An MDEF result becomes 0. It is then formatted with Utility_sdecimal and read back
			' with CSng, so the stored value carries only the displayed precision.
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis) 'Pneumatik
			If UNITErgebnis = MDEF Then UNITErgebnis = 0
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
			bau.EndAus_PneumatikDruck = CSng(UNITra)
			
			'------------------------------------------------------------------
			'ParameterAnsprechdruck
			'3=mm, 8=Grad, 10=%,  14=psi, 16=kpa, 18=dN
			'2=bar, 4=N, 6=kN !!!!
			'Problem 2=bar, 4=N, 6=kN !!!! in %
			'------------------------------------------------------------------
			'Erst umrechnen von bar,kN in % dann umrechnen weiter umrechnen
			If bau.form2_u_pansprech = 2 Or bau.form2_u_pansprech = 4 Or bau.form2_u_pansprech = 6 Or bau.form2_u_pansprech = 14 Or bau.form2_u_pansprech = 16 Then
				' The source unit equals form2_u_pansprech. The target is the output unit of group
				' 1 minus one, for example 2 becoming 1. If AusgabeUnit(1) is none of the five
				' codes, UNITEinheitNeu keeps the value set at the default step above. Both the
				' response pressure and the constant backpressure go through the same conversion,
				' rounded to 4 decimals.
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
				UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis) 'Ansprechdruck %
				UNITErgebnis = Math.Round(UNITErgebnis, 4)
				UNITWert1 = bau.form2_pgegen_kon
				UNITRcode = UnitUmrechnen(UNITWert1, UNITEinheitNeu, UNITGruppe, UNITEinheit, mi1) 'GegenDruck konstant %
				If mi1 = MDEF Then mi1 = 0
				mi1 = Math.Round(mi1, 4)
			Else
				UNITErgebnis = bau.form2_pansprech
				mi1 = bau.form2_pgegen_kon
			End If
			mi1 = mi1
			' In the Else branch mi1 comes straight from form2_pgegen_kon and may still be MDEF,
			' so it is taken as 0 here. Example: response 5.0 and backpressure 1.5 give a cold
			' differential pressure of 3.5. It is also copied to the _save field.
			If mi1 = MDEF Then mi1 = 0
			bau.form2_cold_diffUeberdruck = UNITErgebnis - mi1
			bau.form2_cold_diffUeberdruck_save = bau.form2_cold_diffUeberdruck
			
			' The lift-block results are cleared to MDEF and the OK flag to 0 before
			' SEP_Berechnen2 runs.
			bau.form1_iHubblock_OK = 0
			bau.form27_qmerfblock = MDEF
			bau.form27_qverfblock = MDEF
			bau.form27_HubblockInMM = MDEF
			SEP_Berechnen2()
			
			' Setting the mark here makes the check below tick Check0, disable List1_4 and enable
			' both pressure text boxes on a fresh fill.
			bau.EndAus_PneumatikMark = -1 'Vorbelegung Pneumatik setzen
			
			'------------------------------------------------------------------------------------
			'Sitz + Kappe + eFlansch + Sitzmat + Anschlusszubehoer + Schraubenmaterial auswaehlen
			'------------------------------------------------------------------------------------
			Pneumatik_Berechnen("FormMitWertenBelegen", bau.EndAus_Pneumatik)
			
			If Trim(UCase(bau.form1_VentilSchweissende)) = "SE" Then
			End If
			If Trim(UCase(bau.form1_VentilSchweissende)) = "SEE" Then
			End If
			
		End If
		
		'Einheiten bestimmen/belegen
		Call UnitLabelBelegen(LabelUnit3_0, Utility_Sprache, 1, bau.form2_u_pansprech)
		LabelUnit3_1.Text = "%"

		' A value equal to MDEF leaves the text box empty.
		Call WertAufbereiten1(bau.EndAus_PneumatikDruck, efelder3(0), Text3_0)
		Call WertAufbereiten1(bau.EndAus_PneumatikDruckProzent, efelder3(1), Text3_1)
		
		'Zurücksetzen die Flansche falls SEE
		If Trim(UCase(bau.form1_VentilSchweissende)) = "SE" Then
			List2_1.Enabled = False
			List1_2.Visible = False
			GBEFlansch.Text = "" 'weg mit den [ ]
		End If
		If Trim(UCase(bau.form1_VentilSchweissende)) = "SEE" Then
			List2_1.Enabled = False
			List1_2.Visible = False
			GBEFlansch.Text = "" 'weg mit den [ ]
		End If
		
		UNITra = ""
		' The cross-section is converted within group 4 from unit 1 to unit 3. UnitBestimmenText
		' supplies the matching unit name for the tooltip.
		UNITWert = bau.form9_vorh_querschnitt
		UNITGruppe = 4 : UNITEinheit = 1
		UNITEinheitNeu = 3
		UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
		UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
		UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, UNITText, "")
		
		ToolTipBez = MDIALOG(33, 9) & bau.form1_VentilSKB & " , "
		ToolTipBez = ToolTipBez & MDIALOG(33, 13) & UNITra & " " & UNITText
		ToolTip1.SetToolTip(LabelSKB, ToolTipBez)
		
		LabelMatCode.Text = bau.EndAus_MatCode
		LabelMatCodeM.Text = bau.EndAus_sep_mat_code
		' In manual material-code mode the list is locked and drawn normally, and the manual code
		' label replaces the list code label. Otherwise the list is editable and owner-drawn.
		If bau.EndAus_MatcodeEingabe = -1 Then
			Check2.Checked = True
			List2_0.Enabled = False
			LabelMatCode.Visible = False
			LabelMatCodeM.Visible = True
			List2_0.DrawMode = System.Windows.Forms.DrawMode.Normal
		Else
			Check2.Checked = False
			List2_0.Enabled = True
			LabelMatCode.Visible = True
			LabelMatCodeM.Visible = False
			List2_0.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		End If
		
		If bau.EndAus_MatcodeMark = -1 Then
			LabelMatcodeMark.Text = "X"
			Check1.Checked = True
		Else
			LabelMatcodeMark.Text = ""
			Check1.Checked = False
		End If
		
		
		If bau.EndAus_PneumatikMark = -1 Then
			Check0.Checked = True
			List1_4.Enabled = False
			Text3_0.Enabled = True
			Text3_1.Enabled = True
		Else
			Check0.Checked = False
			List1_4.Enabled = True
			Text3_0.Enabled = False
			Text3_1.Enabled = False
		End If

		LabelSeat.Text = bau.EndAus_Seat
		LabelCap.Text = bau.EndAus_Cap
		LabelFlangeE.Text = bau.EndAus_FlangeE
		LabelFailSafeStatus.Text = bau.EndAus_FailSafeStatus
		
		' The lists are filled only after the EndAus values and labels are settled, because
		' sitz_belegen preselects its entry from bau.EndAus_Seat.
		sitz_belegen()
		kappe_belegen()
		eflansch_belegen()
		
		
		If Trim(UCase(bau.form1_VentilSchweissende)) = "SE" Or Trim(UCase(bau.form1_VentilSchweissende)) = "SEE" Then
			'Zubehoer NICHT aktivieren
		Else
			zube_belegen()
		End If
		
		mat_belegen()
		FailSafeStatus_Belegen()
		Pneumatik_Belegen()
		
		'Blowdown eintragen
		Call SEPBlowdown()
		
		ToolTipBez = MDIALOG(33, 6)
		
		If bau.EndAus_blowdown <> MDEF Then
			UTILITYStringReplace("XX", CStr(bau.EndAus_blowdown), ToolTipBez)
		Else
			UTILITYStringReplace("XX", "?", ToolTipBez)
		End If
		
		LabelBlowdown.Text = ToolTipBez
		
		'Materials select
		
		Call UTILITYUnicode_AufString(bau.EndAus_sep_mat_code_Unicode, bau.EndAus_sep_mat_code)
		Text1_0.Text = Trim(bau.EndAus_sep_mat_code)
		
		Call UTILITYUnicode_AufString(bau.EndAus_sep_mat_code_text_Unicode, bau.EndAus_sep_mat_code_text)
		Text1_1.Text = Trim(bau.EndAus_sep_mat_code_text)
		
		Call UTILITYUnicode_AufString(bau.EndAus_sep_mat_body_Unicode, bau.EndAus_sep_mat_body)
		Text1_2.Text = Trim(bau.EndAus_sep_mat_body)
		
		Call UTILITYUnicode_AufString(bau.EndAus_sep_mat_bonnet_Unicode, bau.EndAus_sep_mat_bonnet)
		Text1_3.Text = Trim(bau.EndAus_sep_mat_bonnet)
		
		Call UTILITYUnicode_AufString(bau.EndAus_sep_mat_nozzle_Unicode, bau.EndAus_sep_mat_nozzle)
		Text1_4.Text = Trim(bau.EndAus_sep_mat_nozzle)
		
		Call UTILITYUnicode_AufString(bau.EndAus_sep_mat_disc_Unicode, bau.EndAus_sep_mat_disc)
		Text1_5.Text = Trim(bau.EndAus_sep_mat_disc)
		
		Call UTILITYUnicode_AufString(bau.EndAus_sep_mat_bellows_Unicode, bau.EndAus_sep_mat_bellows)
		Text1_6.Text = Trim(bau.EndAus_sep_mat_bellows)
		
		Call UTILITYUnicode_AufString(bau.EndAus_sep_mat_spring_Unicode, bau.EndAus_sep_mat_spring)
		Text1_7.Text = Trim(bau.EndAus_sep_mat_spring)
		
		' RTB1 is writable only while this method fills it, and read-only again before returning.
		RTB1.ReadOnly = True
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Utility_ErrPos = "99:FormMitWertenBelegen"
		Return Rcode
	End Function
	
	''' <summary>
	''' Efeld must follow the efelder layout, with the group at characters 25-26 and the unit at
	''' 28-29. Val turns a blank or non-numeric slice into 0. zusatznachkommastelle goes to
	''' UnitAufbereiten as extra decimal places.
	''' </summary>
	Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As System.Windows.Forms.Control, Optional ByVal zusatznachkommastelle As Integer = 0)
		Dim ausgabeString As String = ""
		
		If Not wert = MDEF Then
			UNITGruppe = CInt(Val(Mid(Efeld, 25, 2)))
			UNITEinheitNeu = CInt(Val(Mid(Efeld, 28, 2)))
			UNITErgebnis = wert
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
			ausgabeString = RTrim(UNITra)
		End If
		
		C.Text = ausgabeString
		
	End Sub
	
	''' <summary>
	''' The inverse of WertAufbereiten1. An empty or all-space text gives MDEF. Any other text goes
	''' through CSng, which throws InvalidCastException when the text is not a number in the current
	''' culture.
	''' </summary>
	Private Sub WertAuslesen(ByVal C As System.Windows.Forms.Control, ByRef wert As Single)
		
		If C.Text = Space(Len(C.Text)) Then
			wert = MDEF
		Else
			wert = CSng(C.Text)
		End If
		
	End Sub
	
	''' <summary>
	''' The first six dialog lines are written on every call. Only "TOOLBAR1_FALSE" unlocks the
	''' groups. Any other caller locks them only when EndAus_SpezialVentilAktiviert is -1, and opens
	''' PanelInfo only for "TOOLBAR1_TRUE". If special mode is off, no group is touched.
	''' </summary>
	Private Function FormMitWertenBelegenSpezialVentil(ByVal woher As String) As Boolean
		
		Utility_ErrPos = "01:FormMitWertenBelegenSpezialVentil"
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		Dim Rcode As Boolean = True
		woher = Trim(woher.ToUpper())
		
		LabelSpezialVentilX.Visible = False
		
		RTB2.ReadOnly = False
		RTB2.Clear()
		
		
		RTB2.SelectionColor = System.Drawing.Color.Blue
		RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
		RTB2.SelectedText = MDIALOG(33, 52) & vbCr
		
		RTB2.SelectionColor = System.Drawing.Color.Blue
		RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
		RTB2.SelectedText = MDIALOG(33, 53) & vbCr
		
		RTB2.SelectionColor = System.Drawing.Color.Blue
		RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
		RTB2.SelectedText = MDIALOG(33, 54) & vbCr & vbCr
		RTB2.Refresh()

		
		RTB2.SelectionColor = System.Drawing.Color.Blue
		RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
		RTB2.SelectedText = MDIALOG(33, 59) & vbCr
		
		RTB2.SelectionColor = System.Drawing.Color.Blue
		RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
		RTB2.SelectedText = MDIALOG(33, 60) & vbCr
		
		RTB2.SelectionColor = System.Drawing.Color.Blue
		RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
		RTB2.SelectedText = MDIALOG(33, 61) & vbCr
		RTB2.Refresh()
		
		
		If woher = "TOOLBAR1_FALSE" Then
			
			LabelSpezialVentilX.Visible = False
			PanelInfo.Visible = False
			LabelInfo2.Visible = False
			GBZube.Enabled = True
			GBSitz.Enabled = True
			GBKappe.Enabled = True
			GBEFlansch.Enabled = True
			List2_1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
			
		Else
			If bau.EndAus_SpezialVentilAktiviert = -1 Then
				
				LabelSpezialVentilX.Visible = True
				If woher = "TOOLBAR1_TRUE" Then PanelInfo.Visible = True
				LabelInfo2.Visible = True
				GBZube.Enabled = False
				GBSitz.Enabled = False
				GBKappe.Enabled = False
				GBEFlansch.Enabled = False
				List2_1.DrawMode = System.Windows.Forms.DrawMode.Normal
				
			End If
			
			If bau.EndAus_SpezialVentilAktiviert = -1 Then
				
				RTB2.SelectedText = vbCr
				
				UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
				RTB2.SelectionColor = System.Drawing.Color.Blue
				RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
				RTB2.SelectedText = MDIALOG(33, 55) & vbCr
				
				UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
				RTB2.SelectionColor = System.Drawing.Color.Blue
				RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
				RTB2.SelectedText = MDIALOG(33, 56) & vbCr
				RTB2.Refresh()
				
				RTB2.SelectedText = vbCr
				
				UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
				RTB2.SelectionColor = System.Drawing.Color.Blue
				RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
				RTB2.SelectedText = MDIALOG(33, 57) & vbCr
				
				UTILITYBitmapEinfuegen(RTB2, Utility_Lokal_Babsy32TempDir & "LEER.BMP")
				RTB2.SelectionColor = System.Drawing.Color.Blue
				RTB2.SelectionFont = New System.Drawing.Font("Arial", 12)
				RTB2.SelectedText = MDIALOG(33, 58) & vbCr
				RTB2.Refresh()
				
				' Auslesen is called before bau.SP_VentilBezEndauslegung is read, both for
				' LabelInfo2 and for the red line written into RTB2.
				Auslesen("")
				LabelInfo2.Text = bau.SP_VentilBezEndauslegung
				
				RTB2.SelectedText = vbCr
				
				RTB2.SelectionColor = System.Drawing.Color.Red
				RTB2.SelectionFont = New System.Drawing.Font("Arial", 16)
				RTB2.SelectedText = bau.SP_VentilBezEndauslegung & vbCr
				
			End If
		End If
		
		RTB2.ReadOnly = True
		Return Rcode
		
	End Function
	
	
	
	''' <summary>
	''' Global_FormModify is set to -1 on every call, whatever the source. The comparison is
	''' case-insensitive because Woher is upper-cased first. Only the six list names trigger
	''' BauBlank("SPEZIALVENTIL"); any other source, including the empty default, leaves bau
	''' untouched.
	''' </summary>
	Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
		
		Utility_ErrPos = "01:ErgebnisClear"
		Woher = Woher.ToUpper()
		aktion = aktion.ToUpper()
		
		Utility_ErrPos = "02:ErgebnisClear"
		Global_FormModify = -1
		
		Dim loeschen As Integer = 0
		
		If Woher = "LIST1_0" Then loeschen = -1 'SitzList bei 0     Reihenfolge muss so sein
		If Woher = "LIST1_1" Then loeschen = -1
		If Woher = "LIST1_2" Then loeschen = -1
		If Woher = "LIST1_3" Then loeschen = -1 ' Kegelwerkstoff
		If Woher = "LIST1_4" Then loeschen = -1
		If Woher = "LIST2_1" Then loeschen = -1
		
		If loeschen = -1 Then
			BauBlank("SPEZIALVENTIL")
		End If
	End Sub
	
	
	Private Sub sitz_kontrolle()
	End Sub
	
	Private Sub sitz_belegen()
		
		Utility_ErrPos = "01:Sitz_Belegen"
		
		'Sitzbereich von Tab-Resolution auf Matcode bereich eingrenzen:
		Call SEPSitzRange()
		
		List1_0.BeginUpdate()
		
		List1_0.Items.Clear()
		
		Dim pos As Integer
		Dim tempstr As String
		
		Dim i As Integer = UBound(sep_sitz)
		Dim SchleifeI As Integer
		For SchleifeI = 0 To i
			List1_0.Items.Add(Mid(sep_sitz(SchleifeI), 1, 45)) 'Sitz
		Next 
		
		
		' The search sets SelectedIndex on each entry it visits, so selection-change handlers fire
		' for every probed item. A match compares the entry's first character with
		' bau.EndAus_Seat. Without a match the first entry is selected.
		pos = 0
		For SchleifeI = 0 To List1_0.Items.Count - 1
			List1_0.SelectedIndex = SchleifeI
			tempstr = List1_0.SelectedItem.ToString
			If Mid(tempstr, 1, 1) = bau.EndAus_Seat Then
				List1_0.SelectedIndex = SchleifeI
				pos = -1
				Exit For
			End If
		Next 
		If pos = 0 Then List1_0.SelectedIndex = 0
		
		List1_0.EndUpdate()
		
	End Sub
	
	''' <summary>
	''' The new image is assigned before the old one is disposed, so the PictureBox never shows a
	''' disposed image. Image.FromFile keeps the file open until that image is disposed.
	''' </summary>
	Private Sub VentilStatusBildSetzen(ByVal datei As String)
		Dim altesBild As System.Drawing.Image = PBVentilStatus.Image
		PBVentilStatus.Image = System.Drawing.Image.FromFile(datei)
		If altesBild IsNot Nothing Then altesBild.Dispose()
	End Sub
	
End Class
