' Fills a fluid-data input screen from the shared `bau` record and reacts to unit buttons and
' medium selection. FormMitWertenBelegen copies the form2_ values and units into form6_werte1 and
' form6_unit and builds descriptor strings (efelder1, efelder2). Characters 25-26 of each
' descriptor hold a unit group and characters 28-29 hold the current unit, and WertAufbereiten1
' reads both to convert and print each value. The unit button handler changes one unit for a whole
' set of fields that share it, rewrites their labels and descriptor columns, and then calls
' ErgebnisClear. ErgebnisClear throws away any computed cross-section result. MDEF marks an
' undefined value and always shows as empty text.
Option Strict Off
Option Explicit On
Partial Public Class sdaten5
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' The result is set to True before the Try and is not changed afterwards, so the caller also
	''' gets True when an exception is shown in the message box.
	''' </summary>
	Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
		Dim eunr As Integer
		
		'Dieses Modul belegt das Bildschirmformular mit bereits eingegebenen Werten
		
		'woher TYP String: "" = ganzes Formular belegen; Feldname = nur dieses Feld
		
		Utility_ErrPos = "01:FormMitWertenBelegen"
		
		FormMitWertenBelegen = True
		
		woher = Trim(woher.ToUpper())
		
		Try 
			'Festlegung der Umgebung
			efelder1(0) = "N-      0.10-      1000-01-" & Format(bau.form6_unit(0), "00")
			' Descriptor layout is "N-", then a ten-character numeric segment, "-", another
			' ten-character numeric segment, "-", a two-digit unit group at characters 25-26, "-",
			' and a two-digit unit at 28-29. The unit appended here from form6_unit is replaced
			' further down by the form2_ unit.
			efelder1(1) = "N-     -1.00-      1000-01-" & Format(bau.form6_unit(1), "00")
			efelder1(2) = "N-     -1.00-      1000-01-" & Format(bau.form6_unit(2), "00")
			efelder1(3) = "N-   -268.00-      1000-02-" & Format(bau.form6_unit(3), "00")
			efelder1(4) = "N-      0.00-   9999999-07-" & Format(bau.form6_unit(4), "00")
			efelder1(5) = "N-      0.00-   9999999-08-" & Format(bau.form6_unit(5), "00")
			efelder1(6) = "N-      0.01-      9999-14-" & Format(bau.form6_unit(6), "00")
			' Index 7 has a fixed group 21 and unit 02 and is left out of the unit copying and Mid
			' rewrites below, so its unit columns stay "02".
			efelder1(7) = "N-      0.01-      9999-21-02"
			efelder1(8) = "N-0.00000001-   1000000-15-" & Format(bau.form6_unit(8), "00")
			efelder1(9) = "N-      0.10-      1000-01-" & Format(bau.form6_unit(9), "00")
			efelder1(10) = "N-      0.10-      1000-01-" & Format(bau.form6_unit(10), "00")
			efelder1(11) = "N-   -268.00-      1000-02-" & Format(bau.form6_unit(11), "00")
			efelder1(12) = "N-      0.10-      1000-01-" & Format(bau.form6_unit(12), "00")
			efelder1(13) = "N-   -268.00-      1000-02-" & Format(bau.form6_unit(13), "00")
			efelder1(14) = "N-     0.005-      1000-01-" & Format(bau.form6_unit(14), "00")
			efelder1(15) = "N-      0.10-      1000-01-" & Format(bau.form6_unit(15), "00")
			' Keystroke whitelists by index: digits, space, the locale decimal separator and
			' backspace (Chr(8)). Only indices whose value may be negative also allow "-".
			erlaubt1(0) = "0123456789 " & Utility_sdecimal & Chr(8) 'min 0; max 1000; 3 Vorkommastellen; Auslegungsdruck
			erlaubt1(1) = "0123456789- " & Utility_sdecimal & Chr(8) 'min -10; max 1000; 3 Vorkommastellen; Pabblas gegen
			erlaubt1(2) = "0123456789- " & Utility_sdecimal & Chr(8) 'min -10; max 1000; 3 Vorkommastellen; Pabblas gegen
			erlaubt1(3) = "0123456789- " & Utility_sdecimal & Chr(8) 'min -273,15; max 1000; 3 Vorkommastellen; Temperatur
			erlaubt1(4) = "0123456789 " & Utility_sdecimal & Chr(8) 'min 0; max 1000; 3 Vorkommastellen; Massenstrom
			erlaubt1(5) = "0123456789 " & Utility_sdecimal & Chr(8) 'min 0; max 1000; 3 Vorkommastellen; Volumenstrom
			erlaubt1(6) = "0123456789 " & Utility_sdecimal & Chr(8) 'min 0; max 1000; 3 Vorkommastellen; Dichte
			erlaubt1(7) = "0123456789 " & Utility_sdecimal & Chr(8) 'min 0; max 1000; 3 Vorkommastellen; Dichte
			erlaubt1(8) = "0123456789 " & Utility_sdecimal & Chr(8) 'min 0; max 1000; 3 Vorkommastellen; Viskosität
			erlaubt1(9) = "0123456789 " & Utility_sdecimal & Chr(8) 'min 0; max 1000; 3 Vorkommastellen; Dampfüberdruck
			erlaubt1(10) = "0123456789 " & Utility_sdecimal & Chr(8)
			erlaubt1(11) = "0123456789- " & Utility_sdecimal & Chr(8)
			erlaubt1(12) = "0123456789 " & Utility_sdecimal & Chr(8)
			erlaubt1(13) = "0123456789- " & Utility_sdecimal & Chr(8)
			erlaubt1(14) = "0123456789 " & Utility_sdecimal & Chr(8)
			erlaubt1(15) = "0123456789 " & Utility_sdecimal & Chr(8)
			
			' With sound deactivated, the stored vapour overpressure is reset to MDEF. It is then
			' copied into form6_werte1(9) and shows as an empty, disabled Text1_20.
			If bau.form2_SchallAktiviert = True Then
				Label1_20.Enabled = True
				LabelUnit1_20.Enabled = True
				ButtonUnit1_20.Enabled = True
				Text1_20.Enabled = True
			Else
				Label1_20.Enabled = False
				LabelUnit1_20.Enabled = False
				ButtonUnit1_20.Enabled = False
				Text1_20.Enabled = False
				bau.form2_dampfueberdruck = MDEF
			End If
			
			'Mittel
			Call UTILITYUnicode_AufString(bau.form6_MediumUnicode, bau.form6_Medium)
			Text2_0.Text = Trim(bau.form6_Medium)
			
			'Parameter und Einheiten belegen
			'-------------------------------
			bau.form6_werte1(0) = bau.form2_pansprech
			' form6_werte1, efelder1 and erlaubt1 share one index per field. The textboxes do not
			' follow that index: 6, 7, 8 and 9 go to Text1_21, Text1_22, Text1_23 and Text1_20 in
			' the calls below.
			bau.form6_werte1(1) = bau.form2_pgegen_kon
			bau.form6_werte1(2) = bau.form2_pgegen_var
			bau.form6_werte1(3) = bau.form2_temp
			bau.form6_werte1(4) = bau.form2_massenstrom
			bau.form6_werte1(5) = bau.form2_volumenstrom
			bau.form6_werte1(6) = bau.form2_rho_fluess
			bau.form6_werte1(7) = bau.form2_bez_rho_fluess
			bau.form6_werte1(8) = bau.form2_visco
			bau.form6_werte1(9) = bau.form2_dampfueberdruck
			bau.form6_werte1(10) = bau.form2_ADruckEintritt
			bau.form6_werte1(11) = bau.form2_ATempEintritt
			bau.form6_werte1(12) = bau.form2_ADruckAustritt
			bau.form6_werte1(13) = bau.form2_ATempAustritt
			bau.form6_werte1(14) = bau.form2_pberechnen
			bau.form6_werte1(15) = bau.form2_peigengegendruck
			
			'auslegungsdaten anzeigen?
			eunr = 0
			' eunr becomes -1 if any of indices 10-13 holds a defined value. For example, only
			' ATempEintritt set still expands GroupBox3 to 116 and ticks the checkbox. With all
			' four MDEF the box collapses to 16.
			If bau.form6_werte1(10) <> MDEF Then eunr = -1
			If bau.form6_werte1(11) <> MDEF Then eunr = -1
			If bau.form6_werte1(12) <> MDEF Then eunr = -1
			If bau.form6_werte1(13) <> MDEF Then eunr = -1
			
			If eunr = 0 Then
				GroupBox3.Height = 16
				CBAuslegungsdaten.Checked = False
			Else
				GroupBox3.Height = 116
				CBAuslegungsdaten.Checked = True
			End If
			
			
			' The on-screen units are taken from the stored form2_ units. Index 7 has no stored
			' unit and keeps its fixed one.
			bau.form6_unit(0) = bau.form2_u_pansprech
			bau.form6_unit(1) = bau.form2_u_pgegen_kon
			bau.form6_unit(2) = bau.form2_u_pgegen_var
			bau.form6_unit(3) = bau.form2_u_temp
			bau.form6_unit(4) = bau.form2_u_massenstrom
			bau.form6_unit(5) = bau.form2_u_volumenstrom
			bau.form6_unit(6) = bau.form2_u_rho_fluess
			bau.form6_unit(8) = bau.form2_u_visco
			bau.form6_unit(9) = bau.form2_u_dampfueberdruck
			bau.form6_unit(10) = bau.form2_u_ADruckEintritt
			bau.form6_unit(11) = bau.form2_u_ATempEintritt
			bau.form6_unit(12) = bau.form2_u_ADruckAustritt
			bau.form6_unit(13) = bau.form2_u_ATempAustritt
			bau.form6_unit(14) = bau.form2_u_pberechnen
			bau.form6_unit(15) = bau.form2_u_peigengegendruck
			' Mid overwrites characters 28-29 in place with the two-digit unit. For example, unit
			' 3 becomes "03", so "N-      0.10-      1000-01-05" turns into "...-01-03". This must
			' run before the WertAufbereiten1 calls, which read these columns.
			Mid(efelder1(0), 28, 2) = Format(bau.form2_u_pansprech, "00")
			Mid(efelder1(1), 28, 2) = Format(bau.form2_u_pgegen_kon, "00")
			Mid(efelder1(2), 28, 2) = Format(bau.form2_u_pgegen_var, "00")
			Mid(efelder1(3), 28, 2) = Format(bau.form2_u_temp, "00")
			Mid(efelder1(4), 28, 2) = Format(bau.form2_u_massenstrom, "00")
			Mid(efelder1(5), 28, 2) = Format(bau.form2_u_volumenstrom, "00")
			Mid(efelder1(6), 28, 2) = Format(bau.form2_u_rho_fluess, "00")
			Mid(efelder1(8), 28, 2) = Format(bau.form2_u_visco, "00")
			Mid(efelder1(9), 28, 2) = Format(bau.form2_u_dampfueberdruck, "00")
			Mid(efelder1(10), 28, 2) = Format(bau.form2_u_ADruckEintritt, "00")
			Mid(efelder1(11), 28, 2) = Format(bau.form2_u_ATempEintritt, "00")
			Mid(efelder1(12), 28, 2) = Format(bau.form2_u_ADruckAustritt, "00")
			Mid(efelder1(13), 28, 2) = Format(bau.form2_u_ATempAustritt, "00")
			Mid(efelder1(14), 28, 2) = Format(bau.form2_u_pberechnen, "00")
			Mid(efelder1(15), 28, 2) = Format(bau.form2_u_peigengegendruck, "00")
			
			'Unit-Label belegen
			Call UnitLabelBelegen(LabelUnit1_0, Utility_Sprache, 1, bau.form6_unit(0))
			' The third argument is the unit group and matches characters 25-26 of the
			' corresponding descriptor: 1, 2, 7, 8, 14 or 15.
			Call UnitLabelBelegen(LabelUnit1_1, Utility_Sprache, 1, bau.form6_unit(1))
			Call UnitLabelBelegen(LabelUnit1_2, Utility_Sprache, 1, bau.form6_unit(2))
			Call UnitLabelBelegen(LabelUnit1_3, Utility_Sprache, 2, bau.form6_unit(3))
			Call UnitLabelBelegen(LabelUnit1_4, Utility_Sprache, 7, bau.form6_unit(4))
			Call UnitLabelBelegen(LabelUnit1_5, Utility_Sprache, 8, bau.form6_unit(5))
			Call UnitLabelBelegen(LabelUnit1_21, Utility_Sprache, 14, bau.form6_unit(6))
			Call UnitLabelBelegen(LabelUnit1_23, Utility_Sprache, 15, bau.form6_unit(8))
			Call UnitLabelBelegen(LabelUnit1_20, Utility_Sprache, 1, bau.form6_unit(9))
			Call UnitLabelBelegen(LabelUnit1_10, Utility_Sprache, 1, bau.form6_unit(10))
			Call UnitLabelBelegen(LabelUnit1_11, Utility_Sprache, 2, bau.form6_unit(11))
			Call UnitLabelBelegen(LabelUnit1_12, Utility_Sprache, 1, bau.form6_unit(12))
			Call UnitLabelBelegen(LabelUnit1_13, Utility_Sprache, 2, bau.form6_unit(13))
			Call UnitLabelBelegen(LabelUnit1_14, Utility_Sprache, 1, bau.form6_unit(14))
			Call UnitLabelBelegen(LabelUnit1_15, Utility_Sprache, 1, bau.form6_unit(15))
			
			
			'Paramter eintragen
			Call WertAufbereiten1(bau.form6_werte1(0), efelder1(0), Text1_0)
			' Each call converts the stored value into the unit now in the descriptor. An MDEF
			' value leaves the textbox empty.
			Call WertAufbereiten1(bau.form6_werte1(1), efelder1(1), Text1_1)
			Call WertAufbereiten1(bau.form6_werte1(2), efelder1(2), Text1_2)
			Call WertAufbereiten1(bau.form6_werte1(3), efelder1(3), Text1_3)
			Call WertAufbereiten1(bau.form6_werte1(4), efelder1(4), Text1_4)
			Call WertAufbereiten1(bau.form6_werte1(5), efelder1(5), Text1_5)
			Call WertAufbereiten1(bau.form6_werte1(6), efelder1(6), Text1_21)
			Call WertAufbereiten1(bau.form6_werte1(7), efelder1(7), Text1_22)
			Call WertAufbereiten1(bau.form6_werte1(8), efelder1(8), Text1_23)
			Call WertAufbereiten1(bau.form6_werte1(9), efelder1(9), Text1_20)
			Call WertAufbereiten1(bau.form6_werte1(10), efelder1(10), Text1_10)
			Call WertAufbereiten1(bau.form6_werte1(11), efelder1(11), Text1_11)
			Call WertAufbereiten1(bau.form6_werte1(12), efelder1(12), Text1_12)
			Call WertAufbereiten1(bau.form6_werte1(13), efelder1(13), Text1_13)
			Call WertAufbereiten1(bau.form6_werte1(14), efelder1(14), Text1_14)
			Call WertAufbereiten1(bau.form6_werte1(15), efelder1(15), Text1_15)
			
			
			'felder und unit am bildschirm fuer berechnungsart 2
			efelder2(0) = "A-          -          -  -  "
			' Descriptors starting with "A-" carry blank numeric and unit parts. Index 1 uses
			' group 21, unit 03, and its unit label is set to "-" directly instead of through
			' UnitLabelBelegen.
			efelder2(1) = "N-      0.01-         1-21-03" 'gesamtanzahl
			efelder2(2) = "A-          -          -  -  " 'bezeichnung
			efelder2(3) = "A-          -          -  -  "
			erlaubt2(0) = ""
			erlaubt2(1) = "0123456789 " & Utility_sdecimal & Chr(8) 'min 0; max 1000; 3 Vorkommastellen;Anzahl
			erlaubt2(2) = ""
			erlaubt2(3) = ""
			'Werte eintragen
			Call WertAufbereiten1(bau.form2_QSAlphawert, efelder2(1), Text2_1)
			LabelUnit2_1.Text = "-"
			' UTILITYUnicode_AufString is called before each string field is trimmed into its
			' textbox, as was done for the medium above.
			Call UTILITYUnicode_AufString(bau.form2_QSTypBezeichnungUnicode, bau.form2_QSTypBezeichnung)
			Text2_2.Text = Trim(bau.form2_QSTypBezeichnung)
			Call UTILITYUnicode_AufString(bau.form2_QSFabrikatUnicode, bau.form2_QSFabrikat)
			Text2_3.Text = Trim(bau.form2_QSFabrikat)
			
			' The cross-section result labels are filled only while the calculation flag is set.
			' ErgebnisClear resets that flag, so after any input change a refill leaves them as
			' cleared.
			If bau.form1_iQuerschnittBerechnet_OK = True Then ErgebnisBelegenQS("FormMitWertenBelegen", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)
		Catch excep As Exception
			' Utility_ErrPos still reads "01:FormMitWertenBelegen" here, so the title shows the
			' routine that failed. The message adds the full exception text.
			Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
			Utility_Meldung = UDIALOG(0, 9) & Utility_NL
			Utility_Meldung = Utility_Meldung & excep.ToString
			Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
		End Try
		Utility_ErrPos = "99:FormMitWertenBelegen"
	End Function
	
	''' <summary>
	''' For a defined value, this reads the group (characters 25-26) and the target unit (28-29) out
	''' of Efeld with Val. For "N-   -268.00-      1000-02-01" that gives group 2, unit 1. It passes
	''' them through the shared UNIT* variables to UnitAufbereiten and shows the right-trimmed
	''' UNITra text. An MDEF value writes an empty string.
	''' </summary>
	Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As System.Windows.Forms.Control, Optional ByVal zusatznachkommastelle As Integer = 0)
		'nimmt Wert des Parameters und bereitet fuer Ausgabe auf
		' -> C = Name der Form Control Variable
		
		Dim ra As String
		
		ra = ""
		
		If wert <> MDEF Then
			'Einheitenumrechnung und Label belegen
			UNITGruppe = CInt(Val(Mid(Efeld, 25, 2)))
			UNITEinheitNeu = CInt(Val(Mid(Efeld, 28, 2)))
			UNITErgebnis = wert
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
			ra = RTrim(UNITra)
		End If
		C.Text = ra
	End Sub
	
	''' <summary>
	''' Empty or all-blank text gives MDEF, because Space(Len("")) is "". Any other text goes
	''' through CSng with the current culture's number format, and non-numeric text raises an
	''' exception that is not caught here.
	''' </summary>
	Private Sub WertAuslesen(ByVal C As System.Windows.Forms.Control, ByRef wert As Single)
		'nimmt Wert aus Control-Feld und uebergibt diesen gerundet an den Parameter
		' -> C = Name der Control Variable
		' <- wert = geholte Wert in eingegebener Einheit
		
		If C.Text = Space(Len(C.Text)) Then
			wert = MDEF
		Else
			wert = CSng(C.Text)
		End If
		
	End Sub
	
	Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
		'Berechnungsergebnis löschen - wird durch Inputchanged ausgeloest
		' Wo = "" oder "i_0" oder "i_1" oder "i_2" oder "button" oder "unit"
		
		Utility_ErrPos = "01:ErgebnisClear"
		
		Woher = Woher.ToUpper()
		aktion = aktion.ToUpper()
		
		
		' Clearing the flag also stops FormMitWertenBelegen from repainting the old result on its
		' next run.
		bau.form1_iQuerschnittBerechnet_OK = False
		LabelQS2_0.Text = ""
		LabelQS2_1.Text = ""
		LabelQS2_2.Text = ""
		bau.form2_QS_a0eff_mm2 = MDEF
		bau.form2_QS_a0erf_mm2 = MDEF
		bau.form2_QS_d0erf_mm = MDEF
		
		'Hinweis:
		'   form2_QSTyp?cDBe - nicht ueberschreiben!!!
		
		
		Utility_ErrPos = "02:ErgebnisClear"
		
		Global_FormModify = True 'Hierdurch werden  Events ausgelöst, die diese Inputchanged-Funktion wieder rückgängig machen
	End Sub
	
	
	''' <summary>
	''' One handler serves all fifteen unit buttons and dispatches on the sender's upper-cased
	''' control name. Fields that share a unit are edited through one master entry: index 0 with
	''' group 1 for the pressure-like set, and index 3 with group 2 for the temperature set. All
	''' other fields are edited individually.
	''' </summary>
	Private Sub ButtonUnit1_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonUnit1_14.Click, ButtonUnit1_15.Click, ButtonUnit1_0.Click, ButtonUnit1_1.Click, ButtonUnit1_2.Click, ButtonUnit1_3.Click, ButtonUnit1_4.Click, ButtonUnit1_5.Click, ButtonUnit1_21.Click, ButtonUnit1_23.Click, ButtonUnit1_20.Click, ButtonUnit1_13.Click, ButtonUnit1_12.Click, ButtonUnit1_11.Click, ButtonUnit1_10.Click
		Utility_ErrPos = "01:ButtonUnit1_0_Click"
		
		Dim Label1 As System.Windows.Forms.Label
		Dim BString As String = eventSender.name
		BString = BString.ToUpper()
		Dim von As Integer
		Dim nach As Integer
		Dim index As Integer
		Dim neu As Integer
		If BString = "BUTTONUNIT1_0" Or BString = "BUTTONUNIT1_1" Or BString = "BUTTONUNIT1_2" Or BString = "BUTTONUNIT1_20" Or BString = "BUTTONUNIT1_10" Or BString = "BUTTONUNIT1_12" Or BString = "BUTTONUNIT1_14" Or BString = "BUTTONUNIT1_15" Then
			
			Label1 = LabelUnit1_0
			index = 0
			nach = 1
			von = bau.form6_unit(0)
			' EinheitAusFormWaehlen returns True when a new unit was chosen and places it in neu.
			' Nothing changes on False.
			If EinheitAusFormWaehlen(Label1, index, nach, von, efelder1(index), neu) = True Then
				' bau.AusgabeUnit is indexed by unit group (nach), so the choice is stored once
				' per group as well as per field.
				bau.AusgabeUnit(nach) = neu
				bau.form6_unit(0) = neu
				bau.form6_unit(1) = neu
				bau.form6_unit(2) = neu
				bau.form6_unit(9) = neu
				bau.form6_unit(10) = neu
				bau.form6_unit(12) = neu
				bau.form6_unit(14) = neu
				bau.form6_unit(15) = neu
				' The dependent labels copy LabelUnit1_0's text, so they show whatever that label
				' holds after the selection. Their descriptors get the new unit through Mid, so
				' later conversions use it.
				LabelUnit1_1.Text = LabelUnit1_0.Text
				LabelUnit1_2.Text = LabelUnit1_0.Text
				LabelUnit1_20.Text = LabelUnit1_0.Text
				LabelUnit1_10.Text = LabelUnit1_0.Text
				LabelUnit1_12.Text = LabelUnit1_0.Text
				LabelUnit1_14.Text = LabelUnit1_0.Text
				LabelUnit1_15.Text = LabelUnit1_0.Text
				Mid(efelder1(1), 28, 2) = Format(neu, "00")
				Mid(efelder1(2), 28, 2) = Format(neu, "00")
				Mid(efelder1(9), 28, 2) = Format(neu, "00")
				Mid(efelder1(10), 28, 2) = Format(neu, "00")
				Mid(efelder1(12), 28, 2) = Format(neu, "00")
				Mid(efelder1(14), 28, 2) = Format(neu, "00")
				Mid(efelder1(15), 28, 2) = Format(neu, "00")
				Call ErgebnisClear()
				' Only this shared set reads the inputs back with Auslesen after clearing the
				' result.
				Call Auslesen("BUTTONUNIT")
				
			End If
		End If
		
		If BString = "BUTTONUNIT1_3" Or BString = "BUTTONUNIT1_11" Or BString = "BUTTONUNIT1_13" Then
			
			Label1 = LabelUnit1_3
			index = 3
			nach = 2
			von = bau.form6_unit(3)
			' Clicking ButtonUnit1_11 or ButtonUnit1_13 still opens the selection for LabelUnit1_3
			' and efelder1(3). The choice is then copied to indices 11 and 13.
			If EinheitAusFormWaehlen(Label1, index, nach, von, efelder1(index), neu) = True Then
				bau.AusgabeUnit(nach) = neu
				bau.form6_unit(3) = neu
				bau.form6_unit(11) = neu
				bau.form6_unit(13) = neu
				LabelUnit1_11.Text = LabelUnit1_3.Text
				LabelUnit1_13.Text = LabelUnit1_3.Text
				Mid(efelder1(11), 28, 2) = Format(neu, "00")
				Mid(efelder1(13), 28, 2) = Format(neu, "00")
				Call ErgebnisClear()
			End If
		End If
		
		
		' Single-field units: only form6_unit and AusgabeUnit for that field's group are updated
		' here, and then the result is cleared.
		If BString = "BUTTONUNIT1_4" Then
			Label1 = LabelUnit1_4
			index = 4
			nach = 7
			von = bau.form6_unit(4)
			If EinheitAusFormWaehlen(Label1, index, nach, von, efelder1(index), neu) = True Then
				bau.AusgabeUnit(nach) = neu
				bau.form6_unit(4) = neu
				Call ErgebnisClear()
			End If
		End If
		
		If BString = "BUTTONUNIT1_5" Then
			Label1 = LabelUnit1_5
			index = 5
			nach = 8
			von = bau.form6_unit(5)
			If EinheitAusFormWaehlen(Label1, index, nach, von, efelder1(index), neu) = True Then
				bau.AusgabeUnit(nach) = neu
				bau.form6_unit(5) = neu
				Call ErgebnisClear()
			End If
		End If
		
		If BString = "BUTTONUNIT1_21" Then
			Label1 = LabelUnit1_21
			index = 6
			nach = 14
			von = bau.form6_unit(6)
			If EinheitAusFormWaehlen(Label1, index, nach, von, efelder1(index), neu) = True Then
				bau.AusgabeUnit(nach) = neu
				bau.form6_unit(6) = neu
				Call ErgebnisClear()
			End If
		End If
		
		
		If BString = "BUTTONUNIT1_23" Then
			Label1 = LabelUnit1_23
			index = 8
			nach = 15
			von = bau.form6_unit(8)
			If EinheitAusFormWaehlen(Label1, index, nach, von, efelder1(index), neu) = True Then
				bau.AusgabeUnit(nach) = neu
				bau.form6_unit(8) = neu
				Call ErgebnisClear()
			End If
		End If
		
		
		If BString = "BUTTONUNIT1_20" And nach = 0 Then
			Label1 = LabelUnit1_20
			index = 9
			nach = 1
			von = bau.form6_unit(9)
			If EinheitAusFormWaehlen(Label1, index, nach, von, efelder1(index), neu) = True Then
				bau.AusgabeUnit(nach) = neu
				bau.form6_unit(9) = neu
				Call ErgebnisClear()
			End If
		End If
		
		
	End Sub
	
	''' <summary>
	''' Opens the substance dialog in its "FLUESSIGKEIT" mode. Only DialogResult.Yes copies the
	''' chosen medium name into Text2_0 and invalidates the result. This handler changes only the
	''' textbox, not bau.form6_Medium.
	''' </summary>
	Private Sub Button1_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
		Utility_ErrPos = "01:Button1_Click_1"
		Dim d As Stoffdaten
		d = New Stoffdaten
		
		d.LabelWoher.Text = "FLUESSIGKEIT"
		Utility_Result = d.ShowDialog()
		If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
			Text2_0.Text = d.LabelMedium.Text
			Call ErgebnisClear()
		End If
		
		' A form shown with ShowDialog is not disposed on closing, so it is released explicitly
		' whatever the dialog result.
		d.Dispose()
	End Sub
End Class
