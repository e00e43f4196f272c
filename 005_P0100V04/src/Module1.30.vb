Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop

Partial Public Module Module1

#Region "Einlassflansch"
    '----------------------------------------------------------------------------------------------
    ' Flanschausführung Ein-/Austritt als Text wie Aufbereiten_SM_WahlFlansch (Module1.13.vb):
    ' Tabelleneintrag Flanschcode + 1; leerer Code gibt "".
    '----------------------------------------------------------------------------------------------
    Public Sub Aufbereiten_S_WahlFlansch(ByRef SWert As String, ByRef SWert1 As String)

        ' The tag stored here is what the error title in Word_Dokument_Erstellen shows in brackets
        ' when a later step fails, so each preparation routine sets its own tag before doing any
        ' work.
        Utility.Utility_ErrPos = "01:Aufbereiten_S_WahlFlansch"
        ' Both ByRef outputs are cleared first, so a blank flange code hands back "" rather than
        ' whatever text the caller passed in.
        SWert = ""
        SWert1 = ""

        ' The table index is the flange code plus one. For example, code "2" reads entry 3. Val
        ' turns a non-numeric code into 0, which reads entry 1. A code beyond the table's range
        ' makes the lookup fail.
        If Trim(bau.EndAus_FlangeE) <> "" Then SWert = s_eftext(CInt(Val(bau.EndAus_FlangeE) + 1))
        If Trim(bau.EndAus_FlangeA) <> "" Then SWert1 = s_aftext(CInt(Val(bau.EndAus_FlangeA) + 1))

    End Sub

    '----------------------------------------------------------------------------------------------
    ' iAnsi = -1: ANSI-Tabellen, sonst DIN-Tabellen.
    '----------------------------------------------------------------------------------------------
    Public Sub Aufbereiten_SDIN_WahlFlansch(ByVal iAnsi As Integer, ByRef SWert As String, ByRef SWert1 As String)

        ' Uses the same tag, clearing and code-plus-one lookup as Aufbereiten_S_WahlFlansch. Only
        ' the choice between the ANSI and DIN tables is added.
        Utility.Utility_ErrPos = "01:Aufbereiten_SDIN_WahlFlansch"
        SWert = ""
        SWert1 = ""

        If Trim(bau.EndAus_FlangeE) <> "" Then
            ' Only exactly -1, the value VB gives for True, selects the ANSI tables. 1, 0 or any
            ' other number falls through to the DIN tables.
            If iAnsi = -1 Then
                SWert = sdin_eftext_ANSI(CInt(Val(bau.EndAus_FlangeE) + 1))
            Else
                SWert = sdin_eftext(CInt(Val(bau.EndAus_FlangeE) + 1))
            End If
        End If
        ' The outlet is handled independently of the inlet, so one side can be filled while the
        ' other stays "".
        If Trim(bau.EndAus_FlangeA) <> "" Then
            If iAnsi = -1 Then
                SWert1 = sdin_aftext_ANSI(CInt(Val(bau.EndAus_FlangeA) + 1))
            Else
                SWert1 = sdin_aftext(CInt(Val(bau.EndAus_FlangeA) + 1))
            End If
        End If

    End Sub

    ''' <summary>
    ''' This is the SEP variant of the same pattern. It clears both outputs, then looks up inlet and
    ''' outlet in the sep tables at flange code plus one.
    ''' </summary>
    Public Sub Aufbereiten_SEP_WahlFlansch(ByRef SWert As String, ByRef SWert1 As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_SEP_WahlFlansch"
        SWert = ""
        SWert1 = ""

        If Trim(bau.EndAus_FlangeE) <> "" Then SWert = sep_eftext(CInt(Val(bau.EndAus_FlangeE) + 1))
        If Trim(bau.EndAus_FlangeA) <> "" Then SWert1 = sep_aftext(CInt(Val(bau.EndAus_FlangeA) + 1))

    End Sub
#End Region

#Region "SSheet Abmasse1"
    '----------------------------------------------------------------------------------------------
    ' Maße für die EXCEL-Liste (FormExcelAusgang): z00-z04 = A, B, C, S inch und Gewicht lbs,
    ' z05-z09 = A, B, C, S mm und Gewicht kg; Werte aus Geometrie_*, eine Spezialventil-Angabe
    ' (SP_Abmasse_*) geht vor, wie im Spezialventil-Dialog. z10-z19 bleiben leer.
    '----------------------------------------------------------------------------------------------
    Private Sub SSheet_Abmasse1(ByRef z00 As String, ByRef z01 As String, ByRef z02 As String, ByRef z03 As String, ByRef z04 As String,
                                ByRef z05 As String, ByRef z06 As String, ByRef z07 As String, ByRef z08 As String, ByRef z09 As String,
                                ByRef z10 As String, ByRef z11 As String, ByRef z12 As String, ByRef z13 As String, ByRef z14 As String,
                                ByRef z15 As String, ByRef z16 As String, ByRef z17 As String, ByRef z18 As String, ByRef z19 As String)

        ' The inch text is left-trimmed and its dots become spaces. For example, "  5.3/4" becomes
        ' "5 3/4". AbmassText then trims it again or replaces it with a special-valve value.
        z00 = AbmassText(bau.SP_Abmasse_A_inch_Unicode, bau.SP_Abmasse_A_inch, Replace(LTrim(bau.Geometrie_baumass_a_z), ".", " "))
        z01 = AbmassText(bau.SP_Abmasse_B_inch_Unicode, bau.SP_Abmasse_B_inch, Replace(LTrim(bau.Geometrie_baumass_b_z), ".", " "))
        z02 = AbmassText(bau.SP_Abmasse_C_inch_Unicode, bau.SP_Abmasse_C_inch, Replace(LTrim(bau.Geometrie_baumass_c_z), ".", " "))
        z03 = AbmassText(bau.SP_Abmasse_S_inch_Unicode, bau.SP_Abmasse_S_inch, Replace(LTrim(bau.Geometrie_baumass_s_z), ".", " "))
        ' Pounds and kilograms get one decimal and the mm sizes two. For example, 45.67 lbs gives
        ' "45.7" and 123.456 mm gives "123.46".
        z04 = AbmassText(bau.SP_Abmasse_Gewicht_Lbs_Unicode, bau.SP_Abmasse_Gewicht_Lbs, Format(bau.Geometrie_masse_lbs, "####.0"))
        z05 = AbmassText(bau.SP_Abmasse_A_mm_Unicode, bau.SP_Abmasse_A_mm, Format(bau.Geometrie_baumass_a_m, "####.00"))
        z06 = AbmassText(bau.SP_Abmasse_B_mm_Unicode, bau.SP_Abmasse_B_mm, Format(bau.Geometrie_baumass_b_m, "####.00"))
        z07 = AbmassText(bau.SP_Abmasse_C_mm_Unicode, bau.SP_Abmasse_C_mm, Format(bau.Geometrie_baumass_c_m, "####.00"))
        z08 = AbmassText(bau.SP_Abmasse_S_mm_Unicode, bau.SP_Abmasse_S_mm, Format(bau.Geometrie_baumass_s_m, "####.00"))
        z09 = AbmassText(bau.SP_Abmasse_Gewicht_kg_Unicode, bau.SP_Abmasse_Gewicht_kg, Format(bau.Geometrie_masse_kg, "####.0"))
        ' The ten unused columns are blanked so the caller never keeps stale values in them.
        z10 = "" : z11 = "" : z12 = "" : z13 = "" : z14 = "" : z15 = "" : z16 = "" : z17 = "" : z18 = "" : z19 = ""

    End Sub

    ''' <summary>
    ''' The special-valve text wins only when the special valve is switched on and its byte array
    ''' exists. Otherwise the computed Wert is used, or "~" when that is blank.
    ''' </summary>
    Private Function AbmassText(ByVal SPUnicode As Byte(), ByRef SPWert As String, ByVal Wert As String) As String
        If bau.EndAus_SpezialVentilAktiviert = True And Not SPUnicode Is Nothing Then
            ' SPWert is ByRef, so whatever this conversion leaves in it also lands in the bau
            ' field the caller passed.
            UTILITYUnicode_AufString(SPUnicode, SPWert)
            ' A special value that is blank after trimming does not override anything. Control
            ' falls through to the computed value.
            If Trim(SPWert) <> "" Then Return Trim(SPWert)
        End If
        ' This marks an empty cell with "~", the same placeholder TildeWennLeer uses for the
        ' header fields.
        If Trim(Wert) = "" Then Return "~"
        Return Trim(Wert)
    End Function

    ''' <summary>
    ''' This wrapper and the SM one differ only in their error tag. Both return exactly what
    ''' SSheet_Abmasse1 computes.
    ''' </summary>
    Public Sub Aufbereiten_S_SSheet_Abmasse1(ByRef z00 As String, ByRef z01 As String, ByRef z02 As String, ByRef z03 As String, ByRef z04 As String,
                                            ByRef z05 As String, ByRef z06 As String, ByRef z07 As String, ByRef z08 As String, ByRef z09 As String,
                                            ByRef z10 As String, ByRef z11 As String, ByRef z12 As String, ByRef z13 As String, ByRef z14 As String,
                                            ByRef z15 As String, ByRef z16 As String, ByRef z17 As String, ByRef z18 As String, ByRef z19 As String)
        Utility.Utility_ErrPos = "01:Aufbereiten_S_SSheet_Abmasse1"
        SSheet_Abmasse1(z00, z01, z02, z03, z04, z05, z06, z07, z08, z09, z10, z11, z12, z13, z14, z15, z16, z17, z18, z19)
    End Sub

    Public Sub Aufbereiten_SM_SSheet_Abmasse1(ByRef z00 As String, ByRef z01 As String, ByRef z02 As String, ByRef z03 As String, ByRef z04 As String,
                                             ByRef z05 As String, ByRef z06 As String, ByRef z07 As String, ByRef z08 As String, ByRef z09 As String,
                                             ByRef z10 As String, ByRef z11 As String, ByRef z12 As String, ByRef z13 As String, ByRef z14 As String,
                                             ByRef z15 As String, ByRef z16 As String, ByRef z17 As String, ByRef z18 As String, ByRef z19 As String)
        Utility.Utility_ErrPos = "01:Aufbereiten_SM_SSheet_Abmasse1"
        SSheet_Abmasse1(z00, z01, z02, z03, z04, z05, z06, z07, z08, z09, z10, z11, z12, z13, z14, z15, z16, z17, z18, z19)
    End Sub

    Public Sub Aufbereiten_SDIN_SSheet_Abmasse1(ByRef z00 As String, ByRef z01 As String, ByRef z02 As String, ByRef z03 As String, ByRef z04 As String,
                                               ByRef z05 As String, ByRef z06 As String, ByRef z07 As String, ByRef z08 As String, ByRef z09 As String,
                                               ByRef z10 As String, ByRef z11 As String, ByRef z12 As String, ByRef z13 As String, ByRef z14 As String,
                                               ByRef z15 As String, ByRef z16 As String, ByRef z17 As String, ByRef z18 As String, ByRef z19 As String)
        Utility.Utility_ErrPos = "01:Aufbereiten_SDIN_SSheet_Abmasse1"
        ' All twenty values are filled first. z04 is then replaced only when the kg mass is below
        ' 9999; otherwise it keeps the Geometrie_masse_lbs value from SSheet_Abmasse1. For
        ' example, 10 kg / 0.45359237 gives 22.046…, formatted as "22.0".
        SSheet_Abmasse1(z00, z01, z02, z03, z04, z05, z06, z07, z08, z09, z10, z11, z12, z13, z14, z15, z16, z17, z18, z19)
        ' SDIN führt die Masse nur in kg (Geometrie_masse_kg); lbs daraus wie in SBerechnen.
        If bau.Geometrie_masse_kg < 9999 Then z04 = AbmassText(bau.SP_Abmasse_Gewicht_Lbs_Unicode, bau.SP_Abmasse_Gewicht_Lbs, Format(bau.Geometrie_masse_kg / 0.45359237, "####.0"))
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Kopfdaten des Maßblatts SEP/VSE (Ausgabe_*_SSheet_Abmasse1, Module1.14.vb): nur was bau kennt
    ' (Kunde, Anlage, Kommission, Ventilbezeichnung, Datum, Gewicht); die übrigen Felder "~".
    '----------------------------------------------------------------------------------------------
    Public Sub Aufbereiten_SEP_SSheet_Abmasse1(ByRef Baust As String, ByRef Baut1 As String, ByRef Baut2 As String, ByRef Fert1 As String,
                                              ByRef TKS1 As String, ByRef TKS2 As String, ByRef TKS3 As String, ByRef TKS4 As String, ByRef TKC1 As String,
                                              ByRef Datum As String, ByRef Besteller As String, ByRef Anlage As String, ByRef Auftrag As String,
                                              ByRef Zeichnung As String, ByRef ArtikelNr As String, ByRef Bezeichnung As String, ByRef Dichtung As String,
                                              ByRef GewichtnT As String, ByRef GewichtT As String, ByRef Gewicht As String)
        ' Header fields that bau does not hold are set to "~". The customer, plant, commission,
        ' valve name, date and weight are filled below.
        Utility.Utility_ErrPos = "01:Aufbereiten_SEP_SSheet_Abmasse1"
        Baust = "~" : Baut1 = "~" : Baut2 = "~" : Fert1 = "~" : TKS1 = "~" : TKS2 = "~" : TKS3 = "~" : TKS4 = "~" : TKC1 = "~"
        Zeichnung = "~" : ArtikelNr = "~" : Dichtung = "~" : GewichtnT = "~" : GewichtT = "~"
        ' The date is the day the sheet is prepared, not a stored order date.
        Datum = Format(Now, "dd.MM.yyyy")
        Besteller = TildeWennLeer(bau.form1_Kunde)
        Anlage = TildeWennLeer(bau.form1_AnlageProjekt)
        Auftrag = TildeWennLeer(bau.form1_AngebotKommission)
        Bezeichnung = TildeWennLeer(bau.form1_VentilBez)
        ' The weight is in kg with one decimal, and a special-valve kg entry takes precedence over
        ' the computed mass.
        Gewicht = AbmassText(bau.SP_Abmasse_Gewicht_kg_Unicode, bau.SP_Abmasse_Gewicht_kg, Format(bau.Geometrie_masse_kg, "####.0"))
    End Sub

    Public Sub Aufbereiten_VSE_SSheet_Abmasse1(ByRef Baust As String, ByRef Baut1 As String, ByRef Baut2 As String, ByRef Fert1 As String,
                                              ByRef TKS1 As String, ByRef TKS2 As String, ByRef TKS3 As String, ByRef TKS4 As String, ByRef TKC1 As String,
                                              ByRef Datum As String, ByRef Fert2 As String, ByRef Besteller As String, ByRef Anlage As String, ByRef Auftrag As String,
                                              ByRef Zeichnung As String, ByRef ArtikelNr As String, ByRef Bezeichnung As String, ByRef Dichtung As String,
                                              ByRef GewichtnT As String, ByRef GewichtT As String, ByRef Gewicht As String, ByRef Fert3 As String)
        ' The SEP routine fills every shared field first. The VSE tag is set only afterwards, so a
        ' failure inside that call still reports the SEP tag.
        Aufbereiten_SEP_SSheet_Abmasse1(Baust, Baut1, Baut2, Fert1, TKS1, TKS2, TKS3, TKS4, TKC1, Datum, Besteller, Anlage, Auftrag, Zeichnung, ArtikelNr, Bezeichnung, Dichtung, GewichtnT, GewichtT, Gewicht)
        Utility.Utility_ErrPos = "01:Aufbereiten_VSE_SSheet_Abmasse1"
        ' Only the two fields VSE adds beyond the SEP header get their own "~".
        Fert2 = "~" : Fert3 = "~"
    End Sub

    ''' <summary>
    ''' Surrounding blanks are removed. A value that is empty after trimming, such as "   ", becomes
    ''' "~".
    ''' </summary>
    Private Function TildeWennLeer(ByVal Wert As String) As String
        If Trim(Wert) = "" Then Return "~"
        Return Trim(Wert)
    End Function
#End Region

#Region "WORD Dokument"
    '----------------------------------------------------------------------------------------------
    ' Füllt das Word-Dokument WordDatei (Kopie der Rahmenvorlage, START.WORDDokumentAnlegen): fügt
    ' die Blätter TempSeite1..5 ein, schreibt Datenblatt (Konstruktion, Flansche, Werkstoffe,
    ' Maßbild je Serie), Formelblatt (Ausgabe_fk_*) und Fusszeilen, speichert und schliesst.
    ' Anzeigen = True (WORDDokumentDummyAnlegen): Word zeigen, nicht speichern. False bei einem
    ' Fehler (gemeldet).
    '----------------------------------------------------------------------------------------------
    Public Function Word_Dokument_Erstellen(ByVal F As Object, ByVal PanelWord As Panel,
                                            ByVal PBWord1 As ProgressBar, ByVal PBWord2 As ProgressBar, ByVal PBWord3 As ProgressBar,
                                            ByVal PBWord4 As ProgressBar, ByVal PBWord5 As ProgressBar,
                                            ByVal WordDatei As String,
                                            ByVal TempSeite1 As String, ByVal TempSeite2 As String, ByVal TempSeite3 As String,
                                            ByVal TempSeite4 As String, ByVal TempSeite5 As String,
                                            Optional ByVal Anzeigen As Boolean = False) As Boolean
        ' Word is held late-bound as Object under Option Strict Off, so each member call on it is
        ' resolved at run time.
        Dim oWordApp As Object = Nothing
        Dim Datum As String
        Dim Serie As String
        Dim n As Integer

        Utility.Utility_ErrPos = "00:WordDokumentErstellen"
        Call UTILITYLeseWORDFussFeld("Word_Dokument_Erstellen")
        ' One timestamp is taken up front and passed to every footer call, so all sheets show the
        ' same time.
        Datum = Format$(Now, "dd.MM.yyyy-HH:mm:ss")
        PanelWord.Visible = True
        ' The bars are reset to their minimum, so a second run starts from empty progress.
        For Each PB As ProgressBar In New ProgressBar() {PBWord1, PBWord2, PBWord3, PBWord4, PBWord5}
            PB.Value = PB.Minimum
        Next

        Try
            Utility.Utility_ErrPos = "01:WordDokumentErstellen"
            ' Creating Word has its own Try. If it fails, message UDIALOG(0, 40) is shown and the
            ' function returns False before anything else is touched.
            oWordApp = New Word.Application
        Catch ex As Exception
            Utility.Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = UDIALOG(0, 40) & Utility.Utility_NL & ex.Message
            Utility.Utility_Result = MessageBox.Show(F, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            PanelWord.Visible = False
            Return False
        End Try

        Try
            Utility.Utility_ErrPos = "02:WordDokumentErstellen"
            ' The document is opened and then activated by name. The save and close at the end act
            ' on ActiveDocument, so they depend on this document still being the active one.
            oWordApp.Documents.Open(FileName:=WordDatei)
            oWordApp.Documents(WordDatei).Activate()
            ' The five page files are inserted before any series sheet or formula sheet is
            ' written.
            WORD_Include_Lokal(oWordApp, TempSeite1, TempSeite2, TempSeite3, TempSeite4, TempSeite5)
            PBWord1.Value = PBWord1.Maximum

            '---- Datenblatt je Serie
            Utility.Utility_ErrPos = "03:WordDokumentErstellen"
            ' The series is trimmed and upper-cased, so " sm12 " matches the "SM" prefix test.
            ' SAPI, SDIN and VSE must match exactly, while SM and SEP match by prefix. A series
            ' matching no branch gets no data sheet, but the formula sheet and footers still run.
            Serie = Trim(UCase(bau.form1_VentilSerieIntern))
            If Serie = "SAPI" Then
                Ausgabe_S_KonstruktionFlanscheWerkstoff(oWordApp)
                Ausgabe_S_Massbild(oWordApp)
            ElseIf Mid(Serie, 1, 2) = "SM" Then
                Ausgabe_SM_KonstruktionFlanscheWerkstoff(oWordApp)
                Ausgabe_SM_Massbild(oWordApp)
            ElseIf Mid(Serie, 1, 3) = "SEP" Then
                Ausgabe_SEP_KonstruktionFlanscheWerkstoff(oWordApp)
                Ausgabe_SEP_Massbild(oWordApp)
                ' Only the SEP and VSE branches also write the SSheet_Abmasse1 header sheet.
                Ausgabe_SEP_SSheet_Abmasse1(oWordApp)
            ElseIf Serie = "SDIN" Then
                Ausgabe_SDIN_KonstruktionFlanscheWerkstoff(oWordApp)
                Ausgabe_SDIN_Massbild(oWordApp)
            ElseIf Serie = "VSE" Then
                Ausgabe_VSE_KonstruktionFlanscheWerkstoff(oWordApp)
                Ausgabe_VSE_Massbild(oWordApp)
                Ausgabe_VSE_SSheet_Abmasse1(oWordApp)
            End If
            PBWord2.Value = PBWord2.Maximum

            '---- Formelblatt (jede Ausgabe prüft bau.Ergebnis_formel selbst)
            Utility.Utility_ErrPos = "04:WordDokumentErstellen"
            Ausgabe_fk_101_102_112(oWordApp)
            Ausgabe_fk_201_202_212(oWordApp)
            Ausgabe_fk_204(oWordApp)
            Ausgabe_fk_401_402_412(oWordApp)
            Ausgabe_fk_601_602_612(oWordApp)
            Ausgabe_fk_650_651_652(oWordApp)
            PBWord3.Value = PBWord3.Maximum

            Utility.Utility_ErrPos = "05:WordDokumentErstellen"
            ' Footer 0 is written first, then footers 1 to BlattzahlAusdruck. When that count is
            ' below 1, only footer 0 is written.
            WORD_Fusszeilen_Lokal(oWordApp, 0, WordDatei, Datum, oWordApp.Version)
            For n = 1 To bau.BlattzahlAusdruck
                WORD_Fusszeilen_Lokal(oWordApp, n, WordDatei, Datum, oWordApp.Version)
            Next n
            PBWord4.Value = PBWord4.Maximum

            Utility.Utility_ErrPos = "06:WordDokumentErstellen"
            ' In display mode Word stays open and visible with the document unsaved. The fifth bar
            ' is not filled, and True is returned.
            If Anzeigen Then
                oWordApp.Visible = True
                PanelWord.Visible = False
                Return True
            End If
            ' Saving, closing and quitting happen in this order. The fifth bar fills only when all
            ' three succeed.
            oWordApp.ActiveDocument.Save()
            oWordApp.ActiveDocument.Close()
            oWordApp.Quit()
            PBWord5.Value = PBWord5.Maximum
            PanelWord.Visible = False
            Return True

        Catch ex As Exception
            ' Any failure after Word has started is reported with UDIALOG(0, 38), the current tag
            ' and the exception text. The document is not saved.
            Utility.Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = UDIALOG(0, 38) & Utility.Utility_NL & ex.Message
            Utility.Utility_Result = MessageBox.Show(F, Utility.Utility_Meldung, Utility.Utility_Titel, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Quit has its own empty Catch, so a Word instance that is already gone cannot raise a
            ' second error from inside the handler.
            Try
                oWordApp.Quit()
            Catch
            End Try
            ' The panel is hidden on every exit path, success or failure, except an exception
            ' thrown by the message box or the panel itself.
            PanelWord.Visible = False
            Return False
        End Try

    End Function
#End Region

End Module
