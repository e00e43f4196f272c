''' <summary>
''' Keeps a table of engineering unit groups and uses it to fill list controls, to format values and
''' to convert values between units. Each row is a fixed-width record holding a German name, a
''' factor relative to the group's base unit, a format mask, a two-digit unit code and an English
''' name. UnitDatenBelegen, or UnitDatenBelegen_ALT, must run before anything else, because every
''' other routine finds its row by searching the shared arrays for the unit code. The list-filling
''' routines append a "[[code]]" tag to each item, and UnitMarkieren, UnitListboxMarkieren and
''' UnitBestimmenIndex parse that tag back into the code. Conversions divide by the source factor
''' and multiply by the target factor, with extra formulas for gauge/absolute pressure and for
''' temperature, and with separate routines for standard volume flow and for viscosity, and they
''' pass the value 3.0E+33 through unchanged as a no-value marker.
''' </summary>
Public Module Einheiten

    ''' <summary>
    ''' One heading per group, indexed by group number in the first dimension; only column 1 is
    ''' filled. It holds the German name in the first 25 characters, then a separator, then the
    ''' English name. The fill routines write groups 1 to 22, so row 0 and the rows above 22 stay
    ''' empty.
    ''' </summary>
    Public UnitWerteGruppen(51, 1) As String
    ''' <summary>
    ''' Unit records: the first index is the group, the second is the list position 1..50.
    ''' Characters 1-15 hold the German name, 17-30 the factor, 32-37 the format mask, 39-40 the
    ''' unit code and 42-56 the English name, with '|' between the fields. Every reader here cuts
    ''' the fields with Mid at these fixed positions, so a record that is not padded to exactly
    ''' these widths is misread. The code can differ from the position: in group 3, position 1 is mm
    ''' with code 03 and position 3 is m with code 01.
    ''' </summary>
    Public UnitWerteEinheit(51, 50) As String
    ''' <summary>
    ''' German remark per group and list position. UnitBestimmenText pairs a remark with a record by
    ''' position, not by code, so if a record moves within UnitWerteEinheit its remark has to move
    ''' with it. Slots that are never assigned stay Nothing.
    ''' </summary>
    Public UnitTextBemerkungDEU(51, 50) As String
    ''' <summary>
    ''' English counterpart of UnitTextBemerkungDEU, indexed the same way; UnitBestimmenText reads
    ''' it when sprache is 2.
    ''' </summary>
    Public UnitTextBemerkungENG(51, 50) As String
    ''' <summary>
    ''' Integer arrays with one slot per group index 0..51, matching the first dimension of the
    ''' tables. No routine in this module reads or writes these pairs, down to EinheitAusgabe05.
    ''' </summary>
    Public EinheitEingabe(51) As Integer
    Public EinheitAusgabe(51) As Integer
    Public EinheitEingabeTyp115(51) As Integer
    Public EinheitAusgabeTyp115(51) As Integer
    Public EinheitEingabeTyp155(51) As Integer
    Public EinheitAusgabeTyp155(51) As Integer
    Public EinheitEingabeTyp142(51) As Integer
    Public EinheitAusgabeTyp142(51) As Integer
    Public EinheitEingabeTyp142_1(51) As Integer
    Public EinheitAusgabeTyp142_1(51) As Integer
    Public EinheitEingabeTyp142_2(51) As Integer
    Public EinheitAusgabeTyp142_2(51) As Integer
    Public EinheitEingabeTyp171(51) As Integer
    Public EinheitAusgabeTyp171(51) As Integer
    Public EinheitEingabeTyp171_1(51) As Integer
    Public EinheitAusgabeTyp171_1(51) As Integer
    Public EinheitEingabeTyp171_2(51) As Integer
    Public EinheitAusgabeTyp171_2(51) As Integer
    Public EinheitEingabeTyp171C(51) As Integer
    Public EinheitAusgabeTyp171C(51) As Integer
    Public EinheitEingabeTyp171C_2(51) As Integer
    Public EinheitAusgabeTyp171C_2(51) As Integer
    Public EinheitEingabeTyp140(51) As Integer
    Public EinheitAusgabeTyp140(51) As Integer
    Public EinheitEingabeTyp140_1(51) As Integer
    Public EinheitAusgabeTyp140_1(51) As Integer
    Public EinheitEingabeTyp140_2(51) As Integer
    Public EinheitAusgabeTyp140_2(51) As Integer
    Public EinheitEingabeTyp141(51) As Integer
    Public EinheitAusgabeTyp141(51) As Integer
    Public EinheitEingabeTyp141_1(51) As Integer
    Public EinheitAusgabeTyp141_1(51) As Integer
    Public EinheitEingabeTyp141_2(51) As Integer
    Public EinheitAusgabeTyp141_2(51) As Integer
    Public EinheitEingabeTypVA500(51) As Integer
    Public EinheitAusgabeTypVA500(51) As Integer
    Public EinheitEingabeTypVA500_1(51) As Integer
    Public EinheitAusgabeTypVA500_1(51) As Integer
    Public EinheitEingabeTypVA500_2(51) As Integer
    Public EinheitAusgabeTypVA500_2(51) As Integer
    Public EinheitEingabeTyp142_Solo(51) As Integer
    Public EinheitAusgabeTyp142_Solo(51) As Integer
    Public EinheitEingabe05(51) As Integer
    Public EinheitAusgabe05(51) As Integer


    ''' <summary>
    ''' Single constants that repeat table factors: group 1 by unit code (Einheit4 14.504 is psi
    ''' abs, Einheit14 100.0 is kPa abs) and group 7 by list position (Einheit7 2.2046 is lbs/h).
    ''' UnitUmrechnen uses UnitWertGruppe1Einheit14 as the offset for kPa abs input. The other
    ''' pressure offsets there are written as literals, so changing a constant here does not change
    ''' those offsets.
    ''' </summary>
    Public Const UnitWertGruppe1Einheit2 As Single = 1.0
    Public Const UnitWertGruppe1Einheit4 As Single = 14.504
    Public Const UnitWertGruppe1Einheit6 As Single = 0.1
    Public Const UnitWertGruppe1Einheit7 As Single = 750.06
    Public Const UnitWertGruppe1Einheit8 As Single = 0.98692
    Public Const UnitWertGruppe1Einheit9 As Single = 2088.5
    Public Const UnitWertGruppe1Einheit10 As Single = 1.0197
    Public Const UnitWertGruppe1Einheit11 As Single = 1.0197
    Public Const UnitWertGruppe1Einheit12 As Single = 14.504
    Public Const UnitWertGruppe1Einheit14 As Single = 100.0
    Public Const UnitWertGruppe1Einheit16 As Single = 1.0197

    Public Const UnitWertGruppe7Einheit7 As Single = 2.2046
    Public Const UnitWertGruppe8Einheit8 As Single = 0.003785


    ''' <summary>
    ''' Module-level scalars of the conversion family. The routines of this module take all their
    ''' inputs and outputs through parameters and leave these fields untouched.
    ''' </summary>
    Public UNITRcode As Integer
    Public UNITWert As Single
    Public UNITWert1 As Single
    Public UNITWert2 As Single
    Public UNITGruppe As Integer
    Public UNITEinheit As Integer
    Public UNITEinheitNeu As Integer
    Public UNITErgebnis As Single
    Public UNITra As String = ""
    Public UNITra1 As String = ""
    Public UNITra2 As String = ""
    Public UNITText As String = ""
    Public UNITText1 As String = ""
    Public UNITText2 As String = ""
    Public UNITBemerkung As String = ""


    ''' <summary>
    ''' Must run before any list, label, formatting or conversion routine, because those all search
    ''' UnitWerteEinheit for a unit code and stop or fall back when a slot is empty. It assigns
    ''' slots one by one and clears nothing, so a slot it does not name keeps whatever an earlier
    ''' call of UnitDatenBelegen_ALT left there. Within each group every code has to be unique,
    ''' because each lookup stops at the first matching row.
    ''' </summary>
    Sub UnitDatenBelegen()
        ' =====================================

        Utility_ErrPos = "01:UnitDatenBelegen"

        ' =======================================================================================================

        UnitWerteGruppen(1, 1) = "Drücke                   |Pressure                 "
        ' Pressure uses barg as the base with factor 1.0, and each factor is the number of target
        ' units per bar, e.g. 2 barg is 29.008 psig. Each absolute row carries the same factor as
        ' its gauge partner. The one-bar offset between them is applied only for codes 2, 4, 6, 14
        ' and 16, in UnitUmrechnen and UnitRange; any new absolute unit needs its code added in
        ' both places.
        UnitWerteEinheit(1, 1) = "barg           |1.0           |F10.02|01|barg           |"
        UnitWerteEinheit(1, 2) = "bar abs        |1.0           |F10.02|02|bar abs        |"
        UnitWerteEinheit(1, 3) = "psig           |14.504        |F10.01|03|psig           |"
        UnitWerteEinheit(1, 4) = "psi abs        |14.504        |F10.01|04|psi abs        |"
        UnitWerteEinheit(1, 5) = "MPa g          |0.1           |F10.03|05|MPa g          |"
        UnitWerteEinheit(1, 6) = "MPa abs        |0.1           |F10.03|06|MPa abs        |"
        UnitWerteEinheit(1, 7) = "torr g         |750.06        |F10.01|07|torr g         |"
        UnitWerteEinheit(1, 8) = "atm g          |0.98692       |F10.02|08|atm g          |"
        UnitWerteEinheit(1, 9) = "lbf/ft² g      |2088.5        |F10.01|09|lbf/ft² g      |"
        UnitWerteEinheit(1, 10) = "kp/cm² g       |1.0197        |F10.02|10|kp/cm² g       |"
        UnitWerteEinheit(1, 11) = "at g           |1.0197        |F10.02|11|at g           |"
        UnitWerteEinheit(1, 12) = "lbf/in² g      |14.504        |F10.01|12|lbf/in² g      |"
        UnitWerteEinheit(1, 13) = "kPa g          |100.0         |F10.03|13|kPa g          |"
        UnitWerteEinheit(1, 14) = "kPa abs        |100.0         |F10.03|14|kPa abs        |"
        UnitWerteEinheit(1, 15) = "kg/cm² g       |1.0197        |F10.02|15|kg/cm² g       |"
        UnitWerteEinheit(1, 16) = "kg/cm² abs     |1.0197        |F10.02|16|kg/cm² abs     |"

        ' Remarks for group 1 are tied to positions 1..16 of the records above. For example,
        ' position 8 explains atm g and position 11 explains at g.
        UnitTextBemerkungDEU(1, 1) = "g=Überdruck"
        UnitTextBemerkungDEU(1, 2) = ""
        UnitTextBemerkungDEU(1, 3) = ""
        UnitTextBemerkungDEU(1, 4) = ""
        UnitTextBemerkungDEU(1, 5) = ""
        UnitTextBemerkungDEU(1, 6) = ""
        UnitTextBemerkungDEU(1, 7) = ""
        UnitTextBemerkungDEU(1, 8) = "Physik. Atmosphäre , 1 atm g = 760 torr g"
        UnitTextBemerkungDEU(1, 9) = ""
        UnitTextBemerkungDEU(1, 10) = ""
        UnitTextBemerkungDEU(1, 11) = "Techn. Atmosphäre , 1 at g = 1 kg/cm² g"
        UnitTextBemerkungDEU(1, 12) = ""
        UnitTextBemerkungDEU(1, 13) = ""
        UnitTextBemerkungDEU(1, 14) = ""
        UnitTextBemerkungDEU(1, 15) = "1 kg/cm² g = 1 at g"
        UnitTextBemerkungDEU(1, 16) = ""

        UnitTextBemerkungENG(1, 1) = "g=Over Pressure"
        UnitTextBemerkungENG(1, 2) = ""
        UnitTextBemerkungENG(1, 3) = ""
        UnitTextBemerkungENG(1, 4) = ""
        UnitTextBemerkungENG(1, 5) = ""
        UnitTextBemerkungENG(1, 6) = ""
        UnitTextBemerkungENG(1, 7) = ""
        UnitTextBemerkungENG(1, 8) = "Physik. Atmosphäre , 1 atm g = 760 torr g"
        UnitTextBemerkungENG(1, 9) = ""
        UnitTextBemerkungENG(1, 10) = ""
        UnitTextBemerkungENG(1, 11) = "Techn. Atmosphäre , 1 at g = 1 kg/cm² g"
        UnitTextBemerkungENG(1, 12) = ""
        UnitTextBemerkungENG(1, 13) = ""
        UnitTextBemerkungENG(1, 14) = ""
        UnitTextBemerkungENG(1, 15) = "1 kg/cm² g = 1 at g"
        UnitTextBemerkungENG(1, 16) = ""


        UnitWerteGruppen(2, 1) = "Temperaturen             |Temperature              "
        ' All four temperature rows have factor 1.0, so the proportional step of UnitUmrechnen and
        ' UnitRange leaves the value unchanged. The real conversion is done by the formulas keyed
        ' to these codes: 1 °C as the base, 2 °F, 3 K and 4 °R. The °C mask F10.00 asks
        ' UnitAufbereiten for no decimal places.
        UnitWerteEinheit(2, 1) = "°C             |1.0           |F10.00|01|°C             |"
        UnitWerteEinheit(2, 2) = "°F             |1.0           |F10.02|02|°F             |"
        UnitWerteEinheit(2, 3) = "K              |1.0           |F10.02|03|K              |"
        UnitWerteEinheit(2, 4) = "°R             |1.0           |F10.02|04|°R             |"
        UnitTextBemerkungDEU(2, 1) = ""
        UnitTextBemerkungDEU(2, 2) = ""
        UnitTextBemerkungDEU(2, 3) = ""
        UnitTextBemerkungDEU(2, 4) = ""
        UnitTextBemerkungENG(2, 1) = ""
        UnitTextBemerkungENG(2, 2) = ""
        UnitTextBemerkungENG(2, 3) = ""
        UnitTextBemerkungENG(2, 4) = ""

        UnitWerteGruppen(3, 1) = "Längen                   |Length                   "
        ' Length uses m as the base, with code 01 at position 3. The lists show the rows in the
        ' order mm, cm, m, in, ft, while conversions and selection go by code, e.g. 1500 mm
        ' becomes 1500/1000*39.37 = 59.055 in.
        UnitWerteEinheit(3, 1) = "mm             |1000.0        |F10.02|03|mm             |"
        UnitWerteEinheit(3, 2) = "cm             |100.0         |F10.01|02|cm             |"
        UnitWerteEinheit(3, 3) = "m              |1.0           |F10.03|01|m              |"
        UnitWerteEinheit(3, 4) = "in             |39.37         |F10.03|04|in             |"
        UnitWerteEinheit(3, 5) = "ft             |3.2808        |F10.04|05|ft             |"
        UnitTextBemerkungDEU(3, 1) = ""
        UnitTextBemerkungDEU(3, 2) = ""
        UnitTextBemerkungDEU(3, 3) = ""
        UnitTextBemerkungDEU(3, 4) = ""
        UnitTextBemerkungDEU(3, 5) = ""
        UnitTextBemerkungENG(3, 1) = ""
        UnitTextBemerkungENG(3, 2) = ""
        UnitTextBemerkungENG(3, 3) = ""
        UnitTextBemerkungENG(3, 4) = ""
        UnitTextBemerkungENG(3, 5) = ""

        UnitWerteGruppen(4, 1) = "Flächen                  |Area                     "
        ' Area uses m² (code 01) as the base, and its factors are the squares of the length
        ' factors, e.g. 1 m² = 10000 cm².
        UnitWerteEinheit(4, 1) = "mm²            |1000000.0     |F10.02|03|mm²            |"
        UnitWerteEinheit(4, 2) = "cm²            |10000.0       |F10.02|02|cm²            |"
        UnitWerteEinheit(4, 3) = "m²             |1.0           |F10.06|01|m²             |"
        UnitWerteEinheit(4, 4) = "in²            |1550.0        |F10.04|04|in²            |"
        UnitWerteEinheit(4, 5) = "ft²            |10.764        |F10.04|05|ft²            |"
        UnitTextBemerkungDEU(4, 1) = ""
        UnitTextBemerkungDEU(4, 2) = ""
        UnitTextBemerkungDEU(4, 3) = ""
        UnitTextBemerkungDEU(4, 4) = ""
        UnitTextBemerkungDEU(4, 5) = ""
        UnitTextBemerkungENG(4, 1) = ""
        UnitTextBemerkungENG(4, 2) = ""
        UnitTextBemerkungENG(4, 3) = ""
        UnitTextBemerkungENG(4, 4) = ""
        UnitTextBemerkungENG(4, 5) = ""

        UnitWerteGruppen(5, 1) = "Spannungen               |Stress                   "
        ' Stress uses N/mm² as the base. MPa has the same factor 1.0, and ksi is 0.14504 per
        ' N/mm², so 100 N/mm² becomes 14.504 ksi.
        UnitWerteEinheit(5, 1) = "N/mm²          |1.0           |F10.02|01|N/mm²          |"
        UnitWerteEinheit(5, 2) = "MPa            |1.0           |F10.02|02|MPa            |"
        UnitWerteEinheit(5, 3) = "ksi            |0.14504       |F10.02|03|ksi            |"
        UnitTextBemerkungDEU(5, 1) = ""
        UnitTextBemerkungDEU(5, 2) = ""
        UnitTextBemerkungDEU(5, 3) = ""
        UnitTextBemerkungENG(5, 1) = ""
        UnitTextBemerkungENG(5, 2) = ""
        UnitTextBemerkungENG(5, 3) = ""

        UnitWerteGruppen(6, 1) = "Winkel                   |Angle                    "
        UnitWerteEinheit(6, 1) = "° (grad)       |1.0           |F10.02|01|° (deg)        |"
        ' For angles, degrees are the base; 90 degrees times 0.017453292 gives 1.5708 rad.
        UnitWerteEinheit(6, 2) = "rad            |0.017453292   |F10.02|02|rad            |"
        UnitTextBemerkungDEU(6, 1) = ""
        UnitTextBemerkungDEU(6, 2) = ""
        UnitTextBemerkungENG(6, 1) = ""
        UnitTextBemerkungENG(6, 2) = ""

        ' Mass flow uses kg/h as the base. The SI-ton rows carry codes 10-12 but sit at positions
        ' 4-6, so a combo list shows them before lbs/h, whereas UnitMarkieren and the conversions
        ' find them by code.
        UnitWerteGruppen(7, 1) = "Massenstrom              |Massflow                 "
        UnitWerteEinheit(7, 1) = "kg/h           |1.0           |F10.02|01|kg/h           |"
        UnitWerteEinheit(7, 2) = "kg/min         |0.016667      |F10.03|02|kg/min         |"
        UnitWerteEinheit(7, 3) = "kg/s           |0.00027778    |F10.03|03|kg/s           |"
        ' These factors are per kg/h: 1000 kg/h is 1 SI ton/h, 0.016667 SI ton/min and 0.00027778
        ' SI ton/s.
        UnitWerteEinheit(7, 4) = "SI ton/h       |0.001         |F10.04|10|SI ton/h       |"
        UnitWerteEinheit(7, 5) = "SI ton/min     |0.000016667   |F10.06|11|SI ton/min     |"
        UnitWerteEinheit(7, 6) = "SI ton/s       |0.00000027778 |F10.08|12|SI ton/s       |"
        UnitWerteEinheit(7, 7) = "lbs/h          |2.2046        |F10.02|04|lbs/h          |"
        UnitWerteEinheit(7, 8) = "lbs/min        |0.036743      |F10.03|05|lbs/min        |"
        UnitWerteEinheit(7, 9) = "lbs/s          |0.00061239    |F10.05|06|lbs/s          |"
        UnitWerteEinheit(7, 10) = "ton/h          |0.0011023     |F10.04|07|ton/h          |"
        UnitWerteEinheit(7, 11) = "ton/min        |0.000018372   |F10.06|08|ton/min        |"
        UnitWerteEinheit(7, 12) = "ton/s          |0.00000030620 |F10.08|09|ton/s          |"
        UnitTextBemerkungDEU(7, 1) = ""
        UnitTextBemerkungDEU(7, 2) = ""
        UnitTextBemerkungDEU(7, 3) = ""
        UnitTextBemerkungDEU(7, 4) = "Metrische Tonne"
        UnitTextBemerkungDEU(7, 5) = "Metrische Tonne"
        UnitTextBemerkungDEU(7, 6) = "Metrische Tonne"
        UnitTextBemerkungDEU(7, 7) = ""
        UnitTextBemerkungDEU(7, 8) = ""
        UnitTextBemerkungDEU(7, 9) = ""
        UnitTextBemerkungDEU(7, 10) = "Imperial Tonne"
        UnitTextBemerkungDEU(7, 11) = "Imperial Tonne"
        UnitTextBemerkungDEU(7, 12) = "Imperial Tonne"
        UnitTextBemerkungENG(7, 1) = ""
        UnitTextBemerkungENG(7, 2) = ""
        UnitTextBemerkungENG(7, 3) = ""
        UnitTextBemerkungENG(7, 4) = "Metric Ton"
        UnitTextBemerkungENG(7, 5) = "Metric Ton"
        UnitTextBemerkungENG(7, 6) = "Metric Ton"
        UnitTextBemerkungENG(7, 7) = ""
        UnitTextBemerkungENG(7, 8) = ""
        UnitTextBemerkungENG(7, 9) = ""
        UnitTextBemerkungENG(7, 10) = "Imperial Ton"
        UnitTextBemerkungENG(7, 11) = "Imperial Ton"
        UnitTextBemerkungENG(7, 12) = "Imperial Ton"

        UnitWerteGruppen(8, 1) = "Volumenstrom             |Volumeflow               "
        ' Volume flow uses m³/h as the base. The per-minute and per-second factors divide the
        ' hourly factor by 60 and 3600, e.g. ft³/min 0.58858 is 35.315/60.
        UnitWerteEinheit(8, 1) = "m³/h           |1.0           |F10.02|01|m³/h           |"
        UnitWerteEinheit(8, 2) = "m³/min         |0.016667      |F10.03|02|m³/min         |"
        UnitWerteEinheit(8, 3) = "m³/s           |0.00027778    |F10.05|03|m³/s           |"
        UnitWerteEinheit(8, 4) = "ft³/h          |35.315        |F10.01|04|ft³/h          |"
        UnitWerteEinheit(8, 5) = "ft³/min        |0.58858       |F10.03|05|ft³/min        |"
        UnitWerteEinheit(8, 6) = "ft³/s          |0.0098096     |F10.05|06|ft³/s          |"
        UnitWerteEinheit(8, 7) = "US G/h         |264.17        |F10.01|07|US G/h         |"
        UnitWerteEinheit(8, 8) = "US G/min       |4.4029        |F10.03|08|US G/min       |"
        UnitWerteEinheit(8, 9) = "US G/s         |0.073381      |F10.05|09|US G/s         |"
        UnitTextBemerkungDEU(8, 1) = ""
        UnitTextBemerkungDEU(8, 2) = ""
        UnitTextBemerkungDEU(8, 3) = ""
        UnitTextBemerkungDEU(8, 4) = ""
        UnitTextBemerkungDEU(8, 5) = ""
        UnitTextBemerkungDEU(8, 6) = ""
        UnitTextBemerkungDEU(8, 7) = ""
        UnitTextBemerkungDEU(8, 8) = ""
        UnitTextBemerkungDEU(8, 9) = ""
        UnitTextBemerkungENG(8, 1) = ""
        UnitTextBemerkungENG(8, 2) = ""
        UnitTextBemerkungENG(8, 3) = ""
        UnitTextBemerkungENG(8, 4) = ""
        UnitTextBemerkungENG(8, 5) = ""
        UnitTextBemerkungENG(8, 6) = ""
        UnitTextBemerkungENG(8, 7) = ""
        UnitTextBemerkungENG(8, 8) = ""
        UnitTextBemerkungENG(8, 9) = ""

        ' Speed uses m/s as the base. The factors match those of the length group, so 2 m/s is 200
        ' cm/s or 6.5616 ft/s.
        UnitWerteGruppen(9, 1) = "Geschwindigkeit          |Speed                    "
        UnitWerteEinheit(9, 1) = "m/s            |1.0           |F10.03|01|m/s            |"
        UnitWerteEinheit(9, 2) = "cm/s           |100.0         |F10.01|02|cm/s           |"
        UnitWerteEinheit(9, 3) = "mm/s           |1000.0        |F10.02|03|mm/s           |"
        UnitWerteEinheit(9, 4) = "in/s           |39.37         |F10.03|04|in/s           |"
        UnitWerteEinheit(9, 5) = "ft/s           |3.2808        |F10.04|05|ft/s           |"
        UnitTextBemerkungDEU(9, 1) = ""
        UnitTextBemerkungDEU(9, 2) = ""
        UnitTextBemerkungDEU(9, 3) = ""
        UnitTextBemerkungDEU(9, 4) = ""
        UnitTextBemerkungDEU(9, 5) = ""
        UnitTextBemerkungENG(9, 1) = ""
        UnitTextBemerkungENG(9, 2) = ""
        UnitTextBemerkungENG(9, 3) = ""
        UnitTextBemerkungENG(9, 4) = ""
        UnitTextBemerkungENG(9, 5) = ""

        ' Force uses kN as the base. The N row has the integer mask I10.00, so UnitAufbereiten
        ' rounds newton values to whole numbers.
        UnitWerteGruppen(10, 1) = "Kräfte                   |Forces                   "
        UnitWerteEinheit(10, 1) = "kN             |1.0           |F10.03|01|kN             |"
        UnitWerteEinheit(10, 2) = "N              |1000.0        |I10.00|02|N              |"
        UnitWerteEinheit(10, 3) = "lbf            |224.81        |F10.01|03|lbf            |"
        UnitWerteEinheit(10, 4) = "kgf            |101.97        |F10.01|04|kgf            |"
        UnitTextBemerkungDEU(10, 1) = ""
        UnitTextBemerkungDEU(10, 2) = ""
        UnitTextBemerkungDEU(10, 3) = ""
        UnitTextBemerkungDEU(10, 4) = ""
        UnitTextBemerkungENG(10, 1) = ""
        UnitTextBemerkungENG(10, 2) = ""
        UnitTextBemerkungENG(10, 3) = ""
        UnitTextBemerkungENG(10, 4) = ""

        UnitWerteGruppen(11, 1) = "Momente                  |Torque                   "
        ' Torque uses Nm as the base, shown with an integer mask. lbf*ft is 0.73756 per Nm, so 100
        ' Nm becomes 73.756 lbf*ft.
        UnitWerteEinheit(11, 1) = "Nm             |1.0           |I10.00|01|Nm             |"
        UnitWerteEinheit(11, 2) = "lbf*ft         |0.73756       |F10.01|02|lbf*ft         |"
        UnitTextBemerkungDEU(11, 1) = ""
        UnitTextBemerkungDEU(11, 2) = ""
        UnitTextBemerkungENG(11, 1) = ""
        UnitTextBemerkungENG(11, 2) = ""

        UnitWerteGruppen(12, 1) = "Zeit                     |Time                     "
        ' Time uses hours as the base, so 2 h converts to 2*60 = 120 min and 2*3600 = 7200 sek.
        ' The English name of code 03 differs from the German one.
        UnitWerteEinheit(12, 1) = "h              |1.0           |F10.02|01|h              |"
        UnitWerteEinheit(12, 2) = "min            |60.0          |F10.02|02|min            |"
        UnitWerteEinheit(12, 3) = "sek            |3600.0        |F10.02|03|sec            |"
        UnitTextBemerkungDEU(12, 1) = ""
        UnitTextBemerkungDEU(12, 2) = ""
        UnitTextBemerkungDEU(12, 3) = ""
        UnitTextBemerkungENG(12, 1) = ""
        UnitTextBemerkungENG(12, 2) = ""
        UnitTextBemerkungENG(12, 3) = ""


        UnitWerteGruppen(13, 1) = "Volumen                  |Volume                   "
        ' Volume uses m³ as the base. The mm³ factor of 1e9 means that 2 m³ becomes 2e9 mm³, which
        ' is above the 999999999 limit in UnitAufbereiten and is therefore shown in exponent form
        ' as 20.00E+08.
        UnitWerteEinheit(13, 1) = "mm³            |1000000000.0  |I10.00|03|mm³            |"
        UnitWerteEinheit(13, 2) = "cm³            |1000000.0     |F10.02|02|cm³            |"
        UnitWerteEinheit(13, 3) = "m³             |1.0           |F10.06|01|m³             |"
        UnitWerteEinheit(13, 4) = "in³            |61023.7       |F10.04|04|in³            |"
        UnitWerteEinheit(13, 5) = "ft³            |35.315        |F10.04|05|ft³            |"
        UnitTextBemerkungDEU(13, 1) = ""
        UnitTextBemerkungDEU(13, 2) = ""
        UnitTextBemerkungDEU(13, 3) = ""
        UnitTextBemerkungDEU(13, 4) = ""
        UnitTextBemerkungDEU(13, 5) = ""
        UnitTextBemerkungENG(13, 1) = ""
        UnitTextBemerkungENG(13, 2) = ""
        UnitTextBemerkungENG(13, 3) = ""
        UnitTextBemerkungENG(13, 4) = ""
        UnitTextBemerkungENG(13, 5) = ""

        UnitWerteGruppen(14, 1) = "Dichte                   |Density                  "
        ' Density uses kg/m³ as the base; 1000 kg/m³ times 0.062428 gives 62.428 lb/ft³.
        UnitWerteEinheit(14, 1) = "kg/m³          |1.0           |F10.02|01|kg/m³          |"
        UnitWerteEinheit(14, 2) = "lb/ft³         |0.062428      |F10.03|02|lb/ft³         |"
        UnitTextBemerkungDEU(14, 1) = ""
        UnitTextBemerkungDEU(14, 2) = ""
        UnitTextBemerkungENG(14, 1) = ""
        UnitTextBemerkungENG(14, 2) = ""

        UnitWerteGruppen(15, 1) = "Viskosität               -Viscosity                "
        ' Viscosity holds two bases in one column: m²/s for the kinematic codes 1-3 and Ns/m² for
        ' the dynamic codes 4-6. Each factor is relative to its own base, so a plain factor ratio
        ' is only meaningful within one kind. UnitUmrechnenViskositaet bridges the two kinds
        ' through density, and cP and mPa s share factor 1000.
        UnitWerteEinheit(15, 1) = "m²/s           |1.0           |F10.08|01|m²/s           |"
        UnitWerteEinheit(15, 2) = "mm²/s          |1000000.0     |F10.02|02|mm²/s          |"
        UnitWerteEinheit(15, 3) = "cSt            |1000000.0     |F10.02|03|cSt            |"
        UnitWerteEinheit(15, 4) = "Ns/m²          |1.0           |F10.05|04|Ns/m²          |"
        UnitWerteEinheit(15, 5) = "cP             |1000.0        |F10.03|05|cP             |"
        UnitWerteEinheit(15, 6) = "mPa s          |1000.0        |F10.03|06|mPa s          |"
        UnitTextBemerkungDEU(15, 1) = ""
        UnitTextBemerkungDEU(15, 2) = ""
        UnitTextBemerkungDEU(15, 3) = "Centistoke"
        UnitTextBemerkungDEU(15, 4) = ""
        UnitTextBemerkungDEU(15, 5) = "Centipoise"
        UnitTextBemerkungDEU(15, 6) = ""
        UnitTextBemerkungENG(15, 1) = ""
        UnitTextBemerkungENG(15, 2) = ""
        UnitTextBemerkungENG(15, 3) = "Centistoke"
        UnitTextBemerkungENG(15, 4) = ""
        UnitTextBemerkungENG(15, 5) = "Centipoise2"
        UnitTextBemerkungENG(15, 6) = ""

        ' Second mass-flow group, with kg/h as the base. Unlike group 7, the imperial ton rows
        ' (codes 07-09) come before the SI ton rows (10-12), and codes 13-16 add standard volume
        ' flows.
        UnitWerteGruppen(16, 1) = "Massenstrom              -Massflow                 "
        UnitWerteEinheit(16, 1) = "kg/h           |1.0           |F10.02|01|kg/h           |"
        UnitWerteEinheit(16, 2) = "kg/min         |0.016667      |F10.03|02|kg/min         |"
        UnitWerteEinheit(16, 3) = "kg/s           |0.00027778    |F10.05|03|kg/s           |"
        UnitWerteEinheit(16, 4) = "lbs/h          |2.2046        |F10.02|04|lbs/h          |"
        UnitWerteEinheit(16, 5) = "lbs/min        |0.036743      |F10.03|05|lbs/min        |"
        UnitWerteEinheit(16, 6) = "lbs/s          |0.00061239    |F10.05|06|lbs/s          |"
        UnitWerteEinheit(16, 7) = "ton/h          |0.0011023     |F10.04|07|ton/h          |"
        UnitWerteEinheit(16, 8) = "ton/min        |0.000018372   |F10.06|08|ton/min        |"
        UnitWerteEinheit(16, 9) = "ton/s          |0.00000030620 |F10.08|09|ton/s          |"
        UnitWerteEinheit(16, 10) = "SI ton/h       |0.001         |F10.04|10|SI ton/h       |"
        UnitWerteEinheit(16, 11) = "SI ton/min     |0.000016667   |F10.06|11|SI ton/min     |"
        UnitWerteEinheit(16, 12) = "SI ton/s       |0.00000027778 |F10.08|12|SI ton/s       |"
        ' Codes 13-16 have the placeholder factor 1.0. UnitUmrechnen1 replaces it at run time with
        ' a factor derived from molar mass or relative density. UnitUmrechnen would use the 1.0 as
        ' it stands.
        UnitWerteEinheit(16, 13) = "SCFM           |1.0           |F10.01|13|SCFM           |"
        UnitWerteEinheit(16, 14) = "Nm³/h          |1.0           |F10.02|14|Nm³/h          |"
        UnitWerteEinheit(16, 15) = "Nm³/min        |1.0           |F10.03|15|Nm³/min        |"
        UnitWerteEinheit(16, 16) = "Nm³/s          |1.0           |F10.03|16|Nm³/s          |"
        UnitTextBemerkungDEU(16, 1) = ""
        UnitTextBemerkungDEU(16, 2) = ""
        UnitTextBemerkungDEU(16, 3) = ""
        UnitTextBemerkungDEU(16, 4) = ""
        UnitTextBemerkungDEU(16, 5) = ""
        UnitTextBemerkungDEU(16, 6) = ""
        UnitTextBemerkungDEU(16, 7) = "Imperial Tonne"
        UnitTextBemerkungDEU(16, 8) = "Imperial Tonne"
        UnitTextBemerkungDEU(16, 9) = "Imperial Tonne"
        UnitTextBemerkungDEU(16, 10) = "Metrische Tonne"
        UnitTextBemerkungDEU(16, 11) = "Metrische Tonne"
        UnitTextBemerkungDEU(16, 12) = "Metrische Tonne"
        UnitTextBemerkungDEU(16, 13) = "Standard Kubik Fuß pro Minute"
        UnitTextBemerkungDEU(16, 14) = "Norm Kubikmeter pro Stunde"
        UnitTextBemerkungDEU(16, 15) = "Norm Kubikmeter pro Minute"
        UnitTextBemerkungDEU(16, 16) = "Norm Kubikmeter pro Sekunde"
        UnitTextBemerkungENG(16, 1) = ""
        UnitTextBemerkungENG(16, 2) = ""
        UnitTextBemerkungENG(16, 3) = ""
        UnitTextBemerkungENG(16, 4) = ""
        UnitTextBemerkungENG(16, 5) = ""
        UnitTextBemerkungENG(16, 6) = ""
        UnitTextBemerkungENG(16, 7) = "Imperial Ton"
        UnitTextBemerkungENG(16, 8) = "Imperial Ton"
        UnitTextBemerkungENG(16, 9) = "Imperial Ton"
        UnitTextBemerkungENG(16, 10) = "Metric Ton"
        UnitTextBemerkungENG(16, 11) = "Metric Ton"
        UnitTextBemerkungENG(16, 12) = "Metric Ton"
        UnitTextBemerkungENG(16, 13) = "Standard Cubic Feet Per Minute"
        UnitTextBemerkungENG(16, 14) = "Norm Cubic Meter per Hour"
        UnitTextBemerkungENG(16, 15) = "Norm Cubic Meter per Minute"
        UnitTextBemerkungENG(16, 16) = "Norm Cubic Meter per Second"


        ' A pressure group without gauge/absolute pairs. UnitUmrechnen applies offsets only when
        ' gruppe is 1, so here 2 bar becomes 2*14.504 = 29.008 psi purely proportionally.
        UnitWerteGruppen(17, 1) = "Drücke                   |Pressure                 "
        UnitWerteEinheit(17, 1) = "bar            |1.0           |F10.02|01|bar            |"
        UnitWerteEinheit(17, 2) = "psi            |14.504        |F10.01|02|psi            |"
        UnitWerteEinheit(17, 3) = "MPa            |0.1           |F10.03|03|MPa            |"
        UnitTextBemerkungDEU(17, 1) = ""
        UnitTextBemerkungDEU(17, 2) = ""
        UnitTextBemerkungDEU(17, 3) = ""
        UnitTextBemerkungENG(17, 1) = ""
        UnitTextBemerkungENG(17, 2) = ""
        UnitTextBemerkungENG(17, 3) = ""

        UnitWerteGruppen(18, 1) = "Durchflusswert           |Flowcoefficient          "
        UnitWerteEinheit(18, 1) = "kV [m³/h]      |1.0           |F10.02|01|kV [m³/h]      |"
        ' Flow coefficient uses kV in m³/h as the base; cV = kV*1.1561, so kV 10 becomes cV
        ' 11.561.
        UnitWerteEinheit(18, 2) = "cV [USGal/min] |1.1561        |F10.03|02|cV [USG/min]   |"
        UnitTextBemerkungDEU(18, 1) = ""
        UnitTextBemerkungDEU(18, 2) = ""
        UnitTextBemerkungENG(18, 1) = ""
        UnitTextBemerkungENG(18, 2) = ""

        UnitWerteGruppen(19, 1) = "Gewichte                 |Weight                   "
        ' Mass uses kg as the base; 50 kg times 2.2046 gives 110.23 lbm.
        UnitWerteEinheit(19, 1) = "kg             |1.0           |F10.02|01|kg             |"
        UnitWerteEinheit(19, 2) = "lbm            |2.2046        |F10.02|02|lbm            |"
        UnitTextBemerkungDEU(19, 1) = ""
        UnitTextBemerkungDEU(19, 2) = ""
        UnitTextBemerkungENG(19, 1) = ""
        UnitTextBemerkungENG(19, 2) = ""

        UnitWerteGruppen(20, 1) = "Enthalpie                |Enthalpie                "
        ' Enthalpy uses kJ/kg as the base; 100 kJ/kg times 0.43031 gives 43.031 Btu/lbs.
        UnitWerteEinheit(20, 1) = "kJ/kg          |1.0           |F10.04|01|kJ/kg          |"
        UnitWerteEinheit(20, 2) = "Btu/lbs        |0.43031       |F10.04|02|Btu/lbs        |"
        UnitTextBemerkungDEU(20, 1) = ""
        UnitTextBemerkungDEU(20, 2) = ""
        UnitTextBemerkungENG(20, 1) = ""
        UnitTextBemerkungENG(20, 2) = ""

        ' Dimensionless group. Every row has factor 1.0, so converting within it never changes the
        ' value, and choosing a code only chooses the display mask. Codes 1-8 give that many
        ' decimals, code 9 is a 10-digit integer and code 10 an 11-digit integer. No remarks are
        ' assigned here.
        UnitWerteGruppen(21, 1) = "---------------------------------------------------"
        UnitWerteEinheit(21, 1) = "-              |1.0           |F10.01|01|-              |"
        UnitWerteEinheit(21, 2) = "-              |1.0           |F10.02|02|-              |"
        UnitWerteEinheit(21, 3) = "-              |1.0           |F10.03|03|-              |"
        UnitWerteEinheit(21, 4) = "-              |1.0           |F10.04|04|-              |"
        UnitWerteEinheit(21, 5) = "-              |1.0           |F10.05|05|-              |"
        UnitWerteEinheit(21, 6) = "-              |1.0           |F10.06|06|-              |"
        UnitWerteEinheit(21, 7) = "-              |1.0           |F10.07|07|-              |"
        UnitWerteEinheit(21, 8) = "-              |1.0           |F10.08|08|-              |"
        UnitWerteEinheit(21, 9) = "-              |1.0           |I10.00|09|-              |"
        UnitWerteEinheit(21, 10) = "-              |1.0           |I11.00|10|-              |"

        UnitWerteGruppen(22, 1) = "Beschleunigung           |Beschleinigung           "
        ' Acceleration has a single row, so its lists hold one item and every conversion within it
        ' returns the input.
        UnitWerteEinheit(22, 1) = "m/s²           |1.0           |F10.02|01|m/s²           |"
        UnitTextBemerkungDEU(22, 1) = ""
        UnitTextBemerkungENG(22, 1) = ""


    End Sub

    ''' <summary>
    ''' Refills a ComboBox with the units of one group in table order. Each item is the 15-character
    ''' name, padded and untrimmed, followed by 30 spaces and a "[[code]]" tag that UnitMarkieren
    ''' and UnitBestimmenIndex read back.
    ''' </summary>
    Sub UnitComboBelegen(ByVal C As ComboBox, ByVal sprache As Integer, ByVal gruppe As Integer)
        '------------------------------------------------------------------------------------------------
        'Einheit: Set in internes Array
        '------------------------------------------------------------------------------------------------
        Dim i As Integer
        Dim s As String = ""
        Dim SEingabe As String = ""

        ' Any run-time error, such as a gruppe outside 0..51, jumps to X. X still calls EndUpdate,
        ' so the control is not left in update mode, and it keeps the items added so far.
        On Error GoTo X

        C.BeginUpdate()
        C.Items.Clear()

        ' The bound is 50, the second dimension of UnitWerteEinheit. An unassigned slot is
        ' Nothing, and Trim turns it into an empty string.
        For i = 1 To UBound(UnitWerteEinheit, 2)
            s = Trim(UnitWerteEinheit(gruppe, i))
            ' Listing stops at the first empty slot, so a gap left inside a group would hide every
            ' row after it.
            If s = "" Then Exit For
            ' The tag starts at character 46 of the finished item, after the 15-character name and
            ' 30 spaces; e.g. psig gives "psig" plus 11 padding spaces, 30 spaces and "[[03]]".
            SEingabe = Space(30) & "[[" & Mid$(s, 39, 2) & "]]"

            ' sprache 1 takes the German name from characters 1-15 and sprache 2 the English name
            ' from 42-56. Any other value leaves an item made only of spaces and the tag.
            If sprache = 1 Then SEingabe = Mid$(s, 1, 15) & SEingabe
            If sprache = 2 Then SEingabe = Mid$(s, 42, 15) & SEingabe

            C.Items.Add(SEingabe)

        Next i

X:
        C.EndUpdate()

    End Sub

    ''' <summary>
    ''' ListBox counterpart of UnitComboBelegen, using the same item layout, tag and error handling,
    ''' so UnitListboxMarkieren can parse the items back.
    ''' </summary>
    Sub UnitListboxBelegen(ByVal C As ListBox, ByVal sprache As Integer, ByVal gruppe As Integer)
        '------------------------------------------------------------------------------------------------
        'Einheit: Set in internes Array
        '------------------------------------------------------------------------------------------------
        Dim i As Integer
        Dim s As String = ""
        Dim SEingabe As String = ""

        On Error GoTo X

        C.BeginUpdate()
        C.Items.Clear()

        For i = 1 To UBound(UnitWerteEinheit, 2)
            s = Trim(UnitWerteEinheit(gruppe, i))
            If s = "" Then Exit For
            ' The same "[[code]]" tag at character 46 as in the combo version.
            ' UnitListboxMarkieren searches for "[[" and does not rely on the position.
            SEingabe = Space(30) & "[[" & Mid$(s, 39, 2) & "]]"

            If sprache = 1 Then SEingabe = Mid$(s, 1, 15) & SEingabe
            If sprache = 2 Then SEingabe = Mid$(s, 42, 15) & SEingabe

            C.Items.Add(SEingabe)

        Next i

X:
        C.EndUpdate()

    End Sub

    ''' <summary>
    ''' Puts into a Label the trimmed name of the unit whose code equals einheit, in the chosen
    ''' language. It searches the group's rows in table order and stops at the first match or at the
    ''' first empty slot.
    ''' </summary>
    Sub UnitLabelBelegen(ByVal C As Label, ByVal sprache As Integer, ByVal gruppe As Integer, ByVal einheit As Integer)
        '------------------------------------------------------------------------------------------------
        'Einheit: Set in internes Array
        '------------------------------------------------------------------------------------------------
        Dim i As Integer
        Dim s As String = ""
        Dim SEingabe As String = ""
        Dim eeinheit As Integer

        On Error GoTo X


        ' The label is cleared first, so a code absent from the group leaves it empty rather than
        ' showing the previous unit.
        C.Text = ""

        For i = 1 To UBound(UnitWerteEinheit, 2)
            s = Trim(UnitWerteEinheit(gruppe, i))
            If s = "" Then Exit For
            ' CInt of the two code characters; a non-numeric code raises an error that jumps to X
            ' and leaves the label empty.
            eeinheit = CInt(Mid$(s, 39, 2))
            ' For sprache 1 or 2 the lines below replace this tag string. With any other sprache
            ' value, a match would put the spaces-and-tag string into the label.
            SEingabe = Space(30) & "[[" & Mid$(s, 39, 2) & "]]"

            If sprache = 1 Then SEingabe = Trim(Mid$(s, 1, 15))
            If sprache = 2 Then SEingabe = Trim(Mid$(s, 42, 15))
            If eeinheit = einheit Then
                C.Text = SEingabe
                Exit For
            End If
        Next i

X:
    End Sub

    ''' <summary>
    ''' Selects the combo item whose "[[code]]" tag equals einheit. Items without a tag are passed
    ''' over, and if nothing matches the first item ends up selected.
    ''' </summary>
    Sub UnitMarkieren(ByVal C As ComboBox, ByVal einheit As Integer)
        '-------------------------------------------------------------------------------------------------------
        'Einheit markieren
        '-------------------------------------------------------------------------------------------------------
        Dim idx As Integer
        Dim idx1 As Integer
        Dim SWert As String = ""
        Dim einheit1 As Integer
        Dim gef As Boolean
        Dim Einschub As String = ""

        On Error GoTo X

        gef = False
        Einschub = "[["

        C.BeginUpdate()
        For idx = 0 To C.Items.Count - 1
            ' Each item is read by making it the selected item. On a ComboBox every change of
            ' SelectedIndex raises SelectedIndexChanged, so handlers on the control also run for
            ' the items passed over.
            C.SelectedIndex = idx
            SWert = C.SelectedItem.ToString

            idx1 = InStr(SWert, Einschub)
            If idx1 > 0 Then
                ' The two characters after "[[" are the code; "[[03]]" gives 3.
                einheit1 = CInt(Mid$(SWert, idx1 + 2, 2))

                If einheit1 = einheit Then
                    C.SelectedIndex = idx
                    gef = True
                    Exit For
                End If
            End If
        Next idx

X:
        C.EndUpdate()

        ' Without a match the loop ends on the last item, and this line moves the selection back
        ' to the first. For example, einheit 99 in the 16-item pressure list ends at index 0.
        If gef = False Then
            C.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' ListBox counterpart of UnitMarkieren, with the same stepping selection, tag parsing and
    ''' fallback to index 0.
    ''' </summary>
    Sub UnitListboxMarkieren(ByVal C As ListBox, ByVal einheit As Integer)
        '-------------------------------------------------------------------------------------------------------
        'Einheit markieren
        '-------------------------------------------------------------------------------------------------------
        Dim idx As Integer
        Dim idx1 As Integer
        Dim SWert As String = ""
        Dim einheit1 As Integer
        Dim gef As Boolean
        Dim Einschub As String = ""

        On Error GoTo X

        gef = False
        Einschub = "[["

        C.BeginUpdate()
        For idx = 0 To C.Items.Count - 1
            ' The selection moves over every item up to the match, as in the combo version, so
            ' code attached to selection changes runs once for each item visited.
            C.SelectedIndex = idx
            SWert = C.SelectedItem.ToString

            idx1 = InStr(SWert, Einschub)
            If idx1 > 0 Then
                einheit1 = CInt(Mid$(SWert, idx1 + 2, 2))

                If einheit1 = einheit Then
                    C.SelectedIndex = idx
                    gef = True
                    Exit For
                End If
            End If
        Next idx

X:
        C.EndUpdate()

        ' Index 0 is chosen when no item's tag equals einheit.
        If gef = False Then
            C.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Looks up a unit by code and returns its name and remark in the chosen language through the
    ''' ByRef parameters.
    ''' </summary>
    Sub UnitBestimmenText(ByVal sprache As Integer, ByVal gruppe As Integer, ByVal einheit As Integer, ByRef einheittext As String, Optional ByRef bemerkung As String = "")
        '=====================================================================================================================================================
        ' Einheit bestimmen aus internem Array anhand gegebener Gruppe und Einheit
        '=====================================================================================================================================================
        Dim anz As Integer
        Dim SWert As String = ""
        Dim Einschub As String = ""


        On Error GoTo X

        Einschub = "[["

        'Anz Einheiten pro Gruppe
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            ' Rows are scanned in table order, so with duplicate codes the first row wins.
            SWert = Trim(UnitWerteEinheit(gruppe, anz))

            ' CDbl of an empty slot's code field raises an error that jumps to X. A code missing
            ' from the group therefore leaves einheittext and bemerkung as the caller passed them.
            If CDbl(Mid(SWert, 39, 2)) = einheit Then
                ' bemerkung is reset only on a match. With sprache other than 1 or 2 it comes back
                ' empty while einheittext keeps the caller's value.
                bemerkung = ""
                If sprache = 1 Then
                    einheittext = Trim(Mid(SWert, 1, 15))
                    ' The remark is taken at the matched position anz, not at the code, so the
                    ' remark arrays have to follow the order of UnitWerteEinheit.
                    bemerkung = UnitTextBemerkungDEU(gruppe, anz)
                End If
                If sprache = 2 Then
                    einheittext = Trim(Mid(SWert, 42, 15))
                    bemerkung = UnitTextBemerkungENG(gruppe, anz)
                End If
                Exit For
            End If
        Next anz
X:
    End Sub
    ''' <summary>
    ''' Converts a range given in the group's base unit (barg, °C, kg/h and so on) into the chosen
    ''' unit. The parameters are ByRef Short, so callers must pass Short variables, and the function
    ''' returns 0 on every path.
    ''' </summary>
    Function UnitRange(ByRef gruppe As Short, ByRef einheit As Short, ByRef range_von As Single, ByRef range_bis As Single, ByRef range_von_unit As Single, ByRef range_bis_unit As Single) As Integer
        '===============================================================================================
        ' Range von und bis umrechnen bei Vorgabe der Einheitgruppe und Einheit
        '===============================================================================================
        Dim anz As Integer
        Dim sm As String = ""

        Dim umrech As Single
        On Error GoTo X
        '__________________________________________________________________________________________________________________________________________________________________________

        'Einheit 00 (unitless)
        If (gruppe = 0 And einheit = 0) Then
            ' Group 0 with unit 0 means unitless, and the range is copied unchanged.
            range_von_unit = range_von
            range_bis_unit = range_bis
            Return 0
        End If


        'Anz Einheiten pro Gruppe
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, anz))
            ' If the code is absent, the loop reaches an empty slot where CDbl fails. The handler
            ' at X then copies the range unconverted, which is also what group 0 with a nonzero
            ' unit gets.
            If CDbl(Mid(sm, 39, 2)) = einheit Then
                umrech = Val(Mid(sm, 17, 14))
                Exit For
            End If
        Next anz

        ' Proportional case: 0..10 barg shown in psig (code 3) becomes 0..145.04.
        range_von_unit = (range_von * umrech)
        range_bis_unit = (range_bis * umrech)

        'Sonderbehandlung nicht proportional
        'Druck
        If gruppe = 1 Then
            ' Absolute pressure units add one bar before scaling. 0..10 barg in psi abs (code 4)
            ' becomes 14.504..159.544, and in kg/cm² abs (code 16) it becomes 1.0197..11.2167.
            If einheit = 2 Then
                range_von_unit = (range_von + 1) * umrech
                range_bis_unit = (range_bis + 1) * umrech
            End If
            If einheit = 4 Then
                range_von_unit = (range_von + 1) * umrech
                range_bis_unit = (range_bis + 1) * umrech
            End If
            If einheit = 6 Then
                range_von_unit = (range_von + 1) * umrech
                range_bis_unit = (range_bis + 1) * umrech
            End If
            If einheit = 14 Then
                range_von_unit = (range_von + 1) * umrech
                range_bis_unit = (range_bis + 1) * umrech
            End If
            If einheit = 16 Then
                range_von_unit = (range_von + 1) * umrech
                range_bis_unit = (range_bis + 1) * umrech
            End If
        End If

        'Temperatur
        If gruppe = 2 Then
            ' Temperature factors are 1.0, so the values from the proportional step equal the
            ' input. The formulas here overwrite them, e.g. 0..100 °C gives 32..212 °F.
            If einheit = 2 Then
                range_von_unit = range_von * 1.8 + 32
                range_bis_unit = range_bis * 1.8 + 32
            End If
            ' 0..100 °C gives 273.15..373.15 K.
            If einheit = 3 Then
                range_von_unit = range_von + 273.15
                range_bis_unit = range_bis + 273.15
            End If
            ' °R adds 459.67 to the Fahrenheit value, so 100 °C gives 212 + 459.67 = 671.67.
            If einheit = 4 Then
                range_von_unit = range_von * 1.8 + 32 + 459.67
                range_bis_unit = range_bis * 1.8 + 32 + 459.67
            End If
        End If
        ' Code 1 (°C) and the non-pressure groups fall through with the proportional values.
        Return 0
X:
        ' Error fallback: the outputs get the unconverted input range, so callers cannot tell a
        ' failed lookup from a factor of 1.
        range_von_unit = range_von
        range_bis_unit = range_bis
        Return 0
    End Function

    ''' <summary>
    ''' Turns a value into display text using the format mask of the row whose code equals einheit.
    ''' The decimal separator is forced to sdecimal, and stelle adds extra decimals to F masks. The
    ''' result goes to ausgabe, and the return value is the 0 set on entry.
    ''' </summary>
    Function UnitAufbereiten(ByVal gruppe As Integer, ByVal einheit As Integer, ByVal eingabe As Single, ByVal sdecimal As String, ByRef ausgabe As String, Optional ByVal stelle As Integer = 0) As Integer
        '==============================================================================================================================================================================
        'Eingabe aufbereiten in UNITWERT, noch umrechnen in Einheit Parameter Format
        '==============================================================================================================================================================================
        Dim anz As Integer
        Dim idx As Integer
        Dim sm As String = ""
        Dim dausgabe As String = ""
        Dim sformat As String = ""
        Dim cdigits As Integer
        Dim cpostpoint As Integer
        Dim idx2 As Integer

        ' Any error jumps to x near the end, which returns 0 with ausgabe holding whatever was
        ' assigned before the error, possibly the caller's own value.
        On Error GoTo x

        UnitAufbereiten = 0

        '__________________________________________________________________________________________________________________________________________________________________________
        'Anz Einheiten pro Gruppe
        For idx = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, idx))

            If CDbl(Mid(sm, 39, 2)) = einheit Then
                ' The mask is six characters such as "F10.02": a type letter, the total width, a
                ' dot and the decimal count.
                sformat = Mid(sm, 32, 6)
                Exit For
            End If
        Next idx

        'Zeigt eine Überschreitung große Zahlen, es wird alles in 9.99E+10 Formatierte Zahl umgewandelt
        idx2 = 0
        ' Only values above 999999999 switch to exponent form. Negative values of any size keep
        ' the normal mask.
        If eingabe > 999999999.0F Then idx2 = -1


        'I-Mask Infos holen
        If Mid(sformat, 1, 1) = "I" Then

            cdigits = CInt(Val(Mid(sformat, 2, 2)))
            cpostpoint = CInt(Val(Mid(sformat, 5, 2)))
            dausgabe = New String("#", (cdigits - 1))
            dausgabe = dausgabe & "0"

            ausgabe = Trim(Format(eingabe, dausgabe))


            'Zeigt eine Überschreitung große Zahlen, es wird alles in 9.99E+10 Formatierte Zahl umgewandelt
            If idx2 = -1 Then
                ' Large values use two integer digits in the mantissa, e.g. 2.0E+9 becomes
                ' "20.00E+08".
                ausgabe = Trim(Format(eingabe, "00.00E+00"))
            End If

        End If

        'F-Mask Infos holen Nicht in Exponenten formatieren
        If Mid(sformat, 1, 1) = "F" Then

            cdigits = CInt(Val(Mid(sformat, 2, 2)))
            cpostpoint = CInt(Val(Mid(sformat, 5, 2)))
            ' stelle raises the decimal count, so F10.02 with stelle 1 shows three decimals.
            cpostpoint = cpostpoint + stelle
            ' The integer part gets the width minus the decimals minus one for the point; F10.02
            ' gives 7. A stelle of 8 or more makes this negative for F10.02, so the New String
            ' below fails and the error path is taken.
            cdigits = cdigits - cpostpoint - 1
            ' For F10.02 with stelle 0 the mask becomes "#######.00", and for F10.08 it becomes
            ' "#.00000000".
            dausgabe = New String("#", cdigits) & "." & New String("0", cpostpoint)
            Call UTILITYStringReplace("#.", "0.", dausgabe)
            ' Format writes the decimal separator of the current culture, which is why the step
            ' below rewrites it to sdecimal.
            ausgabe = Trim(Format(eingabe, dausgabe))

            'Zeigt eine Überschreitung große Zahlen, es wird alles in 9.99E+10 Formatierte Zahl umgewandelt
            If idx2 = -1 Then
                ausgabe = Trim(Format(eingabe, "00.00E+00"))
            End If

        End If

        'Punkt zu Komma
        If sdecimal = "," Then
            ' Only the first occurrence is swapped. That is enough because neither mask contains a
            ' thousands separator: with sdecimal "," the text "3.14" becomes "3,14", and with "."
            ' the reverse happens.
            idx = InStr(ausgabe, ".")
            If idx > 0 Then
                Mid$(ausgabe, idx, 1) = ","
            End If


        Else

            If sdecimal = "." Then
                idx = InStr(ausgabe, ",")
                If idx > 0 Then
                    Mid$(ausgabe, idx, 1) = "."
                End If
            End If
        End If

' Both labels mark the common exit, so the normal path and the error path return the same value.
Xnochmal:
X:

        Return (UnitAufbereiten)

    End Function
    ''' <summary>
    ''' Reads the unit code out of a list item built by UnitComboBelegen or UnitListboxBelegen.
    ''' einheit is left unchanged when the item has no "[[" tag.
    ''' </summary>
    Sub UnitBestimmenIndex(ByVal SWert As String, ByRef einheit As Integer)
        '==================================================================================================
        'Einheit bestimmen
        '==================================================================================================
        Dim idx1 As Integer
        Dim einheitsteil As String = ""

        On Error GoTo X
        einheitsteil = "[["

        idx1 = InStr(SWert, einheitsteil)

        If idx1 > 0 Then
            ' Val reads the two characters after "[["; "[[14]]" gives 14, and non-numeric
            ' characters give 0.
            einheit = CInt(Val(Mid$(SWert, idx1 + 2, 2)))
        End If
X:
    End Sub

    ''' <summary>
    ''' Converts wert from unit einheit to unit einheitneu within one group, using the table factors
    ''' plus the special formulas for group 1 pressure and group 2 temperature. It has no error
    ''' handler and returns the 0 set at the start.
    ''' </summary>
    Function UnitUmrechnen(ByVal wert As Single, ByVal einheitneu As Integer, ByVal gruppe As Integer, ByVal einheit As Integer, ByRef ergebnis As Single) As Integer
        '=========================================================================================================================================================================
        'Beschreibung: Umrechnen: Hauptroutine
        ' Eingabe: wert: Wert der umzurechnen ist
        '          einheitneu: neue Einheit
        '          gruppe: Gruppe der Einheit
        '          einheit: Einheit des Originalwertes
        ' Ausgabe: ergebnis: umgerechneter Wert
        ' Return: >0= Fehler, 0=io
        '==========================================================================================================================================================================

        Dim anz As Integer
        Dim umrech As Single
        Dim sm As String = ""
        Dim eingabe As Single
        Dim ergebnis1 As Single

        UnitUmrechnen = 0

        'NoValue
        If wert = 3.0E+33F Then
            ' 3.0E+33 marks "no value" and is returned as is, without any lookup.
            ergebnis = 3.0E+33F
            Exit Function
        End If

        '__________________________________________________________________________________________________________________________________________________________________________
        'Anz Einheiten pro Gruppe
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, anz))

            ' Val instead of CDbl: an empty slot gives 0 without error, so the loop runs through
            ' all 50 slots. If no row has the code, umrech stays 0 and the division below gives an
            ' infinite or NaN Single rather than an error.
            If Val(Mid(sm, 39, 2)) = einheit Then
                ' The factor is read from characters 17-30 of the record.
                umrech = Val(Mid(sm, 17, 14))
                Exit For
            End If
        Next anz

        'Anz Einheiten pro Gruppe
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, anz))
            If Val(Mid(sm, 39, 2)) = einheitneu Then
                ergebnis1 = Val(Mid(sm, 17, 14))
                Exit For
            End If
        Next anz

        'Proportionale Umrechnung
        '__________________________________________________________________________________________________________________________________________________________________________
        eingabe = wert / umrech
        ergebnis = eingabe * ergebnis1


        'Sonderbehandlung nicht proportional
        '__________________________________________________________________________________________________________________________________________________________________________
        'Druck
        If gruppe = 1 Then

            'Eingabe
            If einheit = 2 Then eingabe = (wert - 1) / umrech
            ' Absolute input first subtracts one bar expressed in its own unit and then divides,
            ' giving barg. 87.024 psi abs becomes (87.024 - 14.504)/14.504 = 5 barg.
            If einheit = 4 Then eingabe = (wert - 14.504) / umrech
            ' MPa abs subtracts 0.1 MPa, so 0.6 MPa abs becomes (0.6 - 0.1)/0.1 = 5 barg.
            If einheit = 6 Then eingabe = (wert - 0.1) / umrech
            ' kPa abs subtracts 100 kPa, so 200 kPa abs becomes 1 barg.
            If einheit = 14 Then eingabe = (wert - UnitWertGruppe1Einheit14) / umrech
            If einheit = 16 Then eingabe = (wert - 1.0197) / umrech

            'Umrechnung Standard
            ergebnis = eingabe * ergebnis1


            'Nicht proportionale Ergebnisstränge einfügen
            If einheitneu = 2 Then
                ' Absolute output adds one bar to the barg value before scaling: 5 barg becomes (5
                ' + 1)*1 = 6 bar abs or 6*14.504 = 87.024 psi abs. Gauge targets keep the plain
                ' product computed just above.
                ergebnis = (eingabe + 1) * ergebnis1
            End If
            If einheitneu = 4 Then
                ergebnis = (eingabe + 1) * ergebnis1
            End If
            If einheitneu = 6 Then
                ergebnis = (eingabe + 1) * ergebnis1
            End If
            If einheitneu = 14 Then
                ergebnis = (eingabe + 1) * ergebnis1
            End If
            If einheitneu = 16 Then
                ergebnis = (eingabe + 1) * ergebnis1
            End If

        End If

        'Temperatur
        '__________________________________________________________________________________________________________________________________________________________________________
        If gruppe = 2 Then

            ' Temperature factors are 1.0, so the proportional result equals wert. These lines set
            ' eingabe to °C and the ones below compute the target from °C; a code outside 1-4 on
            ' either side leaves the proportional value.
            If einheit = 1 Then eingabe = wert
            ' 212 °F becomes (212 - 32)/1.8 = 100 °C.
            If einheit = 2 Then eingabe = (wert - 32) / 1.8
            If einheit = 3 Then eingabe = wert - 273.15
            ' °R becomes °C by removing 459.67 and 32 and dividing by 1.8, so 671.67 °R becomes
            ' 100 °C.
            If einheit = 4 Then eingabe = (wert - 32 - 459.67) / 1.8

            ' From 100 °C: code 1 gives 100, code 2 gives 212, code 3 gives 373.15 and code 4
            ' gives 671.67.
            If einheitneu = 1 Then ergebnis = eingabe
            If einheitneu = 2 Then ergebnis = eingabe * 1.8 + 32
            If einheitneu = 3 Then ergebnis = eingabe + 273.15
            If einheitneu = 4 Then ergebnis = eingabe * 1.8 + 32 + 459.67
        End If


    End Function
    ''' <summary>
    ''' Converts within the group whose codes 13-16 are SCFM and Nm³ per hour, minute and second,
    ''' for which the table holds only placeholder factors. Those factors are derived from molmasse
    ''' or, failing that, from bez_rho. The derived SCFM and Nm³/h factors are returned through scfm
    ''' and ncmh.
    ''' </summary>
    Function UnitUmrechnen1(ByVal woher As String, ByVal wert As Single, ByVal einheitneu As Integer, ByVal gruppe As Integer, ByVal einheit As Integer, ByRef ergebnis As Single, ByVal molmasse As Single, ByVal MolaresNormvolumen As Single, ByVal bez_rho As Single, ByRef scfm As Single, ByRef ncmh As Single) As Integer
        '=========================================================================================================================================================
        'Beschreibung: Umrechnung von scfm und nm³/h
        ' Umrechnung
        '=========================================================================================================================================================
        Dim anz As Integer
        Dim umrech As Single
        Dim sm As String = ""
        Dim ergebnis1 As Single
        Dim einheittext As String = ""
        Dim einheittextNeu As String = ""

        Dim umrechnetemp As Single


        ' The result stays 0 on every path except the missing-data check, which returns 1.
        UnitUmrechnen1 = 0

        If wert = 3.0E+33F Then
            ergebnis = 3.0E+33F
            Exit Function
        End If

        'Prüfung ob alle erforderlichen Werte zur Erfüllung der Umrechnung vorhanden sind

        If einheit = 13 Or einheit = 14 Or einheit = 15 Or einheit = 16 Then
            ' A standard-volume source needs molar mass or relative density, each counted as
            ' absent when 0 or 3.0E+33. Without both, ergebnis and scfm get the no-value marker
            ' and 1 is returned, while ncmh keeps the caller's value. A mass-unit source gets past
            ' this check even without data.
            If (molmasse = 0 Or molmasse = 3.0E+33F) And (bez_rho = 0 Or bez_rho = 3.0E+33F) Then
                ergebnis = 3.0E+33F
                scfm = 3.0E+33F
                Return 1
            End If

        End If

        ' From here on the no-value marker counts as zero, so the tests below only ask for nonzero
        ' values.
        If molmasse = 3.0E+33F Then molmasse = 0.0F
        If bez_rho = 3.0E+33F Then bez_rho = 0.0F

        scfm = 3.0E+33F
        If molmasse <> 0 Then
            ' SCFM factor per kg/h is 13.93 divided by the molar mass; with 28.97 it is 0.48084,
            ' so 100 kg/h gives 48.08 SCFM.
            scfm = 1 / (molmasse / 13.93) 'SCFM
        ElseIf bez_rho <> 0 Then
            ' Without a molar mass it is derived as relative density times 28.97; bez_rho 0.6
            ' gives 17.382 and a factor of 0.8014.
            molmasse = (bez_rho * 28.97)
            scfm = 1 / (molmasse / 13.93) 'SCFM
        End If

        ncmh = 3.0E+33F
        If molmasse <> 0 Then
            ' Nm³/h per kg/h is MolaresNormvolumen divided by the molar mass; with 22.414 and
            ' 28.97 it is 0.7737, so 100 kg/h gives 77.37 Nm³/h.
            ncmh = (1 / (molmasse / MolaresNormvolumen))
        ElseIf bez_rho <> 0 Then
            molmasse = (bez_rho * 28.97)
            ncmh = (1 / (molmasse / MolaresNormvolumen))
        End If

        '__________________________________________________________________________________________________________________________________________________________________________
        'Anz Einheiten pro Gruppe
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            ' The lookup works as in UnitUmrechnen; for codes 13-16 the factors found are replaced
            ' below, and an absent code leaves umrech at 0.
            sm = Trim(UnitWerteEinheit(gruppe, anz))

            If Val(Mid(sm, 39, 2)) = einheit Then
                umrech = Val(Mid(sm, 17, 14))
                einheittext = Trim(Mid(sm, 1, 15))
                Exit For
            End If
        Next anz

        'Anz Einheiten pro Gruppe
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, anz))
            If Val(Mid(sm, 39, 2)) = einheitneu Then
                ergebnis1 = Val(Mid(sm, 17, 14))
                einheittextNeu = Trim(Mid(sm, 1, 15))
                Exit For
            End If
        Next anz

        'scfm übernehmen
        If einheit = 13 Then umrech = scfm
        ' An SCFM target needs the derived factor. When it could not be computed, the marker is
        ' returned with result 0, not 1.
        If einheitneu = 13 Then
            If scfm = 3.0E+33F Then
                ergebnis = 3.0E+33F
                Exit Function
            End If
            ergebnis1 = scfm
        End If

        'ncmh übernehmen
        'Stunde
        If einheit = 14 Then umrech = ncmh
        'Minute
        If einheit = 15 Then umrech = ncmh / 60
        'Sekunde
        If einheit = 16 Then umrech = ncmh / 3600

        ' For Nm³ targets scfm is set to the marker, so only ncmh is reported. The per-minute and
        ' per-second factors divide the hourly one, e.g. 77.37 Nm³/h becomes 1.2895 Nm³/min and
        ' 0.021492 Nm³/s.
        If einheitneu = 14 Or einheitneu = 15 Or einheitneu = 16 Then
            scfm = 3.0E+33F
            If ncmh = 3.0E+33F Then
                ergebnis = 3.0E+33F
                Exit Function
            End If
            'Stunde
            If einheitneu = 14 Then ergebnis1 = ncmh
            'Minute
            If einheitneu = 15 Then ergebnis1 = ncmh / 60
            'Sekunde
            If einheitneu = 16 Then ergebnis1 = ncmh / 3600
        End If

        'Proportionale Umrechnung
        '__________________________________________________________________________________________________________________________________________________________________________

        umrechnetemp = wert / umrech
        ' Source value to kg/h, then to the target: 48.084 SCFM with molar mass 28.97 becomes
        ' 48.084/0.48084 = 100 kg/h, and then 77.37 Nm³/h.
        ergebnis = umrechnetemp * ergebnis1

    End Function

    ''' <summary>
    ''' Converts viscosity within group 15, between kinematic codes 1-3 and dynamic codes 4-6, using
    ''' a working density that comes from bez_rho times 998 or else from rho. It returns 1 when no
    ''' density is available and 0 otherwise.
    ''' </summary>
    Function UnitUmrechnenViskositaet(ByVal wert As Single, ByVal einheitneu As Integer, ByVal gruppe As Integer, ByVal einheit As Integer, ByVal rho As Single, ByVal bez_rho As Single, ByRef ergebnis As Single) As Integer
        '=========================================================================================================================================================================
        'Beschreibung: Umrechnen von Viskosität auf Viskosität und Viskosität auf Dyn. Viskosität
        'Eingabe: wert: Wert der umzurechnen ist
        '          einheitneu: neue Einheit
        '          gruppe: Gruppe der Einheit
        '          einheit: Einheit des Originalwertes
        ' Ausgabe: ergebnis: umgerechneter Wert
        ' Return: >0= Fehler, 0=io
        '==========================================================================================================================================================================

        Dim anz As Integer
        Dim umrech As Single
        Dim sm As String = ""
        Dim ergebnis1 As Single
        Dim zwischenwert As Single

        Dim temp1 As Single
        Dim temp2 As Single
        Dim einheitt As Integer
        Dim einheittneu As Integer
        Dim rho1 As Single
        Dim rhox As Single
        Dim umrech1 As Single
        Dim umrech2 As Single

        UnitUmrechnenViskositaet = 0

        'NoValue
        If wert = 3.0E+33F Then
            ergebnis = 3.0E+33F
            Exit Function
        End If

        ' The caller's codes are saved because the next lines map code 6 to 5 and the lines at the
        ' end put them back.
        einheitt = einheitneu
        einheittneu = einheit
        'in Kinematischer Viskosität umrechenn
        If einheitneu = 6 Then einheitneu = 5
        ' mPa s and cP have the same factor 1000, so code 6 is handled as code 5 in every branch
        ' below.
        If einheit = 6 Then einheit = 5

        'Bestimmung von Strömungsrichtung Einheit umrechnen
        '===============================================================================================================
        'kinematische Viskosität auf Dynamische Viskosität
        'Prüfung ob alle erforderlichen Werte zur Erfüllung der Umrechnung vorhanden sind

        If (rho = 0 Or rho = 3.0E+33F) And (bez_rho = 0 Or bez_rho = 3.0E+33F) Then
            ' A density is required for every conversion, including kinematic to kinematic. With
            ' rho and bez_rho both 0 or 3.0E+33 the result is the marker and 1 is returned.
            ergebnis = 3.0E+33F
            Return 1
        End If

        ' The marker is turned into 0 so the density choice below can test plain numbers.
        If rho = 3.0E+33F Then rho = 0.0F
        If bez_rho = 3.0E+33F Then bez_rho = 0.0F

        ' Relative density is applied to 998 kg/m³ and takes precedence over rho: bez_rho 0.85
        ' gives rhox 848.3 whatever rho holds. With bez_rho at 0, rho itself is used.
        rho1 = 998.0F
        rhox = rho
        If bez_rho > 0 Then
            rhox = rho1 * bez_rho
        End If

        '__________________________________________________________________________________________________________________________________________________________________________
        'Anz Einheiten pro Gruppe
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, anz))

            If Val(Mid(sm, 39, 2)) = einheit Then
                umrech = Val(Mid(sm, 17, 14))
                Exit For
            End If
        Next anz

        'Anz Einheiten pro Gruppe
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, anz))
            If Val(Mid(sm, 39, 2)) = einheitneu Then
                ergebnis1 = Val(Mid(sm, 17, 14))
                Exit For
            End If
        Next anz

        'Mpa s
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, anz))
            If Val(Mid(sm, 39, 2)) = 4.0 Then
                ' Factor of code 4 (Ns/m²), used to bring a dynamic value to the dynamic base
                ' before dividing by density.
                umrech1 = Val(Mid(sm, 17, 14))
                Exit For
            End If
        Next anz

        'Nm/m²
        For anz = 1 To UBound(UnitWerteEinheit, 2)
            sm = Trim(UnitWerteEinheit(gruppe, anz))
            If Val(Mid(sm, 39, 2)) = 1.0 Then
                ' Factor of code 1 (m²/s), used to bring a kinematic value to the kinematic base
                ' before multiplying by density.
                umrech2 = Val(Mid(sm, 17, 14))
                Exit For
            End If
        Next anz

        'Proportionale Umrechnung Kinematische Viskosität---------------------------------------------------------------------
        If (einheitneu = 1 Or einheitneu = 2 Or einheitneu = 3) And (einheit = 1 Or einheit = 2 Or einheit = 3) Then
            ' Same-kind conversion needs no density: 25 mm²/s becomes 25/1000000*1 = 0.000025
            ' m²/s.
            temp1 = wert / umrech
            ergebnis = temp1 * ergebnis1
        End If

        'Proportionale Umrechnung Dynamisch Viskosität---------------------------------------------------------------------
        'mpa s
        If (einheitneu = 4 Or einheitneu = 5) And (einheit = 4 Or einheit = 5) Then
            ' 0.5 Ns/m² becomes 0.5/1*1000 = 500 cP.
            temp1 = wert / umrech
            ergebnis = temp1 * ergebnis1
        End If

        'Proportionale Umrechnung mm²/s zu Dyn. Viskosität---------------------------------------------------------------------
        'mm/s
        If (einheitneu = 1 Or einheitneu = 2 Or einheitneu = 3) And (einheit = 4 Or einheit = 5) Then
            ' Dynamic to kinematic divides by density: 10 cP becomes 0.01 Ns/m², then 0.01/848.3 =
            ' 0.000011788 m²/s, then 11.788 cSt. Codes outside 1-6 match no branch, and ergebnis
            ' keeps its incoming value.
            temp1 = wert / umrech
            temp2 = temp1 * umrech1
            zwischenwert = temp2 * (1 / rhox)
            ergebnis = zwischenwert * ergebnis1
        End If

        If (einheitneu = 4 Or einheitneu = 5) And (einheit = 1 Or einheit = 2 Or einheit = 3) Then
            ' Kinematic to dynamic multiplies by density: 1 cSt with rhox 998 becomes 0.000001
            ' m²/s, then 0.000998 Ns/m², then 0.998 cP.
            temp1 = wert / umrech
            temp2 = temp1 * umrech2
            zwischenwert = temp2 * rhox
            ergebnis = zwischenwert * ergebnis1
        End If
        ' The saved codes are written back into the parameters here.
        einheitneu = einheitt
        einheit = einheittneu

    End Function
    ''' <summary>
    ''' Writes an alternative factor set into the same arrays without clearing them. Rows it omits,
    ''' such as pressure row 16 and the Nm³ rows of group 16, keep whatever was there before.
    ''' Several factors differ from UnitDatenBelegen, for example atm g 0.98684 against 0.98692
    ''' and lbm 2.204622476 against 2.2046, so conversions depend on which routine ran last.
    ''' </summary>
    Sub UnitDatenBelegen_ALT()

        ' Pressure with 15 rows. The kg/cm² g factor here is 1.01967 instead of 1.0197, so gauge
        ' values in that unit differ slightly depending on which fill routine ran last.
        UnitWerteGruppen(1, 1) = "Drücke                   |Pressure                 "
        UnitWerteEinheit(1, 1) = "barg           |1.0           |F10.02|01|barg           |"
        UnitWerteEinheit(1, 2) = "bar abs        |1.0           |F10.02|02|bar abs        |"
        UnitWerteEinheit(1, 3) = "psig           |14.504        |F10.01|03|psig           |"
        UnitWerteEinheit(1, 4) = "psi abs        |14.504        |F10.01|04|psi abs        |"
        UnitWerteEinheit(1, 5) = "MPa g          |0.1           |F10.03|05|MPa g          |"
        UnitWerteEinheit(1, 6) = "MPa abs        |0.1           |F10.03|06|MPa abs        |"
        UnitWerteEinheit(1, 7) = "torr g         |750.06        |F10.01|07|torr g         |"
        ' This atm g factor is the one that takes effect when this routine ran last.
        UnitWerteEinheit(1, 8) = "atm g          |0.98684       |F10.02|08|atm g          |"
        UnitWerteEinheit(1, 9) = "lbf/ft² g      |2088.5        |F10.01|09|lbf/ft² g      |"
        UnitWerteEinheit(1, 10) = "kp/cm² g       |1.0197        |F10.02|10|kp/cm² g       |"
        UnitWerteEinheit(1, 11) = "at g           |1.0197        |F10.02|11|at g           |"
        UnitWerteEinheit(1, 12) = "lbf/in² g      |14.504        |F10.01|12|lbf/in² g      |"
        UnitWerteEinheit(1, 13) = "kPa g          |100.0         |F10.03|13|kPa g          |"
        UnitWerteEinheit(1, 14) = "kPa abs        |100.0         |F10.03|14|kPa abs        |"
        UnitWerteEinheit(1, 15) = "kg/cm² g       |1.01967       |F10.02|15|kg/cm² g       |"

        ' The group 1 remarks here drop the "g=" prefix and leave the atm and at explanations
        ' empty.
        UnitTextBemerkungDEU(1, 1) = "Überdruck"
        UnitTextBemerkungDEU(1, 2) = ""
        UnitTextBemerkungDEU(1, 3) = ""
        UnitTextBemerkungDEU(1, 4) = ""
        UnitTextBemerkungDEU(1, 5) = ""
        UnitTextBemerkungDEU(1, 6) = ""
        UnitTextBemerkungDEU(1, 7) = ""
        UnitTextBemerkungDEU(1, 8) = ""
        UnitTextBemerkungDEU(1, 9) = ""
        UnitTextBemerkungDEU(1, 10) = ""
        UnitTextBemerkungDEU(1, 11) = ""
        UnitTextBemerkungDEU(1, 12) = ""
        UnitTextBemerkungDEU(1, 13) = ""
        UnitTextBemerkungDEU(1, 14) = ""
        UnitTextBemerkungDEU(1, 15) = ""

        UnitTextBemerkungENG(1, 1) = "Over Pressure"
        UnitTextBemerkungENG(1, 2) = ""
        UnitTextBemerkungENG(1, 3) = ""
        UnitTextBemerkungENG(1, 4) = ""
        UnitTextBemerkungENG(1, 5) = ""
        UnitTextBemerkungENG(1, 6) = ""
        UnitTextBemerkungENG(1, 7) = ""
        UnitTextBemerkungENG(1, 8) = ""
        UnitTextBemerkungENG(1, 9) = ""
        UnitTextBemerkungENG(1, 10) = ""
        UnitTextBemerkungENG(1, 11) = ""
        UnitTextBemerkungENG(1, 12) = ""
        UnitTextBemerkungENG(1, 13) = ""
        UnitTextBemerkungENG(1, 14) = ""
        UnitTextBemerkungENG(1, 15) = ""


        UnitWerteGruppen(2, 1) = "Temperaturen             |Temperature              "
        UnitWerteEinheit(2, 1) = "°C             |1.0           |F10.00|01|°C             |"
        UnitWerteEinheit(2, 2) = "°F             |1.0           |F10.02|02|°F             |"
        UnitWerteEinheit(2, 3) = "K              |1.0           |F10.02|03|K              |"
        UnitWerteEinheit(2, 4) = "°R             |1.0           |F10.02|04|°R             |"
        UnitTextBemerkungDEU(2, 1) = ""
        UnitTextBemerkungDEU(2, 2) = ""
        UnitTextBemerkungDEU(2, 3) = ""
        UnitTextBemerkungDEU(2, 4) = ""
        UnitTextBemerkungENG(2, 1) = ""
        UnitTextBemerkungENG(2, 2) = ""
        UnitTextBemerkungENG(2, 3) = ""
        UnitTextBemerkungENG(2, 4) = ""

        UnitWerteGruppen(3, 1) = "Längen                   |Length                   "
        UnitWerteEinheit(3, 1) = "mm             |1000.0        |F10.02|03|mm             |"
        UnitWerteEinheit(3, 2) = "cm             |100.0         |F10.01|02|cm             |"
        UnitWerteEinheit(3, 3) = "m              |1.0           |F10.03|01|m              |"
        UnitWerteEinheit(3, 4) = "in             |39.37         |F10.03|04|in             |"
        UnitWerteEinheit(3, 5) = "ft             |3.2808        |F10.04|05|ft             |"
        UnitTextBemerkungDEU(3, 1) = ""
        UnitTextBemerkungDEU(3, 2) = ""
        UnitTextBemerkungDEU(3, 3) = ""
        UnitTextBemerkungDEU(3, 4) = ""
        UnitTextBemerkungDEU(3, 5) = ""
        UnitTextBemerkungENG(3, 1) = ""
        UnitTextBemerkungENG(3, 2) = ""
        UnitTextBemerkungENG(3, 3) = ""
        UnitTextBemerkungENG(3, 4) = ""
        UnitTextBemerkungENG(3, 5) = ""

        UnitWerteGruppen(4, 1) = "Flächen                  |Area                     "
        UnitWerteEinheit(4, 1) = "mm²            |1000000.0     |F10.02|03|mm²            |"
        UnitWerteEinheit(4, 2) = "cm²            |10000.0       |F10.02|02|cm²            |"
        UnitWerteEinheit(4, 3) = "m²             |1.0           |F10.06|01|m²             |"
        UnitWerteEinheit(4, 4) = "in²            |1550.0        |F10.04|04|in²            |"
        UnitWerteEinheit(4, 5) = "ft²            |10.764        |F10.04|05|ft²            |"
        UnitTextBemerkungDEU(4, 1) = ""
        UnitTextBemerkungDEU(4, 2) = ""
        UnitTextBemerkungDEU(4, 3) = ""
        UnitTextBemerkungDEU(4, 4) = ""
        UnitTextBemerkungDEU(4, 5) = ""
        UnitTextBemerkungENG(4, 1) = ""
        UnitTextBemerkungENG(4, 2) = ""
        UnitTextBemerkungENG(4, 3) = ""
        UnitTextBemerkungENG(4, 4) = ""
        UnitTextBemerkungENG(4, 5) = ""

        UnitWerteGruppen(5, 1) = "Spannungen               |Stress                   "
        UnitWerteEinheit(5, 1) = "N/mm²          |1.0           |F10.02|01|N/mm²          |"
        UnitWerteEinheit(5, 2) = "MPa            |1.0           |F10.02|02|MPa            |"
        ' ksi factor 0.145032632 against 0.14504 in UnitDatenBelegen, so 100 N/mm² gives 14.5033
        ' ksi here.
        UnitWerteEinheit(5, 3) = "ksi            |0.145032632   |F10.02|03|ksi            |"
        UnitTextBemerkungDEU(5, 1) = ""
        UnitTextBemerkungDEU(5, 2) = ""
        UnitTextBemerkungDEU(5, 3) = ""
        UnitTextBemerkungENG(5, 1) = ""
        UnitTextBemerkungENG(5, 2) = ""
        UnitTextBemerkungENG(5, 3) = ""

        UnitWerteGruppen(6, 1) = "Winkel                   |Angle                    "
        UnitWerteEinheit(6, 1) = "° (grad)       |1.0           |F10.02|01|° (deg)        |"
        UnitWerteEinheit(6, 2) = "rad            |0.017453292   |F10.02|02|rad            |"
        UnitTextBemerkungDEU(6, 1) = ""
        UnitTextBemerkungDEU(6, 2) = ""
        UnitTextBemerkungENG(6, 1) = ""
        UnitTextBemerkungENG(6, 2) = ""

        UnitWerteGruppen(7, 1) = "Massenstrom              |Massflow                 "
        UnitWerteEinheit(7, 1) = "kg/h           |1.0           |F10.02|01|kg/h           |"
        UnitWerteEinheit(7, 2) = "kg/min         |0.016667      |F10.03|02|kg/min         |"
        UnitWerteEinheit(7, 3) = "kg/s           |0.00027778    |F10.03|03|kg/s           |"
        UnitWerteEinheit(7, 4) = "SI ton/h       |0.001         |F10.04|10|SI ton/h       |"
        UnitWerteEinheit(7, 5) = "SI ton/min     |0.000016667   |F10.06|11|SI ton/min     |"
        UnitWerteEinheit(7, 6) = "SI ton/s       |0.00000027778 |F10.08|12|SI ton/s       |"
        UnitWerteEinheit(7, 7) = "lbs/h          |2.2046        |F10.02|04|lbs/h          |"
        UnitWerteEinheit(7, 8) = "lbs/min        |0.036743      |F10.03|05|lbs/min        |"
        UnitWerteEinheit(7, 9) = "lbs/s          |0.00061239    |F10.05|06|lbs/s          |"
        UnitWerteEinheit(7, 10) = "ton/h          |0.0011023     |F10.04|07|ton/h          |"
        UnitWerteEinheit(7, 11) = "ton/min        |0.000018372   |F10.06|08|ton/min        |"
        ' The ton/s factor is written with fewer digits than in UnitDatenBelegen; group 16 below
        ' does the same.
        UnitWerteEinheit(7, 12) = "ton/s          |0.000000306   |F10.08|09|ton/s          |"
        UnitTextBemerkungDEU(7, 1) = ""
        UnitTextBemerkungDEU(7, 2) = ""
        UnitTextBemerkungDEU(7, 3) = ""
        UnitTextBemerkungDEU(7, 4) = "Metrische Tonne"
        UnitTextBemerkungDEU(7, 5) = "Metrische Tonne"
        UnitTextBemerkungDEU(7, 6) = "Metrische Tonne"
        UnitTextBemerkungDEU(7, 7) = ""
        UnitTextBemerkungDEU(7, 8) = ""
        UnitTextBemerkungDEU(7, 9) = ""
        UnitTextBemerkungDEU(7, 10) = "Imperial Tonne"
        UnitTextBemerkungDEU(7, 11) = "Imperial Tonne"
        UnitTextBemerkungDEU(7, 12) = "Imperial Tonne"
        UnitTextBemerkungENG(7, 1) = ""
        UnitTextBemerkungENG(7, 2) = ""
        UnitTextBemerkungENG(7, 3) = ""
        UnitTextBemerkungENG(7, 4) = "Metric Ton"
        UnitTextBemerkungENG(7, 5) = "Metric Ton"
        UnitTextBemerkungENG(7, 6) = "Metric Ton"
        UnitTextBemerkungENG(7, 7) = ""
        UnitTextBemerkungENG(7, 8) = ""
        UnitTextBemerkungENG(7, 9) = ""
        UnitTextBemerkungENG(7, 10) = "Imperial Ton"
        UnitTextBemerkungENG(7, 11) = "Imperial Ton"
        UnitTextBemerkungENG(7, 12) = "Imperial Ton"

        UnitWerteGruppen(8, 1) = "Volumenstrom             |Volumeflow               "
        UnitWerteEinheit(8, 1) = "m³/h           |1.0           |F10.02|01|m³/h           |"
        UnitWerteEinheit(8, 2) = "m³/min         |0.016667      |F10.03|02|m³/min         |"
        UnitWerteEinheit(8, 3) = "m³/s           |0.00027778    |F10.05|03|m³/s           |"
        UnitWerteEinheit(8, 4) = "ft³/h          |35.315        |F10.01|04|ft³/h          |"
        UnitWerteEinheit(8, 5) = "ft³/min        |0.58858       |F10.03|05|ft³/min        |"
        ' ft³/s 0.0098097 and, two rows down, US G/min 4.4028 differ in the last digit from
        ' UnitDatenBelegen.
        UnitWerteEinheit(8, 6) = "ft³/s          |0.0098097     |F10.05|06|ft³/s          |"
        UnitWerteEinheit(8, 7) = "US G/h         |264.17        |F10.01|07|US G/h         |"
        UnitWerteEinheit(8, 8) = "US G/min       |4.4028        |F10.03|08|US G/min       |"
        UnitWerteEinheit(8, 9) = "US G/s         |0.073381      |F10.05|09|US G/s         |"
        UnitTextBemerkungDEU(8, 1) = ""
        UnitTextBemerkungDEU(8, 2) = ""
        UnitTextBemerkungDEU(8, 3) = ""
        UnitTextBemerkungDEU(8, 4) = ""
        UnitTextBemerkungDEU(8, 5) = ""
        UnitTextBemerkungDEU(8, 6) = ""
        UnitTextBemerkungDEU(8, 7) = ""
        UnitTextBemerkungDEU(8, 8) = ""
        UnitTextBemerkungDEU(8, 9) = ""
        UnitTextBemerkungENG(8, 1) = ""
        UnitTextBemerkungENG(8, 2) = ""
        UnitTextBemerkungENG(8, 3) = ""
        UnitTextBemerkungENG(8, 4) = ""
        UnitTextBemerkungENG(8, 5) = ""
        UnitTextBemerkungENG(8, 6) = ""
        UnitTextBemerkungENG(8, 7) = ""
        UnitTextBemerkungENG(8, 8) = ""
        UnitTextBemerkungENG(8, 9) = ""


        UnitWerteGruppen(9, 1) = "Geschwindigkeit          |Speed                    "
        UnitWerteEinheit(9, 1) = "m/s            |1.0           |F10.03|01|m/s            |"
        UnitWerteEinheit(9, 2) = "cm/s           |100.0         |F10.01|02|cm/s           |"
        UnitWerteEinheit(9, 3) = "mm/s           |1000.0        |F10.02|03|mm/s           |"
        UnitWerteEinheit(9, 4) = "in/s           |39.37         |F10.03|04|in/s           |"
        UnitWerteEinheit(9, 5) = "ft/s           |3.2808        |F10.04|05|ft/s           |"
        UnitTextBemerkungDEU(9, 1) = ""
        UnitTextBemerkungDEU(9, 2) = ""
        UnitTextBemerkungDEU(9, 3) = ""
        UnitTextBemerkungDEU(9, 4) = ""
        UnitTextBemerkungDEU(9, 5) = ""
        UnitTextBemerkungENG(9, 1) = ""
        UnitTextBemerkungENG(9, 2) = ""
        UnitTextBemerkungENG(9, 3) = ""
        UnitTextBemerkungENG(9, 4) = ""
        UnitTextBemerkungENG(9, 5) = ""

        UnitWerteGruppen(10, 1) = "Kräfte                   |Forces                   "
        UnitWerteEinheit(10, 1) = "kN             |1.0           |F10.03|01|kN             |"
        UnitWerteEinheit(10, 2) = "N              |1000.0        |I10.00|02|N              |"
        UnitWerteEinheit(10, 3) = "lbf            |224.81        |F10.01|03|lbf            |"
        UnitWerteEinheit(10, 4) = "kgf            |101.97        |F10.01|04|kgf            |"
        UnitTextBemerkungDEU(10, 1) = ""
        UnitTextBemerkungDEU(10, 2) = ""
        UnitTextBemerkungDEU(10, 3) = ""
        UnitTextBemerkungDEU(10, 4) = ""
        UnitTextBemerkungENG(10, 1) = ""
        UnitTextBemerkungENG(10, 2) = ""
        UnitTextBemerkungENG(10, 3) = ""
        UnitTextBemerkungENG(10, 4) = ""

        UnitWerteGruppen(11, 1) = "Momente                  |Torque                   "
        UnitWerteEinheit(11, 1) = "Nm             |1.0           |I10.00|01|Nm             |"
        UnitWerteEinheit(11, 2) = "lbf*ft         |0.73756       |F10.01|02|lbf*ft         |"
        UnitTextBemerkungDEU(11, 1) = ""
        UnitTextBemerkungDEU(11, 2) = ""
        UnitTextBemerkungENG(11, 1) = ""
        UnitTextBemerkungENG(11, 2) = ""

        UnitWerteGruppen(12, 1) = "Zeit                     |Time                     "
        UnitWerteEinheit(12, 1) = "h              |1.0           |F10.02|01|h              |"
        UnitWerteEinheit(12, 2) = "min            |60.0          |F10.02|02|min            |"
        UnitWerteEinheit(12, 3) = "sek            |3600.0        |F10.02|03|sec            |"
        UnitTextBemerkungDEU(12, 1) = ""
        UnitTextBemerkungDEU(12, 2) = ""
        UnitTextBemerkungDEU(12, 3) = ""
        UnitTextBemerkungENG(12, 1) = ""
        UnitTextBemerkungENG(12, 2) = ""
        UnitTextBemerkungENG(12, 3) = ""


        UnitWerteGruppen(13, 1) = "Volumen                  |Volume                   "
        UnitWerteEinheit(13, 1) = "mm³            |1000000000.0  |I10.00|03|mm³            |"
        UnitWerteEinheit(13, 2) = "cm³            |1000000.0     |F10.02|02|cm³            |"
        UnitWerteEinheit(13, 3) = "m³             |1.0           |F10.06|01|m³             |"
        UnitWerteEinheit(13, 4) = "in³            |61023.7       |F10.04|04|in³            |"
        UnitWerteEinheit(13, 5) = "ft³            |35.315        |F10.04|05|ft³            |"
        UnitTextBemerkungDEU(13, 1) = ""
        UnitTextBemerkungDEU(13, 2) = ""
        UnitTextBemerkungDEU(13, 3) = ""
        UnitTextBemerkungDEU(13, 4) = ""
        UnitTextBemerkungDEU(13, 5) = ""
        UnitTextBemerkungENG(13, 1) = ""
        UnitTextBemerkungENG(13, 2) = ""
        UnitTextBemerkungENG(13, 3) = ""
        UnitTextBemerkungENG(13, 4) = ""
        UnitTextBemerkungENG(13, 5) = ""

        UnitWerteGruppen(14, 1) = "Dichte                   |Density                  "
        ' Only kg/m³ is written for density. A lb/ft³ row written earlier by UnitDatenBelegen
        ' stays in slot 2 and keeps appearing in lists.
        UnitWerteEinheit(14, 1) = "kg/m³          |1.0           |F10.02|01|kg/m³          |"
        UnitTextBemerkungDEU(14, 1) = ""
        UnitTextBemerkungENG(14, 1) = ""

        UnitWerteGruppen(15, 1) = "Viskosität               -Viscosity                "
        UnitWerteEinheit(15, 1) = "m²/s           |1.0           |F10.08|01|m²/s           |"
        UnitWerteEinheit(15, 2) = "mm²/s          |1000000.0     |F10.02|02|mm²/s          |"
        UnitWerteEinheit(15, 3) = "cSt            |1000000.0     |F10.02|03|cSt            |"
        UnitWerteEinheit(15, 4) = "Ns/m²          |1.0           |F10.05|04|Ns/m²          |"
        UnitWerteEinheit(15, 5) = "cP             |1000.0        |F10.03|05|cP             |"
        UnitWerteEinheit(15, 6) = "mPa s          |1000.0        |F10.03|06|mPa s          |"
        UnitTextBemerkungDEU(15, 1) = ""
        UnitTextBemerkungDEU(15, 2) = ""
        UnitTextBemerkungDEU(15, 3) = "Centistoke"
        UnitTextBemerkungDEU(15, 4) = ""
        UnitTextBemerkungDEU(15, 5) = "Centipoise"
        UnitTextBemerkungDEU(15, 6) = ""
        UnitTextBemerkungENG(15, 1) = ""
        UnitTextBemerkungENG(15, 2) = ""
        UnitTextBemerkungENG(15, 3) = "Centistoke"
        UnitTextBemerkungENG(15, 4) = ""
        UnitTextBemerkungENG(15, 5) = "Centipoise2"
        UnitTextBemerkungENG(15, 6) = ""

        UnitWerteGruppen(16, 1) = "Massenstrom              -Massflow                 "
        UnitWerteEinheit(16, 1) = "kg/h           |1.0           |F10.02|01|kg/h           |"
        UnitWerteEinheit(16, 2) = "kg/min         |0.016667      |F10.03|02|kg/min         |"
        UnitWerteEinheit(16, 3) = "kg/s           |0.00027778    |F10.05|03|kg/s           |"
        UnitWerteEinheit(16, 4) = "lbs/h          |2.2046        |F10.02|04|lbs/h          |"
        UnitWerteEinheit(16, 5) = "lbs/min        |0.036743      |F10.03|05|lbs/min        |"
        UnitWerteEinheit(16, 6) = "lbs/s          |0.00061239    |F10.05|06|lbs/s          |"
        UnitWerteEinheit(16, 7) = "ton/h          |0.0011023     |F10.04|07|ton/h          |"
        UnitWerteEinheit(16, 8) = "ton/min        |0.000018372   |F10.06|08|ton/min        |"
        UnitWerteEinheit(16, 9) = "ton/s          |0.000000306   |F10.08|09|ton/s          |"
        UnitWerteEinheit(16, 10) = "SI ton/h       |0.001         |F10.04|10|SI ton/h       |"
        UnitWerteEinheit(16, 11) = "SI ton/min     |0.000016667   |F10.06|11|SI ton/min     |"
        UnitWerteEinheit(16, 12) = "SI ton/s       |0.00000027778 |F10.08|12|SI ton/s       |"
        ' SCFM is the last row written in group 16; UnitUmrechnen1 still replaces its factor at
        ' run time.
        UnitWerteEinheit(16, 13) = "SCFM           |1.0           |F10.01|13|SCFM           |"
        UnitTextBemerkungDEU(16, 1) = ""
        UnitTextBemerkungDEU(16, 2) = ""
        UnitTextBemerkungDEU(16, 3) = ""
        UnitTextBemerkungDEU(16, 4) = ""
        UnitTextBemerkungDEU(16, 5) = ""
        UnitTextBemerkungDEU(16, 6) = ""
        UnitTextBemerkungDEU(16, 7) = "Imperial Tonne"
        UnitTextBemerkungDEU(16, 8) = "Imperial Tonne"
        UnitTextBemerkungDEU(16, 9) = "Imperial Tonne"
        UnitTextBemerkungDEU(16, 10) = "Metrische Tonne"
        UnitTextBemerkungDEU(16, 11) = "Metrische Tonne"
        UnitTextBemerkungDEU(16, 12) = "Metrische Tonne"
        UnitTextBemerkungDEU(16, 13) = "Standard Kubik Fuß pro Minute"
        UnitTextBemerkungENG(16, 1) = ""
        UnitTextBemerkungENG(16, 2) = ""
        UnitTextBemerkungENG(16, 3) = ""
        UnitTextBemerkungENG(16, 4) = ""
        UnitTextBemerkungENG(16, 5) = ""
        UnitTextBemerkungENG(16, 6) = ""
        UnitTextBemerkungENG(16, 7) = "Imperial Ton"
        UnitTextBemerkungENG(16, 8) = "Imperial Ton"
        UnitTextBemerkungENG(16, 9) = "Imperial Ton"
        UnitTextBemerkungENG(16, 10) = "Metric Ton"
        UnitTextBemerkungENG(16, 11) = "Metric Ton"
        UnitTextBemerkungENG(16, 12) = "Metric Ton"
        UnitTextBemerkungENG(16, 13) = "Standard Cubik Feet Per Minute"

        UnitWerteGruppen(17, 1) = "Drücke                   |Pressure                 "
        UnitWerteEinheit(17, 1) = "bar            |1.0           |F10.02|01|bar            |"
        UnitWerteEinheit(17, 2) = "psi            |14.504        |F10.01|02|psi            |"
        UnitWerteEinheit(17, 3) = "MPa            |0.1           |F10.03|03|MPa            |"
        UnitTextBemerkungDEU(17, 1) = ""
        UnitTextBemerkungDEU(17, 2) = ""
        UnitTextBemerkungDEU(17, 3) = ""
        UnitTextBemerkungENG(17, 1) = ""
        UnitTextBemerkungENG(17, 2) = ""
        UnitTextBemerkungENG(17, 3) = ""

        UnitWerteGruppen(18, 1) = "Durchflusswert           |Flowcoefficient          "
        ' Flow coefficient rows are named m³/h and US G/min, with factor 1.1667 instead of the
        ' 1.1561 of UnitDatenBelegen.
        UnitWerteEinheit(18, 1) = "m³/h           |1.0           |F10.02|01|m³/h           |"
        UnitWerteEinheit(18, 2) = "US G/min       |1.1667        |F10.03|02|US G/min       |"
        UnitTextBemerkungDEU(18, 1) = ""
        UnitTextBemerkungDEU(18, 2) = ""
        UnitTextBemerkungENG(18, 1) = ""
        UnitTextBemerkungENG(18, 2) = ""

        UnitWerteGruppen(19, 1) = "Gewichte                 |Weight                   '"
        UnitWerteEinheit(19, 1) = "kg             |1.0           |F10.02|01|kg             |"
        ' lbm factor 2.204622476; 50 kg becomes 110.231 lbm here against 110.23 with the other
        ' table.
        UnitWerteEinheit(19, 2) = "lbm            |2.204622476   |F10.02|02|lbm            |"
        UnitTextBemerkungDEU(19, 1) = ""
        UnitTextBemerkungDEU(19, 2) = ""
        UnitTextBemerkungENG(19, 1) = ""
        UnitTextBemerkungENG(19, 2) = ""

        UnitWerteGruppen(20, 1) = "Enthalpie                |Enthalpie                "
        UnitWerteEinheit(20, 1) = "kJ/kg          |1.0           |F10.04|01|kJ/kg          |"
        ' Btu/lbs factor 0.429922613, so 100 kJ/kg gives 42.992 Btu/lbs instead of 43.031.
        UnitWerteEinheit(20, 2) = "Btu/lbs        |0.429922613   |F10.04|02|Btu/lbs        |"
        UnitTextBemerkungDEU(20, 1) = ""
        UnitTextBemerkungDEU(20, 2) = ""
        UnitTextBemerkungENG(20, 1) = ""
        UnitTextBemerkungENG(20, 2) = ""

        ' Dimensionless group with codes 1-9 only. The code-10 row from UnitDatenBelegen, if
        ' present, stays in slot 10.
        UnitWerteGruppen(21, 1) = "---------------------------------------------------"
        UnitWerteEinheit(21, 1) = "-              |1.0           |F10.01|01|-              |"
        UnitWerteEinheit(21, 2) = "-              |1.0           |F10.02|02|-              |"
        UnitWerteEinheit(21, 3) = "-              |1.0           |F10.03|03|-              |"
        UnitWerteEinheit(21, 4) = "-              |1.0           |F10.04|04|-              |"
        UnitWerteEinheit(21, 5) = "-              |1.0           |F10.05|05|-              |"
        UnitWerteEinheit(21, 6) = "-              |1.0           |F10.06|06|-              |"
        UnitWerteEinheit(21, 7) = "-              |1.0           |F10.07|07|-              |"
        UnitWerteEinheit(21, 8) = "-              |1.0           |F10.08|08|-              |"
        UnitWerteEinheit(21, 9) = "-              |1.0           |I10.00|09|-              |"

        UnitWerteGruppen(22, 1) = "Beschleunigung           |Beschleinigung           "
        UnitWerteEinheit(22, 1) = "m/s²           |1.0           |F10.02|01|m/s²           |"
        UnitTextBemerkungDEU(21, 1) = ""
        UnitTextBemerkungENG(21, 1) = ""


    End Sub

End Module
