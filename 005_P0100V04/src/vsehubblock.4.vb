' Computes the flow that results from a given lift (hub) by running
' P0100_VSEBerechnen.VSEBerechnen in mode was = 6, then shows it in LabelQM or LabelQV, converted
' to the user's unit. Inputs and settings are read from the shared GlobalBufferV4.bau record. When
' the result is used, every calculated value is copied back into its form27_ and Geometrie_ fields
' and form1_iHubblock_OK is set to -1. Messages for the user go into RTB1, including a blue note
' when the entered lift is below 30 percent of the maximum under rule sets 4, 5 and 7. A debug
' trace for the run is written to a log file, which is deleted at the end while
' Utility.Utility_DebugLog is 0.
Partial Public Class vsehubblock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' form27_m_oder_v decides both where the lift comes from and which flow is shown: 1 reads
    ''' form27_werte1(2) and shows the mass flow, 2 reads form27_werte1(3) and shows the volume
    ''' flow. Any other value leaves hubEingabe at 0 and skips both label blocks, but the
    ''' calculation and the copy-back still run.
    ''' </summary>
    Private Sub VSE_Berechnen3QausHub()
        Dim aufb01, aufb02, aufb03 As Single
        Dim peigenStatus As Integer
        ' aufb01 to aufb42 are filled by Module1.AlleWerteAufbereiten and passed on to
        ' VSEBerechnen. There aufb37/aufb38 and aufb39 to aufb42 sit in their own places ahead of
        ' aufb01 to aufb36, so the argument order must be kept whenever either list changes.
        ' aufb13 and aufb14 are reused later by the medium-1 mass unit conversion.
        Dim aufb04, aufb05, aufb06, aufb07, aufb08, aufb09, aufb10, aufb11, aufb12, aufb13, aufb14, aufb15, aufb16, aufb17, aufb18, aufb19, aufb20, aufb21, aufb22, aufb23, aufb24, aufb25, aufb26, aufb27, aufb28, aufb29, aufb30, aufb31, aufb32, aufb33, aufb34, aufb35, aufb36, aufb37, aufb38 As Single
        Dim ergebnisStatus As Integer
        ' These receive the results of VSEBerechnen; after the call, the code reads them and
        ' stores most of them in GlobalBufferV4.bau, so they must keep their positions in the
        ' argument list.
        Dim hubEingabe, vorhQuerschnitt, erfQuerschnitt, drohrEintritt, drohrAustritt, rechnMassenstrom, rechnVolumenstrom, rechnAlphawert, wirklMassenstrom, wirklVolumenstrom, wirklAlphawert, ueberdruckEintritt, maxZetaEintritt, maxLeDeEintritt, maxLeEintritt, ueberdruckAustritt, reaktionskEintritt, reaktionskAustritt, lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lp30, lp1, pwl, pslr, druckverlEintrittB, druckverlEintrittP, tEintrittSattdampf, zetaEintritt, zetaAustritt, ta, formel, zusatz1, zusatz2, pfabaNormal, pfabaVerstaerkt, vMasseKg, vH, vKh, vX, vPN, v0, v1, v2, v3, v4, v5, v6, aufb39, aufb40, aufb41, aufb42, f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, a0apiZoll, a0istZoll, lp30At, lp1At As Single
        Dim altCursor As Cursor
        Dim ausgabeText As String = ""
        ' Holds the result message, MDIALOG(27, 24) for mass or (27, 25) for volume. In any other
        ' mode it stays "" and the final RTB1 result line is built from an empty text.
        Dim dialogText As String = ""
        Dim rc, was, modus, kennung As Integer
        Dim hubInMM, molmasse, molNormvolumen, rhoGas As Single
        Dim vBild As String = ""
        Dim f650Bereich As String = ""
        Dim f650Formel89 As String = ""
        Dim zusatzInt As Integer = 0
        ' Utility_ErrPos is updated before each stage, so its value shows which stage last began;
        ' the Finally block sets the 99 marker.
        Utility.Utility_ErrPos = "00:VSE_Berechnen3QausHub"
        Dim traceListener As TextWriterTraceListener = Nothing
        Dim logDatei As String = ""
        ' Opening the log is best effort. If the file cannot be created, the exception is
        ' swallowed, traceListener stays Nothing and is passed as such to every debug call, and
        ' the run goes on.
        Try
            logDatei = [Global].Global_VSE_Berechnen3QausHub
            ' File.CreateText creates the file or overwrites an existing one, so each run starts
            ' with a fresh log.
            traceListener = New TextWriterTraceListener(System.IO.File.CreateText(logDatei))
            Debug.Listeners.Add(traceListener)
        Catch ex As Exception
        End Try
        Try
        Utility.Utility_ErrPos = "01:VSE_Berechnen3QausHub"
        altCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' RTB1 is emptied and made writable so the later SelectedText assignments append. It is
        ' set back to read-only only on the path where the result is used; after rc = 1, or with
        ' Hubblock off, it stays writable.
        RTB1.Clear()
        RTB1.ReadOnly = False
        ' Both labels are reset to "3E33" first, so a run whose result is not used, and the flow
        ' that is not selected, never keep a value from an earlier run.
        LabelQM.Text = "3E33"
        LabelQV.Text = "3E33"
        If GlobalBufferV4.bau.form27_m_oder_v = 1 Then hubEingabe = GlobalBufferV4.bau.form27_werte1(2)
        If GlobalBufferV4.bau.form27_m_oder_v = 2 Then hubEingabe = GlobalBufferV4.bau.form27_werte1(3)
        ' form1_iHubblock_OK is cleared before anything else, so it reads -1 only after a run that
        ' reached the copy-back.
        GlobalBufferV4.bau.form1_iHubblock_OK = 0
        ' With form2_HubblockAktiviert = 0 nothing is calculated. Any other value runs the
        ' calculation, but only -1 also writes the text into RTB1 and allows the 30 percent note.
        If GlobalBufferV4.bau.form2_HubblockAktiviert = 0 Then
        Else
            Utility.Utility_ErrPos = "02:CSE_Berechnen3QausHub"
            ' AlleWerteAufbereiten receives the method name as its first argument, followed by the
            ' 42 aufb variables it fills.
            Module1.AlleWerteAufbereiten("VSE_Berechnen3QausHub", aufb01, aufb02, aufb03, aufb04, aufb05, aufb06, aufb07, aufb08, aufb09, aufb10, aufb11, aufb12, aufb13, aufb14, aufb15, aufb16, aufb17, aufb18, aufb19, aufb20, aufb21, aufb22, aufb23, aufb24, aufb25, aufb26, aufb27, aufb28, aufb29, aufb30, aufb31, aufb32, aufb33, aufb34, aufb35, aufb36, aufb37, aufb38, aufb39, aufb40, aufb41, aufb42)
            was = 6
            modus = 0
            ' The lift goes into VSEBerechnen through hubInMM, not hubEingabe. It is hubInMM after
            ' the call that is stored as form27_HubblockInMM.
            hubInMM = hubEingabe
            kennung = -1
            Utility.UTILITYDebugAusgabe(traceListener, "**********************************************************", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(traceListener, "Form23.VSE_Berechnen3QausHub", 0, 0, 0)
            ' Per this trace line, was = 6 means the input is the lift and the returns are the
            ' calculated mass and volume flows.
            Utility.UTILITYDebugAusgabe(traceListener, "was = 6 = eingabe ist hub , rückgabe ist qmrech und qvrech", 0, 0, 0)
            Utility.UTILITYDebugAusgabe(traceListener, "**********************************************************", 0, 0, 0)
            Utility.Utility_ErrPos = "03:VSE_Berechnen3QausHub"
            ' The form2_ switches and codes, the aufb values, the lift and the form1_Ventil
            ' selection go in. Status codes, cross sections, flows, pressures, sound levels,
            ' geometry and the f01 to f20 values come back through the variables listed after
            ' them.
            rc = P0100_VSEBerechnen.VSEBerechnen(traceListener, VSE_Info, was, modus, GlobalBufferV4.bau.form2_ZetaAktiviert, GlobalBufferV4.bau.form2_SchallAktiviert, GlobalBufferV4.bau.form2_schallnorm, GlobalBufferV4.bau.form2_schallnorm1, GlobalBufferV4.bau.form2_schallnorm2, GlobalBufferV4.bau.form2_schallnorm3, GlobalBufferV4.bau.form1_iSortiment, GlobalBufferV4.bau.form2_iregelwerk, GlobalBufferV4.bau.form2_imedium, kennung, aufb37, aufb38, hubInMM, GlobalBufferV4.bau.form2_u_visco, aufb39, aufb40, aufb41, aufb42,
                aufb01, aufb02, aufb03, aufb04, aufb05, aufb06, aufb07, aufb08, aufb09, aufb10, aufb11, aufb12, aufb13, aufb14, aufb15, aufb16, aufb17, aufb18, aufb19, aufb20, aufb21, aufb22, aufb23, aufb24, aufb25, aufb26, aufb27, aufb28, aufb29, aufb30, aufb31, aufb32, aufb33, aufb34, aufb35, aufb36,
                GlobalBufferV4.bau.form28_bmethode, GlobalBufferV4.bau.form28_bmethodewas, GlobalBufferV4.bau.form1_VentilMenge, GlobalBufferV4.bau.form1_VentilHaube, GlobalBufferV4.bau.form1_VentilDS, GlobalBufferV4.bau.form1_VentilSKB, GlobalBufferV4.bau.form1_Ventiliwahl, GlobalBufferV4.bau.form1_Ventilifeld,
                ergebnisStatus, peigenStatus, a0apiZoll, a0istZoll, rechnMassenstrom, rechnVolumenstrom, vorhQuerschnitt, erfQuerschnitt, drohrEintritt, drohrAustritt, rechnAlphawert, wirklMassenstrom, wirklVolumenstrom, wirklAlphawert, ueberdruckEintritt, maxZetaEintritt, maxLeDeEintritt, maxLeEintritt, ueberdruckAustritt, reaktionskEintritt, reaktionskAustritt,
                lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000, lwa500, lwa1000, lwa2000, lwa4000, lwa8000, lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000, lp30, lp1, pwl, pslr, druckverlEintrittB, druckverlEintrittP, tEintrittSattdampf, zetaEintritt, zetaAustritt, ta, formel, zusatz1, zusatz2, pfabaNormal, pfabaVerstaerkt,
                vMasseKg, vH, vKh, vX, vPN, v0, v1, v2, v3, v4, v5, v6, vBild,
                f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20, f650Bereich, f650Formel89, zusatzInt, lp30At, lp1At)
            ' Results are used only when rc is not 1. For rc = 1 the labels keep "3E33",
            ' form1_iHubblock_OK stays 0, nothing is copied back and RTB1 stays empty.
            If rc <> 1 Then
                Utility.Utility_ErrPos = "04:VSE_Berechnen3QausHub"
                ' Molar mass, molar norm volume and gas density are needed only by UnitUmrechnen1,
                ' which is used for the mass flow when form2_imedium is 1.
                molmasse = GlobalBufferV4.bau.form2_molmasse
                molNormvolumen = GlobalBufferV4.bau.form2_MolaresNormvolumen
                rhoGas = GlobalBufferV4.bau.form2_bez_rho_gas
                ' Mass flow display: unit group 16 for medium 1, otherwise 7. The source unit
                ' index is 1 and the target is form2_u_massenstrom. A value equal to MDEF is
                ' treated as no value, so conversion is skipped and the label gets "".
                If GlobalBufferV4.bau.form27_m_oder_v = 1 Then
                    If GlobalBufferV4.bau.form2_imedium = 1 Then
                        Einheiten.UNITGruppe = 16
                    Else
                        Einheiten.UNITGruppe = 7
                    End If
                    Einheiten.UNITEinheit = 1
                    Einheiten.UNITEinheitNeu = GlobalBufferV4.bau.form2_u_massenstrom
                    Einheiten.UNITWert = rechnMassenstrom
                    If Einheiten.UNITWert <> MDEF Then
                        If GlobalBufferV4.bau.form2_imedium = 1 Then
                            Einheiten.UNITRcode = Einheiten.UnitUmrechnen1("Form23.04:VSE_Berechnen3QausHub", Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis, molmasse, molNormvolumen, rhoGas, aufb13, aufb14)
                        Else
                            Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                        End If
                        ' UnitAufbereiten formats UNITErgebnis into UNITra1, and UnitBestimmenText
                        ' puts the unit text into UNITText1. Both must still hold these values
                        ' when the result line is written into RTB1; the min/max formatting
                        ' further down writes UNITra instead, which keeps them apart.
                        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra1, 0)
                        Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITText1, "")
                    Else
                        Einheiten.UNITra1 = ""
                        Einheiten.UNITText1 = ""
                    End If
                    dialogText = [Global].MDIALOG(27, 24)
                    LabelQM.Text = Einheiten.UNITra1
                    LabelQV.Text = "3E33"
                End If
                Utility.Utility_ErrPos = "05:VSE_Berechnen3QausHub"
                ' Volume flow display: group 8 with the same source unit index 1, converted to
                ' form2_u_volumenstrom. The gas-specific conversion is not used on this path.
                If GlobalBufferV4.bau.form27_m_oder_v = 2 Then
                    Einheiten.UNITGruppe = 8
                    Einheiten.UNITEinheit = 1
                    Einheiten.UNITEinheitNeu = GlobalBufferV4.bau.form2_u_volumenstrom
                    Einheiten.UNITWert = rechnVolumenstrom
                    If Einheiten.UNITWert <> MDEF Then
                        Einheiten.UNITRcode = Einheiten.UnitUmrechnen(Einheiten.UNITWert, Einheiten.UNITEinheitNeu, Einheiten.UNITGruppe, Einheiten.UNITEinheit, Einheiten.UNITErgebnis)
                        Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility.Utility_sdecimal, Einheiten.UNITra1, 0)
                        Einheiten.UnitBestimmenText(Utility.Utility_Sprache, Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITText1, "")
                    Else
                        Einheiten.UNITra1 = ""
                        Einheiten.UNITText1 = ""
                    End If
                    dialogText = [Global].MDIALOG(27, 25)
                    LabelQV.Text = Einheiten.UNITra1
                    LabelQM.Text = "3E33"
                End If
                Utility.Utility_ErrPos = "06:VSE_Berechnen3QausHub"
                ' Copy-back of every calculated value into the shared record for other code to
                ' read. drohrEintritt and drohrAustritt are stored twice, as form27_drohr_* and as
                ' Geometrie_dn_*_m.
                GlobalBufferV4.bau.form27_vorh_querschnitt_a0api_zoll = a0apiZoll
                GlobalBufferV4.bau.form27_vorh_querschnitt_a0ist_zoll = a0istZoll
                GlobalBufferV4.bau.form27_peigengegendruck_status = peigenStatus
                GlobalBufferV4.bau.form27_vorh_querschnitt = vorhQuerschnitt
                GlobalBufferV4.bau.form27_erf_querschnitt = erfQuerschnitt
                GlobalBufferV4.bau.form27_rechn_massenstrom = rechnMassenstrom
                GlobalBufferV4.bau.form27_rechn_volumenstrom = rechnVolumenstrom
                GlobalBufferV4.bau.form27_rechn_alphawert = rechnAlphawert
                GlobalBufferV4.bau.form27_wirkl_massenstrom = wirklMassenstrom
                GlobalBufferV4.bau.form27_wirkl_volumenstrom = wirklVolumenstrom
                GlobalBufferV4.bau.form27_wirkl_alphawert = wirklAlphawert
                GlobalBufferV4.bau.form27_ueberdruck_eintritt = ueberdruckEintritt
                GlobalBufferV4.bau.form27_max_zeta_eintritt = maxZetaEintritt
                GlobalBufferV4.bau.form27_max_le_de_eintritt = maxLeDeEintritt
                GlobalBufferV4.bau.form27_max_le_eintritt = maxLeEintritt
                GlobalBufferV4.bau.form27_drohr_eintritt = drohrEintritt
                GlobalBufferV4.bau.form27_drohr_austritt = drohrAustritt
                GlobalBufferV4.bau.form27_ueberdruck_austritt = ueberdruckAustritt
                GlobalBufferV4.bau.form27_pfabanormal = pfabaNormal
                GlobalBufferV4.bau.form27_pfabaverstaerkt = pfabaVerstaerkt
                GlobalBufferV4.bau.form27_reaktionsk_eintritt = reaktionskEintritt
                GlobalBufferV4.bau.form27_reaktionsk_austritt = reaktionskAustritt
                GlobalBufferV4.bau.form27_lwaa = lwaa
                GlobalBufferV4.bau.form27_lpaa = lpaa
                GlobalBufferV4.bau.form27_lwi = lwi
                GlobalBufferV4.bau.form27_lwi500 = lwi500
                GlobalBufferV4.bau.form27_lwi1000 = lwi1000
                GlobalBufferV4.bau.form27_lwi2000 = lwi2000
                GlobalBufferV4.bau.form27_lwi4000 = lwi4000
                GlobalBufferV4.bau.form27_lwi8000 = lwi8000
                GlobalBufferV4.bau.form27_lwa500 = lwa500
                GlobalBufferV4.bau.form27_lwa1000 = lwa1000
                GlobalBufferV4.bau.form27_lwa2000 = lwa2000
                GlobalBufferV4.bau.form27_lwa4000 = lwa4000
                GlobalBufferV4.bau.form27_lwa8000 = lwa8000
                GlobalBufferV4.bau.form27_lwaa500 = lwaa500
                GlobalBufferV4.bau.form27_lwaa1000 = lwaa1000
                GlobalBufferV4.bau.form27_lwaa2000 = lwaa2000
                GlobalBufferV4.bau.form27_lwaa4000 = lwaa4000
                GlobalBufferV4.bau.form27_lwaa8000 = lwaa8000
                GlobalBufferV4.bau.form27_lp30 = lp30
                GlobalBufferV4.bau.form27_lp1 = lp1
                GlobalBufferV4.bau.form27_lp30At = lp30At
                GlobalBufferV4.bau.form27_lp1At = lp1At
                GlobalBufferV4.bau.form27_pwl = pwl
                GlobalBufferV4.bau.form27_pslr = pslr
                GlobalBufferV4.bau.form27_druckverl_eintritt_b = druckverlEintrittB
                GlobalBufferV4.bau.form27_druckverl_eintritt_p = druckverlEintrittP
                GlobalBufferV4.bau.form27_teintritt_sattdampf = tEintrittSattdampf
                GlobalBufferV4.bau.form27_zeta_eintritt = zetaEintritt
                GlobalBufferV4.bau.form27_zeta_austritt = zetaAustritt
                GlobalBufferV4.bau.form27_ta = ta
                GlobalBufferV4.bau.form27_formel = formel
                GlobalBufferV4.bau.form27_HubblockInMM = hubInMM
                GlobalBufferV4.bau.form27_f01 = f01
                GlobalBufferV4.bau.form27_f02 = f02
                GlobalBufferV4.bau.form27_f03 = f03
                GlobalBufferV4.bau.form27_f04 = f04
                GlobalBufferV4.bau.form27_f05 = f05
                GlobalBufferV4.bau.form27_f06 = f06
                GlobalBufferV4.bau.form27_f07 = f07
                GlobalBufferV4.bau.form27_f08 = f08
                GlobalBufferV4.bau.form27_f09 = f09
                GlobalBufferV4.bau.form27_f10 = f10
                GlobalBufferV4.bau.form27_f11 = f11
                GlobalBufferV4.bau.form27_f12 = f12
                GlobalBufferV4.bau.form27_f13 = f13
                GlobalBufferV4.bau.form27_f14 = f14
                GlobalBufferV4.bau.form27_f15 = f15
                GlobalBufferV4.bau.form27_f16 = f16
                GlobalBufferV4.bau.form27_f17 = f17
                GlobalBufferV4.bau.form27_f18 = f18
                GlobalBufferV4.bau.form27_f19 = f19
                GlobalBufferV4.bau.form27_f20 = f20
                GlobalBufferV4.bau.form27_f650_bereich = f650Bereich
                GlobalBufferV4.bau.form27_f650_formel89 = f650Formel89
                GlobalBufferV4.bau.Geometrie_dn_eintritt_m = drohrEintritt
                GlobalBufferV4.bau.Geometrie_dn_austritt_m = drohrAustritt
                GlobalBufferV4.bau.Geometrie_v_masse_kg = vMasseKg
                GlobalBufferV4.bau.Geometrie_v_H = vH
                GlobalBufferV4.bau.Geometrie_v_kh = vKh
                GlobalBufferV4.bau.Geometrie_v_x = vX
                GlobalBufferV4.bau.Geometrie_v_PN = vPN
                GlobalBufferV4.bau.Geometrie_v_0 = v0
                GlobalBufferV4.bau.Geometrie_v_1 = v1
                GlobalBufferV4.bau.Geometrie_v_2 = v2
                GlobalBufferV4.bau.Geometrie_v_3 = v3
                GlobalBufferV4.bau.Geometrie_v_4 = v4
                GlobalBufferV4.bau.Geometrie_v_5 = v5
                GlobalBufferV4.bau.Geometrie_v_6 = v6
                GlobalBufferV4.bau.Geometrie_v_bild = vBild
                ' Set only after the whole copy-back, so -1 means the buffer holds this run's
                ' results.
                GlobalBufferV4.bau.form1_iHubblock_OK = -1
                ' Called after the buffer is filled, so anything it reads from GlobalBufferV4.bau
                ' is already from this run.
                VSE_Zubehoer150()
                If GlobalBufferV4.bau.form2_HubblockAktiviert = -1 Then
                    ' Result text in RTB1: quantity and valve description, then the minimum and
                    ' maximum lift. Each lift is formatted with UnitAufbereiten(21, 2, …) into
                    ' UNITra and written behind an INFO.BMP image. Last comes the result message,
                    ' where "#" and the flow with its unit text are passed to
                    ' UTILITYStringReplace, behind OK.BMP.
                    ausgabeText = GlobalBufferV4.bau.form1_VentilMenge & " " & [Global].MDIALOG(27, 13) & " " & GlobalBufferV4.bau.form1_VentilBezEndauslegung
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Font("Arial", 10.0F)
                    RTB1.SelectedText = ausgabeText & vbCr & vbCr
                    ausgabeText = [Global].MDIALOG(27, 22)
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, GlobalBufferV4.bau.form27_HubblockInMM_Min, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    Utility.UTILITYStringReplace("#", Einheiten.UNITra, ausgabeText)
                    Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Font("Courier New", 8.0F)
                    RTB1.SelectedText = ausgabeText & vbCr
                    ausgabeText = [Global].MDIALOG(27, 23)
                    Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, GlobalBufferV4.bau.form27_HubblockInMM_Max, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                    Utility.UTILITYStringReplace("#", Einheiten.UNITra, ausgabeText)
                    Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "INFO.BMP")
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Font("Courier New", 8.0F)
                    RTB1.SelectedText = ausgabeText & vbCr & vbCr
                    ausgabeText = dialogText
                    Utility.UTILITYStringReplace("#", Einheiten.UNITra1 & " " & Einheiten.UNITText1, ausgabeText)
                    Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "OK.BMP")
                    RTB1.SelectionColor = Color.Black
                    RTB1.SelectionFont = New Font("Courier New", 10.0F)
                    RTB1.SelectedText = ausgabeText & vbCr & vbCr
                End If
                ' MDEF marks "no 30 percent limit". Only rule sets 4, 5 and 7 get one, computed as
                ' Max / 100 * 30; for example, a maximum of 12 mm gives 12 / 100 * 30 = 3.6 mm.
                GlobalBufferV4.bau.form27_Hubblock30ProzentinMM = MDEF
                If GlobalBufferV4.bau.form2_iregelwerk = 4 Or GlobalBufferV4.bau.form2_iregelwerk = 5 Or GlobalBufferV4.bau.form2_iregelwerk = 7 Then GlobalBufferV4.bau.form27_Hubblock30ProzentinMM = GlobalBufferV4.bau.form27_HubblockInMM_Max / 100.0F * 30.0F
                If GlobalBufferV4.bau.form2_HubblockAktiviert = -1 Then
                    If GlobalBufferV4.bau.form27_Hubblock30ProzentinMM <> MDEF Then
                        ' The comparison is strict. With a 3.6 mm limit, an entered 3.0 mm
                        ' triggers the note, while 3.6 mm or 4.0 mm do not.
                        If GlobalBufferV4.bau.form27_HubblockInMM < GlobalBufferV4.bau.form27_Hubblock30ProzentinMM Then
                            ' The trace records the minimum, maximum, entered and 30 percent lift
                            ' values so the decision can be checked afterwards.
                            Utility.UTILITYDebugAusgabe(traceListener, "/////////////////////////////////////////////", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(traceListener, "Siehe AD 2000-Merkblatt A 2 , Ausg.07.2012 , Seite 12  Pos 10.3", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(traceListener, "Hubblockierung sollte nach Regelwerk nicht kleiner als 30% der maximal einstellbaren Hubblockierung sein", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(traceListener, "Min. einstellbare Hubblockkierung           [mm       ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form27_HubblockInMM_Min, 20) & " |", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(traceListener, "Max. einstellbare Hubblockierung (Ventilhub)[mm       ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form27_HubblockInMM_Max, 20) & " |", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(traceListener, "Eingegeben Hubblockkierung                  [mm       ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form27_HubblockInMM, 20) & " |", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(traceListener, "30% der maximal einstellbaren Hubblockierung [mm       ] : " & Utility.UTILITYMyFormat(GlobalBufferV4.bau.form27_Hubblock30ProzentinMM, 20) & " |", 0, 0, 0)
                            Utility.UTILITYDebugAusgabe(traceListener, "/////////////////////////////////////////////", 0, 0, 0)
                            ' Two blue lines follow, each behind LEER.BMP: MDIALOG(27, 30), then
                            ' MDIALOG(27, 31) with "#" and the formatted 30 percent value passed
                            ' to UTILITYStringReplace.
                            ausgabeText = [Global].MDIALOG(27, 30)
                            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                            RTB1.SelectionColor = Color.Blue
                            RTB1.SelectionFont = New Font("Arial", 8.0F)
                            RTB1.SelectedText = ausgabeText & vbCr
                            ausgabeText = [Global].MDIALOG(27, 31)
                            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(21, 2, GlobalBufferV4.bau.form27_Hubblock30ProzentinMM, Utility.Utility_sdecimal, Einheiten.UNITra, 0)
                            Utility.UTILITYStringReplace("#", Einheiten.UNITra, ausgabeText)
                            Utility.UTILITYBitmapEinfuegen(RTB1, Utility.Utility_Lokal_Babsy32TempDir & "LEER.BMP")
                            RTB1.SelectionColor = Color.Blue
                            RTB1.SelectionFont = New Font("Arial", 8.0F)
                            RTB1.SelectedText = ausgabeText & vbCr
                            ' form1_Bemerkung8 is first rebuilt from its Unicode field. The
                            ' message box MDIALOG(27, 29) appears only when that text is not
                            ' blank, and its answer is stored in Utility_Antwort.
                            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.form1_Bemerkung8_Unicode, GlobalBufferV4.bau.form1_Bemerkung8)
                            ausgabeText = GlobalBufferV4.bau.form1_Bemerkung8
                            If Trim(ausgabeText) <> "" Then
                                Utility.Utility_Titel = Utility.UDIALOG(0, 1)
                                Utility.Utility_Meldung = [Global].MDIALOG(27, 29)
                                Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
                            End If
                        End If
                    End If
                End If
                ' RTB1 is locked only here, after all text for a used result has been written.
                RTB1.ReadOnly = True
            End If
        End If
        Finally
        ' The Finally block also runs when an exception leaves the Try block, so the listener is
        ' always detached from Debug.Listeners.
        Utility.Utility_ErrPos = "99:VSE_Berechnen3QausHub"
        ' Errors here are swallowed, including the NullReferenceException raised when the log
        ' could not be opened and traceListener is Nothing.
        Try
            traceListener.Flush()
            Debug.Listeners.Remove(traceListener)
            traceListener.Close()
        Catch ex As Exception
        End Try
        End Try
        ' These steps follow the outer Try and run only when no exception leaves it. In that case
        ' the log file is deleted while Utility_DebugLog is 0 and the file is found, and the
        ' cursor saved at the start is restored.
        If Utility.Utility_DebugLog = 0 Then
            If Utility.UTILITYFindeDatei(logDatei, "") Then Kill(logDatei)
        End If
        Cursor.Current = altCursor
    End Sub
End Class
