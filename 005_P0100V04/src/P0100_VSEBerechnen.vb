' Runs one valve calculation. It turns integer selectors into the fixed-width text codes the
' worker routines receive, then picks a path by was: VSE_P1 for was = 1, VSE_P2 for was = 2 to 6.
' For was = 3 and 5 it first checks sortiment and a flag on bau, then replaces several ByVal
' medium inputs with fixed values. After a successful VSE_P2 run the ByRef results are rescaled in
' place, and FormelBelegen splits the formula code into f01 to f20. Module-level state is touched
' on the way: the progress bars are zeroed, Utility_ErrPos is set, and Utility_DebugLog is saved
' at entry and restored at lba999, which every path reaches.
Partial Module P0100_VSEBerechnen

    ''' <summary>
    ''' Returns 1 only when VSE_P1 or VSE_P2 reports fehler &gt; 0; otherwise it returns 0. That
    ''' includes the refused was = 3/5 cases and any was outside 1 to 6, which runs no calculation.
    ''' Info needs at least three elements, since Info(2) is always written. Results come back
    ''' through the ByRef parameters; an omitted optional starts at 3.0e+33 or an empty string.
    ''' </summary>
    Public Function VSEBerechnen(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                 ByVal Info() As String,
                                 ByVal was As Integer,
                                 ByVal aktion As Integer,
                                 ByVal ZetaAktiviert As Integer,
                                 ByVal SchallAktiviert As Integer,
                                 ByVal schallnorm As Integer,
                                 ByVal schallnorm1 As Integer,
                                 ByVal schallnorm2 As Integer,
                                 ByVal schallnorm3 As Integer,
                                 ByVal sortiment As Single,
                                 ByVal iregelwerk As Integer,
                                 ByVal medium_art As Single,
                                 ByVal HubblockGewaehlt As Integer,
                                 ByVal qmerfblock As Single,
                                 ByVal qverfblock As Single,
                                 ByRef HubblockInMM As Single,
                                 ByVal ivisko_einheit As Integer,
                                 ByVal te_design As Single,
                                 ByVal ta_design As Single,
                                 ByVal pe_design As Single,
                                 ByVal pa_design As Single,
                                 ByVal pansprech As Single,
                                 ByVal pberechnen As Single,
                                 ByVal peigengegendruck As Single,
                                 ByVal pgegen_kon As Single,
                                 ByVal pgegen_var As Single,
                                 ByVal pv As Single,
                                 ByVal te As Single,
                                 ByVal qmerf As Single,
                                 ByVal qverf As Single,
                                 ByVal bez_rho_gas As Single,
                                 ByVal molmasse As Single,
                                 ByVal MolaresNormvolumen As Single,
                                 ByVal scfm_faktor As Single,
                                 ByVal ncmh_faktor As Single,
                                 ByVal rho_fluess As Single,
                                 ByVal bez_rho_fluess As Single,
                                 ByVal visko As Single,
                                 ByVal RealGasFaktor As Single,
                                 ByVal sex As Single,
                                 ByVal overpressure As Single,
                                 ByVal overpressurebar As Single,
                                 ByVal drohr_e As Single,
                                 ByVal lrohr_e As Single,
                                 ByVal drohr_a As Single,
                                 ByVal lrohr_a As Single,
                                 ByVal stutzen_e As Single,
                                 ByVal kruemmer45_e As Single,
                                 ByVal kruemmer90_e As Single,
                                 ByVal hosen_e As Single,
                                 ByVal abzweig90_e As Single,
                                 ByVal zeta_einbauten_e As Single,
                                 ByVal kruemmer45_a As Single,
                                 ByVal kruemmer90_a As Single,
                                 ByVal hosen_a As Single,
                                 ByVal abzweig90_a As Single,
                                 ByVal zeta_einbauten_a As Single,
                                 ByVal rechen_art_ad As Single,
                                 ByVal rechen_art_ad_was As Single,
                                 ByVal anzahl_ventile As Single,
                                 ByVal ventiltyp As String,
                                 ByVal ds As String,
                                 ByVal skb As String,
                                 ByVal iwahl As Integer,
                                 ByVal ifeld As Integer,
                                 ByRef Hubblockfehler As Integer,
                                 ByRef peigengegendruck_status As Integer,
                                 ByRef a0api_zoll As Single,
                                 ByRef a0ist_zoll As Single,
                                 Optional ByRef qmrech As Single = 3.0e+33,
                                 Optional ByRef qvrech As Single = 3.0e+33,
                                 Optional ByRef a0 As Single = 3.0e+33,
                                 Optional ByRef a0_erf As Single = 3.0e+33,
                                 Optional ByRef dn_e As Single = 3.0e+33,
                                 Optional ByRef dn_a As Single = 3.0e+33,
                                 Optional ByRef alpharech As Single = 3.0e+33,
                                 Optional ByRef qmwirk As Single = 3.0e+33,
                                 Optional ByRef qvwirk As Single = 3.0e+33,
                                 Optional ByRef alphawirk As Single = 3.0e+33,
                                 Optional ByRef pewirk As Single = 3.0e+33,
                                 Optional ByRef zeta_e_max As Single = 3.0e+33,
                                 Optional ByRef le_de_max As Single = 3.0e+33,
                                 Optional ByRef le_max As Single = 3.0e+33,
                                 Optional ByRef pawirk As Single = 3.0e+33,
                                 Optional ByRef fe As Single = 3.0e+33,
                                 Optional ByRef fa As Single = 3.0e+33,
                                 Optional ByRef lwaa As Single = 3.0e+33,
                                 Optional ByRef lpaa As Single = 3.0e+33,
                                 Optional ByRef lwi As Single = 3.0e+33,
                                 Optional ByRef lwi500 As Single = 3.0e+33,
                                 Optional ByRef lwi1000 As Single = 3.0e+33,
                                 Optional ByRef lwi2000 As Single = 3.0e+33,
                                 Optional ByRef lwi4000 As Single = 3.0e+33,
                                 Optional ByRef lwi8000 As Single = 3.0e+33,
                                 Optional ByRef lwa500 As Single = 3.0e+33,
                                 Optional ByRef lwa1000 As Single = 3.0e+33,
                                 Optional ByRef lwa2000 As Single = 3.0e+33,
                                 Optional ByRef lwa4000 As Single = 3.0e+33,
                                 Optional ByRef lwa8000 As Single = 3.0e+33,
                                 Optional ByRef lwaa500 As Single = 3.0e+33,
                                 Optional ByRef lwaa1000 As Single = 3.0e+33,
                                 Optional ByRef lwaa2000 As Single = 3.0e+33,
                                 Optional ByRef lwaa4000 As Single = 3.0e+33,
                                 Optional ByRef lwaa8000 As Single = 3.0e+33,
                                 Optional ByRef lp30 As Single = 3.0e+33,
                                 Optional ByRef lp1 As Single = 3.0e+33,
                                 Optional ByRef pwl As Single = 3.0e+33,
                                 Optional ByRef pslr As Single = 3.0e+33,
                                 Optional ByRef pv_e As Single = 3.0e+33,
                                 Optional ByRef pv_e_prozent As Single = 3.0e+33,
                                 Optional ByRef te_sattdampf As Single = 3.0e+33,
                                 Optional ByRef zeta_e As Single = 3.0e+33,
                                 Optional ByRef zeta_a As Single = 3.0e+33,
                                 Optional ByRef ta As Single = 3.0e+33,
                                 Optional ByRef formel As Single = 3.0e+33,
                                 Optional ByRef pa_berechnet As Single = 3.0e+33,
                                 Optional ByRef te_berechnet As Single = 3.0e+33,
                                 Optional ByRef pfabanormal As Single = 3.0e+33,
                                 Optional ByRef pfabaverstaerkt As Single = 3.0e+33,
                                 Optional ByRef masse As Single = 3.0e+33,
                                 Optional ByRef baumass_H As Single = 3.0e+33,
                                 Optional ByRef baumass_kH As Single = 3.0e+33,
                                 Optional ByRef baumass_x As Single = 3.0e+33,
                                 Optional ByRef baumass_PN As Single = 3.0e+33,
                                 Optional ByRef baumass_0 As Single = 3.0e+33,
                                 Optional ByRef baumass_1 As Single = 3.0e+33,
                                 Optional ByRef baumass_2 As Single = 3.0e+33,
                                 Optional ByRef baumass_3 As Single = 3.0e+33,
                                 Optional ByRef baumass_4 As Single = 3.0e+33,
                                 Optional ByRef baumass_5 As Single = 3.0e+33,
                                 Optional ByRef baumass_6 As Single = 3.0e+33,
                                 Optional ByRef bild As String = "",
                                 Optional ByRef f01 As Single = 3.0e+33,
                                 Optional ByRef f02 As Single = 3.0e+33,
                                 Optional ByRef f03 As Single = 3.0e+33,
                                 Optional ByRef f04 As Single = 3.0e+33,
                                 Optional ByRef f05 As Single = 3.0e+33,
                                 Optional ByRef f06 As Single = 3.0e+33,
                                 Optional ByRef f07 As Single = 3.0e+33,
                                 Optional ByRef f08 As Single = 3.0e+33,
                                 Optional ByRef f09 As Single = 3.0e+33,
                                 Optional ByRef f10 As Single = 3.0e+33,
                                 Optional ByRef f11 As Single = 3.0e+33,
                                 Optional ByRef f12 As Single = 3.0e+33,
                                 Optional ByRef f13 As Single = 3.0e+33,
                                 Optional ByRef f14 As Single = 3.0e+33,
                                 Optional ByRef f15 As Single = 3.0e+33,
                                 Optional ByRef f16 As Single = 3.0e+33,
                                 Optional ByRef f17 As Single = 3.0e+33,
                                 Optional ByRef f18 As Single = 3.0e+33,
                                 Optional ByRef f19 As Single = 3.0e+33,
                                 Optional ByRef f20 As Single = 3.0e+33,
                                 Optional ByRef f650_bereichX As String = "",
                                 Optional ByRef f650_formel89X As String = "",
                                 Optional ByRef VentilDurchFlaechenvergleich As Integer = 0,
                                 Optional ByRef lp30At As Single = 3.0e+33,
                                 Optional ByRef lp1At As Single = 3.0e+33) As Integer

        ' Takes the required area from VSE_P2. The caller's a0_erf is set from it only after
        ' rescaling, so a failed run leaves a0_erf as the caller passed it.
        Dim a0_erf_intern As Single
        ' Error count filled by VSE_P1 or VSE_P2; any value above 0 makes the function return 1.
        Dim fehler As Integer
        Dim PhysikEinheit As String = ""

        ' Factor handed to both workers. It is 1.0 by default and raised to 2 only in the
        ' nameplate modes was = 3 and 5.
        Dim zetak As Single
        Dim zeta_debug As Single
        Dim zeta_springdrucken_e As Single
        Dim zeta_springdrucken_a As Single

        ' Rule-set name and fire case as padded text. They stay empty for iregelwerk = 8 or any
        ' unlisted value and are passed to the workers that way.
        Dim iregelwerkart As String = ""
        Dim iregelwerkfirevent As String = ""

        Dim psize As String = ""

        ' Set to 1 for was = 4 and to 2 for was = 5 or 6, otherwise 0. It is nonzero only when
        ' HubblockGewaehlt is -1, and only VSE_P2 receives it.
        Dim KopierSollHubblockBerechnen As Integer

        '========================================
        'Debug.listener Start
        '========================================
        Dim Debug_Listener As String = ""

        ' Reads the DebugLogTemporaerVSE setting into Debug_Listener; the text "1" changes the log
        ' level for the length of this call.
        UTILITYLeseVBREG("", "ENTWICKLUNG", "DebugLogTemporaerVSE", "", Debug_Listener)

        ' Utility_DebugLogSave keeps the caller's log level so lba999 can put it back. Both are
        ' shared variables, so an exit that bypasses lba999 would leave the level changed for
        ' later code.
        Utility_DebugLogSave = Utility_DebugLog
        ' Trim makes " 1 " count as "1"; any other value leaves Utility_DebugLog as it was.
        If Trim(Debug_Listener) = "1" Then
            Utility_DebugLog = 0
        End If
        '========================================

        Utility.Utility_ErrPos = "01:VSEBerechnen"
        ' Start stamp, matched by the end stamp at lba999, so each call is bracketed in the log.
        UTILITYDebugAusgabe(TW, "Start VSEBerechnen:" & Now(), 0, 0, 0)
        '********************************************************************************
        'mit Rohrleitung siehe VSP
        '********************************************************************************
        'Neu ab V2.1.5S
        Try
            ' The five progress bars are zeroed inside a Try with an empty Catch, so a failure on
            ' any bar is ignored and the later steps still run. The function value is 0 either
            ' way, because VB initialises an Integer function result to 0.
            pbar1.Value = 0
            pbar2.Value = 0
            pbar3.Value = 0
            pbar4.Value = 0
            pbar5.Value = 0
            VSEBerechnen = 0
        Catch
        End Try
        fehler = 0
        PhysikEinheit = ""
        ' Default factor for was 1, 2, 4 and 6; only the nameplate block below changes it.
        zetak = 1.0
        ' Cleared up front so the caller never gets back its own incoming flag; within this
        ' function only VSE_P2 receives it afterwards.
        VentilDurchFlaechenvergleich = 0
        '************************************************************************************
        'HubblockGewaehlt: was=4 und was=5 DAMPF, hier ist das zweite Sicherheitsventil
        'mit-einbezogen: GESAMTHUBBLOCK = HubblockGewaehlt + 1
        KopierSollHubblockBerechnen = 0
        ' Example: HubblockGewaehlt = -1 with was = 5 gives 2, while HubblockGewaehlt = 0 with was
        ' = 5 leaves 0.
        If HubblockGewaehlt = -1 Then
            '4 : endauslegung, hubbblockierung
            '5 : typschild, hubblockierung, eingabe hub, lesen massestrom
            '6 : typschild, hubblockierung, eingabe massestrom, lesen hub
            If was = 4 Then
                KopierSollHubblockBerechnen = 1
            ElseIf was = 5 Then
                KopierSollHubblockBerechnen = 2
            ElseIf was = 6 Then
                KopierSollHubblockBerechnen = 2
            End If
        End If
        '========================================================

        If ZetaAktiviert = -1 Then  'DebugModus mit Zeta-Werten
            ' With ZetaAktiviert = -1 the inlet and outlet pipe diameters go to the workers as
            ' zeta_springdrucken_e/_a, and zeta_debug is 1. Otherwise all three are 0.
            zeta_debug = 1.0
            zeta_springdrucken_e = drohr_e
            zeta_springdrucken_a = drohr_a
        Else
            zeta_debug = 0.0
            zeta_springdrucken_e = 0.0
            zeta_springdrucken_a = 0.0
        End If

        '***********************************
        'Regelwerk
        If iregelwerk = 1 Then   '1 : API 520
            ' Trailing blanks pad every rule-set name to nine characters and every fire code to
            ' six, and the workers receive these exact strings.
            iregelwerkart = "API 520  "
            iregelwerkfirevent = "NOFIRE"
        ElseIf iregelwerk = 2 Then
            iregelwerkart = "API 520  "
            ' Only iregelwerk = 2 selects the fire case.
            iregelwerkfirevent = "FIRE  "
        ElseIf iregelwerk = 3 Then   '3 : ASME VIII
            iregelwerkart = "ASME VIII"
            iregelwerkfirevent = "NOFIRE"
        ElseIf iregelwerk = 4 Then   '4 : AD Merkblatt A2
            iregelwerkart = "AD A2    "
            iregelwerkfirevent = "NOFIRE"
        ElseIf iregelwerk = 5 Then   '5 : TRD Merkblatt 421
            iregelwerkart = "TRD 421  "
            iregelwerkfirevent = "NOFIRE"
        ElseIf iregelwerk = 6 Then   '6 : Britisch 6759
            iregelwerkart = "BS 6759  "
            iregelwerkfirevent = "NOFIRE"
        ElseIf iregelwerk = 7 Then   '7 : CEN EN ISO 4126-1
            iregelwerkart = "EN 4126  "
            iregelwerkfirevent = "NOFIRE"
        ElseIf iregelwerk = 8 Then   ' 8: China
        End If

        '**************************************************
        'Visko
        If medium_art = 4 Then '4 : Flüssigkeit
            ' Viscosity units are coded only for medium_art = 4. For any other medium, or an
            ' ivisko_einheit outside 1 to 6, PhysikEinheit stays empty.
            If ivisko_einheit = 1 Then
                PhysikEinheit = "M2/S "
            End If   '1 : m2/s
            If ivisko_einheit = 2 Then
                PhysikEinheit = "MM2/S"
            End If   '2 : mm2/s
            If ivisko_einheit = 3 Then
                PhysikEinheit = "CST  "
            End If   '3 : cSt
            If ivisko_einheit = 4 Then
                PhysikEinheit = "NS/M2"
            End If   '4 : Pa*s
            If ivisko_einheit = 5 Then
                PhysikEinheit = "CP   "
            End If   '5 : cp
            ' Codes 5 and 6 both map to the same text, so the workers cannot tell them apart.
            If ivisko_einheit = 6 Then
                PhysikEinheit = "CP   "
            End If   '6 : cp
        End If

        '***********************************************************************************
        'Sortiment kann bei was = 3 und was = 5 nur 1 und 2 sein. denn
        ' nur 1,2 hat Info Gasnorm, ASME, welches in w137b1 angezeigt wird
        ' 3,4,5,6 hat Info Gasnorm, ASME, welches NICHT in w137b1 angezeigt wird

        If was = 3 Or was = 5 Then
            ' Example: was = 3 with sortiment = 4 writes the notice and jumps to lba999 without
            ' calculating. The function still returns 0, not 1.
            If sortiment <> 1 And sortiment <> 2 Then
                UTILITYDebugAusgabe(TW, "******************************************************************", 1, 1, 0)
                UTILITYDebugAusgabe(TW, "INFO : Nur bei Sortiment 1 und 2 vorgesehen", 1, 1, 0)
                UTILITYDebugAusgabe(TW, "1 = National Board Zertifikat | ANSI-Anschluß | API 526 vom 02.1984", 1, 1, 0)
                UTILITYDebugAusgabe(TW, "2 = National Board Zertifikat | ANSI-Anschluß | API 526 vom 04.2009", 1, 1, 0)
                UTILITYDebugAusgabe(TW, "******************************************************************", 1, 1, 0)

                GoTo lba999
            End If
        End If

        If was = 3 Or was = 5 Then
            ' This flag blocks both nameplate modes. It is tested after the sortiment check, so an
            ' unsupported sortiment is reported first.
            If bau.form2_Ueberkritisch_Dampf_ASME = 1 Then
                UTILITYDebugAusgabe(TW, "UEBERKRITISCHER DAMPFZUSTAND , Diese Berechnung wird nicht durchgefuehrt", 0, 0, 0)
                GoTo lba999
            Else
                ' Typenschild, Parameter entnehmen aus Bestellformular
                zetak = 2
                ' The nameplate modes force ASME VIII without fire case, whatever iregelwerk chose
                ' above.
                iregelwerkart = "ASME VIII"
                iregelwerkfirevent = "NOFIRE"
                ' overpressure and the medium values below are ByVal. The fixed values therefore
                ' reach only VSE_P2 through this call, and the caller's variables keep their own
                ' values.
                overpressure = 10
                ' A medium_art outside 1 to 6 matches no branch, so only zetak, the rule set and
                ' overpressure are overridden.
                If medium_art = 1 Then  ' Medium Gas
                    medium_art = medium_art
                    ' Gas gets fixed te, molmasse, sex and RealGasFaktor, while qmerf and qverf
                    ' are passed on as 0.
                    te = 15.556
                    qmerf = 0
                    qverf = 0
                    molmasse = 28.96
                    bez_rho_gas = 0
                    sex = 1.4
                    RealGasFaktor = 1
                    rho_fluess = 0
                    bez_rho_fluess = 0
                    visko = 0
                    PhysikEinheit = ""

                ElseIf medium_art = 2 Then   ' Medium Dampf nach ASME sieht anders aus
                    medium_art = medium_art
                    ' Steam passes every medium property to VSE_P2 as 0.
                    te = 0
                    qmerf = 0
                    qverf = 0
                    molmasse = 0
                    bez_rho_gas = 0
                    sex = 0
                    RealGasFaktor = 0
                    rho_fluess = 0
                    bez_rho_fluess = 0
                    visko = 0
                    PhysikEinheit = ""

                ElseIf medium_art = 3 Then   ' Heißdampf nach ASME sieht anders aus
                    ' medium_art 3 is rewritten to 2, so VSE_P2 handles it exactly like medium 2,
                    ' with the same zeroed properties.
                    medium_art = 2
                    te = 0
                    qmerf = 0
                    qverf = 0
                    molmasse = 0
                    bez_rho_gas = 0
                    sex = 0
                    RealGasFaktor = 0
                    rho_fluess = 0
                    bez_rho_fluess = 0
                    visko = 0
                    PhysikEinheit = ""

                ElseIf medium_art = 4 Or medium_art = 5 Or medium_art = 6 Then  'Medium Fluessigkeit, realgas, mehrphasig
                    medium_art = medium_art
                    ' Liquid, real gas and multiphase share one set: fixed te and rho_fluess =
                    ' 1000, with the incoming visko and PhysikEinheit kept. For medium 5 or 6
                    ' PhysikEinheit is empty, because the viscosity block fills it only for medium
                    ' 4.
                    te = 21.111
                    qmerf = 0
                    qverf = 0
                    molmasse = 0
                    bez_rho_gas = 0
                    sex = 0
                    RealGasFaktor = 0
                    rho_fluess = 1000
                    bez_rho_fluess = 0
                    visko = visko
                    PhysikEinheit = PhysikEinheit
                End If
            End If
        End If

        'nur bei regelwerk AD output muss auf "nofire" stehen
        'bei was = 1 felder vorbesetzen
        'Info[2] = was wird durchgeführt
        '===========================================================================================
        Info(2) = "was = 1ter Durchlauf VSEBerechnen"
        ' The first-pass text in Info(2) stays only for was = 1 or a was outside 1 to 6; the lines
        ' after this block replace it for was 2 to 6.
        If was = 1 Then
            fehler = 0
            ' The first pass gets the design values te_design to pa_design and the pipe and
            ' fitting data, but no valve, stroke or result parameters. The caller's
            ' peigengegendruck_status, a0api_zoll and a0ist_zoll are handed straight through.
            Call VSE_P1(TW, Info, fehler,
                        sortiment, iregelwerkart, zetak, iregelwerkfirevent, psize,
                        medium_art,
                        te_design, ta_design, pe_design, pa_design, pansprech, pberechnen,
                        peigengegendruck, pgegen_kon, pgegen_var, te, qmerf, qverf,
                        molmasse, MolaresNormvolumen, bez_rho_gas, sex, RealGasFaktor,
                        rho_fluess, bez_rho_fluess, visko, PhysikEinheit,
                        zeta_debug, zeta_springdrucken_e, zeta_springdrucken_a,
                        drohr_e, lrohr_e,
                        stutzen_e, kruemmer45_e, kruemmer90_e, hosen_e, abzweig90_e, zeta_einbauten_e,
                        drohr_a, lrohr_a,
                        kruemmer45_a, kruemmer90_a, hosen_a, abzweig90_a, zeta_einbauten_a,
                        pv, overpressure, overpressurebar, rechen_art_ad, rechen_art_ad_was, peigengegendruck_status, a0api_zoll, a0ist_zoll)
            ' On failure the jump skips the was 2 to 6 block. Without an error, was = 1 passes
            ' that block unchanged because it does not match.
            If fehler > 0 Then
                VSEBerechnen = 1
                GoTo lba999
            End If
        End If


        If was = 2 Then Info(2) = "was = 2 normale endauslegung"
        If was = 3 Then Info(2) = "was = 3 typenschild"
        If was = 4 Then Info(2) = "was = 4 endauslegung mit hubblockierung"
        If was = 5 Then Info(2) = "was = 5 typenschild  mit hubblockierung , rueckgabe hub"
        If was = 6 Then Info(2) = "was = 6 typenschild  mit hubblockierung , eingabe hub, rueckgabe massenstroeme"

        ' was itself is not passed to VSE_P2. The modes differ there only through
        ' KopierSollHubblockBerechnen and the values overridden for was 3 and 5.
        If was = 2 Or was = 3 Or was = 4 Or was = 5 Or was = 6 Then
            fehler = 0
            ' Hubblockfehler is reset only here, so for was = 1 or an unknown was the caller's
            ' value is left untouched.
            Hubblockfehler = 0

            '=======================================
            Call VSE_P2(TW, Info, fehler, Hubblockfehler,
                        anzahl_ventile, ventiltyp, ds, skb, iwahl, ifeld,
                        KopierSollHubblockBerechnen, qmerfblock, qverfblock, HubblockInMM,
                        medium_art,
                        sortiment, iregelwerkart, zetak, rechen_art_ad, rechen_art_ad_was,
                        pansprech, pberechnen, peigengegendruck, pgegen_kon, pgegen_var, te,
                        qmerf, qverf,
                        molmasse, MolaresNormvolumen, sex, RealGasFaktor, bez_rho_gas, bez_rho_fluess,
                        rho_fluess, visko, PhysikEinheit,
                        zeta_debug, zeta_springdrucken_e, zeta_springdrucken_a,
                        drohr_e, lrohr_e,
                        stutzen_e, kruemmer45_e, kruemmer90_e, hosen_e, abzweig90_e, zeta_einbauten_e,
                        drohr_a, lrohr_a,
                        kruemmer45_a, kruemmer90_a, hosen_a, abzweig90_a, zeta_einbauten_a,
                        overpressure, overpressurebar,
                        pv, qmrech, qvrech, a0, a0_erf_intern, dn_e, dn_a, alpharech, qmwirk, qvwirk, alphawirk,
                        pewirk, zeta_e_max, le_de_max, le_max, pawirk, fe, fa,
                        lwaa, lpaa, lwi, lwi500, lwi1000, lwi2000, lwi4000, lwi8000,
                        lwa500, lwa1000, lwa2000, lwa4000, lwa8000,
                        lwaa500, lwaa1000, lwaa2000, lwaa4000, lwaa8000,
                        lp30, lp1, pwl, pslr, pv_e, pv_e_prozent, te_sattdampf,
                        zeta_e, zeta_a, ta, formel, pfabanormal, pfabaverstaerkt,
                        masse, baumass_H, baumass_kH, baumass_x, baumass_PN, baumass_0, baumass_1, baumass_2,
                        baumass_3, baumass_4, baumass_5, baumass_6, bild,
                        peigengegendruck_status, a0api_zoll, a0ist_zoll, VentilDurchFlaechenvergleich, lp30At, lp1At)

            ' On failure nothing is rescaled and FormelBelegen is not called. The ByRef outputs
            ' stay as VSE_P2 left them, and f01 to f20 keep their incoming values.
            If fehler > 0 Then
                VSEBerechnen = 1
            Else
                ' Each of the four pressure results is lowered by 1.0, e.g. pewirk 11.0 comes back
                ' as 10.0.
                pewirk = pewirk - 1.0
                pawirk = pawirk - 1.0
                pfabanormal = pfabanormal - 1.0
                pfabaverstaerkt = pfabaverstaerkt - 1.0

                ' 1000 ^ 2 is 1,000,000, so an a0 of 2,500,000 comes back as 2.5. a0_erf gets the
                ' same scaling from a0_erf_intern.
                a0 = (a0 / (1000 ^ 2))
                a0_erf = (a0_erf_intern / (1000 ^ 2))
                ' All four flow results are multiplied by 3600, e.g. qmrech 0.5 becomes 1800.
                qmrech = qmrech * 3600
                qvrech = qvrech * 3600
                qmwirk = qmwirk * 3600
                qvwirk = qvwirk * 3600
                ' fe and fa are divided by 1000, e.g. 2500 becomes 2.5.
                fe = (fe / 1000)
                fa = (fa / 1000)
                ' Subtracting 273.15, the Kelvin-to-Celsius offset, turns 373.15 into 100.
                ta = (ta - 273.15)
                ' FormelBelegen derives f01 to f20, the two f650 texts, pa_berechnet and
                ' te_berechnet from formel. It runs only after a VSE_P2 call without errors.
                Call FormelBelegen(TW, formel, f01, f02, f03, f04, f05, f06, f07, f08, f09, f10, f11, f12, f13, f14, f15, f16, f17, f18, f19, f20,
                                   f650_formel89X, f650_bereichX, pa_berechnet, te_berechnet)
            End If
        End If

' Common exit for every path, including the refused was = 3/5 cases and the error jump after
' VSE_P1. Any new early exit should jump here, so that the log level is restored.
lba999:
        Utility.Utility_ErrPos = "99:VSEBerechnen"
        UTILITYDebugAusgabe(TW, "Ende VSEBerechnen:" & Now(), 0, 0, 0)

        UTILITYDebugAusgabe(TW, " ", 0, 0, 0)
        ' Called with -1 as the last argument, unlike every other log call in this routine, as the
        ' final log step before Utility_DebugLog is restored.
        UTILITYDebugAusgabe(TW, "", 0, 0, -1)
        ' Restores the level saved at entry, undoing the temporary change made when
        ' DebugLogTemporaerVSE is "1".
        Utility_DebugLog = Utility_DebugLogSave

    End Function
End Module
