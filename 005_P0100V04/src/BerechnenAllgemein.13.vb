Option Strict Off
Option Explicit On

Imports System.Math

Partial Module BerechnenAllgemein

    ' --------------------------------------------- Formel 101


    ' --------------------------------------------- Formel 102

    ' --------------------------------------------- Formel 112
    ' Ventil-Sitz- und Kükenfläche

    ' den höheren Gesamtdruck p0 vor nicht drosselnden Einbauten ist z. B. PH, für den niedrigeren p2.

    ' --------------------------------------------- Formel 201

    ' --------------------------------------------- Formel 202

    ' --------------------------------------------- Formel 204

    ' --------------------------------------------- Formel 212

    ' --------------------------------------------- Formel 401

    ' --------------------------------------------- Formel 402

    ' --------------------------------------------- Formel 412

    ' -------------------------------------------- Formel 601
    ' ------------ Input Global

    ' ------------ Input Gas

    ' ------------ Input Fluess


    ' -------------------------------------------- Formel 602


    ' -------------------------------------------- Formel 612

    ' -------------------------------------------- Formel 650

    ' -------------------------------------------- Formel 651

    ' -------------------------------------------- Formel 652

    '####################################################################
    '####################################################################

    Public Sub FormelBelegen(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                             ByVal formel As Single,
                             ByRef f01 As Single, ByRef f02 As Single, ByRef f03 As Single, ByRef f04 As Single,
                             ByRef f05 As Single, ByRef f06 As Single, ByRef f07 As Single, ByRef f08 As Single,
                             ByRef f09 As Single, ByRef f10 As Single, ByRef f11 As Single, ByRef f12 As Single,
                             ByRef f13 As Single, ByRef f14 As Single, ByRef f15 As Single, ByRef f16 As Single,
                             ByRef f17 As Single, ByRef f18 As Single, ByRef f19 As Single, ByRef f20 As Single,
                             ByRef f650_formel89X As String,
                             ByRef f650_bereichX As String,
                             ByRef pa_berechnet As Single, ByRef te_berechnet As Single)


        ' Copies the module fields of the formula chosen by formel into the ByRef slots f01 to
        ' f20, pa_berechnet, te_berechnet and the two strings, and writes them to TW. formel is a
        ' Single compared with exact whole numbers, so any other value, including a fraction such
        ' as 101.5, matches no branch and the caller gets only the reset values below.
        ' Utility_ErrPos is set here and again at the end, so if it still reads "01:FormelBelegen"
        ' afterwards, the sub did not reach its last line.
        Utility_ErrPos = "01:FormelBelegen"
        ' Every output slot is reset to 3.0E+33 before any branch runs, because each formula fills
        ' only some slots. An unused slot therefore always holds 3.0E+33 and never a value left in
        ' the caller's variable from an earlier call. The number still fits a Single, whose limit
        ' is about 3.4E+38. Callers must read 3.0E+33 as "not set", not as a result.
        f01 = MDEF ' AP a      inch2
        f02 = MDEF ' AP W      [lbs/ft3] (K) Dichte Fluss-Fest- , Gasströmung Dampf-Festwert
        f03 = MDEF ' AP c      [ft3/s]  für Diagramm (K)
        f04 = MDEF ' W kd              (K)
        f05 = MDEF ' AP p1s            (K)
        f06 = MDEF ' AP kb             (K) Gasströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei KP-Verhältnis
        f07 = MDEF ' W ksc      ORG    (K)
        f08 = MDEF ' W kbc      ORG    (K) Dampfströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei Kritisches Druckverhältnis
        f09 = MDEF ' ksh      ORG    (K)
        f10 = MDEF ' ksc      ORG    (K)
        f11 = MDEF ' ksc      ORG    (K)
        f12 = MDEF ' ksc      ORG    (K)
        f13 = MDEF ' ksc      ORG    (K)
        f14 = MDEF ' ksc      ORG    (K)
        f15 = MDEF ' ksc      ORG    (K)
        f16 = MDEF ' ksc      ORG    (K)
        f17 = MDEF ' ksc      ORG    (K)
        f18 = MDEF ' ksc      ORG    (K)
        f19 = MDEF ' ksc      ORG    (K)
        f20 = MDEF ' ksc      ORG    (K)
        ' The two strings are filled only by formula 650; for every other formula they stay empty.
        f650_formel89X = ""
        f650_bereichX = ""
        ' Only formulas 651 and 652 write pa_berechnet and te_berechnet; for all others both stay
        ' at 3.0E+33.
        pa_berechnet = MDEF
        te_berechnet = MDEF

        ' The header is written on every call, before any branch, so even a formel that matches
        ' nothing leaves an entry in the trace.
        UTILITYDebugAusgabe(TW, " ", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "##############################################", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "## Variablen für Formel , Gewaehltes Ventil ##", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "##############################################", 0, 0, 0)
        UTILITYDebugAusgabe(TW, "Formel                   : " & UTILITYMyFormat(formel, 20) & " |", 0, 0, 0)

        ' ------------------------------------------------------------------

        Dim flagAusgabekorrektur As Boolean = False


        ' --------------------------------------------- Formel 101
        ' Kvmax: Kv in E2, Dampfmassenstrom (w), spez. Volumen von Dampf

        If formel = 101 Then
            ' Each branch copies the values the module fields hold at call time. Single is a value
            ' type, so changing a field afterwards does not alter slots already handed back. The
            ' same slot number carries a different quantity in each branch, so a reader of f01 to
            ' f20 must decode them per formula. Formula 101 fills f01 to f10.
            f01 = f101_a   ' Ventil a
            f02 = f101_w   ' Dampf-Festwert nach Formel 429
            f03 = f101_c   ' nach Formel 102
            f04 = f101_kd  ' Durchfluss-Korrekturfaktor des Ventils für unterkritische Strömung
            f05 = f101_p1s ' Fluidvariable p1s = p1 - deltaPs
            f06 = f101_kb ' Gasströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei kritischem Druckverhältnis
            f07 = f101_kbc ' W kbc      ORG
            f08 = f101_t
            f09 = f101_z
            f10 = f101_m


            ' --------------------------------------------- Formel 102
            ' Kvmax: Kv in E2, Dampfmassenstrom
        ElseIf formel = 102 Then
            ' Formula 102 fills f01 to f08 only; f09 to f20 keep the marker.
            f01 = f102_a0
            f02 = f102_qm
            f03 = f102_psi
            f04 = f102_alphaw
            f05 = f102_p0
            f06 = f102_t
            f07 = f102_z
            f08 = f102_m


            ' --------------------------------------- Formel 112 -------------------------------------------------
        ElseIf formel = 112 Then

            ' Formula 112 fills f01 to f09 only; f10 to f20 keep the marker.
            f01 = f112_a0         ' 1-inch2 = 645.16 mm², mm² = 0,00155 in2
            f02 = f112_qm         ' kg/h Dampf-Massenstrom
            f03 = f112_c          ' ft3/s Weitere Einflussgrößen: p0, ρw, x, κ, K1 oder K2
            f04 = f112_Kdr        ' Dampf-Widerstandsbeiwert nach Formel 242 Drosselstellen-Widerstandsbeiwert des Ventils
            f05 = f112_p0     ' Upstream-Druck Strömung in Stromrichtung vor der Drosselstelle (in engl. upstream) p1 wird ersetzt durch p0, die Strömung verändert sich dadurch nicht. Formelzeichen für
            ' den höheren Gesamtdruck p0 vor nicht drosselnden Einbauten ist z. B. PH, für den niedrigeren p2.
            f06 = f112_Kb         ' Kompressibilitäts-Korrekturfaktor des Ventils bei kritischem Druckverhältnis. nach Formel 358 Die Faktoren Kb und Kbc beinhalten die Änderung des Strömungszustandes beim Durchfluss durch ein Proportional-Ventil
            f07 = f112_t
            f08 = f112_z
            f09 = f112_m
            ' --------------------------------------- Formel 201 -------------------------------------------------
        ElseIf formel = 201 Then

            f01 = f201_a      ' inch2, AP Ventilfläche für unterkritische Strömung (K)

            f02 = f201_w      ' nach Formel 206 (K) Spez. Gewicht Fluid (lbs/ft3)

            f03 = f201_kd     ' nach Formel 213 (K) Durchfluss-Korrekturfaktor des Ventils für unterkritische Strömung

            f04 = f201_p1s     ' psi abs (K) Fluidvariable p1s = p1 - deltaPs

            f05 = f201_kn     ' (K)

            f06 = f201_ksh     ' (K) Für kritische Strömung in US nach Formel 252

            ' For 201, ksc goes into f09 and kb and kbc into f07 and f08. Formula 204 instead uses
            ' f07 for ksc and f08 and f09 for kb and kbc. The trace lines below follow each
            ' branch's own slot order, so moving one assignment means moving its trace line too.
            f09 = f201_ksc     ' (K)

            f07 = f201_kb    ' nach Formel 256 (K) Gasströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei kritischem Druckverhältnis

            f08 = f201_kbc     ' nach Formel 261 (K) Dampfströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei kritischem Druckverhältnis

            ' Setting the flag suppresses the generic f01 to f20 dump after the If block, since
            ' this branch writes its own labelled trace. The generic lines for pa_berechnet,
            ' te_berechnet and the two strings are skipped with it.
            flagAusgabekorrektur = True
            UTILITYDebugAusgabe(TW, "f204_a       [inch2    ] : " & UTILITYMyFormat(f01, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_w       [lbs/h    ] : " & UTILITYMyFormat(f02, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_kd      [         ] : " & UTILITYMyFormat(f03, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_p1s     [psi abs  ] : " & UTILITYMyFormat(f04, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_kn      [         ] : " & UTILITYMyFormat(f05, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_ksh     [         ] : " & UTILITYMyFormat(f06, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_ksc     [         ] : " & UTILITYMyFormat(f09, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_kb      [         ] : " & UTILITYMyFormat(f07, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_kbc     [         ] : " & UTILITYMyFormat(f08, 20) & " |", 0, 0, 0)

            ' --------------------------------------- Formel 202 -------------------------------------------------
        ElseIf formel = 202 Then

            ' Formula 202 fills f01 to f05 only; the rest keep the marker.
            f01 = f202_a0
            f02 = f202_x
            f03 = f202_qm
            f04 = f202_alphaw
            f05 = f202_p0
            ' --------------------------------------- Formel 204 -------------------------------------------------
        ElseIf formel = 204 Then

            f01 = f204_a        ' inch2, AP Ventilfläche für unterkritische Strömung (K)

            f02 = f204_w      ' nach Formel 206 (K) Spez. Gewicht Fluid (lbs/ft3)

            f03 = f204_kd     ' nach Formel 213 (K) Durchfluss-Korrekturfaktor des Ventils für unterkritische Strömung

            f04 = f204_p1s      ' psi abs (K) Fluidvariable p1s = p1 - deltaPs

            f05 = f204_kn     ' (K)

            f06 = f204_ksh     ' (K) Für kritische Strömung in US nach Formel 252

            f07 = f204_ksc     ' (K)

            f08 = f204_kb    ' nach Formel 256 Gasströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei kritischem Druckverhältnis

            f09 = f204_kbc    ' nach Formel 261 Dampfströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei kritischem Druckverhältnis

            ' Same as for 201: the labelled lines below replace the generic dump.
            flagAusgabekorrektur = True
            UTILITYDebugAusgabe(TW, "f204_a       [inch2    ] : " & UTILITYMyFormat(f01, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_w       [lbs/h    ] : " & UTILITYMyFormat(f02, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_kd      [         ] : " & UTILITYMyFormat(f03, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_p1s     [psi abs  ] : " & UTILITYMyFormat(f04, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_kn      [         ] : " & UTILITYMyFormat(f05, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_ksh     [         ] : " & UTILITYMyFormat(f06, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_ksc     [         ] : " & UTILITYMyFormat(f07, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_kb      [         ] : " & UTILITYMyFormat(f08, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f204_kbc     [         ] : " & UTILITYMyFormat(f09, 20) & " |", 0, 0, 0)

            ' --------------------------------------- Formel 212 -------------------------------------------------
        ElseIf formel = 212 Then

            f01 = f212_a0
            f02 = f212_ks
            f03 = f212_qm
            f04 = f212_Kdr
            f05 = f212_p0

            ' --------------------------------------- Formel 401 -------------------------------------------------
        ElseIf formel = 401 Then


            f01 = f401_a   ' in2    Ventilfläche (A1)

            f02 = f401_q   ' US gal/min Volumenstrom

            f03 = f401_kd  '          Daten von Beispielventilen

            f04 = f401_kw  '          Spez. Volumen für Fluid

            f05 = f401_kv  '          Durchfluß-Koeffizient

            f06 = f401_g  '          Spez. Gewicht

            f07 = f401_p1  '  psi abs Absolutdruck

            f08 = f401_p2  '  psi abs Absolutdruck

            ' Same as for 201 and 204: the labelled lines below replace the generic dump, and the
            ' 401 values occupy f01 to f08.
            flagAusgabekorrektur = True
            UTILITYDebugAusgabe(TW, "f401_a       [inch2    ] : " & UTILITYMyFormat(f01, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f401_q       [USGAL/min] : " & UTILITYMyFormat(f02, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f401_kd      [         ] : " & UTILITYMyFormat(f03, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f401_kw      [         ] : " & UTILITYMyFormat(f04, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f401_kv      [         ] : " & UTILITYMyFormat(f05, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f401_g       [         ] : " & UTILITYMyFormat(f06, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f401_p1      [psi abs  ] : " & UTILITYMyFormat(f07, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f401_p2      [psi abs  ] : " & UTILITYMyFormat(f08, 20) & " |", 0, 0, 0)



            ' --------------------------------------- Formel 402 -------------------------------------------------
        ElseIf formel = 402 Then

            f01 = f402_a0
            f02 = f402_qm
            f03 = f402_kv
            f04 = f402_alphaw
            f05 = f402_dp
            f06 = f402_rho

            ' --------------------------------------- Formel 412 -------------------------------------------------
        ElseIf formel = 412 Then

            f01 = f412_a0
            f02 = f412_qm
            f03 = f412_kv
            f04 = f412_kdr
            f05 = f412_p0
            f06 = f412_pb
            f07 = f412_v

            ' --------------------------------------- Formel 601 -------------------------------------------------
        ElseIf formel = 601 Then
            ' The vapour fraction is multiplied by 100 so f01 carries percent: a fraction of 0.35
            ' becomes 35. Formulas 602, 612, 650, 651 and 652 put their fraction into f01 the same
            ' way.
            f01 = f601_dampfanteil * 100.0F '% Dampfanteil
            f02 = f601_a_gas   ' inch2, AP Ventilfläche für unterkritische Strömung (K)
            f03 = f601_w_gas      ' nach Formel 206 (K) Spez. Gewicht Fluid (lbs/ft3)
            f04 = f601_kd_gas     ' nach Formel 213 (K) Durchfluss-Korrekturfaktor des Ventils für unterkritische Strömung
            f05 = f601_p1s_gas     ' psi abs (K) Fluidvariable p1s = p1 - deltaPs
            f06 = f601_kn_gas     ' (K)
            f07 = f601_ksh_gas     ' (K) Für kritische Strömung in US nach Formel 252
            ' ksc is placed in f18, after the liquid values in f10 to f17, not next to the other
            ' gas factors. f19 and f20 stay at 3.0E+33.
            f18 = f601_ksc_gas     ' (K)
            f08 = f601_kb_gas    ' nach Formel 256 (K) Gasströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei kritischem Druckverhältnis
            f09 = f601_kbc_gas     ' nach Formel 261 (K) Dampfströmung: Kompressibilitäts-Korrekturfaktor des Ventils bei kritischem Druckverhältnis
            ' From f10 on, the slots hold the liquid-side values. f01 is the vapour percentage,
            ' and f02 to f09 plus f18 hold the gas side.
            f10 = f601_a_fluess
            f11 = f601_q_fluess
            f12 = f601_kd_fluess
            f13 = f601_kw_fluess
            f14 = f601_kv_fluess
            f15 = f601_g_fluess
            f16 = f601_p1_fluess
            f17 = f601_p2_fluess

            ' --------------------------------------- Formel 602 -------------------------------------------------
        ElseIf formel = 602 Then

            f01 = f602_dampfanteil * 100.0F
            f02 = f602_a0_gas
            f03 = f602_x_gas
            f04 = f602_qm_gas
            f05 = f602_alphaw_gas
            f06 = f602_p0_gas

            ' The gas side fills f02 to f06 and the liquid side f07 to f12; f13 to f20 stay at
            ' 3.0E+33.
            f07 = f602_a0_fluess
            f08 = f602_qm_fluess
            f09 = f602_kv_fluess
            f10 = f602_alphaw_fluess
            f11 = f602_dp_fluess
            f12 = f602_rho_fluess

            ' --------------------------------------- Formel 612 -------------------------------------------------
        ElseIf formel = 612 Then

            f01 = f612_dampfanteil * 100.0F   '% Dampfquote

            f02 = f612_a0_gas

            f03 = f612_ks_gas

            f04 = f612_qm_gas

            f05 = f612_Kdr_gas

            f06 = f612_p0_gas

            ' f07 and f08 are not written for 612, so they keep 3.0E+33 between the gas values in
            ' f02 to f06 and the liquid values that start at f09.
            f09 = f612_a0_fluess

            f10 = f612_qm_fluess

            f11 = f612_kv_fluess

            f12 = f612_alphaw_fluess

            f13 = f612_p0_fluess

            f14 = f612_pb_fluess

            f15 = f612_v_fluess

            ' --------------------------------------- Formel 650 -------------------------------------------------
        ElseIf formel = 650 Then

            f01 = f650_dampfanteil * 100.0F  ' %
            f02 = f650_omegas
            ' These strings do not pass through f01 to f20; they go back through their own ByRef
            ' parameters unchanged.
            f650_formel89X = f650_formel89
            f650_bereichX = f650_bereich

            f03 = f650_a
            f04 = f650_q
            f05 = f650_rhol0
            f06 = f650_kd
            f07 = f650_kb
            f08 = f650_g


            ' --------------------------------------- Formel 651 -------------------------------------------------
        ElseIf formel = 651 Then

            f01 = f651_dampfanteil * 100.0F  ' % 
            f02 = f651_a0


            f03 = f651_qm
            f04 = f651_alphaw
            ' The inlet saturation pressure goes into f05 as the p1 of this formula. The outlet
            ' pressure goes not into a numbered slot but into pa_berechnet.
            f05 = f651_ps 'p1
            pa_berechnet = f651_pa
            ' f651_te minus the Double 273.15 is computed in Double and narrowed back with CSng,
            ' e.g. 373.15 K gives 100 °C. If f651_te was never assigned, its module default of 0
            ' yields -273.15, not the 3.0E+33 marker.
            te_berechnet = CSng(f651_te - 273.15)  ' Kelvin => Celsius


            ' --------------------------------------- Formel 652 -------------------------------------------------
        ElseIf formel = 652 Then

            f01 = f652_dampfanteil * 100.0F  ' %
            f02 = f652_a
            f03 = f652_w
            f04 = f652_kd
            f05 = f652_kb
            f06 = f652_kbc

            f07 = f652_fc

            pa_berechnet = f652_pa
            ' Same conversion as for 651. For 652, f07 is the last numbered slot written, so f08
            ' to f20 stay at 3.0E+33.
            te_berechnet = CSng(f652_te - 273.15)  ' Kelvin => Celsius

        End If

        ' -------------------------------------------------------------------------------------------------------

        If flagAusgabekorrektur = False Then

            ' Runs only for formulas without their own labelled trace, and also when formel
            ' matches no branch. In that case every line shows the reset values.
            UTILITYDebugAusgabe(TW, "f01           [         ] : " & UTILITYMyFormat(f01, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f02           [         ] : " & UTILITYMyFormat(f02, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f03           [         ] : " & UTILITYMyFormat(f03, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f04           [         ] : " & UTILITYMyFormat(f04, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f05           [         ] : " & UTILITYMyFormat(f05, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f06           [         ] : " & UTILITYMyFormat(f06, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f07           [         ] : " & UTILITYMyFormat(f07, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f08           [         ] : " & UTILITYMyFormat(f08, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f09           [         ] : " & UTILITYMyFormat(f09, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f10           [         ] : " & UTILITYMyFormat(f10, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f11           [         ] : " & UTILITYMyFormat(f11, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f12           [         ] : " & UTILITYMyFormat(f12, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f13           [         ] : " & UTILITYMyFormat(f13, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f14           [         ] : " & UTILITYMyFormat(f14, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f15           [         ] : " & UTILITYMyFormat(f15, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f16           [         ] : " & UTILITYMyFormat(f16, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f17           [         ] : " & UTILITYMyFormat(f17, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f18           [         ] : " & UTILITYMyFormat(f18, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f19           [         ] : " & UTILITYMyFormat(f19, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f20           [         ] : " & UTILITYMyFormat(f20, 20) & " |", 0, 0, 0)

            ' pa_berechnet and te_berechnet are traced for every formula without a labelled trace,
            ' even though only 651 and 652 fill them.
            UTILITYDebugAusgabe(TW, "pa_berechnet  [         ] : " & UTILITYMyFormat(pa_berechnet, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "te_berechnet  [         ] : " & UTILITYMyFormat(te_berechnet, 20) & " |", 0, 0, 0)

            UTILITYDebugAusgabe(TW, "f650_formel89X[         ] : " & UTILITYMyFormat(f650_formel89X, 20) & " |", 0, 0, 0)
            UTILITYDebugAusgabe(TW, "f650_bereichX [         ] : " & UTILITYMyFormat(f650_bereichX, 20) & " |", 0, 0, 0)

        End If


        UTILITYDebugAusgabe(TW, "################################", 0, 0, -1)

        ' Marks that the sub ran to its end; see the marker set on entry.
        Utility_ErrPos = "99:FormelBelegen"
    End Sub


End Module
