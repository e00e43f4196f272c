' Derives connection-type codes, a pressure or size designation and a seat resistance coefficient
' for a valve from the selections held in bau. TYPAUFBEREITEN_ANSCHLUSS turns the left and right
' connection flags into a two-letter code (ADS) and a nipple marker (ADS1). TYPAUFBEREITEN_DS
' reads those two-character codes to cut a designation out of the connection texts.
' VA500_VA510_ZETASITZ takes a code and ds, works out a bore d3 for each side and evaluates a
' fitted formula for the seat coefficient, with 3.0E+33 marking "no value" throughout.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class daten1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region
    ''' <summary>
    ''' Each flag entry equal to -1 (True) selects a connection kind, and the checks run in index
    ''' order, so when several entries are set the highest index decides the letter. Example: DIN
    ''' with left(1) and left(4) both set gives "M", not "F". A norm other than DIN or ASTM leaves
    ''' both codes as "??".
    ''' </summary>
    Private Sub TYPAUFBEREITEN_ANSCHLUSS(ByVal norm As String, ByRef a As String, ByRef a1 As String,
                                         ByRef ADS As String, ByRef ADS1 As String)
        ' Anschlüsse bestimmen
        On Error Resume Next
        Utility.Utility_ErrPos = "01:TYPAUFBEREITEN_ANSCHLUSS"
        ' Both strings start as two placeholder characters so that Mid can overwrite position 1
        ' (left) and position 2 (right) in place.
        a = "??"
        a1 = "??"
        'Zusatz Nippel
        If norm = "DIN" Then
            If bau.form2_ianschlussL(0) = -1 Then Mid(a, 1, 1) = "S"
            If bau.form2_ianschlussL(1) = -1 Then Mid(a, 1, 1) = "F"
            If bau.form2_ianschlussL(2) = -1 Then
                Mid(a, 1, 1) = "S"
                ' Index 2 yields the same letter as index 0 but also marks this side with "N" in
                ' a1, which TYPAUFBEREITEN_DS needs before it reads the nipple text.
                Mid(a1, 1, 1) = "N"
            End If
            If bau.form2_ianschlussL(3) = -1 Then Mid(a, 1, 1) = "U"
            If bau.form2_ianschlussL(4) = -1 Then Mid(a, 1, 1) = "M"
            If bau.form2_ianschlussL(5) = -1 Then Mid(a, 1, 1) = "G"
        Else
            If norm = "ASTM" Then
                If bau.form2_ianschlussL(0) = -1 Then Mid(a, 1, 1) = "W"
                If bau.form2_ianschlussL(1) = -1 Then Mid(a, 1, 1) = "A"
                If bau.form2_ianschlussL(2) = -1 Then
                    Mid(a, 1, 1) = "W"
                    Mid(a1, 1, 1) = "N"
                End If
                If bau.form2_ianschlussL(3) = -1 Then Mid(a, 1, 1) = "U"
                If bau.form2_ianschlussL(4) = -1 Then Mid(a, 1, 1) = "M"
                If bau.form2_ianschlussL(5) = -1 Then Mid(a, 1, 1) = "G"
            End If
        End If
        If norm = "DIN" Then
            If bau.form2_ianschlussR(0) = -1 Then Mid(a, 2, 1) = "S"
            If bau.form2_ianschlussR(1) = -1 Then Mid(a, 2, 1) = "F"
            If bau.form2_ianschlussR(2) = -1 Then
                Mid(a, 2, 1) = "S"
                Mid(a1, 2, 1) = "N"
            End If
            If bau.form2_ianschlussR(3) = -1 Then Mid(a, 2, 1) = "U"
            If bau.form2_ianschlussR(4) = -1 Then Mid(a, 2, 1) = "M"
            If bau.form2_ianschlussR(5) = -1 Then Mid(a, 2, 1) = "G"
        Else
            If norm = "ASTM" Then
                If bau.form2_ianschlussR(0) = -1 Then Mid(a, 2, 1) = "W"
                If bau.form2_ianschlussR(1) = -1 Then Mid(a, 2, 1) = "A"
                If bau.form2_ianschlussR(2) = -1 Then
                    Mid(a, 2, 1) = "W"
                    Mid(a1, 2, 1) = "N"
                End If
                If bau.form2_ianschlussR(3) = -1 Then Mid(a, 2, 1) = "U"
                If bau.form2_ianschlussR(4) = -1 Then Mid(a, 2, 1) = "M"
                If bau.form2_ianschlussR(5) = -1 Then Mid(a, 2, 1) = "G"
            End If
        End If
        ' rechts Rohr damit der Fall eines T bedient wird für den Fall dass nur ein Sitz ausgewählt wurde
        If bau.form2_ianschlussR(6) = -1 Then
            If norm = "DIN" Then
                If bau.form2_ianschlussL(0) = -1 Then Mid(a, 2, 1) = "S"
                If bau.form2_ianschlussL(1) = -1 Then Mid(a, 2, 1) = "F"
                If bau.form2_ianschlussL(2) = -1 Then
                    Mid(a, 2, 1) = "S"
                    Mid(a1, 2, 1) = "N"
                End If
                If bau.form2_ianschlussL(3) = -1 Then Mid(a, 2, 1) = "U"
                If bau.form2_ianschlussL(4) = -1 Then Mid(a, 2, 1) = "M"
                If bau.form2_ianschlussL(5) = -1 Then Mid(a, 2, 1) = "G"
            Else
                If norm = "ASTM" Then
                    If bau.form2_ianschlussL(0) = -1 Then Mid(a, 2, 1) = "W"
                    If bau.form2_ianschlussL(1) = -1 Then Mid(a, 2, 1) = "A"
                    If bau.form2_ianschlussL(2) = -1 Then
                        Mid(a, 2, 1) = "W"
                        Mid(a1, 2, 1) = "N"
                    End If
                    If bau.form2_ianschlussL(3) = -1 Then Mid(a, 2, 1) = "U"
                    If bau.form2_ianschlussL(4) = -1 Then Mid(a, 2, 1) = "M"
                    If bau.form2_ianschlussL(5) = -1 Then Mid(a, 2, 1) = "G"
                End If
            End If
        End If
        ' ADS and ADS1 receive the full two-character form before any collapsing, because
        ' TYPAUFBEREITEN_DS reads each side separately by position.
        ADS1 = a1
        ADS = a
        ' Identical sides collapse to one letter, e.g. "SS" becomes "S". Mixed codes such as "SF",
        ' and codes still holding "?", stay two characters, and a1 is never collapsed.
        If a = "SS" Then a = "S"
        If a = "WW" Then a = "W"
        If a = "FF" Then a = "F"
        If a = "AA" Then a = "A"
        If a = "UU" Then a = "U"
        If a = "MM" Then a = "M"
        If a = "GG" Then a = "G"
        Utility.Utility_ErrPos = "99:TYPAUFBEREITEN_ANSCHLUSS"
    End Sub
    ''' <summary>
    ''' Returns each side's designation and, in ds, the numerically smaller one. ds is assigned only
    ''' when at least one side yields text; otherwise it keeps the caller's value.
    ''' </summary>
    Private Sub TYPAUFBEREITEN_DS(ByVal norm As String, ByVal ADS As String, ByVal ADS1 As String,
                                  ByRef dsL As String, ByRef dsR As String, ByRef ds As String)
        On Error Resume Next
        Utility.Utility_ErrPos = "01:TYPAUFBEREITEN_DS"
        Dim laenge As Integer
        dsL = ""
        dsR = ""
        If norm = "DIN" Then
            If Mid(ADS, 1, 1) = "F" Then
                ' EN-style flange texts carry the value after "PN", so the four characters
                ' following that marker are taken; if "PN" is absent, InStr returns 0 and the
                ' slice starts at the second character. Other flange texts use the fixed positions
                ' 9 to 11.
                If Mid(bau.form2_anschlusstextL, 1, Len("EN")) = "EN" Then
                    laenge = InStr(bau.form2_anschlusstextL, "PN")
                    laenge = laenge + Len("PN")
                    dsL = Mid(bau.form2_anschlusstextL, laenge, 4)
                Else
                    dsL = Mid(bau.form2_anschlusstextL, 9, 3)
                End If
            Else
                If Mid(ADS, 1, 1) = "S" Then
                    ' A threaded side counts only with the nipple marker "N", and then characters
                    ' 12 to 14 are read.
                    If Mid(ADS1, 1, 1) = "N" Then dsL = Mid(bau.form2_anschlusstextL, 12, 3)
                End If
            End If
        Else
            If norm = "ASTM" Then
                ' ASTM "A" sides read four characters starting at position 10.
                If Mid(ADS, 1, 1) = "A" Then dsL = Mid(bau.form2_anschlusstextL, 10, 4)
            End If
        End If
        If norm = "DIN" Then
            If Mid(ADS, 2, 1) = "F" Then
                If Mid(bau.form2_anschlusstextR, 1, Len("EN")) = "EN" Then
                    laenge = InStr(bau.form2_anschlusstextR, "PN")
                    laenge = laenge + Len("PN")
                    dsR = Mid(bau.form2_anschlusstextR, laenge, 4)
                Else
                    dsR = Mid(bau.form2_anschlusstextR, 9, 3)
                End If
            Else
                If Mid(ADS, 2, 1) = "S" Then
                    If Mid(ADS1, 2, 1) = "N" Then dsR = Mid(bau.form2_anschlusstextR, 12, 3)
                End If
            End If
        Else
            If norm = "ASTM" Then
                If Mid(ADS, 2, 1) = "A" Then dsR = Mid(bau.form2_anschlusstextR, 10, 4)
            End If
        End If
        If dsL <> "" Or dsR <> "" Then
            ' A missing side becomes "9999" so that the comparison picks the side that is present.
            ' Example: dsL "16" and dsR "" give ds "16". With equal values ds takes dsR, and Val
            ' reads only the leading number of each text.
            If dsL = "" Then dsL = "9999"
            If dsR = "" Then dsR = "9999"
            If Val(dsL) < Val(dsR) Then ds = dsL Else ds = dsR
        End If
        Utility.Utility_ErrPos = "99:TYPAUFBEREITEN_DS"
    End Sub
    ''' <summary>
    ''' d3L, d3R and zetasitz start at the 3.0E+33 marker. The flange and socket designations are
    ''' filled first because VA500_VA510_d3 receives DNflanschL/R and DNmuffeL/R.
    ''' </summary>
    Private Sub VA500_VA510_ZETASITZ(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                     ByVal norm As String, ByVal ADS As String,
                                     ByVal dn As String,
                                     ByVal ds As String, ByVal sitz As Single,
                                     ByVal dinnenL As Single, ByVal DaussenL As Single,
                                     ByVal dinnenR As Single, ByVal DaussenR As Single,
                                     ByRef zetasitz As Single, ByRef d3 As Single, ByRef d3L As Single, ByRef d3R As Single,
                                     ByRef DNflanschL As String, ByRef DNflanschR As String, ByRef DNmuffeL As String, ByRef DNmuffeR As String)
        On Error Resume Next
        Utility.Utility_ErrPos = "01:VA500_VA510_ZETASITZ"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 2, 0, 0)

        Dim dm As Single
        Dim zeta As Single

        zetasitz = 3.0E+33!
        d3L = 3.0E+33!
        d3R = 3.0E+33!
        TYPAUFBEREITEN_FLANSCH(norm, ADS, DNflanschL, DNflanschR)
        TYPAUFBEREITEN_MUFFE(norm, ADS, DNmuffeL, DNmuffeR)
        VA500_VA510_d3("L", norm, ADS, dn,
                       ds, DNflanschL, DNmuffeL, dinnenL, DaussenL, d3L)
        If d3L <> 3.0E+33! Then
            ' Each side's bore goes into its own list box, and the marker is shown as text when no
            ' bore was found.
            Temperg_20.Items.Add(Format(d3L, "######0.00"))
        Else
            Temperg_20.Items.Add("3E+33     ")
        End If
        VA500_VA510_d3("R", norm, ADS, dn, ds, DNflanschR, DNmuffeR, dinnenR, DaussenR, d3R)
        If d3R <> 3.0E+33! Then
            Temperg_21.Items.Add(Format(d3R, "######0.00"))
        Else
            Temperg_21.Items.Add("3E+33     ")
        End If

        ' Taking the smaller bore means a side left at 3.0E+33 is ignored. Only when both sides
        ' are missing does d3 stay at the marker, and then no coefficient is computed.
        If d3L <= d3R Then d3 = d3L Else d3 = d3R
        If d3 = 3.0E+33! Then
            ' keine Berechnung möglich
        Else
            ' Each nominal size uses a fitted curve in d3, scaled by the fourth power of the seat
            ' size over a reference size: 15 for DN 10 and 15, 25 for DN 25, and 50 for DN 40 and
            ' 50. ASTM 1/2, 1 and 2 reuse the DN 15, 25 and 50 curves, and any other dn leaves
            ' zetasitz at 3.0E+33.
            If norm = "DIN" Then
                If Trim(dn) = "10" Then
                    dm = d3
                    zeta = 177.142862 * (1 / dm) - 4084.285798 * (1 / dm ^ 2) + 45128.571759 * (1 / dm ^ 3)
                    zetasitz = zeta * (sitz / 15) ^ 4
                End If
                If Trim(dn) = "15" Then
                    dm = d3
                    zeta = 177.142862 * (1 / dm) - 4084.285798 * (1 / dm ^ 2) + 45128.571759 * (1 / dm ^ 3)
                    zetasitz = zeta * (sitz / 15) ^ 4
                End If
                If Trim(dn) = "25" Then
                    dm = d3
                    ' Example: d3 = 20 gives 156.67 - 225 + 83.33 ≈ 15.0. With sitz 25 the factor
                    ' is 1, so zetasitz ≈ 15.0; with sitz 12.5 the factor is (0.5)^4 = 0.0625,
                    ' giving about 0.94.
                    zeta = 156.666668 - 11.25 * dm + 0.20833 * dm ^ 2
                    zetasitz = zeta * (sitz / 25) ^ 4
                End If
                If Trim(dn) = "40" Then
                    dm = d3
                    zeta = 184.153845 - 6.971154 * dm + 0.067308 * dm ^ 2
                    zetasitz = zeta * (sitz / 50) ^ 4
                End If
                If Trim(dn) = "50" Then
                    dm = d3
                    zeta = 184.153845 - 6.971154 * dm + 0.067308 * dm ^ 2
                    zetasitz = zeta * (sitz / 50) ^ 4
                End If
            End If
            If norm = "ASTM" Then
                If Trim(dn) = "1/2" Then
                    dm = d3
                    zeta = 177.142862 * (1 / dm) - 4084.285798 * (1 / dm ^ 2) + 45128.571759 * (1 / dm ^ 3)
                    zetasitz = zeta * (sitz / 15) ^ 4
                End If
                If Trim(dn) = "1" Then
                    dm = d3
                    zeta = 156.666668 - 11.25 * dm + 0.20833 * dm ^ 2
                    zetasitz = zeta * (sitz / 25) ^ 4
                End If
                If Trim(dn) = "2" Then
                    dm = d3
                    zeta = 184.153845 - 6.971154 * dm + 0.067308 * dm ^ 2
                    zetasitz = zeta * (sitz / 50) ^ 4
                End If
            End If
            ' The closing progress marker and debug line are written only when a coefficient was
            ' attempted.
            Utility.Utility_ErrPos = "99:VA500_VA510_ZETASITZ"
            UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 2, 0, 0)
        End If
    End Sub
End Class
