''' <summary>
''' Calculation helpers of the size determination (daten1).
''' </summary>
Public Module UtilityRoutinen

    ''' <summary>
    ''' Test pressures [barg] for the design pressure pb [barg] (EN 12266-1): shell test Pdruck = 1.5 x pb,
    ''' seat test PdruckV = 1.1 x pb. The status panel shows text while it runs. Returns 0, or 1 when pb
    ''' has no value (both results then 3.0E+33).
    ''' </summary>
    Public Function Berechne_Pruedr(ByVal pb As Single, ByVal temp As Single, ByVal wstnr As String, ByVal Werkstoffdatei As String,
                                    ByVal spez As Integer, ByVal zgue As String, ByRef Pdruck As Single, ByRef PdruckV As Single,
                                    ByVal Status As Object, ByVal text As String) As Integer
        Utility_ErrPos = "01:Berechne_Pruedr"
        Status.Text = text
        Pdruck = 3.0E+33F
        PdruckV = 3.0E+33F
        If pb = 3.0E+33F Then Return 1
        Pdruck = 1.5 * pb
        PdruckV = 1.1 * pb
        Return 0
    End Function

    ''' <summary>
    ''' Required wall thickness wmin [mm] of the cylindrical body (EN 12516-2): wmin = p x di / (2 x f - p)
    ''' with p = druck [barg] / 10 in MPa and f = zmat [N/mm²]; 3.0E+33 when zmat has no value or is too small.
    ''' Then reads the ASME table of the material wstnr (ASMETabellennameBestimmen) into ASMEbertabname and,
    ''' in the temperature/pressure mode, for each table type A/B/C that Global_Tabname names, the classes of
    ''' druck at the design temperature (ASMEDSBestimmen, funktion 2): the class below (_vorher), the class
    ''' interpolated for druck (_interpoliert) and the class reached (klasse). Without a table all stay "".
    ''' </summary>
    Public Sub Berechne_ZylinderWandstaerke(ByVal woher As String, ByVal wstnr As String, ByVal zmat As Single, ByVal druck As Single,
                                            ByVal weart As String, ByVal di As Single, ByVal se As Single, ByRef wmin As Single)
        Dim p As Single = druck / 10
        Utility_ErrPos = "01:Berechne_ZylinderWandstaerke"
        If zmat = 3.0E+33F Or 2 * zmat <= p Then
            wmin = 3.0E+33F
        Else
            wmin = p * di / (2 * zmat - p)
        End If

        'ASME-Tabelle einlesen (Klasse am Schweissende)
        Utility_ErrPos = "02:Berechne_ZylinderWandstaerke"
        Aklasse_vorher = "" : Aklasse_interpoliert = "" : Aklasse = ""
        Bklasse_vorher = "" : Bklasse_interpoliert = "" : Bklasse = ""
        Cklasse_vorher = "" : Cklasse_interpoliert = "" : Cklasse = ""
        ASMETabellennameBestimmen(woher, wstnr, ASMEbertabname)
        If ASMEbertabname = "" Or bau.form2_iausleg(0) <> -1 Then Exit Sub
        Dim temp, pdiff, pruedr, w As Single
        Dim Meldung As String = ""
        Dim code As Integer
        UnitUmrechnen(bau.form2_temp, 1, 2, bau.form2_utemp, temp)
        If InStr(UCase(Global_Tabname), "A") <> 0 Then ASMEDSBestimmen("P0102", 2, ASMEbertabname & "A", druck, temp, Aklasse, Aklasse_vorher, Aklasse_interpoliert, pdiff, pruedr, Meldung, code, w, w, w, w, w)
        If InStr(UCase(Global_Tabname), "B") <> 0 Then ASMEDSBestimmen("P0102", 2, ASMEbertabname & "B", druck, temp, Bklasse, Bklasse_vorher, Bklasse_interpoliert, pdiff, pruedr, Meldung, code, w, w, w, w, w)
        If InStr(UCase(Global_Tabname), "C") <> 0 Then ASMEDSBestimmen("P0102", 2, ASMEbertabname & "C", druck, temp, Cklasse, Cklasse_vorher, Cklasse_interpoliert, pdiff, pruedr, Meldung, code, w, w, w, w, w)
    End Sub

End Module
