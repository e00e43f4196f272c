' Computes the axial forces and thread torques a spindle needs to close and open a wedge against
' packing friction and line pressure, then checks them against allowable torques from strength and
' buckling limits. BerechneKraefteMomenteSchieber reads every input from section EINGABE of
' EDatenbank. It gets packing friction from BerechneFST, thread geometry from GewindeDaten and
' allowed buckling forces from Knickung, and traces each intermediate value to TW. The outcome
' goes to ADatenbank, either as FEHLER keys when a check fails or as an ERGEBNIS section that
' replaces the file. Utility_ErrPos and Utility_Meldung are shared module state that carry the
' current step and message text into the error dialog.
Option Strict Off
Option Explicit On

Imports System.Math
Imports DatenLibrary

Partial Module UtilityAntriebe

#Region "Antrieb"

    ''' <summary>
    ''' Returns 0 when both torque checks pass and the results were written, 1 when reading the
    ''' inputs or writing the result file throws, 4 when the closing torque check fails and 5 when
    ''' the opening check fails. AufrufVonWelchemModul and Was are used only for tracing and are
    ''' passed on to the helper routines. EDatenbank is only read and ADatenbank is only written.
    ''' </summary>
    Function BerechneKraefteMomenteSchieber(ByVal TW As TextWriterTraceListener, ByVal AufrufVonWelchemModul As String, ByVal Was As String, ByVal EDatenbank As String, ByVal ADatenbank As String) As Integer

        ' Holds the return code. It stays 0 unless one of the exception handlers or a failed
        ' strength check assigns 1, 4 or 5.
        Dim Fehler As Integer

        '
        '   Eingabe
        '
        Dim INIWert As String
        Dim AntriebsTyp As String
        Dim ArmaturADA As String
        Dim dN As Single
        Dim Steigung As Single
        Dim Profil As Single
        Dim pA As Single
        Dim tA As Single
        Dim dPs As Single
        Dim dPo As Single
        Dim pBs As Single
        Dim pBo As Single
        Dim dPi As Single
        Dim dPa As Single
        Dim lp As Single
        Dim dm As Single
        Dim lKo As Single
        Dim lKu As Single
        Dim Rp2ATS100 As Single     '100%
        Dim EmoATS100 As Single
        Dim Rp2ATS50 As Single      '50%
        Dim EmoATS50 As Single
        Dim iWerkstoff As Integer
        Dim iVerpacken As Integer
        Dim iKeilwinkel As Integer
        Dim Keilwinkel As Single
        Dim iMedium As Integer
        Dim myk As Single           '//Reibwert am Keil
        '
        '   Ergebnis
        '
        Dim Gewinde As String
        Dim myGerf As Single
        Dim myGmin As Single
        'Schliessen
        Dim FSerfSpindel As Single
        Dim MSerfSpindelHub As Single
        Dim MSerfSpindelSitz As Single
        Dim MSerfSpindel As Single
        'Oeffnen
        Dim FOerfSpindel As Single
        Dim MOerfSpindelHub As Single
        Dim MOerfSpindelSitz As Single
        Dim MOerfSpindel As Single
        'Allgemein
        Dim FST As Single
        Dim d2 As Single
        Dim Phi As Single
        Dim dK As Single
        Dim AK As Single
        Dim WK As Single
        Dim AN As Single
        Dim WN As Single
        Dim HGKerf As Single
        Dim HIKerf As Single
        Dim HGKmin As Single
        Dim HIKmin As Single
        Dim Fdzul100 As Single
        Dim Fdzul50 As Single
        'Berechnen
        Dim Feld(4) As Single
        'Schliessen
        Dim MS1 As Single
        Dim MS2 As Single
        Dim MS3 As Single
        Dim MS4 As Single
        'Oeffnen
        Dim MO1 As Single
        Dim MO2 As Single
        Dim MO3 As Single
        Dim MO4 As Single
        'MAXIMA
        Dim MmaxVo50 As Single      '50%
        Dim MmaxKo50 As Single
        Dim MmaxVu100 As Single     '100%
        Dim MmaxKu100 As Single
        Dim MSmaxSpindel As Single
        Dim MOmaxSpindel As Single
        'Sonstiges
        Dim FestigkeitToleranz As Single

        'Hilfsfelder
        Dim Aauf As Single
        Dim ASitz As Single
        Dim dKnick As Single
        Dim Temp1 As Integer
        Dim Temp2 As Integer
        Dim HS1 As Single
        Dim Text1 As String
        Dim HS2 As Single
        Dim Text2 As String
        Dim HS3 As Single
        Dim Text3 As String
        Dim HS4 As Single
        Dim Text4 As String
        Dim Rein As Single
        Dim imMax As Integer
        Dim Rmin As Single
        Dim imMin As Integer
        Dim HO1 As Single
        Dim Text5 As String
        Dim HO2 As Single
        Dim Text6 As String
        Dim HO3 As Single
        Dim Text7 As String
        Dim HO4 As Single
        Dim Text8 As String
        Dim Handle As Integer

        ' The header traces the caller and request exactly as passed in, before they are
        ' normalised further down.
        Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "// Subroutine BerechneKraefteMomente  //", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "// Start : " & Now() & "        //", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Woher : " & AufrufVonWelchemModul, 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Was   : " & Was, 1, 1, 0)

        ' Step marker shown in the title of the error dialog. It is updated before each phase, so
        ' a failure can be placed at input reading, calculation, checking or file writing.
        Utility_ErrPos = "01:BerechneKraefteMomente"

        Fehler = 0
'
'   Lese-Schreib-Kopf: Eingabe-Datei
'

        Try

            ' Each input follows the same pattern: read the key from EINGABE with an empty
            ' default, turn commas into dots because Val only accepts a period as decimal
            ' separator, then convert. A missing key or a non-numeric text gives 0, so for example
            ' "12,5" becomes 12.5 and "" becomes 0.
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "AntriebsTyp", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            ' Trimmed and uppercased so that the later comparison with "P" also matches " p".
            AntriebsTyp = UCase(Trim(INIWert))

            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "ArmaturADA", "", INIWert)
            ArmaturADA = INIWert
            ' A caret in the stored text stands for a space and is turned back into one here.
            Call Utility.UTILITYStringReplace("^", " ", ArmaturADA)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "dN", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            dN = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "Steigung", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            Steigung = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "Profil", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            Profil = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "pA", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            pA = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "tA", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            tA = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "dPs", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            dPs = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "dPo", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            dPo = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "pBs", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            pBs = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "pBo", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            pBo = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "dPi", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            dPi = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "dPa", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            dPa = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "lp", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            lp = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "dm", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            dm = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "lKo", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            lKo = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "lKu", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            lKu = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "Rp2ATS100", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            Rp2ATS100 = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "EmoATS100", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            EmoATS100 = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "Rp2ATS50", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            Rp2ATS50 = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "EmoATS50", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            EmoATS50 = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "iWerkstoff", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            ' Under Option Strict Off the Double from Val is converted implicitly to Integer,
            ' which rounds to the nearest even value on a tie, so "2.5" gives 2 and "3.5" gives 4.
            iWerkstoff = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "iVerpacken", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            iVerpacken = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "iKeilwinkel", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            iKeilwinkel = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "Keilwinkel", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            ' The angle is stored in degrees and is converted to radians only inside the wedge
            ' force formulas.
            Keilwinkel = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "iMedium", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            iMedium = Val(INIWert)
            Call Utility.UTILITYLeseINIT(EDatenbank, "EINGABE", "myk", "", INIWert)
            Call Utility.UTILITYStringReplace(",", ".", INIWert)
            myk = Val(INIWert)

        Catch ex As Exception
            ' Any exception while reading ends the function before any calculation, and nothing is
            ' written to ADatenbank. The exception text is appended to whatever Utility_Meldung
            ' already holds.
            Fehler = 1
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung + ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            BerechneKraefteMomenteSchieber = Fehler
            Exit Function
        End Try

        Utility_ErrPos = "02:BerechneKraefteMomente"

        Dim RoutinenName As String = "BKM"
        Dim Version As String = "V 1.00"

        ' Normalising the caller name makes the ".EXE" removal case-insensitive, so " main.exe"
        ' becomes "MAIN" before it is passed to the helper routines.
        AufrufVonWelchemModul = UCase(Trim(AufrufVonWelchemModul))
        Was = UCase(Trim(Was))

        Call UTILITYStringReplace(".EXE", "", AufrufVonWelchemModul)

        Gewinde = Space(11)
        ' myGerf and myGmin are both fixed at 0.15 rather than read from the input. They go into
        ' GewindeDaten and are echoed to the result file.
        FestigkeitToleranz = ConstFestigkeitToleranz
        myGerf = 0.15
        myGmin = 0.15

        Temp1 = 1
        ' FST is the packing friction force in N. It enters every closing and opening force below,
        ' so an error in its inputs (pA, dPi, dPa, lp, material, packing) shifts all results.
        FST = BerechneFST(TW, AufrufVonWelchemModul, Temp1, Was, pA, dPi, dPa, lp, iWerkstoff, iVerpacken)

        ' Builds the thread key from the read dimensions. For example dN = 24, Steigung = 5 and
        ' Profil = 1 give "TR24X5P1". CStr formats with the current culture, so fractional values
        ' may contain a comma.
        Gewinde = UCase(Trim("TR" & CStr(dN) & "X" & CStr(Steigung) & "P" & CStr(Profil)))
        ' d2, Phi, AN, WN, dK, AK, WK and the four HGK/HIK factors are set only through this call.
        ' If it leaves them untouched they stay 0, which zeroes the torques and later limits.
        Call GewindeDaten(TW, AufrufVonWelchemModul, Was, AntriebsTyp, Gewinde, dPi, myGerf, _
                            myGmin, _
                            d2, Phi, AN, WN, dK, AK, WK, HGKerf, HIKerf, HGKmin, HIKmin)

        'Sitz
        Aauf = dPi * dPi * PI / 4
        ASitz = dm * dm * PI / 4

        'Schliessen
        HS1 = 2 * FST
        ' Dividing a pressure in bar by 10 gives N/mm², so area times pressure / 10 is a force in
        ' N. For example 314.16 mm² at pBs = 40 bar gives 1256.6 N, and with FST = 1000 N, HS2 =
        ' 2256.6 N.
        HS2 = FST + Aauf * pBs / 10
        ' Adds the seat force from the differential pressure, amplified by the wedge. With ASitz =
        ' 1963.5, dPs = 40, myk = 0.3 and a 5° angle: 1963.5 * 4 * 0.3 = 2356.2, and the
        ' denominator is 0.9962 - 0.3 * 0.0872 = 0.9700, giving 2429.1 N. When myk * tan(angle)
        ' reaches 1 the denominator reaches zero and the term becomes infinite or negative.
        HS3 = FST + Aauf * pBs / 10 + ASitz * (dPs / 10) * myk / (Cos(Keilwinkel * PI / 180) - myk * Sin(Keilwinkel * PI / 180))
        ' HS1 to HS4 are the four closing load cases. HS1 is doubled packing friction and HS4 is
        ' plain packing friction.
        HS4 = FST

        ' A positive force is turned into torque with HGKerf and a zero or negative one with
        ' HIKerf. Force in N times a factor in mm divided by 1000 gives N·m, so for example 2256.6
        ' N with HGKerf = 3.5 gives 7.9 N·m.
        If HS1 > 0 Then
            MS1 = HS1 * HGKerf / 1000
        Else
            MS1 = HS1 * HIKerf / 1000
        End If
        If HS2 > 0 Then
            MS2 = HS2 * HGKerf / 1000
        Else
            MS2 = HS2 * HIKerf / 1000
        End If
        If HS3 > 0 Then
            MS3 = HS3 * HGKerf / 1000
        Else
            MS3 = HS3 * HIKerf / 1000
        End If
        If HS4 > 0 Then
            MS4 = HS4 * HGKerf / 1000
        Else
            MS4 = HS4 * HIKerf / 1000
        End If

        ' The formula texts repeat the same sign decision so that the trace shows which factor
        ' each torque used.
        If HS1 > 0 Then
            Text1 = "MS1 = FS1 * HGKerf / 1000"
        Else
            Text1 = "MS1 = FS1 * HIKerf / 1000"
        End If
        If HS2 > 0 Then
            Text2 = "MS2 = FS2 * HGKerf / 1000"
        Else
            Text2 = "MS2 = FS2 * HIKerf / 1000"
        End If
        If HS3 > 0 Then
            Text3 = "MS3 = FS3 * HGKerf / 1000"
        Else
            Text3 = "MS3 = FS3 * HIKerf / 1000"
        End If
        If HS4 > 0 Then
            Text4 = "MS4 = FS4 * HGKerf / 1000"
        Else
            Text4 = "MS4 = FS4 * HIKerf / 1000"
        End If

        ' Required closing force is the largest of the four cases. Bound 3 makes UTILITYMaxWert
        ' scan slots 0 to 3.
        Feld(0) = HS1
        Feld(1) = HS2
        Feld(2) = HS3
        Feld(3) = HS4
        ' The return value of UTILITYMaxWert is not used. The maximum comes back in Rein and its
        ' position in imMax.
        Temp2 = CInt(Utility.UTILITYMaxWert(Feld, 3, Rein, imMax))
        FSerfSpindel = Rein

        Feld(0) = MS1
        Feld(1) = MS2
        Feld(2) = MS3
        Feld(3) = MS4
        Temp2 = CInt(Utility.UTILITYMaxWert(Feld, 3, Rein, imMax))
        MSerfSpindel = Rein

        ' Only slots 0 and 1 are refilled, and slots 2 and 3 still hold MS3 and MS4. Bound 1 keeps
        ' those older values out of the stroke maximum.
        Feld(0) = MS1
        Feld(1) = MS2
        Temp2 = CInt(Utility.UTILITYMaxWert(Feld, 1, Rein, imMax))
        MSerfSpindelHub = Rein

        ' The seat maximum covers the wedge case MS3 and the friction-only case MS4.
        Feld(0) = MS3
        Feld(1) = MS4
        Temp2 = CInt(Utility.UTILITYMaxWert(Feld, 1, Rein, imMax))
        MSerfSpindelSitz = Rein

        'Oeffnen
        HO1 = 2 * FST
        ' On opening, the line pressure on the packing area is subtracted instead of added. With
        ' FST = 1000 N and 1256.6 N of pressure force, HO2 = -256.6 N, which then takes the HIKerf
        ' branch.
        HO2 = FST - Aauf * pBo / 10
        ' On opening, the wedge friction term has a plus in its denominator. With the closing
        ' example values it becomes 0.9962 + 0.0262 = 1.0224, giving 2356.2 / 1.0224 = 2304.6 N
        ' instead of 2429.1 N.
        HO3 = FST - Aauf * pBo / 10 + ASitz * (dPo / 10) * myk / (Cos(Keilwinkel * PI / 180) + myk * Sin(Keilwinkel * PI / 180))
        HO4 = FST

        ' Same sign rule as for closing. A negative opening force uses HIKerf, so its torque keeps
        ' the sign of the force.
        If HO1 > 0 Then
            MO1 = HO1 * HGKerf / 1000
        Else
            MO1 = HO1 * HIKerf / 1000
        End If
        If HO2 > 0 Then
            MO2 = HO2 * HGKerf / 1000
        Else
            MO2 = HO2 * HIKerf / 1000
        End If
        If HO3 > 0 Then
            MO3 = HO3 * HGKerf / 1000
        Else
            MO3 = HO3 * HIKerf / 1000
        End If
        If HO4 > 0 Then
            MO4 = HO4 * HGKerf / 1000
        Else
            MO4 = HO4 * HIKerf / 1000
        End If

        If HO1 > 0 Then
            Text5 = "MO1 = FO1 * HGKerf / 1000"
        Else
            Text5 = "MO1 = FO1 * HIKerf / 1000"
        End If
        If HO2 > 0 Then
            Text6 = "MO2 = FO2 * HGKerf / 1000"
        Else
            Text6 = "MO2 = FO2 * HIKerf / 1000"
        End If
        If HO3 > 0 Then
            Text7 = "MO3 = FO3 * HGKerf / 1000"
        Else
            Text7 = "MO3 = FO3 * HIKerf / 1000"
        End If
        If HO4 > 0 Then
            Text8 = "MO4 = FO4 * HGKerf / 1000"
        Else
            Text8 = "MO4 = FO4 * HIKerf / 1000"
        End If

        ' Required opening force and torque are taken as maxima the same way as for closing, so
        ' negative cases only win if all four are negative.
        Feld(0) = HO1
        Feld(1) = HO2
        Feld(2) = HO3
        Feld(3) = HO4
        Temp2 = CInt(Utility.UTILITYMaxWert(Feld, 3, Rein, imMax))
        FOerfSpindel = Rein

        Feld(0) = MO1
        Feld(1) = MO2
        Feld(2) = MO3
        Feld(3) = MO4
        Temp2 = CInt(Utility.UTILITYMaxWert(Feld, 3, Rein, imMax))
        MOerfSpindel = Rein

        ' As on closing, bound 1 keeps the older MO3 and MO4 in slots 2 and 3 out of the stroke
        ' maximum.
        Feld(0) = MO1
        Feld(1) = MO2
        Temp2 = CInt(Utility.UTILITYMaxWert(Feld, 1, Rein, imMax))
        MOerfSpindelHub = Rein

        Feld(0) = MO3
        Feld(1) = MO4
        Temp2 = CInt(Utility.UTILITYMaxWert(Feld, 1, Rein, imMax))
        MOerfSpindelSitz = Rein

        ' Solves sqrt(σ² + 3τ²) = Rp2ATS50 / 1.5 for the torque M. Here σ is the axial force M *
        ' 1000 / HGKmin spread over AK, and τ is M * 1000 / WK, so each term of the square root is
        ' the stress per unit torque.
        MmaxVo50 = Rp2ATS50 / 1.5 / Sqrt(1 / (HGKmin * AK) ^ 2 + 3 * (1 / WK) ^ 2) / 1000
        ' Upper buckling uses dK, except for drive type "P", which uses the packing inner diameter
        ' dPi instead.
        dKnick = dK
        If AntriebsTyp = "P" Then dKnick = dPi
        Temp2 = Knickung(TW, AufrufVonWelchemModul, AntriebsTyp, "LKO", dKnick, _
                            0, lKo, 4, Rp2ATS50, EmoATS50, Fdzul50)
        ' Turns the allowed buckling force over length lKo back into a torque through HGKmin,
        ' using the Fdzul50 value the Knickung call leaves behind.
        MmaxKo50 = Fdzul50 * HGKmin / 1000
        ' The allowed axial force is AN times Rp2ATS100 / 1.5, converted to torque with HGKmin.
        ' For example AN = 300 mm², Rp2ATS100 = 450 and HGKmin = 3 give 90000 * 3 / 1000 = 270
        ' N·m.
        MmaxVu100 = Rp2ATS100 / 1.5 * HGKmin * AN / 1000   '100%Streckgrenze
        ' Lower buckling over lKu always uses dPi, whatever the drive type.
        dKnick = dPi
        Temp2 = Knickung(TW, AufrufVonWelchemModul, AntriebsTyp, "LKU", dKnick, _
                            0, lKu, 2, Rp2ATS100, EmoATS100, Fdzul100)
        MmaxKu100 = Fdzul100 * HGKmin / 1000               '100%Durchbiegung

        ' The closing limit is the smallest of both strength and both buckling torques.
        Feld(0) = MmaxVo50
        Feld(1) = MmaxKo50
        Feld(2) = MmaxVu100
        Feld(3) = MmaxKu100
        Temp2 = CInt(Utility.UTILITYMinWert(Feld, 3, Rmin, imMin))
        MSmaxSpindel = Rmin

        ' The opening limit considers only the two strength torques, so buckling never limits
        ' opening. Slots 2 and 3 still hold MmaxVu100 and MmaxKu100, and bound 1 excludes them.
        Feld(0) = MmaxVo50
        Feld(1) = MmaxVu100
        Temp2 = CInt(Utility.UTILITYMinWert(Feld, 1, Rmin, imMin))
        MOmaxSpindel = Rmin

        ' The trace repeats inputs and results per direction so each force and torque can be
        ' recomputed by hand from the log.
        Utility.UTILITYDebugAusgabe(TW, "--------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "-- Berechnen Schliessen --", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "--------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "dm                           [mm        ]:" & UTILITYMyFormat(dm, 20) & " |mittlerer Sitz", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "dPi                          [mm        ]:" & UTILITYMyFormat(dPi, 20) & " |Packungsdurchmesser Innen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Aauf                         [mm2       ]:" & UTILITYMyFormat(Aauf, 20) & " |Aauf = dPi * dPi * PI / 4", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "ASitz                        [mm2       ]:" & UTILITYMyFormat(ASitz, 20) & " |ASitz = dm * dm * PI / 4", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FST                          [N         ]:" & UTILITYMyFormat(FST, 20) & " |Stopfbuchsreibung", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "dPs                          [barg      ]:" & UTILITYMyFormat(dPs, 20) & " |Druckdifferenz Schliessen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "pbs                          [barg      ]:" & UTILITYMyFormat(pBs, 20) & " |Betriebsdruck Schliessen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "HIKerf                       [grd       ]:" & UTILITYMyFormat(HIKerf, 20) & " |Gewindefaktor", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "HGKerf                       [mm        ]:" & UTILITYMyFormat(HGKerf, 20) & " |Gewindesteigung", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Keilwinkel                   [grd       ]:" & UTILITYMyFormat(Keilwinkel, 20) & " |", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "myk                          [          ]:" & UTILITYMyFormat(myk, 20) & " |Reibwert", 1, 1, 0)

        Utility.UTILITYDebugAusgabe(TW, "-------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "-- Ergebnis Schliessen --", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "-------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FS1                          [N         ]:" & UTILITYMyFormat(HS1, 20) & " |FS1 = +2 * FST (Mindestens 2*FST)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FS2                          [N         ]:" & UTILITYMyFormat(HS2, 20) & " |FS2 = +FST + Aauf * pBs / 10", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FS3                          [N         ]:" & UTILITYMyFormat(HS3, 20) & " |FS3 = +FST + Aauf * pBs / 10 + ASitz * (dPs / 10) * myK / (Math.Cos(Keilwinkel * PI / 180) - myK * Math.Sin(Keilwinkel * PI / 180))", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FS4                          [N         ]:" & UTILITYMyFormat(HS4, 20) & " |FS4 = +FST", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MS1                          [Nm        ]:" & UTILITYMyFormat(MS1, 20) & " |" & Text1, 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MS2                          [Nm        ]:" & UTILITYMyFormat(MS2, 20) & " |" & Text2, 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MS3                          [Nm        ]:" & UTILITYMyFormat(MS3, 20) & " |" & Text3, 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MS4                          [Nm        ]:" & UTILITYMyFormat(MS4, 20) & " |" & Text4, 1, 1, 0)

        Utility.UTILITYDebugAusgabe(TW, "FSerfSpindel                 [N         ]:" & UTILITYMyFormat(FSerfSpindel, 20) & " |max(FS1,FS2,FS3,FS4)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MSerfSpindel                 [N         ]:" & UTILITYMyFormat(MSerfSpindel, 20) & " |max(MS1,MS2,MS3,MS4)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MSerfSpindelHub              [N         ]:" & UTILITYMyFormat(MSerfSpindelHub, 20) & " |max(MS1,MS2)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MSerfSpindelSitz             [N         ]:" & UTILITYMyFormat(MSerfSpindelSitz, 20) & " |max(MS3,MS4)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "--------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "-- Berechnen Oeffnen    --", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "--------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "dm                           [mm        ]:" & UTILITYMyFormat(dm, 20) & " |mittlerer Sitz", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "dPi                          [mm        ]:" & UTILITYMyFormat(dPi, 20) & " |Packungsdurchmesser Innen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Aauf                         [mm2       ]:" & UTILITYMyFormat(Aauf, 20) & " |Aauf = dPi * dPi * PI / 4", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "ASitz                        [mm2       ]:" & UTILITYMyFormat(ASitz, 20) & " |ASitz = dm * dm * PI / 4", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FST                          [N         ]:" & UTILITYMyFormat(FST, 20) & " |Stopfbuchsreibung", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "dPo                          [barg      ]:" & UTILITYMyFormat(dPo, 20) & " |Druckdifferenz Oeffnen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "pbo                          [barg      ]:" & UTILITYMyFormat(pBo, 20) & " |Betriebsdruck Oeffnen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "HIKerf                       [grd       ]:" & UTILITYMyFormat(HIKerf, 20) & " |Gewindefaktor", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "HGKerf                       [mm        ]:" & UTILITYMyFormat(HGKerf, 20) & " |Gewindesteigung", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "Keilwinkel                   [grd       ]:" & UTILITYMyFormat(Keilwinkel, 20) & " |", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "myk                          [          ]:" & UTILITYMyFormat(myk, 20) & " |Reibwert", 1, 1, 0)

        Utility.UTILITYDebugAusgabe(TW, "-------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "-- Ergebnis Oeffnen    --", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "-------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FO1                          [N         ]:" & UTILITYMyFormat(HO1, 20) & " |FO1 = +2 * FST", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FO2                          [N         ]:" & UTILITYMyFormat(HO2, 20) & " |FO2 = +FST + Aauf * pBo / 10", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FO3                          [N         ]:" & UTILITYMyFormat(HO3, 20) & " |FO3 = +FST + Aauf * pBo / 10 + ASitz * (dPo / 10) * myK / (Math.Cos(Keilwinkel * PI / 180) + myK * Math.Sin(Keilwinkel * PI / 180))", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FO4                          [N         ]:" & UTILITYMyFormat(HO4, 20) & " |FO4 = +FST", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MO1                          [Nm        ]:" & UTILITYMyFormat(MO1, 20) & " |" & Text5, 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MO2                          [Nm        ]:" & UTILITYMyFormat(MO2, 20) & " |" & Text6, 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MO3                          [Nm        ]:" & UTILITYMyFormat(MO3, 20) & " |" & Text7, 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MO4                          [Nm        ]:" & UTILITYMyFormat(MO4, 20) & " |" & Text8, 1, 1, 0)

        Utility.UTILITYDebugAusgabe(TW, "FOerfSpindel                 [N         ]:" & UTILITYMyFormat(FOerfSpindel, 20) & " |max(FO1,FO2,FO3,FO4)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MOerfSpindel                 [N         ]:" & UTILITYMyFormat(MOerfSpindel, 20) & " |max(MO1,MO2,MO3,MO4)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MOerfSpindelHub              [N         ]:" & UTILITYMyFormat(MOerfSpindelHub, 20) & " |max(MO1,MO2)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MOerfSpindelSitz             [N         ]:" & UTILITYMyFormat(MOerfSpindelSitz, 20) & " |max(MO3,MO4)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "--------------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "-- Ergebnis maximale Momente  --", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "--------------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MmaxVo                       [Nm        ]:" & UTILITYMyFormat(MmaxVo50, 20) & " |MmaxVo = Rp2ATS50 / 1.5 / Math.Sqrt((1 / (HGKmin * AK) ^ 2) + 3 * (1 / WK) ^ 2) / 1000", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MmaxKo                       [Nm        ]:" & UTILITYMyFormat(MmaxKo50, 20) & " |MmaxKo = Fdzul50 * HGKmin / 1000", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MmaxVu                       [Nm        ]:" & UTILITYMyFormat(MmaxVu100, 20) & " |MmaxVu = Rp2ATS100 / 1.5 * HGKmin * AN / 1000", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MmaxKu                       [Nm        ]:" & UTILITYMyFormat(MmaxKu100, 20) & " |MmaxKu = Fdzul100 * HGKmin / 1000", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MSmaxSpindel                 [Nm        ]:" & UTILITYMyFormat(MSmaxSpindel, 20) & " |min(MmaxVo,MmaxKo,MmaxVu,MmaxKu)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MOmaxSpindel                 [Nm        ]:" & UTILITYMyFormat(MOmaxSpindel, 20) & " |min(MmaxVo,MmaxVu)", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, " ", 1, 1, 0)

        ' Summary of the values the caller shows on its form.
        Utility.UTILITYDebugAusgabe(TW, "---------------------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "-- Ergebnis zur Ausgabe auf der FORM --", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "---------------------------------------", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FST                          [N         ]:" & UTILITYMyFormat(FST, 20) & " |Stopfbuchsreibung", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FSerfSpindel                 [N         ]:" & UTILITYMyFormat(FSerfSpindel, 20) & " |Kraft Schliessen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "FOerfSpindel                 [N         ]:" & UTILITYMyFormat(FOerfSpindel, 20) & " |Kraft Oeffnen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MSerfSpindel                 [Nm        ]:" & UTILITYMyFormat(MSerfSpindel, 20) & " |Moment Schliessen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "MOerfSpindel                 [Nm        ]:" & UTILITYMyFormat(MOerfSpindel, 20) & " |Moment Oeffnen", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, " ", 1, 1, 0)

        Utility_ErrPos = "03:BerechneKraefteMomente"

        ' Closing is checked first, with the required torque scaled by FestigkeitToleranz. For
        ' example a tolerance of 1.1, MSerfSpindel = 100 and MSmaxSpindel = 105 gives 110 > 105,
        ' which yields error 4.
        If FestigkeitToleranz * MSerfSpindel > MSmaxSpindel Then

            Fehler = 4
            ' A failed check records code, message and both compared values as FEHLER keys in
            ' ADatenbank. The ERGEBNIS section is then not written.
            Call Utility.UTILITYSchreibeINIT(ADatenbank, "FEHLER", "NR", CStr(Fehler))
            Call Utility.UTILITYSchreibeINIT(ADatenbank, "FEHLER", "TEXT", MDIALOG(0, 97))
            Call Utility.UTILITYSchreibeINIT(ADatenbank, "FEHLER", "WERT1", CStr(FestigkeitToleranz * MSerfSpindel))
            Call Utility.UTILITYSchreibeINIT(ADatenbank, "FEHLER", "WERT2", CStr(MSmaxSpindel))

            Utility.UTILITYDebugAusgabe(TW, "** FEHLER Schliessen********************", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "FestigkeitToleranz (Const)[          ]:" & UTILITYMyFormat(FestigkeitToleranz, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "MSerfSpindel              [Nm        ]:" & UTILITYMyFormat(MSerfSpindel, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "KontrolWert               [Nm        ]:" & UTILITYMyFormat(FestigkeitToleranz * MSerfSpindel, 20) & " |KontrolWert = FestigkeitToleranz * MSerfSpindel", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "MSmaxSpindel              [Nm        ]:" & UTILITYMyFormat(MSmaxSpindel, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "If KontrolWert > MSmaxSpindel Then", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "   FEHLER", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "end if", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "****************************************", 1, 1, 0)

        ElseIf FestigkeitToleranz * MOerfSpindel > MOmaxSpindel Then

            Fehler = 5
            Call Utility.UTILITYSchreibeINIT(ADatenbank, "FEHLER", "NR", CStr(Fehler))
            Call Utility.UTILITYSchreibeINIT(ADatenbank, "FEHLER", "TEXT", MDIALOG(0, 98))
            Call Utility.UTILITYSchreibeINIT(ADatenbank, "FEHLER", "WERT1", CStr(FestigkeitToleranz * MOerfSpindel))
            Call Utility.UTILITYSchreibeINIT(ADatenbank, "FEHLER", "WERT2", CStr(MOmaxSpindel))

            Utility.UTILITYDebugAusgabe(TW, "** FEHLER Oeffnen***********************", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "FestigkeitToleranz (Const)[          ]:" & UTILITYMyFormat(FestigkeitToleranz, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "MOerfSpindel              [Nm        ]:" & UTILITYMyFormat(MOerfSpindel, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "KontrolWert               [Nm        ]:" & UTILITYMyFormat(FestigkeitToleranz * MOerfSpindel, 20) & " |KontrolWert = FestigkeitToleranz * MOerfSpindel", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "MOmaxSpindel              [Nm        ]:" & UTILITYMyFormat(MOmaxSpindel, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "If KontrolWert > MOmaxSpindel Then", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "   FEHLER", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "end if", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "****************************************", 1, 1, 0)

        Else

            ' Both checks passed. The comparisons are traced as OK before the result file is
            ' written.
            Utility.UTILITYDebugAusgabe(TW, "-------------------------------------", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "-- Kontrolle Festigkeit Schliessen --", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "-------------------------------------", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "FestigkeitToleranz    (Const)[          ]:" & UTILITYMyFormat(FestigkeitToleranz, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "MSerfSpindel                 [Nm        ]:" & UTILITYMyFormat(MSerfSpindel, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "KontrolWert                  [Nm        ]:" & UTILITYMyFormat(FestigkeitToleranz * MSerfSpindel, 20) & " |KontrolWert = FestigkeitToleranz * MSerfSpindel", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "MSmaxSpindel                 [Nm        ]:" & UTILITYMyFormat(MSmaxSpindel, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "If KontrolWert <= MSmaxSpindel Then", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "   OK", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "end if", 1, 1, 0)

            Utility.UTILITYDebugAusgabe(TW, "-------------------------------------", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "-- Kontrolle Festigkeit Oeffnen    --", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "-------------------------------------", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "FestigkeitToleranz    (Const)[          ]:" & UTILITYMyFormat(FestigkeitToleranz, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "MOerfSpindel                 [Nm        ]:" & UTILITYMyFormat(MOerfSpindel, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "KontrolWert                  [Nm        ]:" & UTILITYMyFormat(FestigkeitToleranz * MOerfSpindel, 20) & " |KontrolWert = FestigkeitToleranz * MOerfSpindel", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "MOmaxSpindel                 [Nm        ]:" & UTILITYMyFormat(MOmaxSpindel, 20) & " |", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "If KontrolWert <= MOmaxSpindel Then", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "   OK", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, "end if", 1, 1, 0)
            Utility.UTILITYDebugAusgabe(TW, " ", 1, 1, 0)

            Try

                ' Step marker for the file writing, shown in the dialog title if it fails.
                Utility_ErrPos = "98:BerechneKraefteMomente"

                ' Output mode creates or empties the file, so ADatenbank afterwards holds only the
                ' comment line and the ERGEBNIS section written here.
                Handle = FreeFile()
                FileOpen(Handle, ADatenbank, OpenMode.Output, OpenAccess.Write)
                'Kommentare
                PrintLine(Handle, ";-- Ergebnisse fuer " & Utility_ProgName & " : " & Now)
                'Ergebnisse
                PrintLine(Handle, "[ERGEBNIS]")
                ' Keys are written as Key=Value lines under [ERGEBNIS]. Numbers use CStr, so their
                ' decimal separator follows the current culture.
                PrintLine(Handle, "RoutinenName=" & Trim(RoutinenName))
                PrintLine(Handle, "Version=" & Trim(Version))
                PrintLine(Handle, "Gewinde=" & Trim(Gewinde))
                PrintLine(Handle, "FestigkeitToleranz=" & CStr(FestigkeitToleranz))
                PrintLine(Handle, "myGerf=" & CStr(myGerf))
                PrintLine(Handle, "myGmin=" & CStr(myGmin))
                'Ausgabe der internen Werte
                PrintLine(Handle, "FSerfSpindel=" & CStr(FSerfSpindel))
                PrintLine(Handle, "FOerfSpindel=" & CStr(FOerfSpindel))
                PrintLine(Handle, "MSerfSpindel=" & CStr(MSerfSpindel))
                PrintLine(Handle, "MOerfSpindel=" & CStr(MOerfSpindel))
                PrintLine(Handle, "MSmaxSpindel=" & CStr(MSmaxSpindel))
                PrintLine(Handle, "MOmaxSpindel=" & CStr(MOmaxSpindel))

                PrintLine(Handle, "Rp2ATS100=" & CStr(Rp2ATS100))
                PrintLine(Handle, "EmoATS100=" & CStr(EmoATS100))
                PrintLine(Handle, "Rp2ATS50=" & CStr(Rp2ATS50))
                PrintLine(Handle, "EmoATS50=" & CStr(EmoATS50))

                PrintLine(Handle, "FST=" & CStr(FST))

                PrintLine(Handle, "dK=" & CStr(dK))
                PrintLine(Handle, "AK=" & CStr(AK))
                PrintLine(Handle, "WK=" & CStr(WK))
                PrintLine(Handle, "AN=" & CStr(AN))
                PrintLine(Handle, "WN=" & CStr(WN))
                PrintLine(Handle, "HGKerf=" & CStr(HGKerf))
                PrintLine(Handle, "HIKerf=" & CStr(HIKerf))
                PrintLine(Handle, "HGKmin=" & CStr(HGKmin))
                PrintLine(Handle, "HIKmin=" & CStr(HIKmin))

                PrintLine(Handle, "MSerfSpindelHub=" & CStr(MSerfSpindelHub))
                PrintLine(Handle, "MSerfSpindelSitz=" & CStr(MSerfSpindelSitz))
                PrintLine(Handle, "MOerfSpindelHub=" & CStr(MOerfSpindelHub))
                PrintLine(Handle, "MOerfSpindelSitz=" & CStr(MOerfSpindelSitz))

                PrintLine(Handle, "Fdzul100=" & CStr(Fdzul100))
                PrintLine(Handle, "Fdzul50=" & CStr(Fdzul50))

                ' The torque limits are stored under names without the 50/100 suffix used in the
                ' code.
                PrintLine(Handle, "MmaxVo=" & CStr(MmaxVo50))
                PrintLine(Handle, "MmaxKo=" & CStr(MmaxKo50))
                PrintLine(Handle, "MmaxVu=" & CStr(MmaxVu100))   '100%
                PrintLine(Handle, "MmaxKu=" & CStr(MmaxKu100))

                ' The force cases are stored as FS1 to FO4 although they are held in HS1 to HO4.
                PrintLine(Handle, "FS1=" & CStr(HS1))
                PrintLine(Handle, "FS2=" & CStr(HS2))
                PrintLine(Handle, "FS3=" & CStr(HS3))
                PrintLine(Handle, "FS4=" & CStr(HS4))
                PrintLine(Handle, "MS1=" & CStr(MS1))
                PrintLine(Handle, "MS2=" & CStr(MS2))
                PrintLine(Handle, "MS3=" & CStr(MS3))
                PrintLine(Handle, "MS4=" & CStr(MS4))
                PrintLine(Handle, "FO1=" & CStr(HO1))
                PrintLine(Handle, "FO2=" & CStr(HO2))
                PrintLine(Handle, "FO3=" & CStr(HO3))
                PrintLine(Handle, "FO4=" & CStr(HO4))
                PrintLine(Handle, "MO1=" & CStr(MO1))
                PrintLine(Handle, "MO2=" & CStr(MO2))
                PrintLine(Handle, "MO3=" & CStr(MO3))
                PrintLine(Handle, "MO4=" & CStr(MO4))

                ' Closing the handle flushes the section so that callers reading ADatenbank see
                ' complete content.
                FileClose(Handle)

            Catch ex As Exception
                ' On a write failure the handle is closed first, then the dialog is shown and 1 is
                ' returned. The file may contain only part of the keys.
                Fehler = 1
                FileClose(Handle)
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = Utility_Meldung + ex.ToString
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                BerechneKraefteMomenteSchieber = Fehler
                Exit Function
            End Try

        End If

        Utility_ErrPos = "99:BerechneKraefteMomente"

        ' Releases the scratch array before the closing trace.
        Erase Feld

        Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "// Subroutine BerechneKraefteMomente  //", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "// Ende  : " & Now() & "        //", 1, 1, 0)
        Utility.UTILITYDebugAusgabe(TW, "////////////////////////////////////////", 1, 1, 0)

        ' Fehler is 0 here only when both checks passed and the file was written, and 4 or 5 when
        ' a check failed.
        BerechneKraefteMomenteSchieber = Fehler

    End Function

#End Region

End Module
