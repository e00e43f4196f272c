Option Strict Off
Option Explicit On

'----------------------------------------------------------------------------------------------
' sdaten2 (Querschnitt Gas/Dampf): Felder belegen und lesen, Querschnitt berechnen. Wie sdaten3
' (Flüssigkeit) und sdaten5.4.vb; FormMitWertenBelegen ist die Umkehrung von Auslesen.
'----------------------------------------------------------------------------------------------
Partial Class sdaten2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the field descriptors and allowed-key lists, copies the gas values of bau into form3
    ''' arrays whose index i matches Text1_i and efelder1(i), and writes each value with its unit
    ''' into the controls. The result is set True at the start and is never changed, even after an
    ''' exception.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim i As Integer
        Dim iTemp As Integer = 0

        Utility_ErrPos = "01:FormMitWertenBelegen"
        FormMitWertenBelegen = True
        woher = Trim(woher.ToUpper())

        ' In each descriptor, char 1 is the type ("N" numeric, "A" text) and chars 3-12 and 14-23
        ' hold the lower and upper bound. For example, form2_u_pansprech = 5 gives "N-      0.10-
        ' 1000-01-05". Fields 6 to 9 and 16 carry a fixed unit and have no unit button.
        Try
            ' Stelle 25-26 Einheitengruppe, 28-29 Einheit (WertAufbereiten1)
            efelder1(0) = "N-      0.10-      1000-01-" & Format(bau.form2_u_pansprech, "00")
            efelder1(1) = "N-     -1.00-      1000-01-" & Format(bau.form2_u_pgegen_kon, "00")
            efelder1(2) = "N-     -1.00-      1000-01-" & Format(bau.form2_u_pgegen_var, "00")
            efelder1(3) = "N-   -268.00-      1000-02-" & Format(bau.form2_u_temp, "00")
            efelder1(4) = "N-      0.00-   9999999-16-" & Format(bau.form2_u_massenstrom, "00")
            efelder1(5) = "N-      0.00-   9999999-08-" & Format(bau.form2_u_volumenstrom, "00")
            efelder1(6) = "N-      0.01-      9999-21-02"
            efelder1(7) = "N-      0.01-      9999-21-02"
            efelder1(8) = "N-      0.01-      9999-21-03"
            efelder1(9) = "N-      0.01-      9999-21-03"
            efelder1(10) = "N-      0.10-      1000-01-" & Format(bau.form2_u_ADruckEintritt, "00")
            efelder1(11) = "N-   -268.00-      1000-02-" & Format(bau.form2_u_ATempEintritt, "00")
            efelder1(12) = "N-      0.10-      1000-01-" & Format(bau.form2_u_ADruckAustritt, "00")
            efelder1(13) = "N-   -268.00-      1000-02-" & Format(bau.form2_u_ATempAustritt, "00")
            efelder1(14) = "N-     0.005-      1000-01-" & Format(bau.form2_u_pberechnen, "00")
            efelder1(15) = "N-      0.10-      1000-01-" & Format(bau.form2_u_peigengegendruck, "00")
            efelder1(16) = "N-      0.01-      9999-21-02"

            ' Every field accepts digits, space, the locale decimal separator and Chr(8), so
            ' Backspace passes the KeyPress filter. Fields 1, 2, 3, 11 and 13 also get '-', which
            ' matches their negative lower bounds (-1.00 and -268.00).
            For i = 0 To 16
                erlaubt1(i) = "0123456789 " & Utility_sdecimal & Chr(8)
            Next i
            erlaubt1(1) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(2) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(3) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(11) = "0123456789- " & Utility_sdecimal & Chr(8)
            erlaubt1(13) = "0123456789- " & Utility_sdecimal & Chr(8)

            ' The medium name is first rebuilt from its Unicode copy, then shown trimmed.
            UTILITYUnicode_AufString(bau.form3_MediumUnicode, bau.form3_Medium)
            Text2_0.Text = Trim(bau.form3_Medium)

            bau.form3_werte1(0) = bau.form2_pansprech
            bau.form3_werte1(1) = bau.form2_pgegen_kon
            bau.form3_werte1(2) = bau.form2_pgegen_var
            bau.form3_werte1(3) = bau.form2_temp
            bau.form3_werte1(4) = bau.form2_massenstrom
            bau.form3_werte1(5) = bau.form2_volumenstrom
            bau.form3_werte1(6) = bau.form2_molmasse
            bau.form3_werte1(7) = bau.form2_bez_rho_gas
            bau.form3_werte1(8) = bau.form2_isex
            bau.form3_werte1(9) = bau.form2_RealGasFaktor
            bau.form3_werte1(10) = bau.form2_ADruckEintritt
            bau.form3_werte1(11) = bau.form2_ATempEintritt
            bau.form3_werte1(12) = bau.form2_ADruckAustritt
            bau.form3_werte1(13) = bau.form2_ATempAustritt
            bau.form3_werte1(14) = bau.form2_pberechnen
            bau.form3_werte1(15) = bau.form2_peigengegendruck
            bau.form3_werte1(16) = bau.form2_MolaresNormvolumen

            ' form3_unit gets no entries 6 to 9 and 16, because the descriptors of those fields
            ' carry their unit directly.
            bau.form3_unit(0) = bau.form2_u_pansprech
            bau.form3_unit(1) = bau.form2_u_pgegen_kon
            bau.form3_unit(2) = bau.form2_u_pgegen_var
            bau.form3_unit(3) = bau.form2_u_temp
            bau.form3_unit(4) = bau.form2_u_massenstrom
            bau.form3_unit(5) = bau.form2_u_volumenstrom
            bau.form3_unit(10) = bau.form2_u_ADruckEintritt
            bau.form3_unit(11) = bau.form2_u_ATempEintritt
            bau.form3_unit(12) = bau.form2_u_ADruckAustritt
            bau.form3_unit(13) = bau.form2_u_ATempAustritt
            bau.form3_unit(14) = bau.form2_u_pberechnen
            bau.form3_unit(15) = bau.form2_u_peigengegendruck

            ' Auslegungsdaten aufgeklappt, sobald einer der vier Werte gesetzt ist
            If bau.form3_werte1(10) <> MDEF Then iTemp = -1
            If bau.form3_werte1(11) <> MDEF Then iTemp = -1
            If bau.form3_werte1(12) <> MDEF Then iTemp = -1
            If bau.form3_werte1(13) <> MDEF Then iTemp = -1
            ' Heights 16 (collapsed) and 116 (expanded) are the values that
            ' CBAuslegungsdaten_CheckedChanged compares against. Setting Checked fires that
            ' handler. Unless NichtAusfuehren is True, the handler would flip the height again
            ' and, when collapsing, clear fields 10 to 13.
            If iTemp = 0 Then
                GroupBox3.Height = 16
                CBAuslegungsdaten.Checked = False
            Else
                GroupBox3.Height = 116
                CBAuslegungsdaten.Checked = True
            End If

            ' The third argument is the unit group, the same number as chars 25-26 of that field's
            ' descriptor (1, 2, 16 or 8).
            Call UnitLabelBelegen(LabelUnit1_0, Utility_Sprache, 1, bau.form3_unit(0))
            Call UnitLabelBelegen(LabelUnit1_1, Utility_Sprache, 1, bau.form3_unit(1))
            Call UnitLabelBelegen(LabelUnit1_2, Utility_Sprache, 1, bau.form3_unit(2))
            Call UnitLabelBelegen(LabelUnit1_3, Utility_Sprache, 2, bau.form3_unit(3))
            Call UnitLabelBelegen(LabelUnit1_4, Utility_Sprache, 16, bau.form3_unit(4))
            Call UnitLabelBelegen(LabelUnit1_5, Utility_Sprache, 8, bau.form3_unit(5))
            Call UnitLabelBelegen(LabelUnit1_10, Utility_Sprache, 1, bau.form3_unit(10))
            Call UnitLabelBelegen(LabelUnit1_11, Utility_Sprache, 2, bau.form3_unit(11))
            Call UnitLabelBelegen(LabelUnit1_12, Utility_Sprache, 1, bau.form3_unit(12))
            Call UnitLabelBelegen(LabelUnit1_13, Utility_Sprache, 2, bau.form3_unit(13))
            Call UnitLabelBelegen(LabelUnit1_14, Utility_Sprache, 1, bau.form3_unit(14))
            Call UnitLabelBelegen(LabelUnit1_15, Utility_Sprache, 1, bau.form3_unit(15))

            ' A value of MDEF comes out as empty text. All other values are converted and
            ' formatted with the unit group and unit of their descriptor.
            Call WertAufbereiten1(bau.form3_werte1(0), efelder1(0), Text1_0)
            Call WertAufbereiten1(bau.form3_werte1(1), efelder1(1), Text1_1)
            Call WertAufbereiten1(bau.form3_werte1(2), efelder1(2), Text1_2)
            Call WertAufbereiten1(bau.form3_werte1(3), efelder1(3), Text1_3)
            Call WertAufbereiten1(bau.form3_werte1(4), efelder1(4), Text1_4)
            Call WertAufbereiten1(bau.form3_werte1(5), efelder1(5), Text1_5)
            Call WertAufbereiten1(bau.form3_werte1(6), efelder1(6), Text1_6)
            Call WertAufbereiten1(bau.form3_werte1(7), efelder1(7), Text1_7)
            Call WertAufbereiten1(bau.form3_werte1(8), efelder1(8), Text1_8)
            Call WertAufbereiten1(bau.form3_werte1(9), efelder1(9), Text1_9)
            Call WertAufbereiten1(bau.form3_werte1(10), efelder1(10), Text1_10)
            Call WertAufbereiten1(bau.form3_werte1(11), efelder1(11), Text1_11)
            Call WertAufbereiten1(bau.form3_werte1(12), efelder1(12), Text1_12)
            Call WertAufbereiten1(bau.form3_werte1(13), efelder1(13), Text1_13)
            Call WertAufbereiten1(bau.form3_werte1(14), efelder1(14), Text1_14)
            Call WertAufbereiten1(bau.form3_werte1(15), efelder1(15), Text1_15)
            Call WertAufbereiten1(bau.form3_werte1(16), efelder1(16), Text1_16)

            ' Text2 fields 0, 2 and 3 are free text with blank bounds and an empty allowed list,
            ' which the KeyPress handler treats as no filter. Field 1 is the numeric factor,
            ' limited to 0.01..1.
            efelder2(0) = "A-          -          -  -  "
            efelder2(1) = "N-      0.01-         1-21-03"
            efelder2(2) = "A-          -          -  -  "
            efelder2(3) = "A-          -          -  -  "
            erlaubt2(0) = ""
            erlaubt2(1) = "0123456789 " & Utility_sdecimal & Chr(8)
            erlaubt2(2) = ""
            erlaubt2(3) = ""

            Call WertAufbereiten1(bau.form2_QSAlphawert, efelder2(1), Text2_1)
            ' The factor is dimensionless, so its label is set directly instead of through
            ' UnitLabelBelegen.
            LabelUnit2_1.Text = "-"

            UTILITYUnicode_AufString(bau.form2_QSTypBezeichnungUnicode, bau.form2_QSTypBezeichnung)
            Text2_2.Text = Trim(bau.form2_QSTypBezeichnung)
            UTILITYUnicode_AufString(bau.form2_QSFabrikatUnicode, bau.form2_QSFabrikat)
            Text2_3.Text = Trim(bau.form2_QSFabrikat)

            ' -1 is what BerechnenQS stores after a usable calculation; any other value leaves the
            ' result labels as they are.
            If bau.form1_iQuerschnittBerechnet_OK = -1 Then
                ErgebnisBelegenQS("FormMitWertenBelegen", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)
            End If

        Catch myException As Exception
            ' On any exception, the step tag goes into the title and the full exception text into
            ' the message.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & myException.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Utility_Titel)
        End Try

        ' This line is also reached after the Catch, so "99:" marks the end of the call, not
        ' success.
        Utility_ErrPos = "99:FormMitWertenBelegen"

    End Function

    ''' <summary>
    ''' Reads the unit group from chars 25-26 and the unit from chars 28-29 of the descriptor, then
    ''' lets UnitAufbereiten format wert into UNITra through the shared UNIT* variables. For
    ''' example, "...-01-05" gives group 1, unit 5. C.Text is written in every case, so MDEF clears
    ''' the control.
    ''' </summary>
    Private Sub WertAufbereiten1(ByVal wert As Single, ByVal Efeld As String, ByVal C As Control, Optional ByVal zusatznachkommastelle As Integer = 0)
        Dim result As String = ""

        If wert <> MDEF Then
            UNITGruppe = Val(Mid(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            result = RTrim(UNITra)
        End If

        C.Text = result

    End Sub

    ''' <summary>
    ''' Empty text also counts as blank, since Space(0) is "". Any other text goes through the
    ''' implicit String-to-Single conversion that Option Strict Off allows, and that conversion
    ''' throws for text that is not a number.
    ''' </summary>
    Private Sub WertAuslesen(ByVal C As Control, ByRef wert As Single)
        ' leer = 3.0E+33 (kein Wert)
        If C.Text = Space(Len(C.Text)) Then
            wert = MDEF
        Else
            wert = C.Text
        End If
    End Sub

    ''' <summary>
    ''' Sets the section flag to 0, empties the LabelQS2 labels, resets the three result values to
    ''' MDEF and sets Global_FormModify to -1. The input handlers call it, so a shown result never
    ''' outlives an input change.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()

        bau.form1_iQuerschnittBerechnet_OK = 0
        LabelQS2_0.Text = ""
        LabelQS2_1.Text = ""
        LabelQS2_2.Text = ""
        bau.form2_QS_a0eff_mm2 = MDEF
        bau.form2_QS_a0erf_mm2 = MDEF
        bau.form2_QS_d0erf_mm = MDEF

        Utility_ErrPos = "02:ErgebnisClear"
        Global_FormModify = -1

    End Sub

    ''' <summary>
    ''' Finds the index by comparing the upper-cased name with "TEXT1_0".."TEXT1_16" and
    ''' "TEXT2_0".."TEXT2_3"; for example, "Text1_12" yields efelder1(12). For an unknown name v1 is
    ''' left untouched, which is why callers start it as "". ZusatzNachkommanStelle always comes
    ''' back as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        Dim i As Integer

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper()
        TextboxName = TextboxName.ToUpper()
        ZusatzNachkommanStelle = 0

        For i = 0 To 16
            If TextboxName = "TEXT1_" & i Then
                If aktion = "ERLAUBT" Then v1 = erlaubt1(i)
                If aktion = "EFELDER" Then v1 = efelder1(i)
            End If
        Next i
        For i = 0 To 3
            If TextboxName = "TEXT2_" & i Then
                If aktion = "ERLAUBT" Then v1 = erlaubt2(i)
                If aktion = "EFELDER" Then v1 = efelder2(i)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Opens a trace log, resets the state flags, converts the form values with
    ''' AlleWerteAufbereiten and passes them, together with the three bau result fields, to
    ''' P0100_QSBerechnen.QuerschnittBerechnen. On success it sets the flags and fills the result
    ''' labels. Cursor and log are restored or removed at the end.
    ''' </summary>
    Private Sub BerechnenQS()
        Dim Hcursor As Cursor
        Dim pansprech As Single
        Dim pgegen_kon As Single
        Dim pgegen_var As Single
        Dim Massenstrom As Single
        Dim pverblock As Single
        Dim Wert06, Wert07, Wert08, Wert09, Wert10 As Single
        Dim Wert11, Wert12, Wert13, Wert14, Wert15 As Single
        Dim Wert16, Wert17, Wert18, Wert19, Wert20 As Single
        Dim Wert21, Wert22, Wert23, Wert24, Wert25 As Single
        Dim Wert26, Wert27, Wert28, Wert29, Wert30 As Single
        Dim Wert31, Wert32, Wert33, Wert34, Wert35 As Single
        Dim Wert36, Wert37, Wert38 As Single
        Dim Wert39, Wert40, Wert41, Wert42 As Single
        Dim errcode As Integer
        Dim iStaRue As Integer
        Dim iLeitungsverlust As Integer
        Dim sw As TextWriterTraceListener = Nothing
        Dim dateiname As String = ""

        Utility_ErrPos = "00:BerechnenQS"
        Try
            dateiname = Global_QuerschnittBerechnen
            ' If the log file cannot be created, the exception is swallowed and sw stays Nothing.
            ' The cleanup Try further down absorbs the same case.
            sw = New TextWriterTraceListener(System.IO.File.CreateText(dateiname))
            Debug.Listeners.Add(sw)
        Catch e As Exception
        End Try

        Utility_ErrPos = "01:BerechnenQS"
        Hcursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' All three flags go to 0 before the attempt, so a failing calculation leaves them
        ' cleared. Enabled takes the integer flag, reading 0 as False and -1 as True.
        bau.form1_iVentilGewaehlt_OK = 0
        bau.form1_iEndauslegung_OK = 0
        bau.form1_iQuerschnittBerechnet_OK = 0
        ToolBarButton3.Enabled = (bau.form1_iQuerschnittBerechnet_OK)

        Utility_ErrPos = "02:BerechnenQS"
        Call AlleWerteAufbereiten("BerechnenQS", pansprech, pgegen_kon, pgegen_var, Massenstrom, pverblock,
                             Wert06, Wert07, Wert08, Wert09, Wert10, Wert11, Wert12, Wert13, Wert14, Wert15,
                             Wert16, Wert17, Wert18, Wert19, Wert20, Wert21, Wert22, Wert23, Wert24, Wert25,
                             Wert26, Wert27, Wert28, Wert29, Wert30, Wert31, Wert32, Wert33, Wert34, Wert35,
                             Wert36, Wert37, Wert38, Wert39, Wert40, Wert41, Wert42)

        ' An empty factor defaults to 1.0 and is written back to Text2_1, so the value used is
        ' visible.
        If bau.form2_QSAlphawert = MDEF Then
            bau.form2_QSAlphawert = 1.0F
            Call WertAufbereiten1(bau.form2_QSAlphawert, efelder2(1), Text2_1)
        End If

        iStaRue = 0
        iLeitungsverlust = 0

        Utility_ErrPos = "03:BerechnenQS"
        errcode = P0100_QSBerechnen.QuerschnittBerechnen(sw, Querschnitt_Info, iStaRue, iLeitungsverlust, bau.form2_iregelwerk, bau.form2_imedium, bau.form2_QSAlphawert, pansprech,
                                      pgegen_kon, pgegen_var, Massenstrom, pverblock, Wert07, Wert08, Wert09,
                                      Wert10, Wert11, Wert12, Wert13, Wert14, Wert15, Wert16,
                                      Wert18, Wert19, Wert20, Wert21,
                                      bau.form2_QS_a0eff_mm2, bau.form2_QS_a0erf_mm2, bau.form2_QS_d0erf_mm)

        ' Error code 1 means no result. Only for any other code are the three flags set to -1 and
        ' the result labels filled.
        If errcode <> 1 Then
            Utility_ErrPos = "04:BerechnenQS"
            bau.form1_iVentilGewaehlt_OK = -1
            bau.form1_iEndauslegung_OK = -1
            bau.form1_iQuerschnittBerechnet_OK = -1
            ToolBarButton3.Enabled = (bau.form1_iQuerschnittBerechnet_OK)
            Utility_ErrPos = "05:BerechnenQS"
            Call ErgebnisBelegenQS("BerechnenQS", "", LabelQS2_0, LabelQS2_1, LabelQS2_2, LabelQS3_0, LabelQS3_1, LabelQS3_2)
        End If

        Utility_ErrPos = "99:BerechnenQS"
        Try
            sw.Flush()
            Debug.Listeners.Remove(sw)
            sw.Close()
        Catch e As Exception
        End Try
        ' The log is kept only when Utility_DebugLog is non-zero; otherwise it is deleted if it
        ' exists.
        If Utility_DebugLog = 0 Then
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
        End If
        Cursor.Current = Hcursor

    End Sub

End Class
