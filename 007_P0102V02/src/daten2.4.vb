' Formats computed values into labels, builds gear and drive designations, checks temperature,
' pressure and force inputs, and lists result-row captions for the daten2 form. Every method reads
' and writes the shared GlobalBufferV2.bau record, mostly its form7_ fields. The value 3.0E+33F
' marks a field as unset: it gives an empty label, a default value or an error message, and it is
' the start value for outputs not yet computed. Each method first stores its name in
' Utility_ErrPos so the error handlers can put it in the message title. The designation builders
' set a TeilBerechnet flag to 2 and show the changed text through FehlerInfoText.
Imports DatenLibrary.daten


Partial Public Class daten2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes wert to Ausgabelabel as text in the display unit. If wert holds the unset marker, the
    ''' label is cleared.
    ''' </summary>
    Private Sub Ausgabe(ByVal wert As Single, ByVal Gruppe As Integer, ByVal BerechneteEinheit As Integer, ByVal Ausgabelabel As Windows.Forms.Label)
        Utility_ErrPos = "01:Ausgabe"

        Dim AusgabeUnit As Integer
        Dim Wert1 As Single
        Dim ErgWert As Integer
        Dim String1 As String

        ' Group 21 is formatted directly in BerechneteEinheit. Every other group is first
        ' converted into the unit that bau.AusgabeUnit holds for that group.
        If Gruppe = 21 Then
            'Temperatur kein Überlauf möglich !!
            If Not wert = 3.0E+33F Then
                ErgWert = UnitAufbereiten(Gruppe, BerechneteEinheit, wert, Utility_sdecimal, String1, 0)
            Else
                String1 = ""
            End If
        Else
            If Not wert = 3.0E+33F Then
                AusgabeUnit = GlobalBufferV2.bau.AusgabeUnit(Gruppe)
                ' The display unit goes in as the second argument and the computed unit as the
                ' fourth. The converted value comes back in Wert1, which is then formatted in the
                ' display unit.
                ErgWert = UnitUmrechnen(wert, AusgabeUnit, Gruppe, BerechneteEinheit, Wert1)
                ErgWert = UnitAufbereiten(Gruppe, AusgabeUnit, Wert1, Utility_sdecimal, String1, 0)
            Else
                String1 = ""
            End If
        End If
        ' RTrim removes trailing padding from the formatted text. When String1 was set to ""
        ' above, the label is cleared.
        Ausgabelabel.Text = RTrim(String1)
    End Sub

    ''' <summary>
    ''' Runs only when gf is ST or KG, in any letter case, because of UCase. It appends the stroke
    ''' piece and a flange prefix to the current form7_getriebe. Example: form7_getriebe "GS100",
    ''' GewTyp VA500 and anschlussantrieb "F10 XY" give "GS100" + "00" + "F10" = "GS10000F10".
    ''' </summary>
    Private Sub GetriebeBezeichnung(ByVal gf As String)
        Utility_ErrPos = "01:GetriebeBezeichnung"

        Dim Lastfall, Getriebe As String
        Dim Hubstueck As String
        Dim Anflansch As String
        Dim Armflansch As String

        Getriebe = ""
        gf = UCase(gf)
        Lastfall = RTrim(GlobalBufferV2.bau.form7_getriebe)
        Anflansch = RTrim(GlobalBufferV2.bau.form7_anschlussantrieb)
        Armflansch = RTrim(GlobalBufferV2.bau.form7_anschlussarmatur)

        If gf = "ST" Or gf = "KG" Then
            'Bulletinbezeichnung 
            If GewTyp = "VA500" Or GewTyp = "VA510" Then
                Hubstueck = "00"
            End If
            ' Only a flange text that begins with F adds its first three characters. Any other
            ' flange adds nothing.
            If Mid(Anflansch, 1, 1) = "F" Then
                Anflansch = Mid(Anflansch, 1, 3)
            Else
                Anflansch = ""
            End If

            Getriebe = Lastfall + Hubstueck + Anflansch

            ' The result replaces form7_getriebe, which was also the input, so each call appends
            ' the suffix to the text left by the previous call.
            GlobalBufferV2.bau.form7_getriebe = Getriebe

            GlobalBufferV2.bau.form7_getriebehubrohr = Hubstueck

        End If

    End Sub
    ''' <summary>
    ''' Builds the drive designation for AUMA or EMG, in any letter case. The result has the form
    ''' Lastfall-flange-speed, and a fixed-width prefix is put in front of form7_antriebsonderheit.
    ''' Example: form7_antrieb "SA07", flange "F10" and form7_drehzahl50Hz 45 give "SA07-F10-45".
    ''' Trim removes the leading space that Str puts before positive numbers.
    ''' </summary>
    Private Sub AntriebsBezeichnung(ByVal fabrikat As String)
        Utility_ErrPos = "01:AntriebsBezeichnung"

        Dim Firma, Lastfall, Antrieb As String
        Dim Hubstueck As String
        Dim Anflansch As String
        Dim Spfrequenz As String
        Dim drehzahl As String
        Dim ANT_ONR As String

        Antrieb = ""
        fabrikat = UCase(fabrikat)
        Lastfall = RTrim(GlobalBufferV2.bau.form7_antrieb)

        ' For VA500 and VA510 the stroke piece is "00", and form7_antriebhubrohr is written for
        ' both makes.
        If fabrikat = "AUMA" Or fabrikat = "EMG" Then
            'Bulletinbezeichnung 
            If GewTyp = "VA500" Or GewTyp = "VA510" Then
                Hubstueck = "00"
            End If
            GlobalBufferV2.bau.form7_antriebhubrohr = Hubstueck
        End If

        If fabrikat = "AUMA" Then
            drehzahl = Trim(Str(GlobalBufferV2.bau.form7_drehzahl50Hz))
            Anflansch = Mid(GlobalBufferV2.bau.form7_anschlussantrieb, 1, 6)
            ' A blank flange field is replaced by the placeholder "FXX XX" so the designation
            ' still has a flange part.
            If Trim(Anflansch) = "" Then Anflansch = "FXX XX"
            UTILITYStringReplace(" ", "_", Anflansch)
            Firma = Anflansch + Space(4)
            ' LTrim and then Mid over the text padded with ten spaces give exactly 10 characters.
            ' Example: "400V 50Hz" (9 chars) becomes "400V 50Hz ".
            Spfrequenz = Mid(LTrim(GlobalBufferV2.bau.form7_spannungfrequenz) + Space(10), 1, 10)

            ' The result starts with fixed-width columns: flange (up to 6 chars) plus 4 spaces,
            ' then exactly 10 chars of voltage/frequency, then the previous text, which BerechGlobal
            ' empties when it takes a new drive.
            GlobalBufferV2.bau.form7_antriebsonderheit = Firma + Spfrequenz + Trim(GlobalBufferV2.bau.form7_antriebsonderheit)
            ANT_ONR = " 10.1 11"
            ' AUMA differs from EMG only in this step. The whole text is trimmed and the fixed
            ' code in ANT_ONR is appended.
            If Not Trim(Anflansch) = "" Then GlobalBufferV2.bau.form7_antriebsonderheit = Trim(GlobalBufferV2.bau.form7_antriebsonderheit) + ANT_ONR

            Antrieb = Lastfall + "-" + Anflansch + "-" + drehzahl

            GlobalBufferV2.bau.form7_antrieb = Antrieb

            ' Marks this part with 2, as AnschlussArmatur does with TeilBerechnet_1, and then
            ' shows the new special-features text with dialog text MDIALOG(7, 106).
            GlobalBufferV2.bau.TeilBerechnet_4 = 2

            FehlerInfoText(0, "", MDIALOG(7, 106), GlobalBufferV2.bau.form7_antriebsonderheit, "", 0, "", "")

        End If 'ende von AUMA

        ' Does the same as the AUMA branch except for the appended ANT_ONR code.
        If fabrikat = "EMG" Then
            drehzahl = Trim(Str(GlobalBufferV2.bau.form7_drehzahl50Hz))
            Anflansch = Mid(GlobalBufferV2.bau.form7_anschlussantrieb, 1, 6)
            If Trim(Anflansch) = "" Then Anflansch = "FXX XX"
            UTILITYStringReplace(" ", "_", Anflansch)
            Firma = Anflansch + Space(4)
            Spfrequenz = Mid(LTrim(GlobalBufferV2.bau.form7_spannungfrequenz) + Space(10), 1, 10)

            GlobalBufferV2.bau.form7_antriebsonderheit = Firma + Spfrequenz + Trim(GlobalBufferV2.bau.form7_antriebsonderheit)
            Antrieb = Lastfall + "-" + Anflansch + "-" + drehzahl

            GlobalBufferV2.bau.form7_antrieb = Antrieb

            GlobalBufferV2.bau.TeilBerechnet_4 = 2

            FehlerInfoText(0, "", MDIALOG(7, 106), GlobalBufferV2.bau.form7_antriebsonderheit, "", 0, "", "")

        End If 'ende von EMG

    End Sub
    ''' <summary>
    ''' Takes effect only for GewTyp VA500 or VA510. For every other type GefundenBulletin stays 0
    ''' and the method exits. An empty Text changes nothing.
    ''' </summary>
    Private Sub AnschlussArmatur(ByVal Text As String)
        Utility_ErrPos = "01:AnschlussArmatur"

        Dim testanf, testende As Integer
        Dim ZubehoerText As String
        Dim GefundenBulletin As Integer

        GefundenBulletin = 0

        If GewTyp = "VA500" Then GefundenBulletin = -1
        If GewTyp = "VA510" Then GefundenBulletin = -1

        If Not GefundenBulletin = -1 Then Exit Sub

        If Not Text = "" Then
            'Zulässige Länge Text-Werk 
            GlobalBufferV2.bau.form7_anschlussarmatur = Mid(Text, 1, 16)

            ' When Text has both "(" and ")", the two characters after "(" make an accessory code.
            ' Example: "F14 (12)" gives " 33.12 ".
            testanf = InStr(Text, "(")
            testende = InStr(Text, ")")
            ZubehoerText = ""

            If testanf > 0 And testende > 0 Then
                ZubehoerText = " 33." + Mid(Text, testanf + 1, 2) + " "
            End If

            ' The code is appended only if form6_zubehoer does not already contain it, ignoring
            ' case. Repeated calls with the same Text therefore add no duplicates.
            If InStr(UCase(GlobalBufferV2.bau.form6_zubehoer), UCase(ZubehoerText)) = 0 Then
                GlobalBufferV2.bau.form6_zubehoer = RTrim(GlobalBufferV2.bau.form6_zubehoer) + " " + ZubehoerText
            End If
            FehlerInfoText(0, "", MDIALOG(7, 105), Trim(GlobalBufferV2.bau.form6_zubehoer), "", 0, "", "")

            GlobalBufferV2.bau.TeilBerechnet_1 = 2
        End If
    End Sub

    ''' <summary>
    ''' Adds one caption row "NNN:text" to List2_2. Format pads zeile to three digits. Example: 7
    ''' gives "007:Deutscher InformationsText". Rows 1–10, 11–20 and 21–30 each share one caption,
    ''' and any number not matched keeps "?".
    ''' </summary>
    Private Sub ErgText(ByVal zeile As Integer)
        Utility_ErrPos = "01:ErgText"

        Dim Text1 As String = "?"

        If zeile >= 1 And zeile <= 10 Then
            Text1 = "Deutscher InformationsText"
        ElseIf zeile >= 11 And zeile <= 20 Then
            Text1 = "Englischer InformationsText"
        ElseIf zeile >= 21 And zeile <= 30 Then
            Text1 = "InformationsIndex"
        ElseIf zeile = 0 Then
            Text1 = "Routinen-Version"
        ElseIf zeile = 31 Then
            Text1 = "Antrieb vorhanden , 1=JA / 0=NEIN"
        ElseIf zeile = 32 Then
            Text1 = "Getriebe vorhanden , 1=JA / 0=NEIN"
        ElseIf zeile = 33 Then
            Text1 = "Handraddurchmesser"
        ElseIf zeile = 34 Then
            Text1 = "Zulässige Handradkraft"
        ElseIf zeile = 35 Then
            Text1 = "Vorhandene Handradkraft"
        ElseIf zeile = 36 Then
            Text1 = "Antriebsbezeichnung"
        ElseIf zeile = 37 Then
            Text1 = "Drehzahl bei 50 Hz"
        ElseIf zeile = 38 Then
            Text1 = "Vorh. Drehzahl"
        ElseIf zeile = 39 Then
            Text1 = "Vorhandene Stellzeit"
        ElseIf zeile = 40 Then
            Text1 = "Einstellmoment Schließen"
        ElseIf zeile = 41 Then
            Text1 = "Einstellmoment Öffnen"
        ElseIf zeile = 42 Then
            Text1 = "Umdrehung pro Hub"
        ElseIf zeile = 43 Then
            Text1 = "Getriebebezeichnung"
        ElseIf zeile = 44 Then
            Text1 = "Getriebeübersetzung"
        ElseIf zeile = 45 Then
            Text1 = "Spindelgewinde"
        ElseIf zeile = 46 Then
            Text1 = "Mittlerer Sitz"
        ElseIf zeile = 47 Then
            Text1 = "Hub"
        ElseIf zeile = 48 Then
            Text1 = "myerf"
        ElseIf zeile = 49 Then
            Text1 = "myK"
        ElseIf zeile = 50 Then
            Text1 = "FSerf"
        ElseIf zeile = 51 Then
            Text1 = "FOerf"
        ElseIf zeile = 52 Then
            Text1 = "Erforderliches Moment Schließen"
        ElseIf zeile = 53 Then
            Text1 = "Erforderliches Moment Öffnen"
        ElseIf zeile = 54 Then
            Text1 = "Maximales Moment Schließen"
        ElseIf zeile = 55 Then
            Text1 = "Maximales Moment Öffnen"
        ElseIf zeile = 56 Then
            Text1 = "Anschlußart : Armatur/Antrieb oder Armatur/Getriebe"
        ElseIf zeile = 57 Then
            Text1 = "Anschlußart : Getriebe/Handrad oder Getriebe/Antrieb"
        ElseIf zeile = 58 Then
            Text1 = "Position in Antriebsdatenbank"
        ElseIf zeile = 59 Then
            Text1 = "Position in Getriebedatenbank"
        ElseIf zeile = 60 Then
            Text1 = "Material TRIM (nur GA100)"
        End If

        List2_2.Items.Add(Format(zeile, "000") + ":" + RTrim(Text1))
    End Sub

    ''' <summary>
    ''' Works only when form7_Agew is not 0. An unset actuating time or nominal voltage is replaced
    ''' by its default, written back into bau, and AZ is called with the field name. When form7_Agew
    ''' is 0, stellzeit and nennspannung keep the values the caller passed in. fehler is always
    ''' returned as 0.
    ''' </summary>
    Private Sub KON_TS_UN(ByRef fehler As Integer, ByRef stellzeit As Single, ByRef nennspannung As Single)
        ' The handler below shows the error number and text, with Utility_ErrPos in the title.
        ' Resume Next then carries on with the statement after the failing one, so the method runs
        ' to its end.
        On Error GoTo FehlerBehandlung
        Utility_ErrPos = "01:KON_TS_UN"

        fehler = 0

        If GlobalBufferV2.bau.form7_Agew <> 0 Then
            If GlobalBufferV2.bau.form7_werte1_6 = 3.0E+33F Then
                GlobalBufferV2.bau.form7_werte1_6 = defaultstellzeit
                AZ("STELLZEIT")
            End If
            stellzeit = GlobalBufferV2.bau.form7_werte1_6

            If GlobalBufferV2.bau.form7_werte1_7 = 3.0E+33F Then
                GlobalBufferV2.bau.form7_werte1_7 = defaultnennspannung
                AZ("NENNSPANNUNG")
            End If
            nennspannung = GlobalBufferV2.bau.form7_werte1_7
        End If

        On Error GoTo 0
        Exit Sub
FehlerBehandlung:
        Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
        Utility_Meldung = UDIALOG(0, 9) + Utility_NL
        Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

    Private Sub KON_Kraft(ByRef fehler As Integer, ByRef FHmaxr As Single)
        On Error GoTo FehlerBehandlung
        Utility_ErrPos = "01:KON_Kraft"

        Dim Einheit As Integer
        Dim Wert As Single
        Dim ErgWert As Integer

        fehler = 0
        ' FHmaxr stays at the unset marker unless the single branch below converts a value.
        FHmaxr = 3.0E+33F

        If GlobalBufferV2.bau.form7_Agew = 0 Then
            ' Checked only when form7_Agew is 0 and form7_aopt1 is 2. An unset werte1_8 shows
            ' MDIALOG(7, 50) and returns fehler 1. Otherwise the value is converted from
            ' form7_unit_8 to unit 2 in group 10.
            If GlobalBufferV2.bau.form7_aopt1 = 2 Then
                If GlobalBufferV2.bau.form7_werte1_8 = 3.0E+33F Then
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(7, 50)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    fehler = 1
                Else
                    Einheit = GlobalBufferV2.bau.form7_unit_8
                    Wert = GlobalBufferV2.bau.form7_werte1_8
                    ErgWert = UnitUmrechnen(Wert, 2, 10, Einheit, FHmaxr)
                End If
            End If
        End If

        On Error GoTo 0
        Exit Sub
FehlerBehandlung:
        Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
        Utility_Meldung = UDIALOG(0, 9) + Utility_NL
        Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

    ''' <summary>
    ''' Checks werte1_0 to werte1_5 in order and stops at the first unset value. That value's
    ''' message is shown, and fehler is set to its position plus one. Example: werte1_0 to werte1_2
    ''' are set and werte1_3 is unset; atempr, AdruckR and BdruckrS are converted, fehler becomes 4,
    ''' and BdruckrO, DdruckrS and DdruckrO keep 3.0E+33F.
    ''' </summary>
    Private Sub KON_Temp_Druck(ByRef fehler As Integer, ByRef atempr As Single, ByRef AdruckR As Single, ByRef BdruckrS As Single, ByRef BdruckrO As Single, ByRef DdruckrS As Single, ByRef DdruckrO As Single)
        On Error GoTo FehlerBehandlung
        Utility_ErrPos = "01:KON_Temp_Druck"

        Dim Einheit As Integer
        Dim Wert As Single
        Dim ErgWert As Integer

        ' All outputs start at the unset marker so values after the first unset field never hold
        ' stale data.
        fehler = 0
        atempr = 3.0E+33F
        AdruckR = 3.0E+33F
        BdruckrS = 3.0E+33F
        BdruckrO = 3.0E+33F
        DdruckrS = 3.0E+33F
        DdruckrO = 3.0E+33F

        If GlobalBufferV2.bau.form7_werte1_0 = 3.0E+33F Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(7, 44)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            fehler = 1
        Else
            Einheit = GlobalBufferV2.bau.form7_unit_0
            Wert = GlobalBufferV2.bau.form7_werte1_0
            ' Every conversion here targets unit 1. Temperature uses group 2, the A and B
            ' pressures use group 1, and the D pressures use group 17.
            ErgWert = UnitUmrechnen(Wert, 1, 2, Einheit, atempr)

            If GlobalBufferV2.bau.form7_werte1_1 = 3.0E+33F Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(7, 45)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                fehler = 2
            Else
                Einheit = GlobalBufferV2.bau.form7_unit_1
                Wert = GlobalBufferV2.bau.form7_werte1_1
                ErgWert = UnitUmrechnen(Wert, 1, 1, Einheit, AdruckR)

                If GlobalBufferV2.bau.form7_werte1_2 = 3.0E+33F Then
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = MDIALOG(7, 46)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    fehler = 3
                Else
                    Einheit = GlobalBufferV2.bau.form7_unit_2
                    Wert = GlobalBufferV2.bau.form7_werte1_2
                    ErgWert = UnitUmrechnen(Wert, 1, 1, Einheit, BdruckrS)

                    If GlobalBufferV2.bau.form7_werte1_3 = 3.0E+33F Then
                        Utility_Titel = UDIALOG(0, 0)
                        Utility_Meldung = MDIALOG(7, 47)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                        fehler = 4
                    Else
                        Einheit = GlobalBufferV2.bau.form7_unit_3
                        Wert = GlobalBufferV2.bau.form7_werte1_3
                        ErgWert = UnitUmrechnen(Wert, 1, 1, Einheit, BdruckrO)

                        If GlobalBufferV2.bau.form7_werte1_4 = 3.0E+33F Then
                            Utility_Titel = UDIALOG(0, 0)
                            Utility_Meldung = MDIALOG(7, 48)
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                            fehler = 5
                        Else
                            Einheit = GlobalBufferV2.bau.form7_unit_4
                            Wert = GlobalBufferV2.bau.form7_werte1_4
                            ErgWert = UnitUmrechnen(Wert, 1, 17, Einheit, DdruckrS)

                            If GlobalBufferV2.bau.form7_werte1_5 = 3.0E+33F Then
                                Utility_Titel = UDIALOG(0, 0)
                                Utility_Meldung = MDIALOG(7, 49)
                                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                                fehler = 6
                            Else
                                Einheit = GlobalBufferV2.bau.form7_unit_5
                                Wert = GlobalBufferV2.bau.form7_werte1_5
                                ErgWert = UnitUmrechnen(Wert, 1, 17, Einheit, DdruckrO)
                            End If
                        End If
                    End If
                End If
            End If
        End If

        On Error GoTo 0
        Exit Sub
FehlerBehandlung:
        Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
        Utility_Meldung = UDIALOG(0, 9) + Utility_NL
        Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume Next
    End Sub

    ''' <summary>
    ''' Handles only "BERECHNEN", which calls Auslesen("") and then Berechnen. Any other value does
    ''' nothing.
    ''' </summary>
    Private Sub Schaltknoepfe(ByVal welcher As String)
        If welcher = "BERECHNEN" Then
            Auslesen("")
            Berechnen()
        End If
    End Sub

    ''' <summary>
    ''' Checks the field's text again against the range stored for its name under "EFELDER". It
    ''' returns False and shows Meldung when EingabeKontrolle reports error 1 or 2, and True
    ''' otherwise.
    ''' </summary>
    Private Function NochmalRangeKontrolle(ByVal sender As Object) As Boolean
        ' With Resume Next, a failing step is skipped. For example, if sender has no Name or Text,
        ' the field values stay empty and the result stays True unless Fehlernr ends as 1 or 2.
        On Error Resume Next

        NochmalRangeKontrolle = True

        Dim Fehlernr As Integer
        Dim Meldung As String
        Dim Bereich As String
        ' sender is typed Object, so Name and Text are read by late binding at run time.
        Dim Feldname As String = sender.name
        Dim Feldtext As String = sender.text
        Dim Rueckgabe As String
        Dim Feldtyp As Integer

        DatenZurTextboxErmitteln("EFELDER", Feldname, Bereich, Feldtyp)
        Module1.EingabeKontrolle(Fehlernr, Meldung, Bereich, Feldtext, Rueckgabe, Feldtyp)

        If Fehlernr = 1 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
        If Fehlernr = 2 Then
            NochmalRangeKontrolle = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldung
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
    End Function

End Class
