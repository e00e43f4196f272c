' Sizes a handwheel or an actuator for a valve. It reads a fixed-order line file of valve data and
' computes the forces, torques and spindle strength limits, then writes the results line by line
' to an output file. VA5xx loads the input first, then master data through DatenVA5xx and thread
' and lever geometry through GewindeDaten. It builds valve-side and drive-side force cases and
' turns them into torques through the opening or closing lever. It compares the largest torques,
' scaled by a tolerance factor, against the weakest torsion, tension and buckling limits from
' WerkstoffDaten and Knickung. Only when both checks pass does AArt choose AuswahlHandrad or
' AuswahlEAntrieb, and only then is the output written; the module-level Utility_ErrPos,
' Utility_Titel, Utility_Meldung and Utility_Antwort carry the error-dialog state.
Imports DatenLibrary

Partial Module UtilityAntriebe
    '##############################################################################
    '
    '   UTILITYAntriebe:  Einzelne VA5xx-Programme
    '

    '##########################################################################################
    '
    '   Funktion VA5xx
    '
    '   Eingabe-Parameter
    '       Eingabedatenbank mit den Daten der Armatur
    '
    '   Ausgabe-Parameter
    '       Ausgabedatenbank mit der Auslegung für:
    '           Handrad
    '           Antrieb
    '
    '---------------------------------------------------------------------------
    Private Function VA5xx(TW As System.Diagnostics.TextWriterTraceListener, AufrufVonWelchemModul As String, Was As String, EDatenbank As String, ADatenbank As String, Version As String)
        ' These receive their values only from the DatenVA5xx call for ArmaturTyp and Baugroesse;
        ' none of them comes from the input file.
        Dim QS As Single
        Dim TS As Single
        Dim DrehmomentArmatur As Single
        Dim DKArmatur As Single
        Dim Whs As Single
        Dim MtFs As Single
        Dim Hub As Single
        Dim KVS As Single
        Dim Pe As Single
        Dim Wellenwerkstoff As String
        Dim DurchmesserOben As Single
        Dim DurchmesserUnten As Single
        ' Thread, spindle and lever values in this group are assigned only through the
        ' GewindeDaten call; the two Hebel values then drive every force-to-torque conversion.
        Dim Gewindesteigung As Single
        Dim Flankenwinkel As Single
        Dim LengthSpindel As Single
        Dim WellenDurchmesser As Single
        Dim Hebelarm As Single
        Dim Kerndurchmesser As Single
        Dim Aussendurchmesser As Single
        Dim HebelOeffnen As Single
        Dim HebelSchliessen As Single
        Dim Querschnitt As Single
        Dim Wellendurchmesser_innen As Single
        Dim Rm As Single
        Dim Rp02 As Single
        Dim RmHalb As Single
        Dim Rp02Halb As Single
        Dim Vtest As Single
        Dim MaxWert As Single
        Dim MaxIndex As Integer
        Dim MinWert As Single
        Dim MinIndex As Integer
        Dim Meldung As String

        Dim ArmaturTyp As String
        Dim KonstruktionsName As String
        Dim KonstruktionsNameSp As String
        Dim KonstruktionsNameTo As String
        Dim KonstruktionsNameWk As String
        Dim KonstrArt As Integer
        Dim Baugroesse As String
        Dim Temperatur As Single
        Dim Pu As Single
        Dim Bezeichnung As String
        Dim Dichtungsart As Integer
        Dim HS As Single
        Dim Wa As Single
        Dim HWD As Single
        Dim Wi As Single
        Dim TxBez As String
        Dim AArt As Integer
        Dim ASNr As String
        Dim Konstrukt As Integer
        Dim DN As Single
        Dim DrehmomentErforderlich As Single
        Dim Prozesskraft As Single
        Dim LKtoMaxMin As String
        Dim Fuehrung As Integer
        Dim LKtoSp As String
        Dim ANrTo As Integer
        Dim LKtoWk As String
        Dim ANrSp As Integer
        Dim KonstrAusfuehr As String
        Dim ANrWk As Integer
        Dim SpindelFuehrung As String
        Dim PraeferenzBaugruppe As Integer

        Dim Zaehler As Integer
        Dim ZaehlerTo As Integer
        Dim SollBreite As Single
        Dim BreiteToleranz As Single
        Dim MaxZugst As Single
        Dim Antriebstyp As String
        Dim VDrehmoment4 As Single
        Dim VDrehmoment4Hi As Single
        Dim VDrehmoment4Lo As Single
        Dim VDrehmoment7 As Single
        Dim VDrehmoment7Hi As Single
        Dim VDrehmoment7Lo As Single
        Dim Antriebsbezeichnung As String
        Dim Hutschnurdurchmesser As Single
        Dim Hutschnuranzahl As Integer
        Dim NbrOfHandwheelWorkingStrokes As Integer
        Dim Hutschnurgroesse As String
        Dim DKAussen As Single
        Dim FaehnchenbreiteArmatur As Single
        Dim FaehnchenwinkelToleranz As Single
        Dim MaxATST1 As Single
        Dim MaxATST2 As Single
        Dim MaxBZst1 As Single
        Dim MaxBZst2 As Single
        Dim Vormaterial As String
        Dim Wellenmaterial As String
        Dim FlaecheFaktorArmatur As Single
        Dim V3o2MindFaktor As Single
        Dim FaehnchenbreiteAntrieb As Single
        ' Twenty-one text slots (indices 0 to 20), cleared to empty strings, then handed to
        ' DatenVA5xx and on to the selection routine.
        Dim sRng(20) As String

        Dim FlaecheHSP As Single
        Dim FlaecheHSD As Single
        Dim FlaecheHWP As Single
        Dim FlaecheHWD As Single
        Dim FlaecheHSI As Single
        Dim FMSs As Single
        Dim NiederhalteKraftArmatur As Single
        Dim NiederhalteKraftAntrieb As Single
        Dim Dichtkraft As Single
        Dim Zusatzkraft As Single
        Dim vFMOZ As Single
        Dim FMZZU As Single
        Dim VDrehmoment1 As Single
        Dim MomentOZ As Single
        Dim MomentZZ As Single
        Dim MaxATSTOZ As Single
        Dim MaxATSTZZ As Single
        Dim FMOA As Single
        Dim FMSA As Single
        Dim FMZA1 As Single
        Dim FMZA2 As Single
        Dim VDrehmoment8 As Single
        Dim MomentOA As Single
        Dim MomentSA As Single
        Dim MomentZA1 As Single
        Dim MomentZA2 As Single
        Dim MaxATSTOA As Single
        Dim MaxATSTZA As Single
        Dim FestigkeitTorsion As Single
        Dim FestigkeitKnickungOben As Single
        Dim FestigkeitZug As Single
        Dim FestigkeitKnickungUnten As Single

        ' Ten-slot result arrays (indices 0 to 9), cleared before selection and written one value
        ' per line to the output file.
        Dim SoftArmatur(9) As String
        Dim SoftAntrieb(9) As String
        Dim Gewindenummer(9) As Integer
        Dim FileNr As Integer
        Dim vK As Integer
        Dim ErrCode1 As Integer
        ' Scratch array reused by every max and min search; entries from an earlier search stay in
        ' place, so each call's count argument must match the highest index filled for that
        ' search.
        Dim Werte(4) As Single

        ' Result codes: 0 when the run completes, 1 on an input or output file exception, 2 when
        ' DatenVA5xx fails, 3 when either WerkstoffDaten lookup fails, 4 when a strength check
        ' fails, 5 when AuswahlHandrad fails, 7 when AuswahlEAntrieb fails.
        VA5xx = 0

        Dim Lv0 As Integer
        Dim Lv1 As Integer
        Dim Lv2 As Integer

        '---------------------------------------------------------------------------------
        '   Eingabedaten lesen
        Try
            ' Utility_ErrPos marks the current stage so the error dialog title shows where the run
            ' stopped.
            Utility_ErrPos = "01:VA5xx"
            FileNr = FreeFile()
            ' The input holds 32 lines in exactly this order, one value per line; a missing line
            ' or a non-numeric text for a CInt or CSng field throws and lands in the Catch,
            ' returning 1.
            FileOpen(FileNr, EDatenbank, OpenMode.Input, OpenAccess.Read)
            ArmaturTyp = Trim(LineInput(FileNr))
            KonstruktionsName = Trim(LineInput(FileNr))
            KonstruktionsNameSp = Trim(LineInput(FileNr))
            KonstruktionsNameTo = Trim(LineInput(FileNr))
            KonstruktionsNameWk = Trim(LineInput(FileNr))
            KonstrArt = CInt(LineInput(FileNr))
            ' Baugroesse is taken untrimmed, unlike the other text fields read here.
            Baugroesse = LineInput(FileNr)
            Temperatur = CSng(LineInput(FileNr))
            Pu = CSng(LineInput(FileNr))
            Bezeichnung = Trim(LineInput(FileNr))
            Dichtungsart = CInt(LineInput(FileNr))
            HS = CSng(LineInput(FileNr))
            Wa = CSng(LineInput(FileNr))
            HWD = CSng(LineInput(FileNr))
            Wi = CSng(LineInput(FileNr))
            TxBez = Trim(LineInput(FileNr))
            AArt = CInt(LineInput(FileNr))
            ASNr = Trim(LineInput(FileNr))
            Konstrukt = CInt(LineInput(FileNr))
            DN = CSng(LineInput(FileNr))
            ' Required torque and process force may arrive as zero, negative or a huge value; they
            ' are replaced after the master data is loaded.
            DrehmomentErforderlich = CSng(LineInput(FileNr))
            Prozesskraft = CSng(LineInput(FileNr))
            LKtoMaxMin = Trim(LineInput(FileNr))
            Fuehrung = CInt(LineInput(FileNr))
            LKtoSp = Trim(LineInput(FileNr))
            ANrTo = CInt(LineInput(FileNr))
            LKtoWk = Trim(LineInput(FileNr))
            ANrSp = CInt(LineInput(FileNr))
            KonstrAusfuehr = Trim(LineInput(FileNr))
            ANrWk = CInt(LineInput(FileNr))
            SpindelFuehrung = Trim(LineInput(FileNr))
            PraeferenzBaugruppe = CInt(LineInput(FileNr))
            FileClose(FileNr)
        Catch exp As Exception
            ' FileNr is still 0 if FreeFile itself failed, so only an opened channel is closed.
            If FileNr <> 0 Then FileClose(FileNr)
            VA5xx = 1
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            ' The exception text is appended to whatever Utility_Meldung already holds.
            Utility_Meldung = Utility_Meldung & exp.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' Jumping to Fehler skips the final Utility_ErrPos update and the Erase of Werte.
            GoTo Fehler
        End Try

        Utility_ErrPos = "02:VA5xx"
        ' Caller and mode strings are normalised to trimmed upper case before they reach every
        ' helper.
        AufrufVonWelchemModul = UCase(Trim(AufrufVonWelchemModul))
        Was = UCase(Trim(Was))

        ' Output fields get defaults so that a run where no selection routine fills them still
        ' writes a complete file; the space-filled strings come out empty because they are trimmed
        ' when written.
        Zaehler = 0
        ZaehlerTo = 0
        SollBreite = 0.0
        BreiteToleranz = 0.0
        MaxZugst = 0.0
        Antriebstyp = Space(30)
        VDrehmoment4 = 0.0
        VDrehmoment4Hi = 0.0
        VDrehmoment4Lo = 0.0
        VDrehmoment7 = 0.0
        VDrehmoment7Hi = 0.0
        VDrehmoment7Lo = 0.0
        Antriebsbezeichnung = Space(30)
        Hutschnurdurchmesser = 0.0
        Hutschnurgroesse = Space(11)
        DKAussen = 0.0
        FaehnchenbreiteArmatur = 0.0
        FaehnchenwinkelToleranz = 0.0
        MaxATST1 = 0.0
        MaxATST2 = 0.0
        MaxBZst1 = 0.0
        MaxBZst2 = 0.0
        Vormaterial = Space(17)
        Wellenmaterial = Space(17)
        Hutschnuranzahl = 0
        NbrOfHandwheelWorkingStrokes = 0

        For vK = 0 To UBound(sRng)
            sRng(vK) = ""
        Next

        For vK = 0 To UBound(SoftArmatur)
            SoftArmatur(vK) = ""
            SoftAntrieb(vK) = ""
            Gewindenummer(vK) = 0
        Next

        ' FlaecheFaktorArmatur goes to the selection routines, while V3o2MindFaktor multiplies the
        ' required torques in both strength checks.
        FlaecheFaktorArmatur = ConstMomentToleranz
        V3o2MindFaktor = ConstFestigkeitToleranz

        ' Starting widths handed to GewindeDaten; FaehnchenbreiteArmatur is also written to the
        ' output.
        FaehnchenbreiteArmatur = 0.15
        FaehnchenbreiteAntrieb = 0.15

        ' Lv1 and Lv2, together with Lv0 set just before the call, are passed to BerechneFST.
        Lv1 = 1
        Lv2 = 1

        '---------------------------------------------------------------------------------
        '   Benötigte Daten aus Armaturenstammdatenbank
        Utility_ErrPos = "03:VA5xx"
        ' A non-zero result here ends the run with code 2, and no output file is written.
        ErrCode1 = DatenVA5xx(TW, AufrufVonWelchemModul, Was, ArmaturTyp, Baugroesse, QS, TS, DrehmomentArmatur, Hutschnurgroesse, DKArmatur, Whs, MtFs, DKAussen, Hub, KVS, Pe, Wellenwerkstoff, DurchmesserOben, DurchmesserUnten, sRng)
        Utility_ErrPos = "04:VA5xx"

        If ErrCode1 <> 0 Then
            VA5xx = 2
        Else
            ' Values at or below zero, or at least 3.0E+33, count as not given: the torque falls
            ' back to DrehmomentArmatur from the master data and the process force to 100, so an
            ' input of -5 for the force becomes 100.
            If DrehmomentErforderlich <= 0 Or DrehmomentErforderlich >= 3.0E+33F Then DrehmomentErforderlich = DrehmomentArmatur
            'Prozesskraft
            If Prozesskraft <= 0 Or Prozesskraft >= 3.0E+33F Then Prozesskraft = 100

            ' Each term multiplies the circle area of DKArmatur by a pressure divided by 10;
            ' DKArmatur 20 and HS 16 give 20^2*PI/4*1.6, about 502.7. The reduced variants
            ' subtract the absolute Wa or Wi share, so HS 16 with Wa -5 uses 1.6-0.5=1.1, about
            ' 345.6.
            FlaecheHSP = DKArmatur ^ 2 * PI / 4 * (HS / 10)
            FlaecheHSD = DKArmatur ^ 2 * PI / 4 * (HS / 10 - Math.Abs(Wa / 10))
            FlaecheHWP = DKArmatur ^ 2 * PI / 4 * (HWD / 10)
            FlaecheHWD = DKArmatur ^ 2 * PI / 4 * (HWD / 10 - Math.Abs(Wi / 10))
            FlaecheHSI = DKArmatur ^ 2 * PI / 4 * Math.Abs(Wi / 10)
            Lv0 = 1
            FMSs = BerechneFST(TW, AufrufVonWelchemModul, Lv0, Was, Pu, DKArmatur, Whs, MtFs, Lv1, Lv2)
            ' Hold-down terms use the ring between DKAussen and DKArmatur; unlike the area terms
            ' above, Wa and Wi keep their sign here, so a negative value lowers the force.
            NiederhalteKraftArmatur = (DKAussen ^ 2 - DKArmatur ^ 2) * PI / 4 * (Wa / 10)
            NiederhalteKraftAntrieb = (DKAussen ^ 2 - DKArmatur ^ 2) * PI / 4 * (Wi / 10)

            Dichtkraft = 0.0
            ' Dichtkraft starts at 0 and enters only the two FMZZU sums.
            DichtkraftArmaturSchliessen(TW, AufrufVonWelchemModul, Was, Baugroesse, Dichtungsart, Dichtkraft)
            Zusatzkraft = 0.0

            ' Antriebstyp is still the 30-space default when passed here.
            GewindeDaten(TW, AufrufVonWelchemModul, Was, Antriebstyp, Hutschnurgroesse, DKArmatur, FaehnchenbreiteArmatur, FaehnchenbreiteAntrieb, Gewindesteigung, Flankenwinkel, Kerndurchmesser, Aussendurchmesser, LengthSpindel, WellenDurchmesser, Hebelarm, HebelOeffnen, HebelSchliessen, Querschnitt, Wellendurchmesser_innen)

            ' Valve-side cases: vFMOZ is the opening force, FMZZU the closing force; the sign of
            ' Wa picks the full area (Wa 0 uses FlaecheHSP) or the reduced one (Wa -1 uses
            ' FlaecheHSD).
            vFMOZ = FMSs + FlaecheHSP
            If Wa >= 0 Then
                FMZZU = FMSs + FlaecheHSP + NiederhalteKraftArmatur + Dichtkraft
            Else
                FMZZU = FMSs + FlaecheHSD + NiederhalteKraftArmatur + Dichtkraft
            End If

            ' 2*FMSs acts as a floor in this and every later maximum; VDrehmoment1 is the largest
            ' of the three forces and is written to the output as is.
            Werte(0) = 2 * FMSs
            Werte(1) = vFMOZ
            Werte(2) = FMZZU
            ErrCode1 = CInt(UTILITYMaxWert(Werte, 2, MaxWert, MaxIndex))
            VDrehmoment1 = MaxWert

            ' A force at or below zero goes through HebelSchliessen, a positive one through
            ' HebelOeffnen, then /1000; -200 with HebelSchliessen 3 gives -0.6, 500 with
            ' HebelOeffnen 4 gives 2.0.
            If vFMOZ <= 0 Then
                MomentOZ = vFMOZ * HebelSchliessen / 1000
            Else
                MomentOZ = vFMOZ * HebelOeffnen / 1000
            End If
            If FMZZU <= 0 Then
                MomentZZ = FMZZU * HebelSchliessen / 1000
            Else
                MomentZZ = FMZZU * HebelOeffnen / 1000
            End If

            ' MaxATST1 covers both valve cases; MaxATSTOZ and MaxATSTZZ keep each case separately
            ' against the same floor and go only to AuswahlHandrad.
            Werte(0) = 2 * FMSs * HebelOeffnen / 1000
            Werte(1) = MomentOZ
            Werte(2) = MomentZZ
            ErrCode1 = CInt(UTILITYMaxWert(Werte, 2, MaxWert, MaxIndex))
            MaxATST1 = MaxWert

            ' Count 1 limits the search to slots 0 and 1, so the MomentZZ still left in slot 2 is
            ' ignored.
            Werte(0) = 2 * FMSs * HebelOeffnen / 1000
            Werte(1) = MomentOZ
            ErrCode1 = CInt(UTILITYMaxWert(Werte, 1, MaxWert, MaxIndex))
            MaxATSTOZ = MaxWert

            Werte(0) = 2 * FMSs * HebelOeffnen / 1000
            Werte(1) = MomentZZ
            ErrCode1 = CInt(UTILITYMaxWert(Werte, 1, MaxWert, MaxIndex))
            MaxATSTZZ = MaxWert

            ' Drive-side cases: FMOA subtracts FlaecheHWP, FMSA is the spindle force alone, and
            ' the sign of Wi decides which areas FMZA1 and FMZA2 subtract; with Wi negative, FMZA2
            ' has no area term.
            FMOA = FMSs - FlaecheHWP
            FMSA = FMSs
            If Wi >= 0 Then
                FMZA1 = FMSs + NiederhalteKraftAntrieb + Zusatzkraft - FlaecheHSI
                FMZA2 = FMSs + NiederhalteKraftAntrieb + Zusatzkraft - FlaecheHWD
            Else
                FMZA1 = FMSs + NiederhalteKraftAntrieb + Zusatzkraft - FlaecheHWP
                FMZA2 = FMSs + NiederhalteKraftAntrieb + Zusatzkraft
            End If

            ' FMZA1 is not part of this maximum; only the floor, FMOA, FMSA and FMZA2 are
            ' compared.
            Werte(0) = 2 * FMSs
            Werte(1) = FMOA
            Werte(2) = FMSA
            Werte(3) = FMZA2
            ErrCode1 = CInt(UTILITYMaxWert(Werte, 3, MaxWert, MaxIndex))
            VDrehmoment8 = MaxWert

            If FMOA <= 0 Then
                MomentOA = FMOA * HebelSchliessen / 1000
            Else
                MomentOA = FMOA * HebelOeffnen / 1000
            End If
            If FMZA1 <= 0 Then
                MomentZA1 = FMZA1 * HebelSchliessen / 1000
            Else
                MomentZA1 = FMZA1 * HebelOeffnen / 1000
            End If
            If FMSA <= 0 Then
                MomentSA = FMSA * HebelSchliessen / 1000
            Else
                MomentSA = FMSA * HebelOeffnen / 1000
            End If
            If FMSA <= 0 Then
                MomentSA = FMSA * HebelSchliessen / 1000
            Else
                MomentSA = FMSA * HebelOeffnen / 1000
            End If
            If FMZA2 <= 0 Then
                MomentZA2 = FMZA2 * HebelSchliessen / 1000
            Else
                MomentZA2 = FMZA2 * HebelOeffnen / 1000
            End If

            ' MaxATST2 is the overall drive-side torque over all five slots, while MaxATSTOA and
            ' MaxATSTZA split it into opening and closing groups for AuswahlHandrad.
            Werte(0) = 2 * FMSs * HebelOeffnen / 1000
            Werte(1) = MomentOA
            Werte(2) = MomentZA1
            Werte(3) = MomentSA
            Werte(4) = MomentZA2
            ErrCode1 = CInt(UTILITYMaxWert(Werte, 4, MaxWert, MaxIndex))
            MaxATST2 = MaxWert

            Werte(0) = 2 * FMSs * HebelOeffnen / 1000
            Werte(1) = MomentOA
            Werte(2) = MomentSA
            ErrCode1 = CInt(UTILITYMaxWert(Werte, 2, MaxWert, MaxIndex))
            MaxATSTOA = MaxWert

            Werte(0) = 2 * FMSs * HebelOeffnen / 1000
            Werte(1) = MomentZA1
            Werte(2) = MomentZA2
            ErrCode1 = CInt(UTILITYMaxWert(Werte, 2, MaxWert, MaxIndex))
            MaxATSTZA = MaxWert

            ' Material strength is looked up at Temperatur and again at half of it (300 gives a
            ' second lookup at 150); a failure in either lookup returns 3 and skips the output.
            ErrCode1 = WerkstoffDaten(AufrufVonWelchemModul, Was, Wellenwerkstoff, Temperatur, Rm, Rp02)
            If ErrCode1 <> 0 Then
                VA5xx = 3
            Else
                ErrCode1 = WerkstoffDaten(AufrufVonWelchemModul, Was, Wellenwerkstoff, 0.5 * Temperatur, RmHalb, Rp02Halb)
                If ErrCode1 <> 0 Then
                    VA5xx = 3
                Else
                    ' Torsion limit: RmHalb/1.5 divided by
                    ' sqrt(1/(Querschnitt*WellenDurchmesser)^2 + 3/Hebelarm^2), then /1000; a zero
                    ' Querschnitt or Hebelarm makes the root infinite in floating point, so the
                    ' limit becomes 0 and the check below fails.
                    FestigkeitTorsion = RmHalb / 1.5 / Math.Sqrt(1 / (Querschnitt * WellenDurchmesser) ^ 2 + 3 * (1 / Hebelarm) ^ 2) / 1000
                    ' Upper buckling uses the half-temperature strengths and LengthSpindel, lower
                    ' buckling the full-temperature ones; each Vtest result is scaled by
                    ' Querschnitt/1000.
                    ErrCode1 = CInt(Knickung(TW, AufrufVonWelchemModul, Antriebstyp, "LKO", LengthSpindel, 0, DurchmesserOben, 4, RmHalb, Rp02Halb, Vtest))
                    FestigkeitKnickungOben = Vtest * Querschnitt / 1000
                    ' Tension limit uses full-temperature Rm with the same 1.5 divisor, scaled by
                    ' Querschnitt and Kerndurchmesser.
                    FestigkeitZug = Rm / 1.5 * Querschnitt * Kerndurchmesser / 1000
                    ErrCode1 = CInt(Knickung(TW, AufrufVonWelchemModul, Antriebstyp, "LKU", DKArmatur, 0, DurchmesserUnten, 2, Rm, Rp02, Vtest))
                    FestigkeitKnickungUnten = Vtest * Querschnitt / 1000

                    Werte(0) = FestigkeitTorsion
                    Werte(1) = FestigkeitKnickungOben
                    Werte(2) = FestigkeitZug
                    Werte(3) = FestigkeitKnickungUnten
                    ' MaxBZst1 is the weakest of all four limits.
                    ErrCode1 = CInt(UTILITYMinWert(Werte, 3, MinWert, MinIndex))
                    MaxBZst1 = MinWert

                    Werte(0) = FestigkeitTorsion
                    Werte(1) = FestigkeitZug
                    ' MaxBZst2 compares only torsion and tension; the buckling value left in slot
                    ' 3 and the tension copy in slot 2 are outside the count.
                    ErrCode1 = CInt(UTILITYMinWert(Werte, 1, MinWert, MinIndex))
                    MaxBZst2 = MinWert

                    ' The valve-side check runs first, and on failure the drive-side check is
                    ' skipped; factor 1.2, MaxATST1 10 and MaxBZst1 11 give 12 > 11, so message 5
                    ' appears and the code is 4.
                    If V3o2MindFaktor * MaxATST1 > MaxBZst1 Then
                        ' For any language setting other than 1 or 2, Meldung stays unassigned.
                        If Utility.Utility_Sprache = 1 Then Meldung = Dantrieb(5)
                        If Utility.Utility_Sprache = 2 Then Meldung = Eantrieb(5)
                        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = Meldung
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                        VA5xx = 4
                    ElseIf V3o2MindFaktor * MaxATST2 > MaxBZst2 Then
                        If Utility.Utility_Sprache = 1 Then Meldung = Dantrieb(6)
                        If Utility.Utility_Sprache = 2 Then Meldung = Eantrieb(6)
                        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = Meldung
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                        VA5xx = 4
                    Else
                        ' AArt 5 writes the file with defaults only, 0 selects a handwheel and 1
                        ' or 2 a drive; any other value also writes the defaults.
                        If AArt = 5 Then
                            'Antrieb wird später automatisch bestimmt
                        ElseIf AArt = 0 Then
                            'Auswahl Handrad
                            Utility_ErrPos = "05:VA5xx"
                            ' Handwheel selection gets the split opening and closing maxima and
                            ' fills the result arrays, counters, width data and materials; failure
                            ' returns 5 and skips the output.
                            ErrCode1 = CInt(AuswahlHandrad(AufrufVonWelchemModul, Was, KonstruktionsNameTo, Konstrukt, DN, ANrTo, ANrSp, SpindelFuehrung, FlaecheFaktorArmatur, Hub, sRng, KVS, MaxATST1, MaxATSTOZ, MaxATSTZZ, MaxATST2, MaxATSTOA, MaxATSTZA, _
                                                        SoftArmatur, SoftAntrieb, Gewindenummer, Zaehler, ZaehlerTo, SollBreite, BreiteToleranz, MaxZugst, Antriebsbezeichnung, Hutschnurdurchmesser, Vormaterial, Wellenmaterial, Hutschnuranzahl, NbrOfHandwheelWorkingStrokes))
                            Utility_ErrPos = "06:VA5xx"

                            If ErrCode1 <> 0 Then
                                VA5xx = 5
                                GoTo exitVA5xx
                            End If

                        ElseIf AArt = 1 Or AArt = 2 Then
                            'Auswahl Antrieb
                            Utility_ErrPos = "07:VA5xx"
                            ' Drive selection gets the required torque, the process force and only
                            ' the two overall maxima, and also fills Antriebstyp and both torque
                            ' windows; failure returns 7 and skips the output.
                            ErrCode1 = CInt(AuswahlEAntrieb(AufrufVonWelchemModul, Was, KonstruktionsNameSp, KonstruktionsNameTo, AArt, DrehmomentErforderlich, Prozesskraft, LKtoMaxMin, ANrTo, ANrSp, ANrWk, SpindelFuehrung, FlaecheFaktorArmatur, sRng, KVS, MaxATST1, MaxATST2, Pe, Gewindesteigung, _
                                                         SoftArmatur, SoftAntrieb, Gewindenummer, Zaehler, ZaehlerTo, Antriebstyp, VDrehmoment4, VDrehmoment4Hi, VDrehmoment4Lo, VDrehmoment7, VDrehmoment7Hi, VDrehmoment7Lo, _
                                                         Antriebsbezeichnung, Hutschnurdurchmesser, Vormaterial, Wellenmaterial, Hutschnuranzahl, NbrOfHandwheelWorkingStrokes))
                            Utility_ErrPos = "08:VA5xx"

                            If ErrCode1 <> 0 Then
                                VA5xx = 7
                                GoTo exitVA5xx
                            End If
                        End If

                        '   Datenübergabe für Stammdatenbank
                        '   ********************************
                        Try
                            Utility_ErrPos = "98:VA5xx"
                            FileNr = FreeFile()
                            ' Output mode replaces any existing file at ADatenbank.
                            FileOpen(FileNr, ADatenbank, OpenMode.Output, OpenAccess.Write)

                            ' The line order must match the reader: version, ten SoftArmatur
                            ' lines, ten SoftAntrieb lines, ten thread numbers, then the scalar
                            ' results, closed by a --- line.
                            PrintLine(FileNr, Version)   'Versionsnummer Daten

                            PrintLine(FileNr, SoftArmatur(0))
                            PrintLine(FileNr, SoftArmatur(1))
                            PrintLine(FileNr, SoftArmatur(2))
                            PrintLine(FileNr, SoftArmatur(3))
                            PrintLine(FileNr, SoftArmatur(4))
                            PrintLine(FileNr, SoftArmatur(5))
                            PrintLine(FileNr, SoftArmatur(6))
                            PrintLine(FileNr, SoftArmatur(7))
                            PrintLine(FileNr, SoftArmatur(8))
                            PrintLine(FileNr, SoftArmatur(9))
                            'Antrieb
                            PrintLine(FileNr, SoftAntrieb(0))
                            PrintLine(FileNr, SoftAntrieb(1))
                            PrintLine(FileNr, SoftAntrieb(2))
                            PrintLine(FileNr, SoftAntrieb(3))
                            PrintLine(FileNr, SoftAntrieb(4))
                            PrintLine(FileNr, SoftAntrieb(5))
                            PrintLine(FileNr, SoftAntrieb(6))
                            PrintLine(FileNr, SoftAntrieb(7))
                            PrintLine(FileNr, SoftAntrieb(8))
                            PrintLine(FileNr, SoftAntrieb(9))
                            PrintLine(FileNr, CStr(Gewindenummer(0)))
                            PrintLine(FileNr, CStr(Gewindenummer(1)))
                            PrintLine(FileNr, CStr(Gewindenummer(2)))
                            PrintLine(FileNr, CStr(Gewindenummer(3)))
                            PrintLine(FileNr, CStr(Gewindenummer(4)))
                            PrintLine(FileNr, CStr(Gewindenummer(5)))
                            PrintLine(FileNr, CStr(Gewindenummer(6)))
                            PrintLine(FileNr, CStr(Gewindenummer(7)))
                            PrintLine(FileNr, CStr(Gewindenummer(8)))
                            PrintLine(FileNr, CStr(Gewindenummer(9)))

                            ' CStr formats with the current culture, so the decimal separator in
                            ' this file follows the machine settings.
                            PrintLine(FileNr, CStr(Zaehler))
                            PrintLine(FileNr, CStr(ZaehlerTo))
                            PrintLine(FileNr, CStr(SollBreite))
                            PrintLine(FileNr, CStr(BreiteToleranz))
                            PrintLine(FileNr, CStr(MaxZugst))
                            ' Trimmed, so an untouched 30-space default writes an empty line.
                            PrintLine(FileNr, Trim(Antriebstyp))
                            PrintLine(FileNr, CStr(VDrehmoment4))
                            PrintLine(FileNr, CStr(VDrehmoment4Hi))
                            PrintLine(FileNr, CStr(VDrehmoment4Lo))
                            PrintLine(FileNr, CStr(VDrehmoment7))
                            PrintLine(FileNr, CStr(VDrehmoment7Hi))
                            PrintLine(FileNr, CStr(VDrehmoment7Lo))
                            PrintLine(FileNr, Trim(Antriebsbezeichnung))
                            PrintLine(FileNr, CStr(Hutschnurdurchmesser))
                            PrintLine(FileNr, Trim(Hutschnurgroesse))
                            PrintLine(FileNr, CStr(DKAussen))
                            PrintLine(FileNr, CStr(Pe))
                            PrintLine(FileNr, CStr(FaehnchenbreiteArmatur))
                            PrintLine(FileNr, CStr(FaehnchenwinkelToleranz))
                            PrintLine(FileNr, CStr(VDrehmoment1))
                            PrintLine(FileNr, CStr(VDrehmoment8))
                            PrintLine(FileNr, CStr(MaxATST1))
                            PrintLine(FileNr, CStr(MaxATST2))
                            PrintLine(FileNr, CStr(MaxBZst1))
                            PrintLine(FileNr, CStr(MaxBZst2))
                            PrintLine(FileNr, Trim(Vormaterial))
                            PrintLine(FileNr, Trim(Wellenmaterial))
                            PrintLine(FileNr, CStr(Hutschnuranzahl))
                            PrintLine(FileNr, CStr(NbrOfHandwheelWorkingStrokes))

                            ' Terminator line after the last value.
                            PrintLine(FileNr, "---")

                            FileClose(FileNr)
                        Catch exp As Exception
                            FileClose(FileNr)
                            ' The return becomes 1 here even though both strength checks have
                            ' passed.
                            VA5xx = 1
                            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                            Utility_Meldung = Utility_Meldung & exp.ToString
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                            GoTo Fehler
                        End Try
                    End If
                End If
            End If
        End If

' Reached after normal completion and after the selection failures; file exceptions bypass it
' through Fehler.
exitVA5xx:

        Utility_ErrPos = "99:VA5xx"
        ' Releases the scratch array once all searches are done.
        Erase Werte

' Common end; the function returns whatever code was set along the way.
Fehler:

    End Function

End Module
