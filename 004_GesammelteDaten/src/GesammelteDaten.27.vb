Option Strict Off
Option Explicit On

Partial Public Class GesammelteDaten

    '----------------------------------------------------------------------------------------
    ' Armaturendaten, deren Tabellen in keiner Datei stehen.
    ' Die Zeilen sind Beispieldaten (sample data), keine Herstellerangaben. Sie folgen dem
    ' Aufbau der Geschwister: Maxeb7/Maxeb10 (VR500/VR540), A0602 (GA3), A1001/A1002 (312).
    '----------------------------------------------------------------------------------------

    ''' <summary>
    ''' The four header lines of the valve data files; the line that the siblings give the date
    ''' of the last change to says that the rows are sample data.
    ''' </summary>
    Private Function OriVendatKopfArmatur(ByVal ModulVersionIntern As String) As String()
        ' Builds the four common header lines anew on each call: a dash rule, the sample-data
        ' note, the line with the trimmed module version and the current time, and a closing rule.
        ' The & operator turns Now into text in the current culture's date format, so this line
        ' differs between machines and between calls. OriVendat_A0601, OriVendat_A0602MOM,
        ' OriVendat_A0901 and OriVendat_A0902 pass this array as the header; OriVendat_Maxeb8
        ' builds its own eight-line header, whose first four lines repeat these and whose last
        ' four add the rule on component order.
        Return {";--------------------------------------------------------------------------------",
                ";Beispieldaten, keine Herstellerangaben",
                ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now,
                ";--------------------------------------------------------------------------------"}
    End Function

    ''' <summary>
    ''' VR500 valves with ASTM materials, as Maxeb7 (DIN) and Maxeb10 (VR540 ASTM).
    ''' </summary>
    Public Sub OriVendat_Maxeb8(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorMaxeb8 As Integer)
        ' Beispieldaten (sample data)
        Dim Kopf() As String = {";--------------------------------------------------------------------------------",
                                ";Beispieldaten, keine Herstellerangaben",
                                ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now,
                                ";--------------------------------------------------------------------------------",
                                ";ACHTUNG:",
                                ";Das erste Bauteil in der Reihe muß das Gehäuse sein.",
                                ";Die Reihenfolge der anderen Bauteile (max. 12) ist beliebig.",
                                ";--------------------------------------------------------------------------------"}
        ' Unlike the other data here, which is split into {NAME} ... {EOB} blocks, these lines
        ' carry no block markers; the sections start with the plain lines pSm, ANSI-Class and
        ' ANSI-ClassA. Lines starting with ";" hold digit rulers that mark fixed column widths.
        ' Each component row is keyed by size and material, e.g. "VR500-- 10-51", and holds
        ' thirteen slots of material, number and six-character code: body A-105 or F12, bolt
        ' 1.7709, cover F22, disc 1.4122, then nine empty slots. That is the body plus the at most
        ' 12 further components the header allows.
        Dim Dtext() As String = {
            "AD=VR500-Ventile mit ASTM-Werkstoffen",
            "AE=VR500-Globe Valves with ASTM-Materials",
            ";--------------------------------------------------------------------------------",
            ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|",
            "BD=Material  Gehäuse            Schraube           Deckel             Kegel",
            "BE=Material  Body               Bolt               Cover              Disc",
            ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|",
            "VR500-- 10-51  A-105    0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******",
            "VR500-- 10-60  F12      0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******",
            ";234567890123|234567890|23|23456|234567890|23|23456|234567890|23|23456|234567890|23|23456|",
            "VR500-- 25-51  A-105    0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******",
            "VR500-- 25-60  F12      0 ******  1.7709   0 DS**15  F22      0 ******  1.4122   0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******           0 ******",
            ";--------------------------------------------------------------------------------",
            ";pSm Verhältnis (Konstruktionsfaktor)",
            ";--------------------------------------------------------------------------------",
            "pSm",
            ";234567890123|234567890123456789|234567890123456789|234567890123456789|234567890123456789|",
            "VR500-- 10      5.33               3.19               7.69               7.00",
            "VR500-- 25      5.33               3.19               7.69               7.00",
            ";--------------------------------------------------------------------------------",
            ";ANSI-Class",
            ";--------------------------------------------------------------------------------",
            "ANSI-Class",
            ";234567890123|234567890123456789|",
            "VR500-- 10    3746.00           LIMITED",
            "VR500-- 25    3565.00           LIMITED",
            ";--------------------------------------------------------------------------------",
            ";ANSI-Class Armatur",
            ";--------------------------------------------------------------------------------",
            "ANSI-ClassA",
            ";            Standard           Special            Limited",
            ";234567890123|234567890123456789|234567890123456789|234567890123456789|",
            "VR500-- 10-51  2700               2700               2700",
            "VR500-- 10-60  2700               2700               2700",
            "VR500-- 25-51  2700               2700               2700",
            "VR500-- 25-60  2700               2700               2700"}

        ' There is one pSm row and one ANSI-Class row per size ("VR500-- 10"), and one ANSI-ClassA
        ' row per size and material ("VR500-- 10-51"). The four pSm values line up with the four
        ' named components. Kopf goes in as the header, and VendatErrorMaxeb8 is passed on by
        ' reference, so whatever error value the writer sets reaches this method's caller
        ' unchanged; this method never sets it itself.
        OriVendatSchreiben(VentilDatenbank, Kopf, Dtext, VendatErrorMaxeb8)
    End Sub

    ''' <summary>
    ''' GA3 gate valves with DIN materials, in the blocks of A0602 (ASTM) with DIN-PN in place of
    ''' the ANSI-Class blocks.
    ''' </summary>
    Public Sub OriVendat_A0601(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorA0601 As Integer)
        ' Beispieldaten (sample data)
        Dim a() As String = {
            "{ZUORDNUNG}",
            ";--------------------------------------------------------------------------------",
            ";Zuordnung der Bezeichnungen",
            ";--------------------------------------------------------------------------------",
            "GA3 160-100-100=GA3 160-100",
            "GA3 160-150-150=GA3 160-150",
            "{EOB}",
            "{BAUTEILE}",
            "AD=GA3Schieber mit DIN-Werkstoffen",
            "AE=GA3Gate Valve with DIN-Materials",
            ";2345678901234|234567890123456789",
            "BD=Material   Gehäuse",
            "BE=Material   Body",
            ";2345678901234|234567890|23|23456|",
            "GA3 160-100-01 1.0460  250******",
            "GA3 160-150-01 1.0460  250******",
            "{EOB}",
            "{PSM}",
            ";--------------------------------------------------------------------------------",
            ";pSm Verhältnis",
            ";--------------------------------------------------------------------------------",
            "GA3 160-100      3E+33",
            "GA3 160-150      3E+33",
            "{EOB}",
            "{DIN-PN}",
            ";--------------------------------------------------------------------------------",
            ";DIN-Druckstufe Armatur",
            ";--------------------------------------------------------------------------------",
            "GA3 160-100-01   160",
            "GA3 160-150-01   160",
            "{EOB}",
            "{ANSCHLUSS}",
            ";--------------------------------------------------------------------------------",
            ";Mögliche Anschlüsse",
            ";--------------------------------------------------------------------------------",
            "[GA3 160-100-100]",
            "SM=75.00 145.00 106.00",
            "FD=DN 100 PN160 DIN 2638",
            "UD=DN 100",
            ";",
            "[GA3 160-150-150]",
            "SM=100.00 170.00 150.00",
            "FD=DN 150 PN160 DIN 2638",
            "UD=DN 150",
            "{EOB}",
            "{KONSTRUKTION}",
            ";--------------------------------------------------------------------------------",
            ";Konstruktionsdaten",
            ";--------------------------------------------------------------------------------",
            "[GA3 160-100-100]",
            "K1=  100.00       0.15     40.00",
            "B1=  TR32x6      34.00     46.00     30.00     90.00      2.86    400.00     40.00    110.00",
            "B2=  1.4122     250.00     90.00",
            "AA=F14 B1                  A1-",
            ";",
            "[GA3 160-150-150]",
            "K1=  150.00       0.15     40.00",
            "B1=  TR40x7      42.00     56.00     35.00    120.00      2.86    500.00     48.00    160.00",
            "B2=  1.4122     300.00    110.00",
            "AA=F16 B1                  A1-",
            "{EOB}"}

        ' The blocks use three key forms that must agree: ZUORDNUNG maps the three-part name "GA3
        ' 160-100-100" to the two-part "GA3 160-100", which keys the PSM rows; the BAUTEILE and
        ' DIN-PN rows use the "-01" form; and the ANSCHLUSS and KONSTRUKTION sections open with
        ' the bracketed three-part name. Adding a size therefore takes a line in each block. The
        ' pSm value 3E+33 is the number MDEF holds in [Global]. Only the four common header lines
        ' are written, without the component-order note that OriVendat_Maxeb8 adds.
        OriVendatSchreiben(VentilDatenbank, OriVendatKopfArmatur(ModulVersionIntern), a, VendatErrorA0601)
    End Sub

    ''' <summary>
    ''' Torques (Md) of the GA3 gate valves with ASTM materials, one row per size of A0602.
    ''' </summary>
    Public Sub OriVendat_A0602MOM(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorA0602MOM As Integer)
        ' Beispieldaten (sample data)
        Dim a() As String = {
            "{MOMENTE}",
            ";--------------------------------------------------------------------------------",
            ";Drehmomente GA3 , Schliessen und Öffnen in Nm",
            ";--------------------------------------------------------------------------------",
            ";              Md-Schliessen      Md-Oeffnen",
            ";2345678901234|234567890123456789|234567890123456789|",
            "GA3 600- 4       850                600",
            "GA3 600- 6       1400               1000",
            "GA3 900- 4       1100               800",
            "{EOB}"}

        ' One MOMENTE block with one row per size, the closing torque first and the opening torque
        ' second, both in Nm. For example, "GA3 600- 4" gives 850 Nm to close and 600 Nm to open.
        ' In all three rows the closing value is the larger one. No ZUORDNUNG or other block is
        ' written with it.
        OriVendatSchreiben(VentilDatenbank, OriVendatKopfArmatur(ModulVersionIntern), a, VendatErrorA0602MOM)
    End Sub

    ''' <summary>
    ''' 312-432 valves with DIN materials, in the blocks of A1001 (312-632 DIN).
    ''' </summary>
    Public Sub OriVendat_A0901(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorA0901 As Integer)
        ' The shared 312-432 lines are built with "DIN-PN" as block name. The fourth block
        ' therefore reads {DIN-PN} with the comment line ;DIN-Druckstufe Armatur, the same block
        ' name OriVendat_A0601 uses. Here that block holds no data rows.
        OriVendatSchreiben(VentilDatenbank, OriVendatKopfArmatur(ModulVersionIntern), OriVendat312_432("DIN-PN", "DIN-Druckstufe Armatur"), VendatErrorA0901)
    End Sub

    ''' <summary>
    ''' 312-432 valves with ASTM materials, as A0901 with the ANSI-Class block.
    ''' </summary>
    Public Sub OriVendat_A0902(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorA0902 As Integer)
        ' These are the same lines as OriVendat_A0901 except for the fourth block, which here is
        ' {ANSI-CLASS} with ;ASME-Class Armatur. The block name is written in upper case, unlike
        ' the ANSI-Class section line in OriVendat_Maxeb8.
        OriVendatSchreiben(VentilDatenbank, OriVendatKopfArmatur(ModulVersionIntern), OriVendat312_432("ANSI-CLASS", "ASME-Class Armatur"), VendatErrorA0902)
    End Sub

    ''' <summary>
    ''' Returns a new array on each call; only the fourth block's name and its comment line depend
    ''' on the arguments. BAUTEILE, PSM, the pressure block and ANSCHLUSS carry comment lines only,
    ''' so the data lies in ZUORDNUNG and KONSTRUKTION. ZUORDNUNG maps "312-432 , DN 25 , d0~20" to
    ''' "312-432 , DN~25", and the KONSTRUKTION sections open with the left-hand names in brackets.
    ''' The first K1 value equals the d0 in the name (20.00 for d0~20, 35.00 for d0~35), and 3E+33,
    ''' the value of MDEF, fills the unset K1 and B1 columns. B1 has seven values here and nine in
    ''' the GA3 rows.
    ''' </summary>
    Private Function OriVendat312_432(ByVal Druckstufe As String, ByVal DruckstufeText As String) As String()
        ' Beispieldaten (sample data)
        Return {
            "{ZUORDNUNG}",
            ";--------------------------------------------------------------------------------",
            ";Zuordnung der Bezeichnungen",
            ";--------------------------------------------------------------------------------",
            "312-432 , DN 25 , d0~20=312-432 , DN~25",
            "312-432 , DN 50 , d0~35=312-432 , DN~50",
            "{EOB}",
            ";--------------------------------------------------------------------------------",
            "{BAUTEILE}",
            "AD=312-432",
            "AE=312-432",
            ";--------------------------------------------------------------------------------",
            ";Zur Zeit stehen keine Bauteildaten zur Verfügung",
            ";--------------------------------------------------------------------------------",
            "{EOB}",
            ";--------------------------------------------------------------------------------",
            "{PSM}",
            ";--------------------------------------------------------------------------------",
            ";pSm Verhältnis (Konstruktionsfaktor)",
            ";--------------------------------------------------------------------------------",
            "{EOB}",
            ";--------------------------------------------------------------------------------",
            "{" & Druckstufe & "}",
            ";--------------------------------------------------------------------------------",
            ";" & DruckstufeText,
            ";--------------------------------------------------------------------------------",
            "{EOB}",
            ";--------------------------------------------------------------------------------",
            "{ANSCHLUSS}",
            ";--------------------------------------------------------------------------------",
            ";Mögliche Anschlüsse",
            ";--------------------------------------------------------------------------------",
            ";",
            "{EOB}",
            ";--------------------------------------------------------------------------------",
            "{KONSTRUKTION}",
            ";--------------------------------------------------------------------------------",
            ";Konstruktionsdaten",
            ";--------------------------------------------------------------------------------",
            ";K1:d0,dLi,dSitz ZetaSitz     ts",
            ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub",
            ";B2: WSTNRS       lKo       lKu",
            ";-----------------------------------------------------------------------",
            "[312-432 , DN 25 , d0~20]",
            "K1=  20.00       3E+33     3E+33",
            "B1=  TR18x2      18.00     32.00     30.00     22.00     3E+33     15.00",
            "B2=  1.4922     115.00    115.00",
            ";",
            "[312-432 , DN 50 , d0~35]",
            "K1=  35.00       3E+33     3E+33",
            "B1=  TR28x5      32.00     50.00     41.00     37.00     3E+33     30.00",
            "B2=  1.4922     160.00    160.00",
            "{EOB}"}
    End Function

End Class
