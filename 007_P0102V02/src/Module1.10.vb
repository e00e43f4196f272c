' Fills placeholder tokens in a late-bound Word document with valve data read from
' GlobalBufferV2.bau. It also keeps plain copies of the written text in the shared
' WORDUtility_SWert fields. Most numeric fields follow one path: load the module-level UNIT
' variables with group, source unit and target unit, and skip conversion when the stored value
' equals the 3.0E+33F "no value" sentinel; otherwise convert with UnitUmrechnen, format with
' UnitAufbereiten, fetch the unit label with UnitBestimmenText and pad with UTILITYFestFormat.
' Every call overwrites the shared UNIT and WORDUtility variables, so their contents belong to the
' most recent call. Ausgabe_begrenzungen_konstanten also compares the converted maximum against
' three other group-9 values and inserts OK or NO pictures.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Module1
	
	''' <summary>
	''' Converts form2_armaturvaL from unit 1 of group 9 into the output unit chosen for that group
	''' in AusgabeUnit, and writes the value and its unit label to #ve# and #uve#.
	''' </summary>
	Public Sub Ausgabe_vaL(ByVal DOCVentil As Object)
		Dim txt As String
		Dim txt1 As String
		' Both start as "~", so the tokens are still replaced when the value is the sentinel; in
		' that case the unit label is "~" too.
		txt = "~"
		txt1 = "~"
		
		UNITGruppe = 9
		UNITEinheit = 1
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
		
		UNITWert = GlobalBufferV2.bau.form2_armaturvaL
		If UNITWert <> 3.0E+33F Then
			' UNITErgebnis receives the converted number that UnitAufbereiten turns into txt;
			' UNITRcode is overwritten without being checked.
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, txt, 0)
			UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, txt1, "")
			
			UTILITYFestFormat("F06.00", txt)
		End If
		
		WORDErsetzen(DOCVentil, txt, "#ve#", 0, 8, 0, 0, 0)
		WORDErsetzen(DOCVentil, txt1, "#uve#", 0, 8, 0, 0, 0)
		' Stripping runs after WORDErsetzen, so the document receives "~" for a missing value
		' while the stored copies become empty.
		UTILITYStringReplace("~", "", txt)
		UTILITYStringReplace("~", "", txt1)
		
		WORDUtility_SWert = txt
		WORDUtility_SWert1 = txt1
	End Sub
	
	''' <summary>
	''' Same path as Ausgabe_vaL for form2_armatursitz, using group 3 with source unit 3 and the
	''' tokens #sd# and #usd#.
	''' </summary>
	Public Sub Ausgabe_sitz(ByVal DOCVentil As Object)
		Dim txt As String
		Dim txt1 As String
		txt = "~"
		txt1 = "~"
		
		UNITGruppe = 3
		UNITEinheit = 3
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
		
		UNITWert = GlobalBufferV2.bau.form2_armatursitz
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, txt, 0)
			UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, txt1, "")
			
			UTILITYFestFormat("F06.00", txt)
		End If
		
		WORDErsetzen(DOCVentil, txt, "#sd#", 0, 8, 0, 0, 0)
		WORDErsetzen(DOCVentil, txt1, "#usd#", 0, 8, 0, 0, 0)
		UTILITYStringReplace("~", "", txt)
		UTILITYStringReplace("~", "", txt1)
		
		WORDUtility_SWert = txt
		WORDUtility_SWert1 = txt1
	End Sub
	
	''' <summary>
	''' Same path for form2_armaturpvs in group 17; among this module's UnitAufbereiten calls, only
	''' this one passes 1 instead of 0 as the last argument.
	''' </summary>
	Public Sub Ausgabe_pvs(ByVal DOCVentil As Object)
		Dim txt As String
		Dim txt1 As String
		txt = "~"
		txt1 = "~"
		
		UNITGruppe = 17
		UNITEinheit = 1
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
		
		UNITWert = GlobalBufferV2.bau.form2_armaturpvs
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, txt, 1)
			UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, txt1, "")
			
			UTILITYFestFormat("F06.00", txt)
		End If
		
		WORDErsetzen(DOCVentil, txt, "#pv#", 0, 8, 0, 0, 0)
		WORDErsetzen(DOCVentil, txt1, "#upv#", 0, 8, 0, 0, 0)
		UTILITYStringReplace("~", "", txt)
		UTILITYStringReplace("~", "", txt1)
		
		WORDUtility_SWert = txt
		WORDUtility_SWert1 = txt1
	End Sub
	
	
	''' <summary>
	''' Chooses a prefix for #i1# and a standard text for #ds1# from form2_Norm and the connection
	''' flags, then writes form2_armaturds unchanged to #ds#.
	''' </summary>
	Public Sub Ausgabe_ds(ByVal DOCVentil As Object)
		Dim txt As String
		WORDUtility_SWert = "" 'rein zum schreiben nach DS1
		WORDUtility_SWert1 = ""
		' A -1 in element 1 of either the left or the right connection array selects the first set
		' (DIN gives PN and DIN); otherwise DIN gives DS and Welvenor. ASTM gives CL and "~" in
		' both cases. Any other norm leaves #i1# and #ds1# untouched and WORDUtility_SWert empty.
		If GlobalBufferV2.bau.form2_ianschlussL(1) = -1 Or GlobalBufferV2.bau.form2_ianschlussR(1) = -1 Then
			If Trim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
				txt = "PN"
				WORDUtility_SWert = txt
				WORDErsetzen(DOCVentil, txt, "#i1#", 0, 8, 0, 0, 0)
				txt = "DIN"
				WORDErsetzen(DOCVentil, txt, "#ds1#", 0, 8, 0, 0, 0)
			ElseIf Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then 
				txt = "CL"
				WORDUtility_SWert = txt
				WORDErsetzen(DOCVentil, txt, "#i1#", 0, 8, 0, 0, 0)
				txt = "~"
				WORDErsetzen(DOCVentil, txt, "#ds1#", 0, 8, 0, 0, 0)
			End If
		Else 
			If Trim(GlobalBufferV2.bau.form2_Norm) = "DIN" Then
				txt = "DS"
				WORDUtility_SWert = txt
				WORDErsetzen(DOCVentil, txt, "#i1#", 0, 8, 0, 0, 0)
				txt = "Welvenor"
				WORDErsetzen(DOCVentil, txt, "#ds1#", 0, 8, 0, 0, 0)
			ElseIf Trim(GlobalBufferV2.bau.form2_Norm) = "ASTM" Then 
				txt = "CL"
				WORDUtility_SWert = txt
				WORDErsetzen(DOCVentil, txt, "#i1#", 0, 8, 0, 0, 0)
				txt = "~"
				WORDErsetzen(DOCVentil, txt, "#ds1#", 0, 8, 0, 0, 0)
			End If
		End If
		
		' Runs whatever the norm is; the raw string is used without unit conversion or a "~"
		' default.
		txt = GlobalBufferV2.bau.form2_armaturds
		WORDErsetzen(DOCVentil, txt, "#ds#", 0, 8, 0, 0, 0)
		WORDUtility_SWert1 = txt
	End Sub
	
	Public Sub Ausgabe_dn(ByVal DOCVentil As Object)
		Dim txt As String
		' No sentinel check or conversion; the text is written as stored.
		txt = GlobalBufferV2.bau.form2_armaturdn
		WORDErsetzen(DOCVentil, txt, "#dn#", 0, 8, 0, 0, 0)
		WORDUtility_SWert = txt
	End Sub
	
	''' <summary>
	''' Group 21 is converted from unit 2 to the fixed unit 9 instead of AusgabeUnit. The label is
	''' hard-coded, and the I05.00 pattern is used instead of F06.00.
	''' </summary>
	Public Sub Ausgabe_cv(ByVal DOCVentil As Object)
		Dim txt As String
		Dim txt1 As String
		txt = "~"
		txt1 = "~"
		
		UNITGruppe = 21
		UNITEinheit = 2
		UNITEinheitNeu = 9
		
		UNITWert = GlobalBufferV2.bau.form2_armaturCV
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, txt, 0)
			txt1 = "US G/min"
			
			UTILITYFestFormat("I05.00", txt)
		End If
		
		WORDErsetzen(DOCVentil, txt, "#cv#", 0, 8, 0, 0, 0)
		WORDErsetzen(DOCVentil, txt1, "#ucv#", 0, 8, 0, 0, 0)
		UTILITYStringReplace("~", "", txt)
		UTILITYStringReplace("~", "", txt1)
		
		WORDUtility_SWert = txt
		WORDUtility_SWert1 = txt1
	End Sub
	
	Public Sub Ausgabe_begrenzungen_konstanten(ByVal DOCVentil As Object)
		Dim txt As String
		Dim txt1 As String
		Dim zahl1 As Single
		Dim zahl5 As Single
		Dim zahl6 As Single
		Dim zahl7 As Single
		
		' The &99 marker is always replaced; the INFO picture is added only when form23_modify is
		' True and WORDUtility_NurWerte is 0.
		WORDErsetzen(DOCVentil, "~", "&99", 0, 8, 0, 0, 0)
		If GlobalBufferV2.bau.form23_modify = True Then 'modify ist True wenn Kalkulationsmodul gewählt (24.03.2006)
			txt = Utility_ProgPfadSystemBilder & "INFO.BMP"
			
			If WORDUtility_NurWerte = 0 Then
				' AddPicture inserts at the document's Selection, so the picture lands wherever
				' the preceding replacement leaves it.
				DOCVentil.Selection.InlineShapes.AddPicture(FileName:=txt, LinkToFile:=False, SaveWithDocument:=True)
				
			End If
		End If
		
		txt = "~"
		txt1 = ""
		UNITGruppe = 9
		UNITEinheit = 1
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
		
		' zahl1 keeps the converted maximum so the picture checks below compare numbers in one
		' unit; it stays at the sentinel when form2_vmax is missing.
		zahl1 = 3.0E+33F
		UNITWert = GlobalBufferV2.bau.form2_vmax
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			zahl1 = UNITErgebnis
			
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, txt, 0)
			UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, txt1, "")
			
			UTILITYFestFormat("F06.00", txt)
		End If
		' Value and label share one token here. With a missing value txt is "~" and txt1 is "", so
		' RTrim("~ ") leaves "~". The unit slots WORDUtility_SWert3, 5 and 7 are cleared because
		' the label already sits inside the value text.
		txt = RTrim(txt & " " & txt1)
		WORDErsetzen(DOCVentil, txt, "#vmax#", 0, 8, 0, 0, 0)
		
		UTILITYStringReplace("~", "", txt)
		UTILITYStringReplace("~", "", txt1)
		
		WORDUtility_SWert2 = txt
		WORDUtility_SWert3 = ""
		
		txt = "~"
		txt1 = ""
		UNITGruppe = 21
		UNITEinheit = 2
		' Source and target unit are both 2, and the label is the fixed "-".
		UNITEinheitNeu = 2
		
		UNITWert = GlobalBufferV2.bau.form2_zetasitz
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, txt, 0)
			txt1 = "-"
			
			UTILITYFestFormat("F06.00", txt)
		End If
		txt = RTrim(txt & " " & txt1)
		WORDErsetzen(DOCVentil, txt, "#zetasitz#", 0, 8, 0, 0, 0)
		
		UTILITYStringReplace("~", "", txt)
		UTILITYStringReplace("~", "", txt1)
		
		WORDUtility_SWert4 = txt
		WORDUtility_SWert5 = ""
		
		txt = "~"
		txt1 = ""
		UNITGruppe = 3
		UNITEinheit = 3
		' form2_kanal goes through group 3 like the seat value and fills #d3#.
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
		
		UNITWert = GlobalBufferV2.bau.form2_kanal
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, txt, 0)
			
			UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, txt1, "")
			
			UTILITYFestFormat("F06.00", txt)
		End If
		txt = RTrim(txt & " " & txt1)
		WORDErsetzen(DOCVentil, txt, "#d3#", 0, 8, 0, 0, 0)
		
		UTILITYStringReplace("~", "", txt)
		UTILITYStringReplace("~", "", txt1)
		
		WORDUtility_SWert6 = txt
		WORDUtility_SWert7 = ""
		
		
		' zahl5, zahl6 and zahl7 are converted into the same output unit as zahl1 but are neither
		' formatted nor written; they only feed the comparisons below.
		zahl5 = 3.0E+33F
		UNITGruppe = 9
		UNITEinheit = 1
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
		
		UNITWert = GlobalBufferV2.bau.form2_armaturvs
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			zahl5 = UNITErgebnis
		End If
		
		zahl6 = 3.0E+33F
		UNITGruppe = 9
		UNITEinheit = 1
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
		
		UNITWert = GlobalBufferV2.bau.form2_armaturvaL
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			zahl6 = UNITErgebnis
		End If
		
		zahl7 = 3.0E+33F
		UNITGruppe = 9
		UNITEinheit = 1
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe))
		
		UNITWert = GlobalBufferV2.bau.form2_armaturvaR
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			zahl7 = UNITErgebnis
		End If
		
		WORDUtility_Bild = ""
		' A picture is chosen only when both numbers are present. A maximum below the compared
		' value gives NO.BMP, and an equal or higher one gives OK.BMP; for example, zahl1 = 3 and
		' zahl5 = 4 selects NO.BMP. The file name is recorded in WORDUtility_Bild even when
		' WORDUtility_NurWerte suppresses the insertion.
		If zahl1 <> 3.0E+33F And zahl5 <> 3.0E+33F Then
			If zahl1 < zahl5 Then
				txt = Utility_ProgPfadSystemBilder & "NO.BMP"
				WORDUtility_Bild = "NO.BMP"
			Else
				txt = Utility_ProgPfadSystemBilder & "OK.BMP"
				WORDUtility_Bild = "OK.BMP"
			End If
			WORDErsetzen(DOCVentil, "~", "&10", 0, 8, 0, 0, 0)
			If WORDUtility_NurWerte = 0 Then
				DOCVentil.Selection.InlineShapes.AddPicture(FileName:=txt, LinkToFile:=False, SaveWithDocument:=True)
				
			End If
		Else
			' With either value missing, the &10 marker is still replaced, but no picture is
			' inserted and WORDUtility_Bild stays empty.
			WORDErsetzen(DOCVentil, "~", "&10", 0, 8, 0, 0, 0)
		End If
		
		WORDUtility_Bild1 = ""
		' Same check for zahl6, using the &11 marker and WORDUtility_Bild1.
		If zahl1 <> 3.0E+33F And zahl6 <> 3.0E+33F Then
			If zahl1 < zahl6 Then
				txt = Utility_ProgPfadSystemBilder & "NO.BMP"
				WORDUtility_Bild1 = "NO.BMP"
			Else
				txt = Utility_ProgPfadSystemBilder & "OK.BMP"
				WORDUtility_Bild1 = "OK.BMP"
			End If
			WORDErsetzen(DOCVentil, "~", "&11", 0, 8, 0, 0, 0)
			If WORDUtility_NurWerte = 0 Then
				DOCVentil.Selection.InlineShapes.AddPicture(FileName:=txt, LinkToFile:=False, SaveWithDocument:=True)
				
			End If
		Else
			WORDErsetzen(DOCVentil, "~", "&11", 0, 8, 0, 0, 0)
		End If
		
		WORDUtility_Bild2 = ""
		' Same check for zahl7, using the &12 marker and WORDUtility_Bild2.
		If zahl1 <> 3.0E+33F And zahl7 <> 3.0E+33F Then
			If zahl1 < zahl7 Then
				txt = Utility_ProgPfadSystemBilder & "NO.BMP"
				WORDUtility_Bild2 = "NO.BMP"
			Else
				txt = Utility_ProgPfadSystemBilder & "OK.BMP"
				WORDUtility_Bild2 = "OK.BMP"
			End If
			
			WORDErsetzen(DOCVentil, "~", "&12", 0, 8, 0, 0, 0)
			If WORDUtility_NurWerte = 0 Then
				DOCVentil.Selection.InlineShapes.AddPicture(FileName:=txt, LinkToFile:=False, SaveWithDocument:=True)
			End If
		Else
			WORDErsetzen(DOCVentil, "~", "&12", 0, 8, 0, 0, 0)
			
		End If
	End Sub
	
	Public Sub Ausgabe_massenstrom(ByVal DOCVentil As Object)
		Dim txt As String
		Dim txt1 As String
		txt = "~"
		txt1 = "~"
		
		UNITGruppe = 7
		' Unlike the other fields, the source unit comes from form2_uMassenstrom, so the stored
		' flow value is converted from the unit recorded alongside it.
		UNITEinheit = GlobalBufferV2.bau.form2_uMassenstrom
		UNITEinheitNeu = CInt(GlobalBufferV2.bau.AusgabeUnit(UNITGruppe)) 'text und zahlenwert
		
		UNITWert = GlobalBufferV2.bau.form2_Massenstrom
		If UNITWert <> 3.0E+33F Then
			UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
			UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, txt, 0) 'Komma festlegen
			UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, txt1, "") 'Einheit mit Epsilon->txt1
			
			UTILITYFestFormat("F06.00", txt)
		End If
		
		WORDErsetzen(DOCVentil, txt, "#m#", 0, 8, 0, 0, 0)
		WORDErsetzen(DOCVentil, txt1, "#um#", 0, 8, 0, 0, 0)
		UTILITYStringReplace("~", "", txt)
		UTILITYStringReplace("~", "", txt1)
		
		WORDUtility_SWert = txt
		WORDUtility_SWert1 = txt1
	End Sub
End Module
