' Rewrites the six shared sm_sitz strings into a 45-column prefix followed by a fixed block of
' fields (SMSitzRange). SM_READ parses the fixed-width SM_Tabelle record for a position, rejects
' positions a sortiment does not allow, and derives actual and API-equivalent flow areas,
' coefficients and a minimum set pressure. SM_PMAX takes a three-character code like the ds that
' SM_READ extracts, plus a Kelvin temperature, interpolates pressure limits from the shared
' SM_PMAX_T_ANSI, SM_PMAX_T_EN_F and SM_PMAX_T_EN_A tables, and assigns a norm label. Each routine
' writes its position to Utility.Utility_ErrPos, and SM_READ also copies its coefficients into
' shared globals; System.Math supplies Sqrt and PI.
Imports System.Math

Partial Module P0100_SMBerechnen

    Public Sub SMSitzRange()

        ' Records the running routine and step in shared state; SM_PMAX also writes a "99:" value
        ' when it finishes.
        Utility.Utility_ErrPos = "01:SMSitzRange"


        ' Appending 45 spaces first guarantees each string has at least 45 characters, so the Mid
        ' below always yields exactly 45 columns and the appended fields start at column 46
        ' whatever the original length; anything past column 45 is dropped.
        sm_sitz(0) = sm_sitz(0) & Space(45)
        sm_sitz(1) = sm_sitz(1) & Space(45)
        sm_sitz(2) = sm_sitz(2) & Space(45)
        sm_sitz(3) = sm_sitz(3) & Space(45)
        sm_sitz(4) = sm_sitz(4) & Space(45)
        sm_sitz(5) = sm_sitz(5) & Space(45)


        ' Each suffix holds four right-aligned four-character fields, each followed by a pipe;
        ' rows 0 and 1 get zeros and rows 2 to 5 get fixed signed values.
        sm_sitz(0) = Mid(sm_sitz(0), 1, 45) & "   0|   0|   0|   0|"
        sm_sitz(1) = Mid(sm_sitz(1), 1, 45) & "   0|   0|   0|   0|"
        sm_sitz(2) = Mid(sm_sitz(2), 1, 45) & " -40|+145|  +1|+150|"
        sm_sitz(3) = Mid(sm_sitz(3), 1, 45) & " -40|+130|  +1|+150|"
        sm_sitz(4) = Mid(sm_sitz(4), 1, 45) & " -15|+200|  +1|+150|"
        sm_sitz(5) = Mid(sm_sitz(5), 1, 45) & "   0|+300|  +1|+150|"

    End Sub


    ''' <summary>
    ''' Interpolates pressure limits for code ds at temperature te_GrdK (Kelvin) and labels the
    ''' norm. All pressure outputs start at 0 and stay 0 when the temperature is outside the grid,
    ''' the code is in neither group, or the interpolated entry is 0; pansprech_min_bara is only
    ''' read.
    ''' </summary>
    Private Sub SM_PMAX(ByVal TW As TextWriterTraceListener, _
                        ByVal te_GrdK As Single, _
                        ByVal skb As String, _
                        ByVal ds As String, _
                        ByRef pansprech_min_bara As Single, _
                        ByRef pemin_bara As Single, _
                        ByRef pemax_bara As Single, _
                        ByRef pamax_c_bara As Single, _
                        ByRef pamax_b_bara As Single, _
                        ByRef mat_code As String, _
                        ByRef te_min_GrdK As Single, _
                        ByRef te_max_GrdK As Single, _
                        ByRef Norm As String)

        ' 13 ANSI codes over 24 Fahrenheit grid points, 11 EN codes over 12 Celsius grid points;
        ' MaxIX_EN_F bounds the EN temperature grid and MaxIX_EN_A the EN code count.
        Const MaxIX_ANSI As Integer = 13
        Const MaxIP_ANSI As Integer = 24
        Const MaxIX_EN_A As Integer = 11
        Const MaxIX_EN_F As Integer = 12

        Dim a_EN_F As Single
        Dim b_EN_F As Single
        Dim c_EN_F As Single

        Dim temp_EN_A(MaxIX_EN_A) As Single
        Dim a_EN_A As Single
        Dim b_EN_A As Single
        Dim c_EN_A As Single

        Dim temp_ANSI(MaxIX_ANSI) As Single
        Dim a_ANSI As Single
        Dim b_ANSI As Single
        Dim c_ANSI As Single

        Dim ip As Integer
        Dim ix As Integer
        Dim p1 As Single
        Dim x1 As Single
        Dim y0 As Integer
        Dim x0 As Single

        Dim iz As Integer
        Dim iy As Integer
        Dim y1 As Integer
        Dim isw As Integer

        Utility.Utility_ErrPos = "01:SM_PMAX"
        Call UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "Start SM_PMAX", 1, 1, 0)

        ' Index 0 of each grid and code list is a placeholder, so real entries start at 1 and line
        ' up with the table indices ix and y. Close pairs such as -151/-150, 450/451 and 800/801
        ' let the interpolation model a near-step change between neighbouring table columns.
        Dim t_ANSI() As Integer = {0, -450, -151, -150, -76, -75, -21, -20, 100, 200, 300, 400, 450, 451, 500, 600, 650, 700, 750, 800, 801, 850, 900, 950, 1000}
        Dim s_ANSI() As String = {"", "001", "002", "003", "004", "005", "006", "011", "012", "013", "014", "015", "016", "017"}

        Dim t_EN_X() As Integer = {0, -200, -11, -10, 20, 50, 100, 150, 200, 250, 300, 350, 400}
        Dim s_EN_X() As String = {"", "007", "008", "009", "010", "018", "019", "020", "021", "022", "023", "024"}

        Dim t_F As Integer
        Dim t_c As Integer


        ' Assigning to Integer rounds both temperatures to whole degrees; for example 423.15 K
        ' gives t_c 150 and t_F 302.
        t_F = ((te_GrdK - 273.15) * 1.8) + 32
        t_c = (te_GrdK - 273.15)

        pemin_bara = 0.0!
        pemax_bara = 0.0!
        pamax_c_bara = 0.0!
        pamax_b_bara = 0.0!

        Norm = ""

        isw = 1
        ' Fixed at 73.15 K and 473.15 K (-200 °C and +200 °C, as the debug lines show),
        ' independent of te_GrdK.
        te_min_GrdK = 73.15!
        te_max_GrdK = 473.15!


        Call UTILITYDebugAusgabe(TW, ("te_min     [GrdC     ]: " & UTILITYMyFormat(-200, 20) & " |min Temperatur nach TO-blatt TO 285.01.0706 , Seite 6"), 2, 2, 0)
        Call UTILITYDebugAusgabe(TW, ("te_max     [GrdC     ]: " & UTILITYMyFormat(+200, 20) & " |max Temperatur nach TO-blatt TO 285.01.0706 , Seite 6"), 2, 2, 0)

        mat_code = "  "
        Call UTILITYDebugAusgabe(TW, ("t_c        [GrdC     ]: " & UTILITYMyFormat(t_c, 20) & " |Eingabe"), 2, 2, 0)

        ' The bounds are written in Fahrenheit: -10 °C is 14 °F, 200 °C is 392 °F and -200 °C is
        ' -328 °F. Outside -200..200 °C mat_code stays two blanks, which only matters for the EN
        ' branch.
        If t_F >= (-10 * 1.8) + 32 And t_F <= (200 * 1.8) + 32 Then
            mat_code = "05"
            Call UTILITYDebugAusgabe(TW, ("If t_c >= (-10) And t_c <= (+200) Then"), 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, ("   mat_code=1.0619    : " & UTILITYMyFormat(mat_code, 20) & " |Materialcode temperaturabhaengug gewaehlt"), 2, 2, 0)
        End If

        If t_F >= (-200 * 1.8) + 32 And t_F < (-10 * 1.8) + 32 Then
            mat_code = "13"
            Call UTILITYDebugAusgabe(TW, ("If t_c >= (-200) And t_c < (-10) Then"), 2, 2, 0)
            Call UTILITYDebugAusgabe(TW, ("   mat_code=1.4408    : " & UTILITYMyFormat(mat_code, 20) & " |Materialcode temperaturabhaengug gewaehlt"), 2, 2, 0)
        End If

        ' ANSI branch: interpolates in Fahrenheit over t_ANSI and converts the resulting psi
        ' values to bar absolute.
        If Mid$(ds, 1, 3) = "001" Or Mid$(ds, 1, 3) = "002" Or Mid$(ds, 1, 3) = "003" Or Mid$(ds, 1, 3) = "004" Or Mid$(ds, 1, 3) = "005" Or Mid$(ds, 1, 3) = "006" Or _
            Mid$(ds, 1, 3) = "011" Or Mid$(ds, 1, 3) = "012" Or Mid$(ds, 1, 3) = "013" Or Mid$(ds, 1, 3) = "014" Or Mid$(ds, 1, 3) = "015" Or Mid$(ds, 1, 3) = "016" Or Mid$(ds, 1, 3) = "017" Then

            ' Outside -450..1000 °F nothing is interpolated and all pressures remain 0.
            If t_F < t_ANSI(1) Then GoTo Norm_Bestimmen
            If t_F > t_ANSI(MaxIP_ANSI) Then GoTo Norm_Bestimmen
            ' Finds the first grid point at or above t_F, so [t_ANSI(y0), t_ANSI(y1)] brackets it.
            ' Example: t_F = 150 stops at ip 9 (200) with y0 = 8 (100), giving the midpoint of
            ' columns 8 and 9; t_F = -450 stops at ip 2 with y0 = 1.
            For ip = 2 To MaxIP_ANSI
                If t_ANSI(ip) >= t_F Then Exit For
            Next ip
            y0 = ip - 1
            y1 = ip
            For ix = 1 To MaxIX_ANSI
                ' Planes 1, 2 and 3 give p1, c and b for code ix; every code up to the match is
                ' interpolated so temp_ANSI holds the lower codes' values for the pemin search.
                p1 = (SM_PMAX_T_ANSI(isw, 1, ix, y1) - SM_PMAX_T_ANSI(isw, 1, ix, y0)) / (t_ANSI(y1) - t_ANSI(y0)) * (t_F - t_ANSI(y0)) + SM_PMAX_T_ANSI(isw, 1, ix, y0)
                c_ANSI = (SM_PMAX_T_ANSI(isw, 2, ix, y1) - SM_PMAX_T_ANSI(isw, 2, ix, y0)) / (t_ANSI(y1) - t_ANSI(y0)) * (t_F - t_ANSI(y0)) + SM_PMAX_T_ANSI(isw, 2, ix, y0)
                b_ANSI = (SM_PMAX_T_ANSI(isw, 3, ix, y1) - SM_PMAX_T_ANSI(isw, 3, ix, y0)) / (t_ANSI(y1) - t_ANSI(y0)) * (t_F - t_ANSI(y0)) + SM_PMAX_T_ANSI(isw, 3, ix, y0)

                temp_ANSI(ix) = p1
                If Mid$(ds, 1, 3) = s_ANSI(ix) Then
                    ' A zero entry leaves all outputs at their zero start values.
                    If p1 = 0.0 Then GoTo Norm_Bestimmen
                    ' Dividing by 14.504 psi per bar and adding 1 turns gauge psi into bar
                    ' absolute; for example 725.2 psi becomes 50 + 1 = 51 bara.
                    pemax_bara = p1 / 14.504! + 1
                    pamax_c_bara = c_ANSI / 14.504! + 1
                    pamax_b_bara = b_ANSI / 14.504! + 1
                    ' pemin is taken from the nearest lower code with a nonzero entry. If there is
                    ' none, pemin is the minimum set pressure pansprech_min_bara.
                    For iy = ix - 1 To 1 Step -1
                        If temp_ANSI(iy) <> 0.0 Then
                            pemin_bara = temp_ANSI(iy) / 14.504! + 1
                            GoTo Norm_Bestimmen
                        End If
                    Next iy
                    pemin_bara = pansprech_min_bara
                    GoTo Norm_Bestimmen
                End If
            Next ix
        End If

        ' EN branch: same scheme in Celsius over t_EN_X (-200..400 °C); table values are already
        ' in bar, so only 1 is added.
        If Mid$(ds, 1, 3) = "007" Or Mid$(ds, 1, 3) = "008" Or Mid$(ds, 1, 3) = "009" Or Mid$(ds, 1, 3) = "010" Or _
            Mid$(ds, 1, 3) = "018" Or Mid$(ds, 1, 3) = "019" Or Mid$(ds, 1, 3) = "020" Or Mid$(ds, 1, 3) = "021" Or Mid$(ds, 1, 3) = "022" Or Mid$(ds, 1, 3) = "023" Or Mid$(ds, 1, 3) = "024" Then

            If t_c < t_EN_X(1) Then GoTo Norm_Bestimmen
            If t_c > t_EN_X(MaxIX_EN_F) Then GoTo Norm_Bestimmen
            For ip = 2 To MaxIX_EN_F
                If t_EN_X(ip) >= t_c Then Exit For
            Next ip
            y0 = ip - 1
            y1 = ip
            For ix = 1 To MaxIX_EN_A
                ' mat_code "05" reads SM_PMAX_T_EN_F and "13" reads SM_PMAX_T_EN_A, both into
                ' c_EN_F and b_EN_F. With a blank mat_code (above 200 °C) neither is read, p1
                ' stays at its initial 0, and a matching code exits with zero outputs.
                If mat_code = "05" Then
                    p1 = (SM_PMAX_T_EN_F(isw, 1, ix, y1) - SM_PMAX_T_EN_F(isw, 1, ix, y0)) / (t_EN_X(y1) - t_EN_X(y0)) * (t_c - t_EN_X(y0)) + SM_PMAX_T_EN_F(isw, 1, ix, y0)
                    c_EN_F = (SM_PMAX_T_EN_F(isw, 2, ix, y1) - SM_PMAX_T_EN_F(isw, 2, ix, y0)) / (t_EN_X(y1) - t_EN_X(y0)) * (t_c - t_EN_X(y0)) + SM_PMAX_T_EN_F(isw, 2, ix, y0)
                    b_EN_F = (SM_PMAX_T_EN_F(isw, 3, ix, y1) - SM_PMAX_T_EN_F(isw, 3, ix, y0)) / (t_EN_X(y1) - t_EN_X(y0)) * (t_c - t_EN_X(y0)) + SM_PMAX_T_EN_F(isw, 3, ix, y0)
                ElseIf mat_code = "13" Then
                    p1 = (SM_PMAX_T_EN_A(isw, 1, ix, y1) - SM_PMAX_T_EN_A(isw, 1, ix, y0)) / (t_EN_X(y1) - t_EN_X(y0)) * (t_c - t_EN_X(y0)) + SM_PMAX_T_EN_A(isw, 1, ix, y0)
                    c_EN_F = (SM_PMAX_T_EN_A(isw, 2, ix, y1) - SM_PMAX_T_EN_A(isw, 2, ix, y0)) / (t_EN_X(y1) - t_EN_X(y0)) * (t_c - t_EN_X(y0)) + SM_PMAX_T_EN_A(isw, 2, ix, y0)
                    b_EN_F = (SM_PMAX_T_EN_A(isw, 3, ix, y1) - SM_PMAX_T_EN_A(isw, 3, ix, y0)) / (t_EN_X(y1) - t_EN_X(y0)) * (t_c - t_EN_X(y0)) + SM_PMAX_T_EN_A(isw, 3, ix, y0)
                End If

                temp_EN_A(ix) = p1

                If Mid$(ds, 1, 3) = s_EN_X(ix) Then
                    If p1 = 0.0 Then GoTo Norm_Bestimmen
                    ' For example an interpolated 40 bar gives pemax_bara 41.
                    pemax_bara = p1 + 1
                    pamax_c_bara = c_EN_F + 1
                    pamax_b_bara = b_EN_F + 1
                    ' As in the ANSI branch, pemin comes from the nearest lower code with a
                    ' nonzero value, else from pansprech_min_bara.
                    For iz = ix - 1 To 1 Step -1
                        If temp_EN_A(iz) <> 0.0 Then
                            pemin_bara = temp_EN_A(iz) + 1
                            GoTo Norm_Bestimmen
                        End If
                    Next iz
                    pemin_bara = pansprech_min_bara
                    GoTo Norm_Bestimmen

                End If
            Next ix

        End If

' Reached from every path, including the early exits, so Norm is set from ds even when no
' pressures were found. Only pemax_bara is capped; for example an ANSI pemax of 60 bara becomes
' 52, while pemin and both pamax values are left as computed.
Norm_Bestimmen:
        If Mid$(ds, 1, 3) = "001" Or Mid$(ds, 1, 3) = "002" Or Mid$(ds, 1, 3) = "003" Or Mid$(ds, 1, 3) = "004" Or Mid$(ds, 1, 3) = "005" Or Mid$(ds, 1, 3) = "006" Then
            Norm = "APIFF"
            If pemax_bara > 52 Then pemax_bara = 52
        End If

        If Mid$(ds, 1, 3) = "011" Or Mid$(ds, 1, 3) = "012" Or Mid$(ds, 1, 3) = "013" Or Mid$(ds, 1, 3) = "014" Or Mid$(ds, 1, 3) = "015" Or Mid$(ds, 1, 3) = "016" Or Mid$(ds, 1, 3) = "017" Then
            Norm = "APIGG"
            If pemax_bara > 52 Then pemax_bara = 52
        End If

        ' This group is capped at 41 bara; the other three groups at 52.
        If Mid$(ds, 1, 3) = "007" Or Mid$(ds, 1, 3) = "008" Or Mid$(ds, 1, 3) = "009" Or Mid$(ds, 1, 3) = "010" Then
            Norm = "DINFF"
            If pemax_bara > 41 Then pemax_bara = 41
        End If

        If Mid$(ds, 1, 3) = "018" Or Mid$(ds, 1, 3) = "019" Or Mid$(ds, 1, 3) = "020" Or Mid$(ds, 1, 3) = "021" Or Mid$(ds, 1, 3) = "022" Or Mid$(ds, 1, 3) = "023" Or Mid$(ds, 1, 3) = "024" Then
            Norm = "DINGG"
            If pemax_bara > 52 Then pemax_bara = 52
        End If

        ' A ds in none of the four groups leaves Norm empty.
        Norm = Trim$(UCase$(Norm))

        Utility.Utility_ErrPos = "99:SM_PMAX"
        Call UTILITYDebugAusgabe(TW, "Ende SM_PMAX", 1, 1, 0)
        Call UTILITYDebugAusgabe(TW, "----------", 1, 1, 0)

    End Sub

    ''' <summary>
    ''' Fills the ByRef outputs from the SM_TABELLE record for iventilpos and sets coefficients,
    ''' areas and minimum set pressure for the sortiment. When a combination is rejected,
    ''' VentilMoeglich stays 0 and no other output is touched.
    ''' </summary>
    Private Sub SM_READ(ByVal TW As TextWriterTraceListener, _
                        ByRef VentilMoeglich As Integer, _
                        ByRef regelwerk As String, _
                        ByRef medium_art As Single, _
                        ByRef sortiment As Single, _
                        ByRef ihaube As Integer, _
                        ByRef iventilpos As Integer, _
                        ByRef class_e As Single, _
                        ByRef class_a As Single, _
                        ByRef masse_lbs As Single, _
                        ByRef skb As String, _
                        ByRef ds As String, _
                        ByRef dsAufbereitet As String, _
                        ByRef dn_e_zoll As String, _
                        ByRef dn_a_zoll As String, _
                        ByRef baumass_a_zoll As String, _
                        ByRef baumass_b_zoll As String, _
                        ByRef baumass_c_zoll As String, _
                        ByRef baumass_s_zoll As String, _
                        ByRef a0api As Single, _
                        ByRef a0api_zoll As Single, _
                        ByRef a0ist As Single, _
                        ByRef a0ist_zoll As Single, _
                        ByRef d0api As Single, _
                        ByRef d0api_zoll As Single, _
                        ByRef d0ist As Single, _
                        ByRef d0ist_zoll As Single, _
                        ByRef hub As Single, _
                        ByRef alpha_gas_api As Single, _
                        ByRef alpha_fluess_api As Single, _
                        ByRef alpha_gas_ist As Single, _
                        ByRef alpha_fluess_ist As Single, _
                        ByRef pansprech_min As Single, _
                        ByRef pmin_972 As Single, _
                        ByRef pmax_972 As Single, _
                        ByRef dn_e As Single, _
                        ByRef dn_a As Single, _
                        ByRef baumass_a As Single, _
                        ByRef baumass_b As Single, _
                        ByRef baumass_c As Single, _
                        ByRef baumass_s As Single, _
                        ByRef masse As Single, _
                        ByRef haube As String)

        Dim dummy As String
        Utility.Utility_ErrPos = "01:SM_READ"

        VentilMoeglich = 0
        ' Sortiment 6 is always rejected; the first list rejects positions 7–10 and 18–24, the
        ' second positions 1–6 and 11–17, and any other sortiment value accepts every position.
        If sortiment = 6 Then
            Exit Sub
        ElseIf sortiment = 1 Or sortiment = 2 Or sortiment = 3 Or sortiment = 4 Or sortiment = 7 Or sortiment = 8 Or sortiment = 10 Or sortiment = 11 Or sortiment = 13 Or sortiment = 14 Then
            If iventilpos = 7 Then Exit Sub
            If iventilpos = 8 Then Exit Sub
            If iventilpos = 9 Then Exit Sub
            If iventilpos = 10 Then Exit Sub

            If iventilpos = 18 Then Exit Sub
            If iventilpos = 19 Then Exit Sub
            If iventilpos = 20 Then Exit Sub
            If iventilpos = 21 Then Exit Sub
            If iventilpos = 22 Then Exit Sub
            If iventilpos = 23 Then Exit Sub
            If iventilpos = 24 Then Exit Sub

        ElseIf sortiment = 5 Or sortiment = 9 Or sortiment = 12 Then
            If iventilpos = 1 Then Exit Sub
            If iventilpos = 2 Then Exit Sub
            If iventilpos = 3 Then Exit Sub
            If iventilpos = 4 Then Exit Sub
            If iventilpos = 5 Then Exit Sub
            If iventilpos = 6 Then Exit Sub

            If iventilpos = 11 Then Exit Sub
            If iventilpos = 12 Then Exit Sub
            If iventilpos = 13 Then Exit Sub
            If iventilpos = 14 Then Exit Sub
            If iventilpos = 15 Then Exit Sub
            If iventilpos = 16 Then Exit Sub
            If iventilpos = 17 Then Exit Sub

        End If


        Utility.Utility_ErrPos = "02:SM_READ"
        ' Any other ihaube leaves haube as passed in.
        If ihaube = 1 Then haube = "O"
        If ihaube = 2 Then haube = "C"
        If ihaube = 3 Then haube = "B"

        ' Records are fixed-width and Mid$ reads 1-based columns: skb from 1–2, ds from 4–6,
        ' dsAufbereitet from 120–122, with single separator columns between the fields.
        skb = Mid$(SM_Tabelle(iventilpos), 1, 2)
        ds = Mid$(SM_Tabelle(iventilpos), 4, 3)
        dsAufbereitet = Mid$(SM_Tabelle(iventilpos), 120, 3)

        ' A blank field is mapped to "0" before Val; Val reads the leading number and stops at the
        ' first non-numeric character.
        dummy = Trim(Mid$(SM_Tabelle(iventilpos), 8, 3))
        If dummy = "" Then dummy = "0"
        class_e = Val(dummy)

        dummy = Trim(Mid$(SM_Tabelle(iventilpos), 12, 3))
        If dummy = "" Then dummy = "0"
        class_a = Val(dummy)

        ' The inch strings keep their padding untrimmed, while the numeric fields below are
        ' trimmed and parsed with Val.
        dn_e_zoll = Mid$(SM_Tabelle(iventilpos), 16, 5)
        dn_a_zoll = Mid$(SM_Tabelle(iventilpos), 22, 5)

        baumass_a_zoll = Mid$(SM_Tabelle(iventilpos), 28, 7)
        baumass_b_zoll = Mid$(SM_Tabelle(iventilpos), 36, 7)
        baumass_c_zoll = Mid$(SM_Tabelle(iventilpos), 44, 7)
        baumass_s_zoll = Mid$(SM_Tabelle(iventilpos), 52, 7)

        masse_lbs = Val(Trim(Mid$(SM_Tabelle(iventilpos), 60, 5)))

        baumass_a = Val(Trim(Mid$(SM_Tabelle(iventilpos), 66, 7)))
        baumass_b = Val(Trim(Mid$(SM_Tabelle(iventilpos), 74, 7)))
        baumass_c = Val(Trim(Mid$(SM_Tabelle(iventilpos), 82, 7)))
        baumass_s = Val(Trim(Mid$(SM_Tabelle(iventilpos), 90, 7)))

        masse = Val(Trim(Mid$(SM_Tabelle(iventilpos), 98, 5)))

        dn_e = Val(Trim(Mid$(SM_Tabelle(iventilpos), 104, 7)))
        dn_a = Val(Trim(Mid$(SM_Tabelle(iventilpos), 112, 7)))


        dn_e_zoll = dn_e_zoll & " "
        dn_a_zoll = dn_a_zoll & " "

        ' Each sortiment group sets coefficients, area in mm² and lift; inch values use 25.4 mm
        ' per inch and 645.16 mm² per square inch. Example: a0ist 113.5 gives d0ist =
        ' Sqrt(113.5·4/π) ≈ 12.02 mm. Sortiment values outside these groups leave the ist values
        ' as passed in.
        If sortiment = 1 Or sortiment = 2 Then
            alpha_gas_ist = 0.73
            alpha_fluess_ist = 0.494
            a0ist = 113.5
            d0ist = Sqrt(a0ist * 4 / PI)
            d0ist_zoll = d0ist / 25.4
            a0ist_zoll = a0ist / 645.16
            hub = 2.5
        ElseIf sortiment = 3 Or sortiment = 4 Or sortiment = 5 Or sortiment = 7 Or sortiment = 8 Or sortiment = 9 Or sortiment = 13 Or sortiment = 14 Then
            alpha_gas_ist = 0.56
            alpha_fluess_ist = 0.39
            d0ist = 14
            ' Here a0ist is set to 154 rather than computed from d0ist (14 mm gives 153.94), and
            ' a0ist_zoll is set directly to 0.239.
            a0ist = 154
            hub = 2.5
            a0ist_zoll = 0.239
            d0ist_zoll = d0ist / 25.4
        ElseIf sortiment = 10 Or sortiment = 11 Or sortiment = 12 Then
            alpha_gas_ist = 0.54
            alpha_fluess_ist = 0.364
            d0ist = 14
            a0ist = d0ist ^ 2 * PI / 4
            d0ist_zoll = d0ist / 25.4
            a0ist_zoll = a0ist / 645.16
            hub = 2.5
        End If

        ' a0api is chosen so that a0api·0.975 equals a0ist·alpha_gas_ist, and alpha_fluess_api is
        ' scaled so that a0api·alpha_fluess_api equals a0ist·alpha_fluess_ist. Sortiment 1 gives
        ' a0api = 113.5·0.73/0.975 ≈ 84.98 mm², d0api ≈ 10.40 mm and alpha_fluess_api ≈ 0.660.
        alpha_gas_api = 0.975
        alpha_fluess_api = 0.0
        a0api = a0ist * alpha_gas_ist / alpha_gas_api
        d0api = Sqrt(a0api * 4 / PI)
        d0api_zoll = d0api / 25.4
        a0api_zoll = a0api / 645.16
        alpha_fluess_api = a0ist / a0api * alpha_fluess_ist

        ' ihaube 1 or 2 gives 1.5, and ihaube 3 with medium_art 1–6 gives 3.8; other combinations
        ' leave pansprech_min as passed in. The ASME VIII check that follows overrides all of
        ' these.
        If ihaube = 1 Then pansprech_min = 1.5
        If ihaube = 2 Then pansprech_min = 1.5
        If ihaube = 3 Then
            If medium_art = 1 Then pansprech_min = 3.8
            If medium_art = 2 Then pansprech_min = 3.8
            If medium_art = 3 Then pansprech_min = 3.8
            If medium_art = 4 Then pansprech_min = 3.8
            If medium_art = 5 Then pansprech_min = 3.8
            If medium_art = 6 Then pansprech_min = 3.8
        End If

        If regelwerk = "ASME VIII" Then pansprech_min = 2.0341973

        ' pmin_972 and pmax_972 are set only for these rule sets with skb "D1"; otherwise they
        ' keep the caller's values.
        If Mid$(regelwerk, 1, 5) = "AD A2" Or Mid$(regelwerk, 1, 7) = "TRD 421" Or Mid$(regelwerk, 1, 7) = "EN 4126" Then
            If Mid$(skb, 1, 2) = "D1" Then
                pmin_972 = 1.8
                pmax_972 = 52.0
            End If
        End If

        ' True assigned to an Integer stores -1, so VentilMoeglich ends as 0 or -1.
        VentilMoeglich = True

        ' The ist coefficients are also copied into shared module state, outliving this call.
        Global_alpha_gas_ist = alpha_gas_ist
        Global_alpha_fluess_ist = alpha_fluess_ist


    End Sub

End Module
