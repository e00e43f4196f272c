Option Strict Off
Option Explicit On

Partial Public Class GesammelteDaten

    '----------------------------------------------------------------------------------------
    ' Antriebe und Getriebe, deren Tabellen in keiner Datei stehen.
    ' Die Zeilen sind Beispieldaten (sample data), keine Herstellerangaben. Sie folgen dem
    ' Aufbau von OriVendat_AntriebEMG und den Spalten, die P0102 liest (UtilityAntriebe
    ' AntriebAumaSA, GetriebeSempellST/KG, Module0 DatenpoolArmaturAntriebGetriebeDATEN).
    '----------------------------------------------------------------------------------------

    ''' <summary>
    ''' Writes the header lines Kopf and then every line of OriArray to VentilDatenbank, as the
    ''' OriVendat_ subs do. VendatError is 0 on success, or the error number of the first failure.
    ''' </summary>
    Private Sub OriVendatSchreiben(ByVal VentilDatenbank As String, ByVal Kopf() As String, ByVal OriArray() As String, ByRef VendatError As Int32)
        Dim i As Int32
        Dim FreieDatei As Int32

        On Error GoTo MyErrorHandler
        VendatError = 0
        FreieDatei = FreeFile()
        FileOpen(FreieDatei, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        For i = 0 To UBound(Kopf)
            PrintLine(FreieDatei, Kopf(i))
        Next
        For i = 0 To UBound(OriArray)
            PrintLine(FreieDatei, OriArray(i))
        Next

MyErrorHandlerContinue:
        FileClose(FreieDatei)
        On Error GoTo 0
        Exit Sub

MyErrorHandler:
        VendatError = Err.Number
        Resume MyErrorHandlerContinue
    End Sub

    ''' <summary>
    ''' The three header lines of the drive and gear files: maker, build stamp, ruler.
    ''' </summary>
    Private Function OriVendatKopf(ByVal Fabrikat As String, ByVal ModulVersionIntern As String) As String()
        Return {";Fabrikat " & Fabrikat, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now, ";----------------------------------------------------------------------------------------"}
    End Function

    ''' <summary>
    ''' AUMA drives. Each "SA" row: type, flange, speed 1/min (50 Hz), self-locking, torque min,
    ''' torque max, max spindle diameter, breakdown torque (AntriebAumaSA columns 1 to 8).
    ''' </summary>
    Public Sub OriVendat_AntriebAUMA(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorAntriebAUMA As Int32)
        ' Beispieldaten (sample data)
        Dim OriArray() As String = {
            ";------------------------------------------------------------------",
            ";Baureihe AUMA SA, E-Antriebe",
            ";Beispieldaten, keine Herstellerangaben",
            ";------------------------------------------------------------------",
            "**********SA07-SA14**********",
            "AUMA;;;Technische Werte für Stellantriebe SA;;;;",
            "Typ;Flansch;Drehzahl;Selbsthemmend;Drehmoment min;Drehmoment max;max. Spindeldurchm.;Kippmoment",
            ">>>;ISO 5210;1/min;;Nm;Nm;mm;Nm",
            "SA 07.2;F07;5;ja;10;30;26;60",
            "SA 07.2;F07;11;ja;10;30;26;60",
            "SA 07.2;F07;22;ja;10;30;26;55",
            "SA 07.2;F07;45;nein;10;30;26;50",
            ";;;;;;;",
            "SA 10.2;F10;5;ja;40;120;40;240",
            "SA 10.2;F10;11;ja;40;120;40;240",
            "SA 10.2;F10;22;ja;40;120;40;220",
            "SA 10.2;F10;45;nein;40;120;40;200",
            ";;;;;;;",
            "SA 14.2;F14;5;ja;100;500;57;1000",
            "SA 14.2;F14;11;ja;100;500;57;1000",
            "SA 14.2;F14;22;ja;100;500;57;900",
            "SA 14.2;F14;45;nein;100;500;57;800",
            ";;;;;;;",
            "**********SN**********",
            ";Referenz;;",
            "Kenner;SN-Nr.;SN-Text , Deutsch;SN-Text , Englisch",
            "ok;10.1;Drehmomentschalter;Torque switch",
            "ok;11;Wegschalter;Limit switch",
            "**********SF**********",
            ";Referenz;;",
            "Kenner;S/F;S/F-Text , Deutsch;S/F-Text , Englisch",
            "ok;D_400/50;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)",
            "ok;D_460/60;Standard Spannung/Frequenz (Drehstrom);Standard voltage and frequency (3 ph AC)",
            "**********AN**********",
            "Kenner;Anschluss;Text , Deutsch;Text , Englisch",
            "ok;F07_A1;Gewindebuchse (unge.- bzw. vorgebohrt);Stem nut (unbore etc. pre-bore)",
            "ok;F07_B1;Steckbuchse (Bohrung ISO 5210 / DIN 3210);Plug sleeve (bore ISO 5210 / DIN 3210)",
            "ok;F07_B3;Bohrung (nach ISO 5210 / DIN 3210);Bore (acc.to ISO 5210 / DIN 3210)",
            ";;   ;",
            "ok;F10_A1;Gewindebuchse (unge.- bzw. vorgebohrt);Stem nut (unbore etc. pre-bore)",
            "ok;F10_B1;Steckbuchse (Bohrung ISO 5210 / DIN 3210);Plug sleeve (bore ISO 5210 / DIN 3210)",
            "ok;F10_B3;Bohrung (nach ISO 5210 / DIN 3210);Bore (acc.to ISO 5210 / DIN 3210)",
            ";;   ;",
            "ok;F14_A1;Gewindebuchse (unge.- bzw. vorgebohrt);Stem nut (unbore etc. pre-bore)",
            "ok;F14_B1;Steckbuchse (Bohrung ISO 5210 / DIN 3210);Plug sleeve (bore ISO 5210 / DIN 3210)",
            "ok;F14_B3;Bohrung (nach ISO 5210 / DIN 3210);Bore (acc.to ISO 5210 / DIN 3210)",
            "**********EOB**********"}

        OriVendatSchreiben(VentilDatenbank, OriVendatKopf("AUMA", ModulVersionIntern), OriArray, VendatErrorAntriebAUMA)
    End Sub

    ''' <summary>
    ''' STI pneumatic drives without hand wheel, in the columns of OriVendat_AntriebSTI.
    ''' </summary>
    Public Sub OriVendat_AntriebSTI_OH(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorSTI_OH As Int32)
        OriVendatSchreiben(VentilDatenbank, OriVendatKopf("STI", ModulVersionIntern), OriVendatSTI("OH", "STI ohne Handrad"), VendatErrorSTI_OH)
    End Sub

    ''' <summary>
    ''' STI pneumatic drives with hand wheel, in the columns of OriVendat_AntriebSTI.
    ''' </summary>
    Public Sub OriVendat_AntriebSTI_MH(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorSTI_MH As Int32)
        OriVendatSchreiben(VentilDatenbank, OriVendatKopf("STI", ModulVersionIntern), OriVendatSTI("MH", "STI mit Handrad"), VendatErrorSTI_MH)
    End Sub

    Private Function OriVendatSTI(ByVal Art As String, ByVal Titel As String) As String()
        ' Beispieldaten (sample data)
        Return {
            ";------------------------------------------------------------------",
            ";Baureihe STI-" & Art & ", doppelwirkende Pneumatikantriebe",
            ";Beispieldaten, keine Herstellerangaben",
            ";------------------------------------------------------------------",
            "**********STI-" & Art & "**********",
            Titel & ";;;;*)= 500 kPa=5 barg Druckluftversorgung;;;;;;;;;",
            "Kenner;Typ;Max. Hub in mm;effektive Fläche in cm²;Kraft bei 5 bar g Luftdruck;minimal zulässiger Luftdruck in barg;Maximal zulässiger Luftdurck in barg;Kolben durchmesser in mm;Gewichtszuschlag für Handrad in kg;Bauhoehenzuschlag für Handrad in mm;Zubehörset schnell;Zubehörset mittel;Zubehörset langsam;Ende Der Spalten",
            "VARIABLEN00>>>;Typ;Hub;Flaeche;Kraft;DruckMin;DruckMax;Durchm;GewichtHR;HoeheHR;Zubehoer1;Zubehoer2;Zubehoer3;{EDS}",
            "VARIABLEN01>>>;;;;;;;;;;;;;",
            "STI;150/40;40;177;885;3,5;10;150;15;160;;;;",
            "STI;200/65;65;319;1595;3,5;10;200;15;160;;;;",
            "STI;250/100;100;497;2485;3,5;10;250;25;203;;;;",
            "{EDZ};Ende Der Zeilen;;;;;;;;;;;;",
            "**********EOB**********"}
    End Function

    ''' <summary>
    ''' Gears of type KG. Each "KG" row: type, output code, ratio "n:1", input flange, -, max
    ''' torque, ..., hand wheel value (column 12), max spindle diameter (column 14), as
    ''' GetriebeSempellKG reads them.
    ''' </summary>
    Public Sub OriVendat_GetriebeKG(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorGetriebeKG As Int32)
        ' Beispieldaten (sample data)
        Dim OriArray() As String = {
            ";------------------------------------------------------------------",
            ";Getriebe KG",
            ";Beispieldaten, keine Herstellerangaben",
            ";------------------------------------------------------------------",
            "**********KG**********",
            "Typ;Abtrieb;Übersetzung;Antriebsflansch;;Mmax;;;;;;Handrad;;dmax",
            ">>>;;;ISO 5210;;Nm;;;;;;;;mm",
            "KG 1;B1;4:1;F10;;500;;;;;;90;;40",
            "KG 2;C1;8:1;F10;;1200;;;;;;90;;57",
            "KG 3;D1;16:1;F14;;3000;;;;;;90;;75",
            "**********SN**********",
            ";Referenz;;",
            "Kenner;SN-Nr.;SN-Text , Deutsch;SN-Text , Englisch",
            "ok;Z010;Handrad;Hand wheel",
            "ok;Z020;Stellungsanzeige;Position indicator",
            "**********EOB**********"}

        OriVendatSchreiben(VentilDatenbank, OriVendatKopf("KG", ModulVersionIntern), OriArray, VendatErrorGetriebeKG)
    End Sub

    ''' <summary>
    ''' Gears of type ST (key GETRIEBESG). As the KG rows, but with the hand wheel value in column
    ''' 14 and the max spindle diameter in column 16, as GetriebeSempellST reads them.
    ''' </summary>
    Public Sub OriVendat_GetriebeSG(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorGetriebeSG As Int32)
        ' Beispieldaten (sample data)
        Dim OriArray() As String = {
            ";------------------------------------------------------------------",
            ";Getriebe ST",
            ";Beispieldaten, keine Herstellerangaben",
            ";------------------------------------------------------------------",
            "**********ST**********",
            "Typ;Abtrieb;Übersetzung;Antriebsflansch;;Mmax;;;;;;;;Handrad;;dmax",
            ">>>;;;ISO 5210;;Nm;;;;;;;;;;mm",
            "ST 1;B1;4:1;F10;;500;;;;;;;;90;;40",
            "ST 2;C1;8:1;F10;;1200;;;;;;;;90;;57",
            "ST 3;D1;16:1;F14;;3000;;;;;;;;90;;75",
            "**********SN**********",
            ";Referenz;;",
            "Kenner;SN-Nr.;SN-Text , Deutsch;SN-Text , Englisch",
            "ok;Z010;Handrad;Hand wheel",
            "ok;Z020;Stellungsanzeige;Position indicator",
            "**********EOB**********"}

        OriVendatSchreiben(VentilDatenbank, OriVendatKopf("ST", ModulVersionIntern), OriArray, VendatErrorGetriebeSG)
    End Sub

    ''' <summary>
    ''' Master Gear gears, in the columns of the KG file with "MG" rows.
    ''' </summary>
    Public Sub OriVendat_GetriebeMG(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String, ByRef VendatErrorGetriebeMG As Int32)
        ' Beispieldaten (sample data)
        Dim OriArray() As String = {
            ";------------------------------------------------------------------",
            ";Getriebe Master Gear",
            ";Beispieldaten, keine Herstellerangaben",
            ";------------------------------------------------------------------",
            "**********MG**********",
            "Typ;Abtrieb;Übersetzung;Antriebsflansch;;Mmax;;;;;;Handrad;;dmax",
            ">>>;;;ISO 5210;;Nm;;;;;;;;mm",
            "MG 1;B1;5:1;F10;;600;;;;;;90;;40",
            "MG 2;C1;10:1;F14;;1500;;;;;;90;;57",
            "**********SN**********",
            ";Referenz;;",
            "Kenner;SN-Nr.;SN-Text , Deutsch;SN-Text , Englisch",
            "ok;Z010;Handrad;Hand wheel",
            "**********EOB**********"}

        OriVendatSchreiben(VentilDatenbank, OriVendatKopf("MASTERGEAR", ModulVersionIntern), OriArray, VendatErrorGetriebeMG)
    End Sub

End Class
