' Runs a two-pass safety valve calculation through P0100_VSEBerechnen.VSEBerechnen and publishes
' the results into the shared GlobalBufferV4.bau record. The form's input values are prepared
' first. A pass with was = 3 then yields only the calculated mass and volume flow, which Einheiten
' converts into the nameplate values form9_rechn_massenstrom_norm or form9_rechn_volumenstrom_norm
' depending on form2_imedium. A pass with was = 2 then produces the full final design, and its
' many output variables are copied one by one into the form9_*, EndAus_* and Geometrie_* fields.
' Toolbar buttons 3 and 4 are switched off at the start and switched on again only when neither
' pass returns 1. A trace file is written during the run and is deleted afterwards unless
' Utility_DebugLog is set.
Partial Public Class vdaten1
    Inherits System.Windows.Forms.Form



#Region " Windows Form-Designer generierter Code "
#End Region

    ''' <summary>
    ''' Takes no parameters and returns nothing; every result goes into GlobalBufferV4.bau and the
    ''' toolbar state. The order is fixed: AlleWerteAufbereiten must prepare the inputs, the was = 3
    ''' pass must supply istqm/istqv for the nameplate conversion, and only then does the was = 2
    ''' pass run. A return of 1 from the first pass skips everything after it.
    ''' </summary>
    Private Sub VSE_Berechnen2()
        Dim aCursor As Cursor
        ' aEin01 to aEin40 start at 0 and are handed to AlleWerteAufbereiten. The same variables
        ' then go unchanged into both VSEBerechnen calls, and aEin13/aEin14 also go into
        ' UnitUmrechnen1 for medium 1.
        Dim aEin01, aEin02, aEin03 As Single
        ' Filled by the calls and copied to form9_peigengegendruck_status after the second pass.
        Dim ipeigengegendruck_status As Integer
        Dim aEin04, aEin05, aEin06, aEin07, aEin08, aEin09, aEin10, aEin11, aEin12, aEin13, aEin14 As Single
        Dim aEin15, aEin16, aEin17, aEin18, aEin19, aEin20, aEin21, aEin22, aEin23, aEin24, aEin25 As Single
        Dim aEin26, aEin27, aEin28, aEin29, aEin30, aEin31, aEin32, aEin33, aEin34, aEin35, aEin36 As Single
        Dim aA0Wahl, aA0Wahl2 As Single

        'fuer Bestimmung der notwendigen Normbedingungen fuer das Typenschild auf dem Ausdruck
        Dim es_gab_probleme As Integer
        ' Selects the calculation mode: 3 for the nameplate pass, 2 for the normal final design.
        Dim was As Integer
        Dim index As Integer
        ' index, VentilPlatzVorhanden, aA0Wahl, aA0Wahl2 and ispaV are set to the same starting
        ' values before each pass, so the second pass does not start from whatever the first pass
        ' left in them.
        Dim VentilPlatzVorhanden As Integer
        Dim ispaV As Single
        ' Passed to both calls but never read in this method.
        Dim fehler_dimensionierung As Integer
        ' Used only by the medium-1 conversion through UnitUmrechnen1. The molar mass is a fixed
        ' constant, the molar volume comes from form2_MolaresNormvolumen, and the extra value is
        ' MDEF.
        Dim aMolmasse, aMolvolumen, aZusatzwert As Single
        Dim ista, ista2 As Single
        Dim d_n_eintritt, d_n_austritt As Single
        ' istqm and istqv come out of the first pass and drive the nameplate conversion. The
        ' second pass receives the same variables again, so the values stored in
        ' form9_rechn_massenstrom/volumenstrom are the second-pass ones.
        Dim istqm, istqv, istalpha As Single
        Dim istqm_wirkl, istqv_wirkl, istalpha_wirkl As Single
        Dim istueberdruck_eintritt, istmax_zeta_eintritt, istmax_le_de_eintritt, istmax_le_eintritt As Single
        Dim istueberdruck_austritt, istreaktionsk_eintritt, istreaktionsk_austritt As Single
        Dim istlwaa, istlpaa, istlwi As Single
        Dim istlwi500, istlwi1000, istlwi2000, istlwi4000, istlwi8000 As Single
        Dim istlwa500, istlwa1000, istlwa2000, istlwa4000, istlwa8000 As Single
        Dim istlwaa500, istlwaa1000, istlwaa2000, istlwaa4000, istlwaa8000 As Single
        Dim istlp30, istlp1, istpwl, istpslr As Single
        Dim istdruckverl_eintritt_b, istdruckverl_eintritt_p, istteintritt_sattdampf As Single
        Dim istzeta_eintritt, istzeta_austritt, istta, istformel As Single
        ' Copied to EndAus_pa_berechnet and EndAus_te_berechnet.
        Dim pa_berechnet, te_berechnet As Single
        Dim isdp1, isdp2 As Single
        Dim v_masse_kg, v_H, v_kh, v_x, v_PN As Single
        Dim v_0, v_1, v_2, v_3, v_4, v_5, v_6 As Single
        ' The only String result besides the f650 texts. It is initialised to "", while the Single
        ' results simply start at 0.
        Dim v_bild As String = ""
        Dim aEin37, aEin38, aEin39, aEin40 As Single

        'Neues fuer UNIX 15.09.2010
        Dim f01, f02, f03, f04, f05, f06, f07, f08, f09 As Single
        ' f01 to f20 and the two f650 strings are copied one to one into the form9_f* fields after
        ' the second pass.
        Dim f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20 As Single
        Dim f650_bereich As String = ""
        Dim f650_formel89 As String = ""
        Dim a0api_zoll, a0ist_zoll As Single
        ' Set by the second pass. A value of 1 only adds an INFO line to the log saying the
        ' iteration ended because a0 matched a0_erf; it has no other effect here.
        Dim VentilDurchFlaechenvergleich As Integer = 0
        ' Utility_ErrPos is overwritten at each stage with "NN:VSE_Berechnen2", so after an
        ' exception its last value shows how far the method got, for example "06" means the second
        ' VSEBerechnen call was running.
        Utility.Utility_ErrPos = "00:VSE_Berechnen2"
        ' Stored as form9_lp30At and form9_lp1At.
        Dim istX, istY As Single

#Region " Logdatei anlegen "
        '----------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------
        Dim objListener As System.Diagnostics.TextWriterTraceListener = Nothing
        ' Kept outside the Try because the path is needed again after the Finally to delete the
        ' file.
        Dim strFilter As String = ""

        ' Any failure while creating or registering the log is swallowed, so a missing or locked
        ' log path never stops the calculation.
        Try
            strFilter = [Global].Global_VSE_Berechnen2
            ' File.CreateText creates the file or overwrites an existing one, so each run replaces
            ' the previous log.
            objListener = New System.Diagnostics.TextWriterTraceListener(System.IO.File.CreateText(strFilter))
            ' Debug.Listeners is process-wide. The listener must be removed again in the Finally,
            ' or every later run would leave another listener attached to a closed writer.
            System.Diagnostics.Debug.Listeners.Add(objListener)
        Catch ex As Exception

        End Try
#End Region
        ' Try with only a Finally: exceptions still propagate to the caller, but the listener is
        ' always flushed, unregistered and closed first.
        Try
        '----------------------------------------------------------------------------------
        Utility.Utility_ErrPos = "01:VSE_Berechnen2"
        ' The cursor is restored only at the end of the method, outside the Finally, so an
        ' exception between here and the end leaves the wait cursor showing.
        aCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        '----------------------------------------------------------------------------------
        Utility.Utility_ErrPos = "02:VSE_Berechnen2"
        ' The caller name "VSE_Berechnen2" is passed along with the 40 input slots and both A0Wahl
        ' values. Whatever ends up in aA0Wahl/aA0Wahl2 here is overwritten with 0 before the first
        ' pass.
        Module1.AlleWerteAufbereiten("VSE_Berechnen2", aEin01, aEin02, aEin03, aEin04, aEin05, aEin06, aEin07, aEin08, aEin09, aEin10, _
                                      aEin11, aEin12, aEin13, aEin14, aEin15, aEin16, aEin17, aEin18, aEin19, aEin20, _
                                      aEin21, aEin22, aEin23, aEin24, aEin25, aEin26, aEin27, aEin28, aEin29, aEin30, _
                                      aEin31, aEin32, aEin33, aEin34, aEin35, aEin36, aA0Wahl, aA0Wahl2, _
                                      aEin37, aEin38, aEin39, aEin40)
        '----------------------------------------------------------------------------------
        Utility.Utility_ErrPos = "03:VSE_Berechnen2"
        ' The OK flag is cleared before any calculation, so the buttons are disabled while the run
        ' is in progress and stay disabled if it fails. Assigning the Integer to Enabled converts
        ' 0 to False and any non-zero value, such as -1, to True.
        GlobalBufferV4.bau.form1_iEndauslegung_OK = 0
        ToolBarButton3.Enabled = GlobalBufferV4.bau.form1_iEndauslegung_OK
        ToolBarButton4.Enabled = GlobalBufferV4.bau.form1_iEndauslegung_OK
        '----------------------------------------------------------------------------------
        'Berechnen der Endauslegung zur "Bestimmung der notwendigen Normbedingungen" 
        'fuer das Typenschild auf dem Ausdruck
        '----------------------------------------------------------------------------------
        was = 3      'Rueckgabe 
        ' Start values for the first pass; the same values are set again before the second pass.
        index = 0
        VentilPlatzVorhanden = 0

        '--------------
        'A0Wahl<>0 auch dann, wenn Ventil bestimmt werden muss
        'waehrend der B&R Berechnungen. Damit diese waehrend dieser Berechnungen
        'nicht angefasst werden, per SW nullen bevor eine Berechnung gestartet wird.
        '--------------
        aA0Wahl = 0
        aA0Wahl2 = 0
        ' ispaV is reset together with the A0Wahl values so that neither pass inherits a value
        ' from the other.
        ispaV = 0

        '----------------------------------------------------------------------------------
        'Debug-Ausgabe
        '----------------------------------------------------------------------------------
        Utility.UTILITYDebugAusgabe(objListener, "*****************************************", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(objListener, "Form15.VSE_Berechnen2", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(objListener, "Normbedingungen fuer Typenschild bestimmen", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(objListener, "was = 3 = Rueckgabe von qmrech und qvrech", 0, 0, 0)
        Utility.UTILITYDebugAusgabe(objListener, "*****************************************", 0, 0, 0)
        '----------------------------------------------------------------------------------
        Utility.Utility_ErrPos = "04:VSE_Berechnen2"

        ' First pass with was = 3. Only a0api_zoll, a0ist_zoll, istqm and istqv are taken from it.
        ' Every other result slot gets MDEF or an empty string, so nothing the call
        ' writes there is kept. MDEF is the same no-value marker that the SCFM conversion
        ' below turns into 0.
        es_gab_probleme = P0100_VSEBerechnen.VSEBerechnen(objListener, VSE_Info, was, index, _
                                                          GlobalBufferV4.bau.form2_ZetaAktiviert, _
                                                          GlobalBufferV4.bau.form2_SchallAktiviert, _
                                                          GlobalBufferV4.bau.form2_schallnorm, _
                                                          GlobalBufferV4.bau.form2_schallnorm1, _
                                                          GlobalBufferV4.bau.form2_schallnorm2, _
                                                          GlobalBufferV4.bau.form2_schallnorm3, _
                                                          GlobalBufferV4.bau.form1_iSortiment, _
                                                          GlobalBufferV4.bau.form2_iregelwerk, _
                                                          GlobalBufferV4.bau.form2_imedium, _
                                                          VentilPlatzVorhanden, aA0Wahl, aA0Wahl2, _
                                                          ispaV, GlobalBufferV4.bau.form2_u_visco, _
                                                          aEin37, aEin38, aEin39, aEin40, _
                                                          aEin01, aEin02, aEin03, aEin04, aEin05, aEin06, aEin07, aEin08, aEin09, aEin10, _
                                                          aEin11, aEin12, aEin13, aEin14, aEin15, aEin16, aEin17, aEin18, aEin19, aEin20, _
                                                          aEin21, aEin22, aEin23, aEin24, aEin25, aEin26, aEin27, aEin28, aEin29, aEin30, _
                                                          aEin31, aEin32, aEin33, aEin34, aEin35, aEin36, _
                                                          GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, _
                                                          GlobalBufferV4.bau.form1_VentilMenge, _
                                                          GlobalBufferV4.bau.form1_VentilHaube, _
                                                          GlobalBufferV4.bau.form1_VentilDS, _
                                                          GlobalBufferV4.bau.form1_VentilSKB, _
                                                          GlobalBufferV4.bau.form1_Ventiliwahl, _
                                                          GlobalBufferV4.bau.form1_Ventilifeld, _
                                                          fehler_dimensionierung, ipeigengegendruck_status, _
                                                          a0api_zoll, a0ist_zoll, istqm, istqv, _
                                                          MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                          MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                          MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                          MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                          MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                          MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                          "", _
                                                          MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                          MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, MDEF, _
                                                          "", "", 0, MDEF, MDEF)

        ' On 1 the first branch is empty, so control goes straight to the Finally. No conversion
        ' and no second pass take place, and the flag remains 0 from the reset above.
        If es_gab_probleme = 1 Then
        Else
            Utility.Utility_ErrPos = "05:VSE_Berechnen2"
            ' The molar mass is a fixed literal and does not depend on the selected medium.
            aMolmasse = 28.96F
            aZusatzwert = MDEF
            aMolvolumen = GlobalBufferV4.bau.form2_MolaresNormvolumen
            ' Media 1 to 3 take the mass-flow route and media 4 to 6 the volume-flow route. Any
            ' other form2_imedium value converts nothing and leaves both _norm fields as they were
            ' before the call.
            If GlobalBufferV4.bau.form2_imedium = 1 Or GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                Utility.UTILITYDebugAusgabe(objListener, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Typenschild Angaben auf dem Ausdruck     ", 0, 0, 0)
                ' The overpressure text is a fixed literal; concatenating 10.0F gives "10", so the
                ' log always shows 10 regardless of the inputs.
                Utility.UTILITYDebugAusgabe(objListener, "qmrech                       [kg/h   ] : " & Utility.UTILITYMyFormat(istqm, 20) & " |mit overpressure in % =" & 10.0F, 1, 1, 0)
            End If
            If GlobalBufferV4.bau.form2_imedium = 1 Then
                ' Medium 1 alone uses UnitUmrechnen1, which also receives the molar mass, molar
                ' volume, extra value and aEin13/aEin14. Its result then goes through
                ' UnitAufbereiten, and the debug text labels the result SCFM.
                Einheiten.UNITGruppe = 16
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 13
                Einheiten.UNITWert = istqm
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen1("Form15.05:VSE_Berechnen2", Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis, aMolmasse, aMolvolumen, aZusatzwert, aEin13, aEin14)
                If Einheiten.UNITErgebnis = MDEF Then Einheiten.UNITErgebnis = 0
                ' The value is formatted into the text UNITra and read back with CSng. The stored
                ' number therefore carries only the digits the formatting kept. CSng uses the
                ' current culture, so the text must match its decimal separator or the conversion
                ' throws.
                Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                Einheiten.UNITErgebnis = CSng(Einheiten.UNITra)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = Einheiten.UNITErgebnis
                Utility.UTILITYDebugAusgabe(objListener, "Normbedingungen fuer Typenschild", 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Rechn. Massenstrom  (qmrech) [kg/h]  " & istqm, 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Rechn. Massenstrom  (Norm)   [SCFM]  " & GlobalBufferV4.bau.form9_rechn_massenstrom_norm, 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, " ", 0, 0, 0)
            ElseIf GlobalBufferV4.bau.form2_imedium = 2 Then
                ' Media 2 and 3 use the plain UnitUmrechnen and store its result directly, without
                ' the MDEF check or the text round trip used for medium 1. The debug text labels
                ' the result lbs/h.
                Einheiten.UNITGruppe = 7
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 4
                Einheiten.UNITWert = istqm
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = Einheiten.UNITErgebnis
                Utility.UTILITYDebugAusgabe(objListener, "Normbedingungen fuer Typenschild", 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Rechn. Massenstrom  (qmrech) kg/h  " & istqm, 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Rechn. Massenstrom  (Norm)   lbs/h " & GlobalBufferV4.bau.form9_rechn_massenstrom_norm, 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, " ", 0, 0, 0)
            ElseIf GlobalBufferV4.bau.form2_imedium = 3 Then
                ' Same steps and unit codes as the medium-2 branch; the two branches must be kept
                ' in step when either is changed.
                Einheiten.UNITGruppe = 7
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 4
                Einheiten.UNITWert = istqm
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_massenstrom_norm = Einheiten.UNITErgebnis
                Utility.UTILITYDebugAusgabe(objListener, "Normbedingungen fuer Typenschild", 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Rechn. Massenstrom  (qmrech) kg/h  " & istqm, 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Rechn. Massenstrom  (Norm)   lbs/h " & GlobalBufferV4.bau.form9_rechn_massenstrom_norm, 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, " ", 0, 0, 0)
            ElseIf GlobalBufferV4.bau.form2_imedium = 4 Or GlobalBufferV4.bau.form2_imedium = 5 Or GlobalBufferV4.bau.form2_imedium = 6 Then
                ' Media 4 to 6 convert istqv rather than istqm and write only
                ' form9_rechn_volumenstrom_norm; the mass-flow field is left untouched. The debug
                ' text labels the result US G/min.
                Einheiten.UNITGruppe = 8
                Einheiten.UNITEinheit = 1
                Einheiten.UNITEinheitNeu = 8
                Einheiten.UNITWert = istqv
                Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                GlobalBufferV4.bau.form9_rechn_volumenstrom_norm = Einheiten.UNITErgebnis
                Utility.UTILITYDebugAusgabe(objListener, "Normbedingungen fuer Typenschild", 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Rechn. Volumenstrom  (qvrech) m3/h     " & istqv, 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, "Rechn. Volumenstrom  (Norm)   US G/min " & GlobalBufferV4.bau.form9_rechn_volumenstrom_norm, 0, 0, 0)
                Utility.UTILITYDebugAusgabe(objListener, " ", 0, 0, 0)
            End If
            If GlobalBufferV4.bau.form2_imedium = 1 Or GlobalBufferV4.bau.form2_imedium = 2 Or GlobalBufferV4.bau.form2_imedium = 3 Then
                ' Reads UNITText and UNITErgebnis as the last conversion left them. Mid(... &
                ' Space(7), 1, 7) pads or cuts the unit label to exactly 7 characters, e.g.
                ' "lbs/h" becomes "lbs/h  ", so the colons line up in the log.
                Utility.UTILITYDebugAusgabe(objListener, "form9_rechn_massenstrom_norm [" & Mid(Einheiten.UNITText & Space(7), 1, 7) & "] : " & Utility.UTILITYMyFormat(Einheiten.UNITErgebnis, 20) & " |mit overpressure in % =" & 10.0F, 1, 1, 0)
                Utility.UTILITYDebugAusgabe(objListener, "~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~", 0, 0, 0)
            End If

            '----------------------------------------------------------------------------------
            'Normale Endauslegung
            '----------------------------------------------------------------------------------
            was = 2
            ' Same start values as for the first pass. Only was differs, which switches
            ' VSEBerechnen to the full final design.
            index = 0
            VentilPlatzVorhanden = 0
            aA0Wahl = 0
            aA0Wahl2 = 0
            ispaV = 0
            Utility.UTILITYDebugAusgabe(objListener, "******************************", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(objListener, "Form15.VSE_Berechnen2", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(objListener, "was = 2 = Normale Endauslegung", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(objListener, "******************************", 0, 0, 0)
            Utility.Utility_ErrPos = "06:VSE_Berechnen2"
            ' This call receives real variables in every result slot where the first pass had MDEF
            ' or "". a0api_zoll, a0ist_zoll, istqm and istqv are passed again, so the first-pass
            ' values survive only in the _norm fields written above.
            es_gab_probleme = P0100_VSEBerechnen.VSEBerechnen(objListener, VSE_Info, was, index, _
                                                              GlobalBufferV4.bau.form2_ZetaAktiviert, _
                                                              GlobalBufferV4.bau.form2_SchallAktiviert, _
                                                              GlobalBufferV4.bau.form2_schallnorm, _
                                                              GlobalBufferV4.bau.form2_schallnorm1, _
                                                              GlobalBufferV4.bau.form2_schallnorm2, _
                                                              GlobalBufferV4.bau.form2_schallnorm3, _
                                                              GlobalBufferV4.bau.form1_iSortiment, _
                                                              GlobalBufferV4.bau.form2_iregelwerk, _
                                                              GlobalBufferV4.bau.form2_imedium, _
                                                              VentilPlatzVorhanden, aA0Wahl, aA0Wahl2, _
                                                              ispaV, GlobalBufferV4.bau.form2_u_visco, _
                                                              aEin37, aEin38, aEin39, aEin40, _
                                                              aEin01, aEin02, aEin03, aEin04, aEin05, aEin06, aEin07, aEin08, aEin09, aEin10, _
                                                              aEin11, aEin12, aEin13, aEin14, aEin15, aEin16, aEin17, aEin18, aEin19, aEin20, _
                                                              aEin21, aEin22, aEin23, aEin24, aEin25, aEin26, aEin27, aEin28, aEin29, aEin30, _
                                                              aEin31, aEin32, aEin33, aEin34, aEin35, aEin36, _
                                                              GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, _
                                                              GlobalBufferV4.bau.form1_VentilMenge, _
                                                              GlobalBufferV4.bau.form1_VentilHaube, _
                                                              GlobalBufferV4.bau.form1_VentilDS, _
                                                              GlobalBufferV4.bau.form1_VentilSKB, _
                                                              GlobalBufferV4.bau.form1_Ventiliwahl, _
                                                              GlobalBufferV4.bau.form1_Ventilifeld, _
                                                              fehler_dimensionierung, ipeigengegendruck_status, _
                                                              a0api_zoll, a0ist_zoll, istqm, istqv, _
                                                              ista, ista2, d_n_eintritt, d_n_austritt, _
                                                              istalpha, istqm_wirkl, istqv_wirkl, istalpha_wirkl, _
                                                              istueberdruck_eintritt, istmax_zeta_eintritt, istmax_le_de_eintritt, istmax_le_eintritt, _
                                                              istueberdruck_austritt, istreaktionsk_eintritt, istreaktionsk_austritt, _
                                                              istlwaa, istlpaa, istlwi, _
                                                              istlwi500, istlwi1000, istlwi2000, istlwi4000, istlwi8000, _
                                                              istlwa500, istlwa1000, istlwa2000, istlwa4000, istlwa8000, _
                                                              istlwaa500, istlwaa1000, istlwaa2000, istlwaa4000, istlwaa8000, _
                                                              istlp30, istlp1, istpwl, istpslr, _
                                                              istdruckverl_eintritt_b, istdruckverl_eintritt_p, istteintritt_sattdampf, _
                                                              istzeta_eintritt, istzeta_austritt, istta, istformel, _
                                                              pa_berechnet, te_berechnet, isdp1, isdp2, _
                                                              v_masse_kg, v_H, v_kh, v_x, v_PN, v_0, v_1, v_2, v_3, v_4, v_5, v_6, v_bild, _
                                                              f01, f02, f03, f04, f05, _
                                                              f06, f07, f08, f09, f10, _
                                                              f11, f12, f13, f14, f15, _
                                                              f16, f17, f18, f19, f20, _
                                                              f650_bereich, f650_formel89, _
                                                              VentilDurchFlaechenvergleich, istX, istY)

            '----------------------------------------------------------------------------------
            Utility.Utility_ErrPos = "07:VSE_Berechnen2"
            '----------------------------------------------------------------------------------
            'Endfehlerauswertung VSEBerechnen
            '----------------------------------------------------------------------------------
            GlobalBufferV4.bau.form9_VentilDurchFlaechenvergleich = VentilDurchFlaechenvergleich
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll = a0api_zoll
            GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll = a0ist_zoll

            GlobalBufferV4.bau.form9_peigengegendruck_status = ipeigengegendruck_status
            ' ista and ista2 are areas in square metres: the log below multiplies them by 1000000
            ' and labels them mm2, so 0.0005 is shown as 500.
            GlobalBufferV4.bau.form9_vorh_querschnitt = ista
            GlobalBufferV4.bau.form9_erf_querschnitt = ista2
            GlobalBufferV4.bau.form9_rechn_massenstrom = istqm
            GlobalBufferV4.bau.form9_rechn_volumenstrom = istqv
            GlobalBufferV4.bau.form9_rechn_alphawert = istalpha
            GlobalBufferV4.bau.form9_wirkl_massenstrom = istqm_wirkl
            GlobalBufferV4.bau.form9_wirkl_volumenstrom = istqv_wirkl
            GlobalBufferV4.bau.form9_wirkl_alphawert = istalpha_wirkl
            GlobalBufferV4.bau.form9_ueberdruck_eintritt = istueberdruck_eintritt
            GlobalBufferV4.bau.form9_max_zeta_eintritt = istmax_zeta_eintritt
            GlobalBufferV4.bau.form9_max_le_de_eintritt = istmax_le_de_eintritt
            GlobalBufferV4.bau.form9_max_le_eintritt = istmax_le_eintritt
            ' The inlet and outlet diameters are stored twice, here and in
            ' Geometrie_dn_eintritt_m/Geometrie_dn_austritt_m below.
            GlobalBufferV4.bau.form9_drohr_eintritt = d_n_eintritt
            GlobalBufferV4.bau.form9_drohr_austritt = d_n_austritt
            GlobalBufferV4.bau.form9_ueberdruck_austritt = istueberdruck_austritt
            GlobalBufferV4.bau.form9_pfabanormal = isdp1
            GlobalBufferV4.bau.form9_pfabaverstaerkt = isdp2
            GlobalBufferV4.bau.form9_reaktionsk_eintritt = istreaktionsk_eintritt
            GlobalBufferV4.bau.form9_reaktionsk_austritt = istreaktionsk_austritt
            GlobalBufferV4.bau.form9_lwaa = istlwaa
            GlobalBufferV4.bau.form9_lpaa = istlpaa
            GlobalBufferV4.bau.form9_lwi = istlwi
            GlobalBufferV4.bau.form9_lwi500 = istlwi500
            GlobalBufferV4.bau.form9_lwi1000 = istlwi1000
            GlobalBufferV4.bau.form9_lwi2000 = istlwi2000
            GlobalBufferV4.bau.form9_lwi4000 = istlwi4000
            GlobalBufferV4.bau.form9_lwi8000 = istlwi8000
            GlobalBufferV4.bau.form9_lwa500 = istlwa500
            GlobalBufferV4.bau.form9_lwa1000 = istlwa1000
            GlobalBufferV4.bau.form9_lwa2000 = istlwa2000
            GlobalBufferV4.bau.form9_lwa4000 = istlwa4000
            GlobalBufferV4.bau.form9_lwa8000 = istlwa8000
            GlobalBufferV4.bau.form9_lwaa500 = istlwaa500
            GlobalBufferV4.bau.form9_lwaa1000 = istlwaa1000
            GlobalBufferV4.bau.form9_lwaa2000 = istlwaa2000
            GlobalBufferV4.bau.form9_lwaa4000 = istlwaa4000
            GlobalBufferV4.bau.form9_lwaa8000 = istlwaa8000
            GlobalBufferV4.bau.form9_lp30 = istlp30
            GlobalBufferV4.bau.form9_lp1 = istlp1
            ' The field names differ from the locals: istX goes to form9_lp30At and istY to
            ' form9_lp1At.
            GlobalBufferV4.bau.form9_lp30At = istX
            GlobalBufferV4.bau.form9_lp1At = istY
            GlobalBufferV4.bau.form9_pwl = istpwl
            GlobalBufferV4.bau.form9_pslr = istpslr
            GlobalBufferV4.bau.form9_druckverl_eintritt_b = istdruckverl_eintritt_b
            GlobalBufferV4.bau.form9_druckverl_eintritt_p = istdruckverl_eintritt_p
            GlobalBufferV4.bau.form9_teintritt_sattdampf = istteintritt_sattdampf
            GlobalBufferV4.bau.form9_zeta_eintritt = istzeta_eintritt
            GlobalBufferV4.bau.form9_zeta_austritt = istzeta_austritt
            GlobalBufferV4.bau.form9_ta = istta
            GlobalBufferV4.bau.form9_formel = istformel
            GlobalBufferV4.bau.EndAus_pa_berechnet = pa_berechnet
            GlobalBufferV4.bau.EndAus_te_berechnet = te_berechnet

            GlobalBufferV4.bau.form9_f01 = f01
            GlobalBufferV4.bau.form9_f02 = f02
            GlobalBufferV4.bau.form9_f03 = f03
            GlobalBufferV4.bau.form9_f04 = f04
            GlobalBufferV4.bau.form9_f05 = f05
            GlobalBufferV4.bau.form9_f06 = f06
            GlobalBufferV4.bau.form9_f07 = f07
            GlobalBufferV4.bau.form9_f08 = f08
            GlobalBufferV4.bau.form9_f09 = f09
            GlobalBufferV4.bau.form9_f10 = f10
            GlobalBufferV4.bau.form9_f11 = f11
            GlobalBufferV4.bau.form9_f12 = f12
            GlobalBufferV4.bau.form9_f13 = f13
            GlobalBufferV4.bau.form9_f14 = f14
            GlobalBufferV4.bau.form9_f15 = f15
            GlobalBufferV4.bau.form9_f16 = f16
            GlobalBufferV4.bau.form9_f17 = f17
            GlobalBufferV4.bau.form9_f18 = f18
            GlobalBufferV4.bau.form9_f19 = f19
            GlobalBufferV4.bau.form9_f20 = f20
            GlobalBufferV4.bau.form9_f650_bereich = f650_bereich
            GlobalBufferV4.bau.form9_f650_formel89 = f650_formel89


            'Ausgabe der Laengen- und Flaechenmasse
            GlobalBufferV4.bau.Geometrie_dn_eintritt_m = d_n_eintritt
            GlobalBufferV4.bau.Geometrie_dn_austritt_m = d_n_austritt
            ' The v_* values and v_bild are passed through unchanged into the Geometrie_* fields.
            GlobalBufferV4.bau.Geometrie_v_masse_kg = v_masse_kg
            GlobalBufferV4.bau.Geometrie_v_H = v_H
            GlobalBufferV4.bau.Geometrie_v_kh = v_kh
            GlobalBufferV4.bau.Geometrie_v_x = v_x
            GlobalBufferV4.bau.Geometrie_v_PN = v_PN
            GlobalBufferV4.bau.Geometrie_v_0 = v_0
            GlobalBufferV4.bau.Geometrie_v_1 = v_1
            GlobalBufferV4.bau.Geometrie_v_2 = v_2
            GlobalBufferV4.bau.Geometrie_v_3 = v_3
            GlobalBufferV4.bau.Geometrie_v_4 = v_4
            GlobalBufferV4.bau.Geometrie_v_5 = v_5
            GlobalBufferV4.bau.Geometrie_v_6 = v_6
            GlobalBufferV4.bau.Geometrie_v_bild = v_bild

            '----------
            Utility.UTILITYDebugAusgabe(objListener, " ", 0, 0, -1)
            ' These section lines pass -1 as the last argument, where the lines before passed 0.
            Utility.UTILITYDebugAusgabe(objListener, "##################################", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(objListener, "## Ergebnisse gewaehltes Ventil ##", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(objListener, "##################################", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(objListener, "a0api_zoll   [inch2    ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0api_zoll, 20) & " |Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(objListener, "a0ist_zoll   [inch2    ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt_a0ist_zoll, 20) & " |Aus Datenbestand des gewaehlten Ventils", 0, 0, 0)
            ' Reads back the stored fields rather than the locals, so the log shows exactly what
            ' other forms will see in GlobalBufferV4.bau.
            Utility.UTILITYDebugAusgabe(objListener, "a0           [mm2      ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_vorh_querschnitt * 1000000, 20) & " |Vorhandener Querschnitt", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(objListener, "a0_erf       [mm2      ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form9_erf_querschnitt * 1000000, 20) & " |Erforderlicher Qerschnitt", 0, 0, 0)
            If VentilDurchFlaechenvergleich = 1 Then Utility.UTILITYDebugAusgabe(objListener, "INFO : Iteration in A_QM wurde verlassen da der Flaechenvergleich (a0 = a0_erf) OK ist.", 0, 0, -1)
            Utility.UTILITYDebugAusgabe(objListener, "##################################", 0, 0, -1)
            ' The second pass alone decides the toolbar. On 1 the form is only repainted and the
            ' flag stays 0.
            If es_gab_probleme = 1 Then
                Me.Refresh()
            Else
                Utility.Utility_ErrPos = "08:VSE_Berechnen2"
                'Endauslegung OK, "Ventilauslegung" freischalten
                GlobalBufferV4.bau.form1_iEndauslegung_OK = -1
                ToolBarButton3.Enabled = GlobalBufferV4.bau.form1_iEndauslegung_OK
                ToolBarButton4.Enabled = GlobalBufferV4.bau.form1_iEndauslegung_OK
            End If
        End If

        '----------------------------------------------------------------------------------
        'Debug Logdatei beenden
        '----------------------------------------------------------------------------------
        Finally
        ' Marks the cleanup stage, so "99" in Utility_ErrPos means the calculation itself had
        ' finished or had thrown.
        Utility.Utility_ErrPos = "99:VSE_Berechnen2"
        Try
            ' If objListener is Nothing, Flush throws a NullReferenceException. The empty Catch
            ' absorbs it, and Remove and Close are skipped, since nothing was registered in that
            ' case.
            objListener.Flush()
            System.Diagnostics.Debug.Listeners.Remove(objListener)
            objListener.Close()
        Catch ex As Exception
        End Try
        End Try

        'Modul-Global Utility_DebugLog
        If Utility.Utility_DebugLog = 0 Then
            If Utility.UTILITYFindeDatei(strFilter, "") = True Then
                ' The delete comes after the Finally because the file must be closed before it can
                ' be removed.
                Kill(strFilter)
            End If
        End If
        Cursor.Current = aCursor
    End Sub

End Class
