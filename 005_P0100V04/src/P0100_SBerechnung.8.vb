' Returns in pzul the allowed pressure for the materials WC6, CF8M or WCB at a given pressure
' class and temperature. It reads a rating table whose row 0 holds the classes and whose column 0
' holds the temperatures. A class outside 150–2500, or a temperature outside the material's range,
' sets pzul to 0 and writes a message to sWert. Within range, the value is taken from the table or
' interpolated linearly between the two temperature rows around it.
Option Explicit On


Partial Module P0100_SBerechnung

	'*****************************************************************************
	' Berechnungsgrundlage   : Manual 010 rev.04/12 A.D. page: 2.1.1 & 2.2.2
	'*****************************************************************************
	Private Sub S_ANSI_PressureTemperatureRatingsForMaterials(ByVal TW As TextWriterTraceListener,
																																							ByVal Anschluss As String,
																																							ByRef Werkstoff As String,
																																							ByVal matcode As String,
																																							ByRef Temperatur As Single,
																																							ByRef Klasse As Single,
																																							ByRef pzul As Single,
																																							ByRef iKonTemp As Integer,
																																							ByRef sWert As String)
		Dim i As Integer    'Steuervariable
		Dim j As Integer    'Steuervariable
		Dim uZeile As Integer    'untere Zeile der gefundenen Stützwerte
		Dim Col As Integer    'Spalte
		Dim pTB(,) As Single
		Dim TempMin As Single

		Utility.Utility_ErrPos = "01" & ":" & "S_ANSI_PressureTemperatureRatingsForMaterials"
		' Werkstoff is ByRef, so the caller gets the trimmed upper-case name back, and the
		' material tests below compare against upper-case names only.
		Werkstoff = Trim(Werkstoff.ToUpper())
		Anschluss = Trim(Anschluss.ToUpper())
		' 0 means not rejected; only the temperature checks set -1, so an unknown class leaves it
		' at 0.
		iKonTemp = 0    'keine Konstruktion

		If (Klasse <> "150") And (Klasse <> "300") And (Klasse <> "400") And (Klasse <> "600") And (Klasse <> "900") And (Klasse <> "1500") And (Klasse <> "2500") Then
			pzul = 0
			sWert = "Class " & Klasse & " nicht im Datenbestand vorhanden."
		Else
			TempMin = -29.0#
			' Only the outlet side ("AUSTRITT") may go down to -195 °C; every other connection
			' stops at -29 °C.
			If (Anschluss = "AUSTRITT") Then TempMin = -195.0#

			If Werkstoff = "WC6" Then
				If Temperatur < TempMin Then
					iKonTemp = -1
					pzul = 0
					sWert = "Temperatur " & Temperatur & " °C < " & TempMin & " °C."
					Exit Sub
				End If

				If Temperatur > 590 Then
					iKonTemp = -1
					pzul = 0
					sWert = "Temperatur " & Temperatur & " °C > 590 °C."
					Exit Sub
				End If

				pTB = S_TABLE2_1_9
			End If

			If Werkstoff = "CF8M" Then
				If Temperatur < TempMin Then
					iKonTemp = -1
					pzul = 0
					sWert = "Temperatur " & Temperatur & " °C < " & TempMin & " °C."
					Exit Sub
				End If

				If Temperatur > 538 Then
					iKonTemp = -1
					pzul = 0
					sWert = "Temperatur " & Temperatur & " °C > 538 °C."
					Exit Sub
				End If

				pTB = S_TABLE2_2_2
			End If

			If Werkstoff = "WCB" Then
				If Temperatur < TempMin Then
					iKonTemp = -1
					pzul = 0
					sWert = "Temperatur " & Temperatur & " °C < " & TempMin & " °C."
					Exit Sub
				End If

				If Temperatur > 425 Then
					iKonTemp = -1
					pzul = 0
					sWert = "Temperatur " & Temperatur & " °C > 425 °C."
					Exit Sub
				End If

				pTB = S_TABLE2_1_1
			End If

			Dim UB As Int32 = UBound(pTB, 2)

			' Col is the column whose row-0 header equals Klasse, e.g. class 300 gives column 2.
			For j = 1 To UB
				If pTB(0, j) = Klasse Then
					Col = j
					Exit For
				End If
			Next

			' Temperatures at or below the first data row take that row's value without
			' extrapolation.
			If Temperatur <= pTB(1, 0) Then
				pzul = pTB(1, Col)
			ElseIf Temperatur = pTB(UBound(pTB, 1), 0) Then
				pzul = pTB(UBound(pTB, 1), Col)
			Else
				UB = UBound(pTB, 1)

				For i = 2 To UB
					If pTB(i, 0) >= Temperatur Then
						uZeile = i
						Exit For
					End If
				Next

				' uZeile is the first row at or above Temperatur, e.g. table 2.1.1, class 300, 150
				' °C: rows 100/200 hold 46.6/43.8, so pzul = (43.8−46.6)/100·50 + 46.6 = 45.2.
				pzul = (pTB(uZeile, Col) - pTB(uZeile - 1, Col)) / (pTB(uZeile, 0) - pTB(uZeile - 1, 0)) * (Temperatur - pTB(uZeile - 1, 0)) + pTB(uZeile - 1, Col)
			End If
		End If
	End Sub
End Module
