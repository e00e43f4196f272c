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
    End Sub

End Module
