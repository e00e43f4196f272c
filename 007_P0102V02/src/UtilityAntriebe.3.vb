' Computes the spindle forces and torques a valve needs to close and to open, derives the largest
' torques the spindle may carry, and checks one against the other using a tolerance factor. Inputs
' are read as key/value entries from the EINGABE section of the file named by EDatenbank. Packing
' friction, sealing force, thread geometry and buckling limits come from helper routines called
' along the way. Results go to the file named by ADatenbank: a FEHLER section when a check fails,
' or a freshly written ERGEBNIS section when both checks pass. Every intermediate value is traced
' through TW, and the integer result tells the caller which outcome occurred.
Partial Module UtilityAntriebe

    ''' <summary>
    ''' Returns 0 when both strength checks pass and the result file is written, 1 when reading
    ''' inputs or writing the file throws, 4 when the closing torque check fails and 5 when the
    ''' opening torque check fails. AufrufVonWelchemModul and Was are only traced and passed on to
    ''' the helper routines.
    ''' </summary>
    Function BerechneKraefteMomenteVentile(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                    ByVal AufrufVonWelchemModul As String,
                                    ByVal Was As String,
                                    ByVal EDatenbank As String,
                                    ByVal ADatenbank As String) As Integer

        ' Passed as the third argument of every trace call in this function and used nowhere else.
        Const myModulDebug As Integer = 1

        Dim myReturn As Integer

        Dim myAntriebsTyp As String
        Dim myArmaturADA As String
        Dim mydN As Single
        Dim myST As Single
        Dim myProfil As Single
        Dim mypA As Single
        Dim mytA As Single
        Dim mypUKs As Single
        Dim mypUKo As Single
        Dim mypOKs As Single
        Dim mypOKo As Single
        Dim mydw As Single
        Dim myffb As Single
        Dim mydPi As Single
        Dim mydPa As Single
        Dim mylp As Single
        Dim mydm As Single
        Dim mylKo As Single
        Dim mylKu As Single
        Dim myRp2ATS100 As Single
        Dim myEmoATS100 As Single
        Dim myRp2ATS50 As Single
        Dim myEmoATS50 As Single
        Dim myWerkstoff As Integer
        Dim myVerpacken As Integer
        Dim myFaltenbalg As Integer
        Dim myMedium As Integer
        Dim myVentilTyp As Integer

        Dim myROUTINENNAME As String
        Dim myVERSION As String
        Dim myGEWINDE As String
        Dim myGerf As Single
        Dim myGmin As Single
        Dim myHMIN As Single
        Dim myDNGewinde As Single
        Dim myFST As Single
        Dim myFdS As Single
        Dim mydK As Single
        Dim myAK As Single
        Dim myWK As Single
        Dim myAN As Single
        Dim myWN As Single
        Dim myHGKerf As Single
        Dim myHIKerf As Single
        Dim myHGKmin As Single
        Dim myHIKmin As Single
        Dim myFdzul100 As Single
        Dim myFdzul50 As Single

        Dim myFS1 As Single
        Dim myFS2 As Single
        Dim myFS3 As Single
        Dim myFS4 As Single
        Dim myFO1 As Single
        Dim myFOKo As Single
        Dim myFOKu As Single
        Dim myFO4 As Single
        Dim myFO5 As Single

        Dim myMS1 As Single
        Dim myMS2 As Single
        Dim myMS3 As Single
        Dim myMS4 As Single
        Dim myMO1 As Single
        Dim myMOKo As Single
        Dim myMOKu As Single
        Dim myMO4 As Single
        Dim myMO5 As Single

        Dim myMS1Text As String
        Dim myMS2Text As String
        Dim myMS3Text As String
        Dim myMS4Text As String
        Dim myMO1Text As String
        Dim myMOKoText As String
        Dim myMOKuText As String
        Dim myMO4Text As String
        Dim myMO5Text As String

        Dim myMSerfSpindel As Single
        Dim myMOerfSpindel As Single
        Dim myMSerfSpindelHub As Single
        Dim myMSerfSpindelSitz As Single
        Dim myMOerfSpindelHub As Single
        Dim myMOerfSpindelSitz As Single
        Dim myFSerfSpindel As Single
        Dim myFOerfSpindel As Single
        Dim myFSerfSpindel_unten As Single
        Dim myFSerfSpindel_oben As Single
        Dim myFOerfSpindel_oben As Single
        Dim myFOerfSpindel_unten As Single

        Dim myFaktorTheta As Single

        Dim myMmaxVo As Single
        Dim myMmaxVu As Single
        Dim myMmaxKo As Single
        Dim myMmaxKu As Single

        Dim myMSmaxSpindel As Single
        Dim myMOmaxSpindel As Single

        ' Five slots (0 to 4), reused as scratch input for every max/min evaluation below. Each
        ' evaluation reads only the slots up to the index it is given, so values left over from an
        ' earlier evaluation in higher slots are ignored.
        Dim myInnenKraftkurve(4) As Single

        Dim myAntwort As Integer
        Dim myMax As Single
        Dim myInd As Integer
        Dim myMin As Single
        Dim myIndMin As Integer

        Dim myGW As Single

        Dim myRead As String
        Dim myFileNrADatenbank As Integer

        ' --- Debug Datei

        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "// Subroutine BerechneKraefteMomente  //", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "// Start : " & Now & "        //", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "Woher : " & AufrufVonWelchemModul, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "Was   : " & Was, myModulDebug, 1, 0)

        ' Marks the current stage. The exception handlers copy it into the message box title, so
        ' "01" shows that the failure happened while reading inputs.
        Utility_ErrPos = "01:BerechneKraefteMomente"

        ' Stays 0 only if neither check fails and no exception occurs.
        myReturn = 0

        Try

            ' Trimmed and upper-cased here so that the later comparison with "P" also matches a
            ' lower-case "p".
            UTILITYLeseINIT(EDatenbank, "EINGABE", "AntriebsTyp", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myAntriebsTyp = UCase(Trim(myRead))

            ' Commas are kept in this value; only "^" is turned into spaces before it is passed to
            ' DichtkraftArmaturSchliessen.
            UTILITYLeseINIT(EDatenbank, "EINGABE", "ArmaturADA", "", myRead)
            myArmaturADA = myRead
            UTILITYStringReplace("^", " ", myArmaturADA)

            ' Every numeric key follows this pattern: the default is "", and commas become dots
            ' because Val recognises only "." as the decimal separator and stops at the first
            ' character it cannot read. Without the replacement "12,5" would give 12. A missing or
            ' empty key gives 0.
            UTILITYLeseINIT(EDatenbank, "EINGABE", "dN", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mydN = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "Steigung", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myST = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "Profil", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myProfil = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "pA", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mypA = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "tA", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mytA = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "pUKs", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mypUKs = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "pUKo", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mypUKo = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "pOKs", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mypOKs = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "pOKo", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mypOKo = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "dw", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mydw = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "ffb", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myffb = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "dPi", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mydPi = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "dPa", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mydPa = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "lp", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mylp = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "dm", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mydm = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "lKo", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mylKo = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "lKu", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            mylKu = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "Rp2ATS100", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myRp2ATS100 = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "EmoATS100", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myEmoATS100 = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "Rp2ATS50", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myRp2ATS50 = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "EmoATS50", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myEmoATS50 = Val(myRead)

            ' Val returns a Double, and assigning it to an Integer rounds implicitly to the
            ' nearest whole number (half to even), so "1.6" becomes 2 and "2.5" becomes 2.
            UTILITYLeseINIT(EDatenbank, "EINGABE", "iWerkstoff", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myWerkstoff = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "iVerpacken", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myVerpacken = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "iFaltenbalg", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myFaltenbalg = Val(myRead)

            UTILITYLeseINIT(EDatenbank, "EINGABE", "iMedium", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myMedium = Val(myRead)

            ' Only the values 1 and 2 are tested below. Any other value leaves the scratch array
            ' as the earlier steps filled it.
            UTILITYLeseINIT(EDatenbank, "EINGABE", "VentilTyp", "", myRead)
            UTILITYStringReplace(",", ".", myRead)
            myVentilTyp = Val(myRead)

        Catch ex As Exception

            ' On any read failure the exception text is appended to whatever Utility_Meldung
            ' already holds and shown in a modal box. The jump to ende then skips all calculation,
            ' the file output and the closing trace lines.
            myReturn = 1

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Utility_Meldung & ex.ToString

            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            GoTo ende

        End Try

        ' "02" marks the calculation stage, although no handler below reads this particular value.
        Utility_ErrPos = "02:BerechneKraefteMomente"

        myROUTINENNAME = "BKM"
        myVERSION = "V 1.00"

        ' Normalises the caller name before it goes to the helpers. Because the name is
        ' upper-cased first, the ".EXE" removal also catches a lower-case ".exe".
        AufrufVonWelchemModul = UCase(Trim(AufrufVonWelchemModul))
        Was = UCase(Trim(Was))

        UTILITYStringReplace(".EXE", "", AufrufVonWelchemModul)

        ' Overwritten by the thread designation further down before it is ever read.
        myGEWINDE = Space(11)

        ' This factor is used only in the two strength checks and is written to the result file.
        myFaktorTheta = ConstFestigkeitToleranz

        ' Both values are passed into GewindeDaten and echoed to the result file as myGerf and
        ' myGmin; nothing else here uses them.
        myGerf = 0.15
        myGmin = 0.15

        ' FST is computed from the pressure, the packing diameters and length, the material code
        ' and the packing code. It is the base term of every closing and opening force below.
        myFST = BerechneFST(TW, AufrufVonWelchemModul, myVentilTyp, Was, mypA, mydPi, mydPa, mylp, myWerkstoff, myVerpacken)

        myFdS = 0
        ' myFdS is zeroed just before this call, so it has a defined value even if the call leaves
        ' it unchanged. It enters only FS3 and FS4.
        Call DichtkraftArmaturSchliessen(TW, AufrufVonWelchemModul, Was, myArmaturADA, myMedium, myFdS)

        ' Builds the thread designation from three inputs, for example dN=20, ST=4 and Profil=1
        ' give "TR20X4P1". Singles are turned into text with the current culture, so a fractional
        ' value may appear with a comma.
        myGEWINDE = UCase(Trim("TR" & mydN & "X" & myST & "P" & myProfil))
        ' AN, WN, dK, AK, WK, HGKerf, HIKerf, HGKmin and HIKmin are not assigned anywhere else in
        ' this function, so they hold what this call provides or the Single default of 0. With
        ' HGKerf at 0, the FO5 division yields infinity or NaN rather than an exception, because
        ' it is Single arithmetic.
        Call GewindeDaten(TW, AufrufVonWelchemModul, Was, myAntriebsTyp, myGEWINDE, mydPi, myGerf, myGmin, myDNGewinde, myHMIN,
                          myAN, myWN, mydK, myAK, myWK, myHGKerf, myHIKerf, myHGKmin, myHIKmin)

        Dim myA As Single
        Dim myAuf As String

        ' Pressurised area: the packing inner diameter without bellows, or the bellows diameter
        ' for any nonzero flag. The two Ifs are complementary, so myA is always set. For example,
        ' dPi=20 gives 314.16 mm².
        If myFaltenbalg = 0 Then
            myA = mydPi * mydPi * PI / 4
            myAuf = "Aauf = dPi * dPi * PI / 4"
        End If

        If myFaltenbalg <> 0 Then
            myA = mydw * mydw * PI / 4
            myAuf = "Aauf = dw * dw * PI / 4"
        End If

        Dim myASitz As Single
        Dim myARing As Single

        ' Seat area and the ring between the seat and the pressurised area. For example, dm=50
        ' gives ASitz 1963.50 and, with the 314.16 above, ARing 1649.34. ARing turns negative if
        ' the pressurised area exceeds the seat.
        myASitz = mydm * mydm * PI / 4
        myARing = myASitz - myA

        ' -----------------
        ' -- Schliessen
        ' -----------------

        myFS1 = 2 * myFST
        ' FS1 on the line above is simply twice FST. In FS2 the terms multiplied by 0 vanish and
        ' ASitz minus ARing equals Aauf, so FS2 = FST − ffb + Aauf·max(pOKs,pUKs)/10. Dividing by
        ' 10 turns bar·mm² into N, since 1 bar is 0.1 N/mm². For example, FST 1000, ffb 0, Aauf
        ' 314.16 and a larger pressure of 40 give 2256.6 N.
        myFS2 = myFST - myffb + 0 - myA * 0 / 10 + myASitz * System.Math.Max(mypOKs, mypUKs) / 10 - myARing * System.Math.Max(mypOKs, mypUKs) / 10
        ' Pressure under the plug acts on the full seat, and pressure above it acts on the ring.
        ' For example, FST 1000, ffb 0, FdS 500, pUKs 40, pOKs 0 and ASitz 1963.5 give 1000 + 500
        ' + 7854 = 9354 N.
        myFS3 = myFST + myffb + myFdS - myA * 0 / 10 + myASitz * mypUKs / 10 - myARing * mypOKs / 10
        ' All pressure terms are multiplied by 0, so FS4 reduces to FST + ffb + FdS.
        myFS4 = myFST + myffb + myFdS - myA * 0 / 10 + myASitz * 0 / 10 - myARing * 0 / 10

        ' A positive force is turned into a torque with HGKerf, while zero or negative uses
        ' HIKerf. Dividing by 1000 turns N·mm into Nm. For example, FS2 2256.6 N with HGKerf 2.0
        ' gives 4.51 Nm.
        If myFS1 > 0 Then
            myMS1 = myFS1 * myHGKerf / 1000
        Else
            myMS1 = myFS1 * myHIKerf / 1000
        End If

        If myFS2 > 0 Then
            myMS2 = myFS2 * myHGKerf / 1000
        Else
            myMS2 = myFS2 * myHIKerf / 1000
        End If

        If myFS3 > 0 Then
            myMS3 = myFS3 * myHGKerf / 1000
        Else
            myMS3 = myFS3 * myHIKerf / 1000
        End If

        If myFS4 > 0 Then
            myMS4 = myFS4 * myHGKerf / 1000
        Else
            myMS4 = myFS4 * myHIKerf / 1000
        End If

        ' These texts repeat the same sign tests only for the trace. If a formula above changes,
        ' its text has to change with it.
        If myFS1 > 0 Then
            myMS1Text = "MS1 = FS1 * HGKerf / 1000"
        Else
            myMS1Text = "MS1 = FS1 * HIKerf / 1000"
        End If

        If myFS2 > 0 Then
            myMS2Text = "MS2 = FS2 * HGKerf / 1000"
        Else
            myMS2Text = "MS2 = FS2 * HIKerf / 1000"
        End If

        If myFS3 > 0 Then
            myMS3Text = "MS3 = FS3 * HGKerf / 1000"
        Else
            myMS3Text = "MS3 = FS3 * HIKerf / 1000"
        End If

        If myFS4 > 0 Then
            myMS4Text = "MS4 = FS4 * HGKerf / 1000"
        Else
            myMS4Text = "MS4 = FS4 * HIKerf / 1000"
        End If

        ' UTILITYMaxWert is given the highest index to include: 3 covers slots 0 to 3, matching
        ' the traced max(FS1,FS2,FS3,FS4). Its return value in myAntwort and the index in myInd
        ' are not used afterwards.
        myInnenKraftkurve(0) = myFS1
        myInnenKraftkurve(1) = myFS2
        myInnenKraftkurve(2) = myFS3
        myInnenKraftkurve(3) = myFS4

        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 3, myMax, myInd)
        myFSerfSpindel = myMax

        ' Index 1 limits the maximum to FS1 and FS2. Slots 2 and 3 still hold FS3 and FS4 but are
        ' not read.
        myInnenKraftkurve(0) = myFS1
        myInnenKraftkurve(1) = myFS2

        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 1, myMax, myInd)
        myFSerfSpindel_oben = myMax

        ' ----------------------------------------------------
        ' -- Ventilfolgepunkte nur zur Berechnung von FS1
        ' ----------------------------------------------------

        If myVentilTyp = 1 Then
            ' For valve type 1 the lower-point maximum uses FST itself instead of FS1 = 2·FST.
            myInnenKraftkurve(0) = myFST
            myInnenKraftkurve(1) = myFS3
            myInnenKraftkurve(2) = myFS4
        End If

        ' For a type other than 1 or 2, slots 0 to 2 still hold FS1, FS2 and FS3 from the fills
        ' above, so FSerfSpindel_unten becomes max(FS1,FS2,FS3).
        If myVentilTyp = 2 Then
            myInnenKraftkurve(0) = myFS1
            myInnenKraftkurve(1) = myFS3
            myInnenKraftkurve(2) = myFS4
        End If

        ' Index 2 covers slots 0 to 2.
        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 2, myMax, myInd)
        myFSerfSpindel_unten = myMax

        ' MSerfSpindel, the largest closing torque, drives both FO5 and the closing strength
        ' check, so it must be computed before the opening section.
        myInnenKraftkurve(0) = myMS1
        myInnenKraftkurve(1) = myMS2
        myInnenKraftkurve(2) = myMS3
        myInnenKraftkurve(3) = myMS4

        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 3, myMax, myInd)
        myMSerfSpindel = myMax

        ' The stroke value takes the first two closing torques and the seat value takes the last
        ' two.
        myInnenKraftkurve(0) = myMS1
        myInnenKraftkurve(1) = myMS2
        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 1, myMax, myInd)
        myMSerfSpindelHub = myMax

        myInnenKraftkurve(0) = myMS3
        myInnenKraftkurve(1) = myMS4
        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 1, myMax, myInd)
        myMSerfSpindelSitz = myMax

        ' -----------------
        ' -- Oeffnen
        ' -----------------

        myFO1 = 2 * myFST                                    ' nur für Faltenbalg
        ' After cancellation, FOKo = FST + ffb − Aauf·max(pOKo,pUKo)/10, so pressure lowers the
        ' opening force. With the numbers above and 40 bar this gives 1000 − 1256.6 = −256.6 N,
        ' which then takes the HIKerf branch.
        myFOKo = myFST + myffb + myA * 0 / 10 - myASitz * System.Math.Max(mypOKo, mypUKo) / 10 + myARing * System.Math.Max(mypOKo, mypUKo) / 10
        ' The pressure terms have the opposite sign to FS3: pressure under the plug on the seat
        ' reduces the force, and pressure above it on the ring increases it.
        myFOKu = myFST - myffb + myA * 0 / 10 - myASitz * mypUKo / 10 + myARing * mypOKo / 10
        ' All pressure terms vanish, leaving FST − ffb.
        myFO4 = myFST - myffb + myA * 0 / 10 - myASitz * 0 / 10 + myARing * 0 / 10
        ' Converts the largest closing torque back into a force through HGKerf, with the sign
        ' reversed. For example, MSerfSpindel 20 Nm and HGKerf 2 give −10000 N. For a positive
        ' MSerfSpindel, FO5 is therefore negative and MO5 uses HIKerf.
        myFO5 = -(myMSerfSpindel / myHGKerf) * 1000

        ' Same sign rule as for closing: positive forces use HGKerf, zero or negative ones use
        ' HIKerf.
        If myFO1 > 0 Then
            myMO1 = myFO1 * myHGKerf / 1000
        Else
            myMO1 = myFO1 * myHIKerf / 1000
        End If

        If myFOKo > 0 Then
            myMOKo = myFOKo * myHGKerf / 1000
        Else
            myMOKo = myFOKo * myHIKerf / 1000
        End If

        If myFOKu > 0 Then
            myMOKu = myFOKu * myHGKerf / 1000
        Else
            myMOKu = myFOKu * myHIKerf / 1000
        End If

        If myFO4 > 0 Then
            myMO4 = myFO4 * myHGKerf / 1000
        Else
            myMO4 = myFO4 * myHIKerf / 1000
        End If

        If myFO5 > 0 Then
            myMO5 = myFO5 * myHGKerf / 1000
        Else
            myMO5 = myFO5 * myHIKerf / 1000
        End If

        If myFO1 > 0 Then
            myMO1Text = "MO1 = FO1 * HGKerf / 1000"
        Else
            myMO1Text = "MO1 = FO1 * HIKerf / 1000"
        End If

        ' The traced labels and the result keys call FOKo and FOKu FO2 and FO3, and their torques
        ' MO2 and MO3.
        If myFOKo > 0 Then
            myMOKoText = "MO2 = FO2 * HGKerf / 1000"
        Else
            myMOKoText = "MO2 = FO2 * HIKerf / 1000"
        End If

        If myFOKu > 0 Then
            myMOKuText = "MO3 = FO3 * HGKerf / 1000"
        Else
            myMOKuText = "MO3 = FO3 * HIKerf / 1000"
        End If

        If myFO4 > 0 Then
            myMO4Text = "MO4 = FO4 * HGKerf / 1000"
        Else
            myMO4Text = "MO4 = FO4 * HIKerf / 1000"
        End If

        If myFO5 > 0 Then
            myMO5Text = "MO5 = FO5 * HGKerf / 1000"
        Else
            myMO5Text = "MO5 = FO5 * HIKerf / 1000"
        End If

        ' All five slots are used here, so index 4 makes FOerfSpindel the maximum of FO1 through
        ' FO5.
        myInnenKraftkurve(0) = myFO1
        myInnenKraftkurve(1) = myFOKo
        myInnenKraftkurve(2) = myFOKu
        myInnenKraftkurve(3) = myFO4
        myInnenKraftkurve(4) = myFO5

        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 4, myMax, myInd)
        myFOerfSpindel = myMax

        ' ----------------------------------------------------
        ' -- Ventilfolgepunkte nur zur Berechnung von FO1
        ' ----------------------------------------------------

        If myVentilTyp = 1 Then
            ' Type 1 compares FST with FOKo, and type 2 compares FO1 with FOKo. Any other type
            ' keeps FO1 and FOKo from the fill above, so it behaves like type 2.
            myInnenKraftkurve(0) = myFST
            myInnenKraftkurve(1) = myFOKo
        End If

        If myVentilTyp = 2 Then
            myInnenKraftkurve(0) = myFO1
            myInnenKraftkurve(1) = myFOKo
        End If

        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 1, myMax, myInd)
        myFOerfSpindel_oben = myMax

        ' Unlike the closing case, this lower-point maximum does not depend on the valve type.
        myInnenKraftkurve(0) = myFO1
        myInnenKraftkurve(1) = myFOKu
        myInnenKraftkurve(2) = myFO4

        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 2, myMax, myInd)
        myFOerfSpindel_unten = myMax

        ' MOerfSpindel is compared against MOmaxSpindel in the opening check.
        myInnenKraftkurve(0) = myMO1
        myInnenKraftkurve(1) = myMOKo
        myInnenKraftkurve(2) = myMOKu
        myInnenKraftkurve(3) = myMO4
        myInnenKraftkurve(4) = myMO5

        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 4, myMax, myInd)
        myMOerfSpindel = myMax

        myInnenKraftkurve(0) = myMO1
        myInnenKraftkurve(1) = myMOKo
        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 1, myMax, myInd)
        myMOerfSpindelHub = myMax

        ' The seat value for opening includes MO5, so index 2 covers three torques, not two.
        myInnenKraftkurve(0) = myMOKu
        myInnenKraftkurve(1) = myMO4
        myInnenKraftkurve(2) = myMO5
        myAntwort = UTILITYMaxWert(myInnenKraftkurve, 2, myMax, myInd)
        myMOerfSpindelSitz = myMax

        ' ---------------------------------------------------------
        ' -- Maximale Momente !!! ABTRIEB (Spindelantriebe)
        ' ---------------------------------------------------------

        myMmaxVo = myRp2ATS50 / 1.5 / Math.Sqrt((1 / ((myHGKmin * myAK) ^ 2) + 3 * (1 / myWK) ^ 2)) / 1000

        ' MmaxVo on the line above takes the ATS50 limit, divides it by 1.5 and by a square-root
        ' term combining 1/(HGKmin·AK) with 3·(1/WK)², then divides by 1000. For the first
        ' buckling case the diameter is dK, or dPi when the drive type is "P". Knickung receives
        ' the lKo length and the ATS50 material values and provides Fdzul50, which becomes a
        ' torque through HGKmin.
        myGW = mydK
        If myAntriebsTyp = "P" Then myGW = mydPi
        myAntwort = Knickung(TW, AufrufVonWelchemModul, myAntriebsTyp, "LKO", myGW, 0, mylKo, 4, myRp2ATS50, myEmoATS50, myFdzul50)
        myMmaxKo = myFdzul50 * myHGKmin / 1000

        ' Uses the ATS100 limit with AN instead of the square-root term, again divided by 1.5 and
        ' by 1000.
        myMmaxVu = myRp2ATS100 / 1.5 * myHGKmin * myAN / 1000

        myGW = mydPi
        ' The second buckling case always uses dPi, the lKu length and the ATS100 material values,
        ' and provides Fdzul100.
        myAntwort = Knickung(TW, AufrufVonWelchemModul, myAntriebsTyp, "LKU", myGW, 0, mylKu, 2, myRp2ATS100, myEmoATS100, myFdzul100)
        myMmaxKu = myFdzul100 * myHGKmin / 1000

        ' UTILITYMinWert uses the same highest-index convention. The closing limit is the smallest
        ' of all four, for example 80, 60, 120 and 45 give 45.
        myInnenKraftkurve(0) = myMmaxVo
        myInnenKraftkurve(1) = myMmaxKo
        myInnenKraftkurve(2) = myMmaxVu
        myInnenKraftkurve(3) = myMmaxKu

        myAntwort = UTILITYMinWert(myInnenKraftkurve, 3, myMin, myIndMin)
        myMSmaxSpindel = myMin

        ' The opening limit takes only MmaxVo and MmaxVu, so the buckling limits never restrict
        ' opening. Slots 2 and 3 are left stale and are not read.
        myInnenKraftkurve(0) = myMmaxVo
        myInnenKraftkurve(1) = myMmaxVu
        myAntwort = UTILITYMinWert(myInnenKraftkurve, 1, myMin, myIndMin)
        myMOmaxSpindel = myMin

        ' Everything up to the strength checks is tracing only and changes no value. The dw line
        ' is logged only when the bellows flag is −1, and the dPi line only when it is 0.
        UTILITYDebugAusgabe(TW, "--------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "-- Berechnen Schliessen --", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "--------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "Faltenbalg                               :" & UTILITYMyFormat(myFaltenbalg <> 0, 20) & " |", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "dm                           [mm        ]:" & UTILITYMyFormat(mydm, 20) & " |mittlerer Sitz", myModulDebug, 1, 0)
        If myFaltenbalg = -1 Then UTILITYDebugAusgabe(TW, "dw                           [mm        ]:" & UTILITYMyFormat(mydw, 20) & " |Faltenbalgdurchmesser", myModulDebug, 1, 0)
        If myFaltenbalg = 0 Then UTILITYDebugAusgabe(TW, "dPi                          [mm        ]:" & UTILITYMyFormat(mydPi, 20) & " |Packungsdurchmesser Innen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "Aauf                         [mm2       ]:" & UTILITYMyFormat(myA, 20) & " |" & myAuf, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "ASitz                        [mm2       ]:" & UTILITYMyFormat(myASitz, 20) & " |ASitz = dm * dm * PI / 4", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "ARing                        [mm2       ]:" & UTILITYMyFormat(myARing, 20) & " |ARing = ASitz - Aauf", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FST                          [N         ]:" & UTILITYMyFormat(myFST, 20) & " |Stopfbuchsreibung", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FdS                          [N         ]:" & UTILITYMyFormat(myFdS, 20) & " |Dichtkraft", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FFB                          [N         ]:" & UTILITYMyFormat(myffb, 20) & " |Faltenbalg Endkraft", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "pUKs                         [barg      ]:" & UTILITYMyFormat(mypUKs, 20) & " |Druck unter Kegel Schliessen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "pOKs                         [barg      ]:" & UTILITYMyFormat(mypOKs, 20) & " |Druck ueber Kegel Schliessen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "HIKerf                       [grd       ]:" & UTILITYMyFormat(myHIKerf, 20) & " |Gewindefaktor", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "HGKerf                       [mm        ]:" & UTILITYMyFormat(myHGKerf, 20) & " |Gewindesteigung", myModulDebug, 1, 0)

        UTILITYDebugAusgabe(TW, "-------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "-- Ergebnis Schliessen --", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "-------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FS1                          [N         ]:" & UTILITYMyFormat(myFS1, 20) & " |FS1 = +2 * FST (Mindestens 2*FST)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FS2                          [N         ]:" & UTILITYMyFormat(myFS2, 20) & " |FS2 = +FST - FFB + 0 - Aauf * 0 / 10 + ASitz * Math.Max(pOKs, pUKs) / 10 - ARing * Math.Max(pOKs, pUKs) / 10", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FS3                          [N         ]:" & UTILITYMyFormat(myFS3, 20) & " |FS3 = +FST + FFB + FdS - Aauf * 0 / 10 + ASitz * pUKs / 10 - ARing * pOKs / 10", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FS4                          [N         ]:" & UTILITYMyFormat(myFS4, 20) & " |FS4 = +FST + FFB + FdS - Aauf * 0 / 10 + ASitz * 0 / 10 - ARing * 0 / 10", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MS1                          [Nm        ]:" & UTILITYMyFormat(myMS1, 20) & " |" & myMS1Text, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MS2                          [Nm        ]:" & UTILITYMyFormat(myMS2, 20) & " |" & myMS2Text, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MS3                          [Nm        ]:" & UTILITYMyFormat(myMS3, 20) & " |" & myMS3Text, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MS4                          [Nm        ]:" & UTILITYMyFormat(myMS4, 20) & " |" & myMS4Text, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FSerfSpindel                 [N         ]:" & UTILITYMyFormat(myFSerfSpindel, 20) & " |max(FS1,FS2,FS3,FS4)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MSerfSpindel                 [N         ]:" & UTILITYMyFormat(myMSerfSpindel, 20) & " |max(MS1,MS2,MS3,MS4)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MSerfSpindelHub              [N         ]:" & UTILITYMyFormat(myMSerfSpindelHub, 20) & " |max(MS1,MS2)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MSerfSpindelSitz             [N         ]:" & UTILITYMyFormat(myMSerfSpindelSitz, 20) & " |max(MS3,MS4)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FSerfSpindel_oben            [N         ]:" & UTILITYMyFormat(myFSerfSpindel_oben, 20) & " |max(FS1,FS2) , Pneumatik", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FSerfSpindel_unten           [N         ]:" & UTILITYMyFormat(myFSerfSpindel_unten, 20) & " |max(FS1,FS3,FS4) , Pneumatik", myModulDebug, 1, 0)

        ' Repeats the geometry inputs for the opening case, this time with the opening pressures
        ' pUKo and pOKo.
        UTILITYDebugAusgabe(TW, "--------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "-- Berechnen Oeffnen    --", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "--------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "Faltenbalg                               :" & UTILITYMyFormat(myFaltenbalg <> 0, 20) & " |", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "dm                           [mm        ]:" & UTILITYMyFormat(mydm, 20) & " |mittlerer Sitz", myModulDebug, 1, 0)
        If myFaltenbalg = -1 Then UTILITYDebugAusgabe(TW, "dw                           [mm        ]:" & UTILITYMyFormat(mydw, 20) & " |Faltenbalgdurchmesser", myModulDebug, 1, 0)
        If myFaltenbalg = 0 Then UTILITYDebugAusgabe(TW, "dPi                          [mm        ]:" & UTILITYMyFormat(mydPi, 20) & " |Packungsdurchmesser Innen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "Aauf                         [mm2       ]:" & UTILITYMyFormat(myA, 20) & " |" & myAuf, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "ASitz                        [mm2       ]:" & UTILITYMyFormat(myASitz, 20) & " |ASitz = dm * dm * PI / 4", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "ARing                        [mm2       ]:" & UTILITYMyFormat(myARing, 20) & " |ARing = ASitz - Aauf", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FST                          [N         ]:" & UTILITYMyFormat(myFST, 20) & " |Stopfbuchsreibung", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FFB                          [N         ]:" & UTILITYMyFormat(myffb, 20) & " |Faltenbalg Endkraft", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "pUKo                         [barg      ]:" & UTILITYMyFormat(mypUKo, 20) & " |Druck unter Kegel Oeffnen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "pOKo                         [barg      ]:" & UTILITYMyFormat(mypOKo, 20) & " |Druck ueber Kegel Oeffnen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "HIKerf                       [grd       ]:" & UTILITYMyFormat(myHIKerf, 20) & " |Gewindefaktor", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "HGKerf                       [mm        ]:" & UTILITYMyFormat(myHGKerf, 20) & " |Gewindesteigung", myModulDebug, 1, 0)

        UTILITYDebugAusgabe(TW, "-------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "-- Ergebnis Oeffnen    --", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "-------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FO1                          [N         ]:" & UTILITYMyFormat(myFO1, 20) & " |FO1 = +2 * FST", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FO2                          [N         ]:" & UTILITYMyFormat(myFOKo, 20) & " |FO2 = +FST + FFB + Aauf * 0 / 10 - ASitz * Math.Max(pOKo, pUKo) / 10 + ARing * Math.Max(pOKo, pUKo) / 10", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FO3                          [N         ]:" & UTILITYMyFormat(myFOKu, 20) & " |FO3 = +FST - FFB + Aauf * 0 / 10 - ASitz * pUKo / 10 + ARing * pOKo / 10", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FO4                          [N         ]:" & UTILITYMyFormat(myFO4, 20) & " |FO4 = +FST - FFB + Aauf * 0 / 10 - ASitz * 0 / 10 + ARing * 0 / 10", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FO5                          [N         ]:" & UTILITYMyFormat(myFO5, 20) & " |FO5 = -(MSerfSpindel / HGKerf) * 1000", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MO1                          [Nm        ]:" & UTILITYMyFormat(myMO1, 20) & " |" & myMO1Text, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MO2                          [Nm        ]:" & UTILITYMyFormat(myMOKo, 20) & " |" & myMOKoText, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MO3                          [Nm        ]:" & UTILITYMyFormat(myMOKu, 20) & " |" & myMOKuText, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MO4                          [Nm        ]:" & UTILITYMyFormat(myMO4, 20) & " |" & myMO4Text, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MO5                          [Nm        ]:" & UTILITYMyFormat(myMO5, 20) & " |" & myMO5Text, myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FOerfSpindel                 [N         ]:" & UTILITYMyFormat(myFOerfSpindel, 20) & " |max(FO1,FO2,FO3,FO4,FO5)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MOerfSpindel                 [N         ]:" & UTILITYMyFormat(myMOerfSpindel, 20) & " |max(MO1,MO2,MO3,MO4,MO5)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MOerfSpindelHub              [N         ]:" & UTILITYMyFormat(myMOerfSpindelHub, 20) & " |max(MO1,MO2)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MOerfSpindelSitz             [N         ]:" & UTILITYMyFormat(myMOerfSpindelSitz, 20) & " |max(MO3,MO4,MO5)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FOerfSpindel_oben            [N         ]:" & UTILITYMyFormat(myFOerfSpindel_oben, 20) & " |max(FO1,FO2) , Pneumatik", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FOerfSpindel_unten           [N         ]:" & UTILITYMyFormat(myFOerfSpindel_unten, 20) & " |max(FO1,FO3,FO4) , Pneumatik", myModulDebug, 1, 0)

        ' Traces the four torque limits, the two minima taken from them, and then the five values
        ' that feed the form.
        UTILITYDebugAusgabe(TW, "--------------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "-- Ergebnis maximale Momente  --", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "--------------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MmaxVo                       [Nm        ]:" & UTILITYMyFormat(myMmaxVo, 20) & " |MmaxVo = Rp2ATS50 / 1.5 / Math.Sqrt((1 / (HGKmin * AK) ^ 2) + 3 * (1 / WK) ^ 2) / 1000", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MmaxKo                       [Nm        ]:" & UTILITYMyFormat(myMmaxKo, 20) & " |MmaxKo = Fdzul50 * HGKmin / 1000", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MmaxVu                       [Nm        ]:" & UTILITYMyFormat(myMmaxVu, 20) & " |MmaxVu = Rp2ATS100 / 1.5 * HGKmin * AN / 1000", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MmaxKu                       [Nm        ]:" & UTILITYMyFormat(myMmaxKu, 20) & " |MmaxKu = Fdzul100 * HGKmin / 1000", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MSmaxSpindel                 [Nm        ]:" & UTILITYMyFormat(myMSmaxSpindel, 20) & " |min(MmaxVo,MmaxKo,MmaxVu,MmaxKu)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MOmaxSpindel                 [Nm        ]:" & UTILITYMyFormat(myMOmaxSpindel, 20) & " |min(MmaxVo,MmaxVu)", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, " ", myModulDebug, 1, 0)

        UTILITYDebugAusgabe(TW, "---------------------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "-- Ergebnis zur Ausgabe auf der FORM --", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "---------------------------------------", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FST                          [N         ]:" & UTILITYMyFormat(myFST, 20) & " |Stopfbuchsreibung", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FSerfSpindel                 [N         ]:" & UTILITYMyFormat(myFSerfSpindel, 20) & " |Kraft Schliessen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "FOerfSpindel                 [N         ]:" & UTILITYMyFormat(myFOerfSpindel, 20) & " |Kraft Oeffnen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MSerfSpindel                 [Nm        ]:" & UTILITYMyFormat(myMSerfSpindel, 20) & " |Moment Schliessen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "MOerfSpindel                 [Nm        ]:" & UTILITYMyFormat(myMOerfSpindel, 20) & " |Moment Oeffnen", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, " ", myModulDebug, 1, 0)

        ' -------------------------------------------
        ' -- Pruefung Maximal Kraefte Momente Schliessen
        ' -------------------------------------------

        Utility_ErrPos = "03:BerechneKraefteMomente"
        ' The closing check runs first. For example, a factor of 1.1, MSerfSpindel 50 and
        ' MSmaxSpindel 54 give 55 > 54, so code 4. Equality passes. The code, a message from
        ' MDIALOG and both compared values go into the FEHLER section of ADatenbank.
        If myFaktorTheta * myMSerfSpindel > myMSmaxSpindel Then
            myReturn = 4
            UTILITYSchreibeINIT(ADatenbank, "FEHLER", "NR", myReturn)
            UTILITYSchreibeINIT(ADatenbank, "FEHLER", "TEXT", MDIALOG(0, 97))
            UTILITYSchreibeINIT(ADatenbank, "FEHLER", "WERT1", myFaktorTheta * myMSerfSpindel)
            UTILITYSchreibeINIT(ADatenbank, "FEHLER", "WERT2", myMSmaxSpindel)
            UTILITYDebugAusgabe(TW, "** FEHLER Schliessen********************", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "FestigkeitToleranz (Const)[          ]:" & UTILITYMyFormat(myFaktorTheta, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "MSerfSpindel              [Nm        ]:" & UTILITYMyFormat(myMSerfSpindel, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "KontrolWert               [Nm        ]:" & UTILITYMyFormat(myFaktorTheta * myMSerfSpindel, 20) & " |KontrolWert = FestigkeitToleranz * MSerfSpindel", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "MSmaxSpindel              [Nm        ]:" & UTILITYMyFormat(myMSmaxSpindel, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "If KontrolWert > MSmaxSpindel Then", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "   FEHLER", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "end if", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "****************************************", myModulDebug, 1, 0)

        ElseIf myFaktorTheta * myMOerfSpindel > myMOmaxSpindel Then
            myReturn = 5
            UTILITYSchreibeINIT(ADatenbank, "FEHLER", "NR", myReturn)
            UTILITYSchreibeINIT(ADatenbank, "FEHLER", "TEXT", MDIALOG(0, 98))
            UTILITYSchreibeINIT(ADatenbank, "FEHLER", "WERT1", myFaktorTheta * myMOerfSpindel)
            UTILITYSchreibeINIT(ADatenbank, "FEHLER", "WERT2", myMOmaxSpindel)
            UTILITYDebugAusgabe(TW, "** FEHLER Oeffnen***********************", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "FestigkeitToleranz (Const)[          ]:" & UTILITYMyFormat(myFaktorTheta, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "MOerfSpindel              [Nm        ]:" & UTILITYMyFormat(myMOerfSpindel, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "KontrolWert               [Nm        ]:" & UTILITYMyFormat(myFaktorTheta * myMOerfSpindel, 20) & " |KontrolWert = FestigkeitToleranz * MOerfSpindel", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "MOmaxSpindel              [Nm        ]:" & UTILITYMyFormat(myMOmaxSpindel, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "If KontrolWert > MOmaxSpindel Then", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "   FEHLER", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "end if", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "****************************************", myModulDebug, 1, 0)

        Else
            ' Both checks passed. Only this branch writes the full result file.
            UTILITYDebugAusgabe(TW, "-------------------------------------", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "-- Kontrolle Festigkeit Schliessen --", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "-------------------------------------", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "FestigkeitToleranz    (Const)[          ]:" & UTILITYMyFormat(myFaktorTheta, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "MSerfSpindel                 [Nm        ]:" & UTILITYMyFormat(myMSerfSpindel, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "KontrolWert                  [Nm        ]:" & UTILITYMyFormat(myFaktorTheta * myMSerfSpindel, 20) & " |KontrolWert = FestigkeitToleranz * MSerfSpindel", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "MSmaxSpindel                 [Nm        ]:" & UTILITYMyFormat(myMSmaxSpindel, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "If KontrolWert <= MSmaxSpindel Then", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "   OK", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "end if", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "-------------------------------------", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "-- Kontrolle Festigkeit Oeffnen    --", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "-------------------------------------", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "FestigkeitToleranz    (Const)[          ]:" & UTILITYMyFormat(myFaktorTheta, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "MOerfSpindel                 [Nm        ]:" & UTILITYMyFormat(myMOerfSpindel, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "KontrolWert                  [Nm        ]:" & UTILITYMyFormat(myFaktorTheta * myMOerfSpindel, 20) & " |KontrolWert = FestigkeitToleranz * MOerfSpindel", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "MOmaxSpindel                 [Nm        ]:" & UTILITYMyFormat(myMOmaxSpindel, 20) & " |", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "If KontrolWert <= MOmaxSpindel Then", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "   OK", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, "end if", myModulDebug, 1, 0)
            UTILITYDebugAusgabe(TW, " ", myModulDebug, 1, 0)

            ' ------------------------------
            ' -- Ergebnisdatei schreiben --
            ' ------------------------------

            Try
                ' "98" in the message box title identifies a failure while writing the result
                ' file.
                Utility_ErrPos = "98:BerechneKraefteMomente"
                myFileNrADatenbank = FreeFile()
                ' OpenMode.Output creates the file or truncates it, so ADatenbank ends up holding
                ' only the lines printed below and any earlier content is lost. The failure
                ' branches above instead add FEHLER keys through UTILITYSchreibeINIT and leave the
                ' rest of the file as it was.
                FileOpen(myFileNrADatenbank, ADatenbank, OpenMode.Output, OpenAccess.Write)

                ' The first line starts with ";" and carries the program name and a timestamp. The
                ' rest is key=value lines under ERGEBNIS, with Singles concatenated as text in the
                ' current culture.
                PrintLine(myFileNrADatenbank, ";-- Ergebnisse für " & Utility_ProgName & " : " & Now)
                PrintLine(myFileNrADatenbank, "[ERGEBNIS]")
                PrintLine(myFileNrADatenbank, "RoutinenName=" & Trim(myROUTINENNAME))
                PrintLine(myFileNrADatenbank, "Version=" & Trim(myVERSION))
                PrintLine(myFileNrADatenbank, "Gewinde=" & Trim(myGEWINDE))
                PrintLine(myFileNrADatenbank, "FestigkeitToleranz=" & myFaktorTheta)
                PrintLine(myFileNrADatenbank, "myGerf=" & myGerf)
                PrintLine(myFileNrADatenbank, "myGmin=" & myGmin)
                PrintLine(myFileNrADatenbank, "FSerfSpindel=" & myFSerfSpindel)
                PrintLine(myFileNrADatenbank, "FOerfSpindel=" & myFOerfSpindel)
                PrintLine(myFileNrADatenbank, "MSerfSpindel=" & myMSerfSpindel)
                PrintLine(myFileNrADatenbank, "MOerfSpindel=" & myMOerfSpindel)
                PrintLine(myFileNrADatenbank, "MSmaxSpindel=" & myMSmaxSpindel)
                PrintLine(myFileNrADatenbank, "MOmaxSpindel=" & myMOmaxSpindel)
                PrintLine(myFileNrADatenbank, "FSerfSpindel_oben=" & myFSerfSpindel_oben)
                PrintLine(myFileNrADatenbank, "FSerfSpindel_unten=" & myFSerfSpindel_unten)
                PrintLine(myFileNrADatenbank, "FOerfSpindel_oben=" & myFOerfSpindel_oben)
                PrintLine(myFileNrADatenbank, "FOerfSpindel_unten=" & myFOerfSpindel_unten)
                PrintLine(myFileNrADatenbank, "Rp2ATS100=" & myRp2ATS100)
                PrintLine(myFileNrADatenbank, "EmoATS100=" & myEmoATS100)
                PrintLine(myFileNrADatenbank, "Rp2ATS50=" & myRp2ATS50)
                PrintLine(myFileNrADatenbank, "EmoATS50=" & myEmoATS50)
                PrintLine(myFileNrADatenbank, "FST=" & myFST)
                PrintLine(myFileNrADatenbank, "FdS=" & myFdS)
                PrintLine(myFileNrADatenbank, "dK=" & mydK)
                PrintLine(myFileNrADatenbank, "AK=" & myAK)
                PrintLine(myFileNrADatenbank, "WK=" & myWK)
                PrintLine(myFileNrADatenbank, "AN=" & myAN)
                PrintLine(myFileNrADatenbank, "WN=" & myWN)
                PrintLine(myFileNrADatenbank, "HGKerf=" & myHGKerf)
                PrintLine(myFileNrADatenbank, "HIKerf=" & myHIKerf)
                PrintLine(myFileNrADatenbank, "HGKmin=" & myHGKmin)
                PrintLine(myFileNrADatenbank, "HIKmin=" & myHIKmin)
                PrintLine(myFileNrADatenbank, "MSerfSpindelHub=" & myMSerfSpindelHub)
                PrintLine(myFileNrADatenbank, "MSerfSpindelSitz=" & myMSerfSpindelSitz)
                PrintLine(myFileNrADatenbank, "MOerfSpindelHub=" & myMOerfSpindelHub)
                PrintLine(myFileNrADatenbank, "MOerfSpindelSitz=" & myMOerfSpindelSitz)
                PrintLine(myFileNrADatenbank, "Fdzul100=" & myFdzul100)
                PrintLine(myFileNrADatenbank, "Fdzul50=" & myFdzul50)
                PrintLine(myFileNrADatenbank, "MmaxVo=" & myMmaxVo)
                PrintLine(myFileNrADatenbank, "MmaxKo=" & myMmaxKo)
                PrintLine(myFileNrADatenbank, "MmaxVu=" & myMmaxVu)
                PrintLine(myFileNrADatenbank, "MmaxKu=" & myMmaxKu)
                PrintLine(myFileNrADatenbank, "FS1=" & myFS1)
                PrintLine(myFileNrADatenbank, "FS2=" & myFS2)
                PrintLine(myFileNrADatenbank, "FS3=" & myFS3)
                PrintLine(myFileNrADatenbank, "FS4=" & myFS4)
                PrintLine(myFileNrADatenbank, "MS1=" & myMS1)
                PrintLine(myFileNrADatenbank, "MS2=" & myMS2)
                PrintLine(myFileNrADatenbank, "MS3=" & myMS3)
                PrintLine(myFileNrADatenbank, "MS4=" & myMS4)
                PrintLine(myFileNrADatenbank, "FO1=" & myFO1)
                ' FOKo and FOKu are written under the keys FO2 and FO3, and MOKo and MOKu under
                ' MO2 and MO3, so readers of this file must use the numbered names.
                PrintLine(myFileNrADatenbank, "FO2=" & myFOKo)
                PrintLine(myFileNrADatenbank, "FO3=" & myFOKu)
                PrintLine(myFileNrADatenbank, "FO4=" & myFO4)
                PrintLine(myFileNrADatenbank, "FO5=" & myFO5)
                PrintLine(myFileNrADatenbank, "MO1=" & myMO1)
                PrintLine(myFileNrADatenbank, "MO2=" & myMOKo)
                PrintLine(myFileNrADatenbank, "MO3=" & myMOKu)
                PrintLine(myFileNrADatenbank, "MO4=" & myMO4)
                PrintLine(myFileNrADatenbank, "MO5=" & myMO5)

                ' The file is closed here on success. The handler below closes it when an
                ' exception is thrown during writing.
                FileClose(myFileNrADatenbank)
            Catch ex As Exception

                ' If FreeFile itself fails, the number stays at its default 0 and no close is
                ' tried. Otherwise the close is attempted inside its own empty Try, because the
                ' file may never have opened.
                myReturn = 1

                Try
                    If myFileNrADatenbank > 0 Then FileClose(myFileNrADatenbank)
                Catch
                End Try

                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = Utility_Meldung & ex.ToString

                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                GoTo ende
            End Try
        End If

        ' Reached after a successful write and after a failed check (code 4 or 5). Both exception
        ' paths jump past it.
        Utility_ErrPos = "99:BerechneKraefteMomente"

        ' Releases the scratch array before the closing trace lines.
        myInnenKraftkurve = Nothing

        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "// Subroutine BerechneKraefteMomente  //", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "// Ende  : " & Now & "        //", myModulDebug, 1, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////", myModulDebug, 1, 0)

ende:
        ' The only exit: every path, including the two exception jumps, sets the result here.
        BerechneKraefteMomenteVentile = myReturn

    End Function
End Module
