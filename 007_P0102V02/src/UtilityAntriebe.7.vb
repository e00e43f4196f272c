' Sizes a threaded-spindle drive from a fixed-order text input file and writes a fixed-order
' output file. It derives drive-side and return-side loads and moments, compares them with allowed
' moments, and may then pick a handwheel or a geared motor. GA25x runs the steps in sequence.
' DatenGA25x, BerechneFST, GewindeDaten, WerkstoffDaten and Knickung supply geometry, base force,
' thread factors, material values and buckling forces, and each must run before its results are
' used. The shared Utility_ErrPos records the current stage so error dialogs can name it, and the
' Utility_Titel, Utility_Meldung and Utility_Antwort globals carry the dialog text.
Partial Module UtilityAntriebe

#Region "Konstanten"

#End Region

#Region "Antriebe"

#Region "Gewindespindelantriebe - Berechnungsrutine"

    ''' <summary>
    ''' Return codes: 0 means the output file was written. 1 means reading or writing a file threw.
    ''' 2 means DatenGA25x warned and 3 means WerkstoffDaten warned. 4 means a load moment exceeded
    ''' its allowed moment. 5 or 7 means handwheel or motor selection failed. Every nonzero code
    ''' other than a write failure leaves ADatenbank untouched. EDatenbank is only read, and Version
    ''' becomes the first output line.
    ''' </summary>
    Private Function GA25x(TW As TextWriterTraceListener,
                           ByVal AufrufVonWelchemModul As String, ByVal Was As String,
                           ByVal EDatenbank As String, ByVal ADatenbank As String,
                           ByVal Version As String) As Object

        '-----------------------------------------------------------------------------------------------
        Dim FileNr As Integer
        '-----------------------------------------------------------------------------------------------
        Dim Berechnungsart As String, Produktbezeichnung As String, Bauform As String, Lagerung As String
        Dim Bezeichnung1 As String, Bezeichnung2 As String, Lageranzahl As Integer
        Dim Rpm1 As Single, Kinematikvariablenwert As Single
        Dim Betriebsart As String, E1 As Integer
        Dim Startposition As Single, Endposition As Single, Verfahrweg As Single, Weiterfahrweg As Single
        Dim Kinematik As String, kZK As Integer, Spindelantrieb As String, Bremsenzahl As Integer
        Dim Verfahrzeit As Single, Wegueberhoehung As Single, Hubwegverkuerzung As Single
        Dim Getriebelage As String, Getriebeanzahl As Integer, Getriebegroesse As String
        Dim Kreiszahnriemenzahl As Integer, Ausfuehrung As String, Steilgewindespindelzahl As Integer
        Dim Zubehoer As String, Wellendichtringzahl As Integer, Schutzart As String, Spielzahl As Integer
        '-----------------------------------------------------------------------------------------------
        Dim Ganzzahl As Integer, Antriebszahl As Integer
        Dim NuZul As Single, Temperatur As Single, Festigkeit As Single
        Dim Gewindebezeichnung As String
        Dim MuNenn As Single, MuMax As Single, MuZul As Single, MoMuZul As Single
        Dim FestSicherheit As Single, UmSicherheit As Single
        Dim Antriebsbezeichnung As String, Antriebsgewicht As Single
        Dim SpindelMaterial As String, Gewindedurchmesser As Single
        Dim FlSpielM As Single, FlSpielU As Single, Reibwert As Single
        Dim LastMomentAntrieb As Single, LastMomentRuecklauf As Single
        Dim ZulMomentAntrieb As Single, ZulMomentRuecklauf As Single
        Dim SpindelAntriebart As String, SpindelNenndrLast As String
        Dim MotorBremsenzahl As Integer, Getriebezahl As Integer
        Dim Toleranz As Single, ToleranzFestigkeit As Single
        '-----------------------------------------------------------------------------------------------
        Dim Spindelsteigung As Single, Spindelaussendurchmesser As Single, Spindelkerndurchmesser As Single
        Dim Spindeldurchmesser As Single, SpindelWellendurchmesser As Single, SpindelWellenlaenge As Single
        Dim Steigungswinkel As Single, GewindeSteigung As Single, GewindeAußenD As Single
        Dim GetriebeÜbersetzung As Single, Werkstoff As String
        Dim Buchsenlaenge As Single, Spindellagerabstand As Single
        '-----------------------------------------------------------------------------------------------
        Dim IspindelAussen As Single, IspindelInnen As Single, IspindelGes As Single
        Dim FSTArt As Integer, Steigungsrichtung As Integer, Lagerzahl As Integer
        Dim FST As Single, FnRad As Single, FtRad As Single
        '-----------------------------------------------------------------------------------------------
        Dim Gewindegroesse As Single, Gewindetiefe As Single, Tragflaeche As Single, Flankenwinkel As Single
        Dim Kerndurchmesser As Single, Querschnitt As Single, Widerstandsmoment As Single
        Dim Momentfaktor As Single, MomentfaktorNeg As Single, Hebelarm As Single, Gewindelaenge As Single
        '-----------------------------------------------------------------------------------------------
        Dim LastAntrieb1 As Single, LastAntrieb2 As Single, MaxLastAntrieb As Single
        Dim MomentAntrieb1 As Single, MomentAntrieb2 As Single
        Dim MaxMomentAntrieb1 As Single, MaxMomentAntrieb2 As Single
        Dim LastRuecklauf1 As Single, LastRuecklauf2 As Single, LastRuecklauf3 As Single, LastRuecklauf4 As Single
        Dim MaxLastRuecklauf As Single
        Dim MomentRuecklauf1 As Single, MomentRuecklauf2 As Single, MomentRuecklauf3 As Single, MomentRuecklauf4 As Single
        Dim MaxMomentRuecklauf1 As Single, MaxMomentRuecklauf2 As Single
        '-----------------------------------------------------------------------------------------------
        Dim ZulSpannung1 As Single, EModul1 As Single, ZulSpannung2 As Single, EModul2 As Single
        Dim Knickkraft As Single
        Dim ZulMomentSpannung As Single, ZulMomentKnickO As Single, ZulMomentFlaeche As Single, ZulMomentKnickU As Single
        '-----------------------------------------------------------------------------------------------
        Dim Beschreib(20) As String
        Dim Blatt3Text(9) As String, Blatt3Wert(9) As String, Blatt3Wahl(9) As Integer
        '-----------------------------------------------------------------------------------------------
        Dim Warnung As Integer, i As Integer
        Dim MaxWert(4) As Single, Wert As Single, Index As Integer
        Dim MinWert As Single, MinIndex As Integer
        Dim Text As String
        '-----------------------------------------------------------------------------------------------

        GA25x = 0

        '-----------------------------------------------------------------------------------------------
        ' Eingabedatei einlesen

        Try

            ' Stage tags are set before each step so that the catch blocks and the safety dialogs
            ' can show where processing stopped.
            Utility_ErrPos = "01:GA25x"

            ' FreeFile gives an unused file number; the same variable is reused later for the
            ' output file.
            FileNr = FreeFile()
            FileOpen(FileNr, EDatenbank, OpenMode.Input, OpenAccess.Read)

            ' Lines are read strictly in this order, one value per line, so the input file must
            ' have exactly this layout; a missing line makes LineInput throw and the function
            ' returns 1.
            Berechnungsart = Trim(LineInput(FileNr))
            Produktbezeichnung = Trim(LineInput(FileNr))
            Bauform = Trim(LineInput(FileNr))
            Lagerung = Trim(LineInput(FileNr))
            Bezeichnung1 = Trim(LineInput(FileNr))
            ' Numeric fields take the string from LineInput through implicit conversion, so a line
            ' that is not a valid number throws and ends in the catch with code 1. Text fields are
            ' trimmed, but Bezeichnung2 keeps any surrounding spaces.
            Lageranzahl = LineInput(FileNr)
            Bezeichnung2 = LineInput(FileNr)
            Rpm1 = LineInput(FileNr)
            Kinematikvariablenwert = LineInput(FileNr)
            Betriebsart = Trim(LineInput(FileNr))
            ' E1 later chooses Reibwert: 1 gives 0.25, while 0, 2 and 3 give 0.4.
            E1 = LineInput(FileNr)

            '-----------------------------------------------------------------------------------------------

            Startposition = LineInput(FileNr)
            Endposition = LineInput(FileNr)
            Verfahrweg = LineInput(FileNr)
            Weiterfahrweg = LineInput(FileNr)

            '-----------------------------------------------------------------------------------------------

            Kinematik = Trim(LineInput(FileNr))
            ' kZK later chooses the selection branch: 0 is handwheel, 1 or 2 is geared motor, and
            ' 5 or any other value skips selection and goes straight to writing.
            kZK = LineInput(FileNr)
            Spindelantrieb = Trim(LineInput(FileNr))
            Bremsenzahl = LineInput(FileNr)
            Verfahrzeit = LineInput(FileNr)
            Wegueberhoehung = LineInput(FileNr)
            Hubwegverkuerzung = LineInput(FileNr)

            '-----------------------------------------------------------------------------------------------

            Getriebelage = Trim(LineInput(FileNr))
            Getriebeanzahl = LineInput(FileNr)
            Getriebegroesse = Trim(LineInput(FileNr))
            Kreiszahnriemenzahl = LineInput(FileNr)
            Ausfuehrung = Trim(LineInput(FileNr))
            Steilgewindespindelzahl = LineInput(FileNr)
            Zubehoer = Trim(LineInput(FileNr))
            Wellendichtringzahl = LineInput(FileNr)
            Schutzart = Trim(LineInput(FileNr))
            Spielzahl = LineInput(FileNr)

            '-----------------------------------------------------------------------------------------------

            FileClose(FileNr)

        Catch ex As Exception

            GA25x = 1

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            ' The exception text is appended to Utility_Meldung rather than replacing it.
            Utility_Meldung &= ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            ' The file is closed here too because the exception may have come before the FileClose
            ' in the Try was reached.
            FileClose(FileNr)

            ' Exit Function leaves at once, so lbl_Ende is not reached after a read failure.
            Exit Function

        End Try

        '-----------------------------------------------------------------------------------------------
        Utility_ErrPos = "02:GA25x"

        ' Both selectors are trimmed and upper-cased once here, before any helper below receives
        ' them, so callers may pass any case or padding.
        AufrufVonWelchemModul = UCase(Trim(AufrufVonWelchemModul))

        Was = UCase(Trim(Was))

        '-----------------------------------------------------------------------------------------------
        ' Initialisierung der Ausgabedatei 

        Ganzzahl = 0
        Antriebszahl = 0

        NuZul = 0
        Temperatur = 0
        Festigkeit = 0

        ' Text outputs start as runs of spaces, and the writer trims them, so a field that no
        ' helper fills is written as an empty line.
        Gewindebezeichnung = Space(30)

        MuNenn = 0
        MuMax = 0

        MuZul = 0
        MoMuZul = 0

        FestSicherheit = 0
        UmSicherheit = 0

        Antriebsbezeichnung = Space(30)
        Antriebsgewicht = 0

        '-----------------------------------------------------------------------------------------------
        ' Initialisierung der Übergabevariablen

        SpindelMaterial = Space(11)
        Gewindedurchmesser = 0

        FlSpielM = 0
        Reibwert = 0

        LastMomentAntrieb = 0
        LastMomentRuecklauf = 0

        ZulMomentAntrieb = 0
        ZulMomentRuecklauf = 0

        ' These four are filled only by the selection helpers; when kZK skips selection, they are
        ' written out as blanks and zeros.
        SpindelAntriebart = Space(17)
        SpindelNenndrLast = Space(17)
        MotorBremsenzahl = 0
        Getriebezahl = 0

        '-----------------------------------------------------------------------------------------------

        For i = 0 To UBound(Beschreib)

            ' All 21 description slots are emptied before DatenGA25x and the selection helpers
            ' receive the array.
            Beschreib(i) = ""

        Next

        '-------------------------------------------------------------------------------------------------------------

        For i = 0 To UBound(Blatt3Text)

            ' All ten Blatt3 triples are always written to the output, so any slot the selection
            ' leaves untouched comes out as an empty text, an empty value and a zero.
            Blatt3Text(i) = ""
            Blatt3Wert(i) = ""
            Blatt3Wahl(i) = 0

        Next

        '-------------------------------------------------------------------------------------------------------------

        Toleranz = ConstMomentToleranz
        ' Toleranz goes to the selection helpers, while ToleranzFestigkeit scales the load moments
        ' in the safety check further down.
        ToleranzFestigkeit = ConstFestigkeitToleranz

        ' Both flank clearances are fixed at 0.15, overriding the zero set above. They are inputs
        ' to GewindeDaten, and FlSpielM is also written to the output.
        FlSpielM = 0.15
        FlSpielU = 0.15

        ' E1 values outside 0 to 3 leave Reibwert at zero, which makes FnRad and FtRad zero and
        ' drops thread friction from the loads.
        If E1 = 0 Then Reibwert = 0.4
        If E1 = 1 Then Reibwert = 0.25
        If E1 = 2 Then Reibwert = 0.4
        If E1 = 3 Then Reibwert = 0.4

        ' Fixed direction and bearing count handed to BerechneFST.
        Steigungsrichtung = 1
        Lagerzahl = 1

        '-----------------------------------------------------------------------------------------------
        ' Daten von der ANTRIEBSDATEI einlesen
        '-----------------------------------------------------------------------------------------------

        Utility_ErrPos = "03:GA25x"

        ' The spindle and gear geometry, material name, bushing length and bearing distance used
        ' from here on are set only through this call. A nonzero result stops with code 2 before
        ' any calculation.
        Warnung = DatenGA25x(TW, AufrufVonWelchemModul, Was, Berechnungsart, Bezeichnung1, Bezeichnung2,
                             Spindelsteigung, Spindelaussendurchmesser, Spindelkerndurchmesser, SpindelMaterial,
                             Spindeldurchmesser, SpindelWellendurchmesser, SpindelWellenlaenge,
                             Gewindedurchmesser, Steigungswinkel, GewindeSteigung, GewindeAußenD, GetriebeÜbersetzung,
                             Werkstoff, Buchsenlaenge, Spindellagerabstand, Beschreib)

        '--------------------------------------------------------------------------------------------------------------------------------------------------

        Utility_ErrPos = "04:GA25x"

        If Warnung <> 0 Then

            GA25x = 2

            GoTo lbl_Ende

        End If

        ' This must follow DatenGA25x because the fallback is the core diameter that call
        ' supplies. A value at or below zero, or at or above 3.0E+33, is replaced;
        ' Hubwegverkuerzung falls back to 100 the same way, and both are used only by
        ' AuswahlEAntrieb.
        If Wegueberhoehung <= 0 Or
             Wegueberhoehung >= 3.0E+33F Then Wegueberhoehung = Spindelkerndurchmesser
        If Hubwegverkuerzung <= 0 Or
            Hubwegverkuerzung >= 3.0E+33F Then Hubwegverkuerzung = 100

        '--------------------------------------------------------------------------------------------------------------------------------------------------
        ' Grundlagen:   5. Masse berechnen
        '--------------------------------------------------------------------------------------------------------------------------------------------------

        IspindelAussen = Spindeldurchmesser ^ 2 * PI / 4 * (Startposition / 10)
        ' Each spindle term is the circular area of Spindeldurchmesser times a tenth of a position
        ' value. A diameter of 20 gives an area of 314.16, so Verfahrweg 50 gives 1570.8; the
        ' outer term uses Startposition the same way, and IspindelGes is their sum.
        IspindelInnen = Spindeldurchmesser ^ 2 * PI / 4 * (Verfahrweg / 10)
        IspindelGes = IspindelAussen + IspindelInnen

        '--------------------------------------------------------------------------------------------------------------------------------------------------
        'Grundlagen:    6.  Reibmomente berechnen
        '--------------------------------------------------------------------------------------------------------------------------------------------------

        FSTArt = 1

        ' FSTArt 1 selects the variant. FST is the base force every load below starts from, so it
        ' must be computed first.
        FST = BerechneFST(TW, AufrufVonWelchemModul, FSTArt,
                          Was, Kinematikvariablenwert, Spindeldurchmesser, SpindelWellendurchmesser, SpindelWellenlaenge,
                          Steigungsrichtung, Lagerzahl)

        ' b) Antriebsseite und Rücklaufseite

        FnRad = Gewindedurchmesser ^ 2 * PI / 4 * (Endposition / 10) *
            Reibwert / (Math.Cos(Steigungswinkel * PI / 180) - Reibwert * Math.Sin(Steigungswinkel * PI / 180))

        ' FnRad divides by cos α minus Reibwert·sin α, and FtRad by cos α plus Reibwert·sin α, so
        ' the drive side carries more friction. With α at 30° and Reibwert 0.4, the factors are
        ' 0.4/0.666 ≈ 0.60 and 0.4/1.066 ≈ 0.375. Each factor multiplies the area of
        ' Gewindedurchmesser and a tenth of Endposition or Weiterfahrweg; the angle is given in
        ' degrees and converted with PI/180.
        FtRad = Gewindedurchmesser ^ 2 * PI / 4 * (Weiterfahrweg / 10) *
            Reibwert / (Math.Cos(Steigungswinkel * PI / 180) + Reibwert * Math.Sin(Steigungswinkel * PI / 180))

        '--------------------------------------------------------------------------------------------------------------------------------------------------
        'Grundlagen:   4. Lasten berechnen
        '--------------------------------------------------------------------------------------------------------------------------------------------------

        Call GewindeDaten(TW, AufrufVonWelchemModul, Was, Gewindebezeichnung, SpindelMaterial, Spindeldurchmesser,
                          FlSpielM, FlSpielU,
                          Gewindegroesse, Gewindetiefe, Tragflaeche, Flankenwinkel,
                          Kerndurchmesser, Querschnitt, Widerstandsmoment, Momentfaktor, MomentfaktorNeg,
                          Hebelarm, Gewindelaenge)

        ' GewindeDaten must run first because it supplies Momentfaktor, MomentfaktorNeg, Hebelarm,
        ' Querschnitt, Widerstandsmoment, Tragflaeche and Kerndurchmesser. The first drive load is
        ' FST plus the outer spindle term, and the second also adds FnRad.
        LastAntrieb1 = FST + IspindelAussen

        LastAntrieb2 = FST + IspindelAussen + FnRad

        ' 2·FST is added as a third candidate next to both drive loads. With FST 100, an outer
        ' term of 50 and FnRad 20, the candidates are 200, 150 and 170.
        MaxWert(0) = 2 * FST

        MaxWert(1) = LastAntrieb1

        MaxWert(2) = LastAntrieb2

        ' The second argument equals the highest slot filled for this comparison; slots above it
        ' still hold values from earlier steps.
        Warnung = Utility.UTILITYMaxWert(MaxWert, 2, Wert, Index)

        MaxLastAntrieb = Wert

        ' A moment is the load times Momentfaktor divided by 1000: a load of 170 with a factor of
        ' 2.5 gives 0.425.
        MomentAntrieb1 = LastAntrieb1 * Momentfaktor / 1000

        MomentAntrieb2 = LastAntrieb2 * Momentfaktor / 1000

        MaxWert(0) = 2 * FST * Momentfaktor / 1000

        MaxWert(1) = MomentAntrieb1

        MaxWert(2) = MomentAntrieb2

        Warnung = Utility.UTILITYMaxWert(MaxWert, 2, Wert, Index)

        LastMomentAntrieb = Wert

        ' Each drive case also gets its own pairwise result against the 2·FST moment. These pairs
        ' are handed only to the handwheel selection.
        MaxWert(0) = 2 * FST * Momentfaktor / 1000

        MaxWert(1) = MomentAntrieb1

        Warnung = Utility.UTILITYMaxWert(MaxWert, 1, Wert, Index)

        MaxMomentAntrieb1 = Wert

        MaxWert(0) = 2 * FST * Momentfaktor / 1000

        MaxWert(1) = MomentAntrieb2

        Warnung = Utility.UTILITYMaxWert(MaxWert, 1, Wert, Index)

        MaxMomentAntrieb2 = Wert

        '--------------------------------------------------------------------------------------------------------------------------------------------------

        LastRuecklauf1 = FST - IspindelInnen

        ' Return loads subtract spindle terms: case 1 removes the inner term, case 3 adds FtRad
        ' then removes the inner term, and case 4 removes the total. With FST 100, inner 130,
        ' outer 50 and FtRad 20, the four loads are -30, 100, -10 and -60, so the return side can
        ' turn negative.
        LastRuecklauf2 = FST

        LastRuecklauf3 = FST + FtRad - IspindelInnen

        LastRuecklauf4 = FST + FtRad - IspindelGes

        ' Slots are filled in the order 1, 3, 2, 4 after the 2·FST candidate, so a slot index
        ' differs from the load number.
        MaxWert(0) = 2 * FST
        MaxWert(1) = LastRuecklauf1
        MaxWert(2) = LastRuecklauf3
        MaxWert(3) = LastRuecklauf2
        MaxWert(4) = LastRuecklauf4

        Warnung = Utility.UTILITYMaxWert(MaxWert, 4, Wert, Index)

        MaxLastRuecklauf = Wert

        ' A load of zero or less is scaled with MomentfaktorNeg instead of Momentfaktor; the -30
        ' from the example becomes -30·MomentfaktorNeg/1000. The same rule applies to each of the
        ' four return loads.
        If LastRuecklauf1 <= 0 Then

            MomentRuecklauf1 = LastRuecklauf1 * MomentfaktorNeg / 1000

        Else

            MomentRuecklauf1 = LastRuecklauf1 * Momentfaktor / 1000

        End If

        If LastRuecklauf3 <= 0 Then

            MomentRuecklauf3 = LastRuecklauf3 * MomentfaktorNeg / 1000

        Else

            MomentRuecklauf3 = LastRuecklauf3 * Momentfaktor / 1000

        End If

        If LastRuecklauf2 <= 0 Then

            MomentRuecklauf2 = LastRuecklauf2 * MomentfaktorNeg / 1000

        Else

            MomentRuecklauf2 = LastRuecklauf2 * Momentfaktor / 1000

        End If

        If LastRuecklauf4 <= 0 Then

            MomentRuecklauf4 = LastRuecklauf4 * MomentfaktorNeg / 1000

        Else

            MomentRuecklauf4 = LastRuecklauf4 * Momentfaktor / 1000

        End If

        ' The return load moment compares the 2·FST moment with all four return moments, in the
        ' same slot order as the loads.
        MaxWert(0) = 2 * FST * Momentfaktor / 1000
        MaxWert(1) = MomentRuecklauf1
        MaxWert(2) = MomentRuecklauf3
        MaxWert(3) = MomentRuecklauf2
        MaxWert(4) = MomentRuecklauf4

        Warnung = Utility.UTILITYMaxWert(MaxWert, 4, Wert, Index)

        LastMomentRuecklauf = Wert

        ' The pairs group case 1 with 2 and case 3 with 4, each against the 2·FST moment. Like the
        ' drive pairs, they go only to the handwheel selection.
        MaxWert(0) = 2 * FST * Momentfaktor / 1000

        MaxWert(1) = MomentRuecklauf1

        MaxWert(2) = MomentRuecklauf2

        Warnung = Utility.UTILITYMaxWert(MaxWert, 2, Wert, Index)

        MaxMomentRuecklauf1 = Wert

        MaxWert(0) = 2 * FST * Momentfaktor / 1000

        MaxWert(1) = MomentRuecklauf3

        MaxWert(2) = MomentRuecklauf4

        Warnung = Utility.UTILITYMaxWert(MaxWert, 2, Wert, Index)

        MaxMomentRuecklauf2 = Wert

        '--------------------------------------------------------------------------------------------------------------------------------------------------

        Warnung = WerkstoffDaten(AufrufVonWelchemModul, Was, Werkstoff, Rpm1, ZulSpannung1, EModul1)
        ' The first lookup uses Rpm1 and feeds the surface and lower buckling limits. Either
        ' warning stops with code 3 before any allowance is computed.
        If Warnung <> 0 Then GA25x = 3 : GoTo lbl_Ende

        ' The second lookup passes half of Rpm1 and feeds the stress and upper buckling limits.
        Warnung = WerkstoffDaten(AufrufVonWelchemModul, Was, Werkstoff, 0.5 * Rpm1, ZulSpannung2, EModul2)
        If Warnung <> 0 Then GA25x = 3 : GoTo lbl_Ende

        '--------------------------------------------------------------------------------------------------------------------------------------------------
        ' Grundlagen:   9. Berechnung der Lasten auf Gewindebuchse
        '--------------------------------------------------------------------------------------------------------------------------------------------------

        ZulMomentSpannung = ZulSpannung2 / 1.5 / Math.Sqrt(1 / (Hebelarm * Querschnitt) ^ 2 + 3 * (1 / Widerstandsmoment) ^ 2) / 1000

        ' The stress limit solves for the moment at which sqrt(σ² + 3τ²) equals ZulSpannung2/1.5,
        ' with σ = M/(Hebelarm·Querschnitt) and τ = M/Widerstandsmoment, then divides by 1000.
        ' This upper buckling case uses the core diameter, the bushing length, the value 4 and the
        ' second material values.
        Warnung = Knickung(TW, AufrufVonWelchemModul, Gewindebezeichnung, "LKO", Kerndurchmesser, 0, Buchsenlaenge, 4, ZulSpannung2, EModul2, Knickkraft)

        ' Knickkraft is one shared output, so each buckling force must be turned into a moment,
        ' through Hebelarm and the 1000 divisor, right after its own Knickung call.
        ZulMomentKnickO = Knickkraft * Hebelarm / 1000

        ' The surface limit is the first allowed stress divided by 1.5, times Hebelarm and bearing
        ' area, scaled by 1000.
        ZulMomentFlaeche = ZulSpannung1 / 1.5 * Hebelarm * Tragflaeche / 1000

        ' This lower buckling case uses the spindle diameter, the bearing distance, the value 2
        ' and the first material values.
        Warnung = Knickung(TW, AufrufVonWelchemModul, Gewindebezeichnung, "LKU", Spindeldurchmesser, 0, Spindellagerabstand, 2, ZulSpannung1, EModul1, Knickkraft)

        ZulMomentKnickU = Knickkraft * Hebelarm / 1000

        MaxWert(0) = ZulMomentSpannung
        MaxWert(1) = ZulMomentKnickO
        MaxWert(2) = ZulMomentFlaeche
        MaxWert(3) = ZulMomentKnickU

        ' The allowed drive moment is taken from the four limits in slots 0 to 3.
        Warnung = Utility.UTILITYMinWert(MaxWert, 3, MinWert, MinIndex)

        ZulMomentAntrieb = MinWert

        MaxWert(0) = ZulMomentSpannung
        MaxWert(1) = ZulMomentFlaeche

        ' The return side weighs only the stress and surface limits; buckling plays no part in
        ' ZulMomentRuecklauf.
        Warnung = Utility.UTILITYMinWert(MaxWert, 1, MinWert, MinIndex)

        ZulMomentRuecklauf = MinWert

        '--------------------------------------------------------------------------------------------------------------------------------------------------
        ' Grundlagen:   10. Berechnung der Sicherheit
        '--------------------------------------------------------------------------------------------------------------------------------------------------

        If ToleranzFestigkeit * LastMomentAntrieb > ZulMomentAntrieb Then

            ' The drive check fails when ToleranzFestigkeit times the load moment exceeds the
            ' allowed moment. A load moment of 10 against an allowed 11 passes only while the
            ' factor stays at or below 1.1. Text is set only for language 1 or 2.
            If Utility_Sprache = 1 Then Text = Dantrieb(5)
            If Utility_Sprache = 2 Then Text = Eantrieb(5)

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Text
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            GA25x = 4

            GoTo lbl_Ende

        End If

        ' The return side is checked only after the drive side passed, and it shows message 6
        ' instead of 5. Both failures return 4 without writing the output.
        If ToleranzFestigkeit * LastMomentRuecklauf > ZulMomentRuecklauf Then

            If Utility_Sprache = 1 Then Text = Dantrieb(6)
            If Utility_Sprache = 2 Then Text = Eantrieb(6)

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = Text
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            GA25x = 4

            GoTo lbl_Ende

        End If

        '--------------------------------------------------------------------------------------------------------------------------------------------------
        ' Ausgabedatei schreiben
        '--------------------------------------------------------------------------------------------------------------------------------------------------

        If kZK = 5 Then GoTo lbl_Ausdruck

        '-------------------------------------------------------------------------------------------------------------------------------------------------
        ' Auswahl Getriebehandrad
        '-------------------------------------------------------------------------------------------------------------------------------------------------

        If kZK = 0 Then

            ' kZK 5 has already jumped past here to writing. The handwheel selection receives the
            ' pair results and fills the Blatt3 arrays and the drive fields; a warning returns 5
            ' without writing.
            Utility_ErrPos = "05:GA25x"

            Warnung = AuswahlHandrad(AufrufVonWelchemModul, Was, Lagerung, Bremsenzahl, Verfahrzeit, Kreiszahnriemenzahl,
                                     Steilgewindespindelzahl, Schutzart, Toleranz, GewindeSteigung, Beschreib, GewindeAußenD,
                                     LastMomentAntrieb, MaxMomentAntrieb1, MaxMomentAntrieb2,
                                     LastMomentRuecklauf, MaxMomentRuecklauf1, MaxMomentRuecklauf2,
                                     Blatt3Text, Blatt3Wert, Blatt3Wahl, Ganzzahl, Antriebszahl,
                                     NuZul, Temperatur, Festigkeit, Antriebsbezeichnung, Antriebsgewicht,
                                     SpindelAntriebart, SpindelNenndrLast, MotorBremsenzahl, Getriebezahl)

            Utility_ErrPos = "06:GA25x"

            If Warnung <> 0 Then GA25x = 5 : GoTo lbl_Ende

            GoTo lbl_Ausdruck

        End If

        '-------------------------------------------------------------------------------------------------------------------------------------------------
        ' Auswahl Getriebestufenmotor
        '-------------------------------------------------------------------------------------------------------------------------------------------------

        If kZK = 1 Or kZK = 2 Then

            ' kZK is passed on together with the travel defaults set earlier, and this selection
            ' also fills the thread and safety fields; a warning returns 7. Any kZK other than 0,
            ' 1, 2 or 5 matches no branch and falls through to writing, with the selection fields
            ' still at their initial blanks and zeros.
            Utility_ErrPos = "07:GA25x"

            Warnung = AuswahlEAntrieb(AufrufVonWelchemModul, Was, Bauform, Lagerung, kZK, Wegueberhoehung, Hubwegverkuerzung,
                                      Getriebelage, Kreiszahnriemenzahl, Steilgewindespindelzahl, Wellendichtringzahl, Schutzart,
                                      Toleranz, Beschreib, GewindeAußenD, LastMomentAntrieb, LastMomentRuecklauf,
                                      GetriebeÜbersetzung, Gewindegroesse,
                                      Blatt3Text, Blatt3Wert, Blatt3Wahl, Ganzzahl, Antriebszahl, Gewindebezeichnung,
                                      MuNenn, MuMax, MuZul, MoMuZul, FestSicherheit, UmSicherheit,
                                      Antriebsbezeichnung, Antriebsgewicht, SpindelAntriebart, SpindelNenndrLast,
                                      MotorBremsenzahl, Getriebezahl)

            Utility_ErrPos = "08:GA25x"

            If Warnung <> 0 Then GA25x = 7 : GoTo lbl_Ende

            GoTo lbl_Ausdruck

        End If

        '--------------------------------------------------------------------------------------------------------------------------------------------------
        ' Ausdruck der Antriebsdatei
        '--------------------------------------------------------------------------------------------------------------------------------------------------

lbl_Ausdruck:

        Try

            Utility_ErrPos = "98:GA25x"

            ' The output file is overwritten in a fixed layout: the version, ten texts, ten
            ' values, ten choices, the scalar results, then a closing line of three dashes. Any
            ' reader depends on this order.
            FileNr = FreeFile()
            FileOpen(FileNr, ADatenbank, OpenMode.Output, OpenAccess.Write)

            PrintLine(FileNr, Version)

            PrintLine(FileNr, Blatt3Text(0))
            PrintLine(FileNr, Blatt3Text(1))
            PrintLine(FileNr, Blatt3Text(2))
            PrintLine(FileNr, Blatt3Text(3))
            PrintLine(FileNr, Blatt3Text(4))
            PrintLine(FileNr, Blatt3Text(5))
            PrintLine(FileNr, Blatt3Text(6))
            PrintLine(FileNr, Blatt3Text(7))
            PrintLine(FileNr, Blatt3Text(8))
            PrintLine(FileNr, Blatt3Text(9))

            PrintLine(FileNr, Blatt3Wert(0))
            PrintLine(FileNr, Blatt3Wert(1))
            PrintLine(FileNr, Blatt3Wert(2))
            PrintLine(FileNr, Blatt3Wert(3))
            PrintLine(FileNr, Blatt3Wert(4))
            PrintLine(FileNr, Blatt3Wert(5))
            PrintLine(FileNr, Blatt3Wert(6))
            PrintLine(FileNr, Blatt3Wert(7))
            PrintLine(FileNr, Blatt3Wert(8))
            PrintLine(FileNr, Blatt3Wert(9))

            PrintLine(FileNr, CStr(Blatt3Wahl(0)))
            PrintLine(FileNr, CStr(Blatt3Wahl(1)))
            PrintLine(FileNr, CStr(Blatt3Wahl(2)))
            PrintLine(FileNr, CStr(Blatt3Wahl(3)))
            PrintLine(FileNr, CStr(Blatt3Wahl(4)))
            PrintLine(FileNr, CStr(Blatt3Wahl(5)))
            PrintLine(FileNr, CStr(Blatt3Wahl(6)))
            PrintLine(FileNr, CStr(Blatt3Wahl(7)))
            PrintLine(FileNr, CStr(Blatt3Wahl(8)))
            PrintLine(FileNr, CStr(Blatt3Wahl(9)))

            PrintLine(FileNr, CStr(Ganzzahl))
            PrintLine(FileNr, CStr(Antriebszahl))
            PrintLine(FileNr, CStr(NuZul))
            PrintLine(FileNr, CStr(Temperatur))
            PrintLine(FileNr, CStr(Festigkeit))

            ' Trim turns the space-filled placeholders into empty lines when no helper set them.
            PrintLine(FileNr, Trim(Gewindebezeichnung))
            PrintLine(FileNr, CStr(MuNenn))
            PrintLine(FileNr, CStr(MuMax))
            PrintLine(FileNr, CStr(MuZul))
            PrintLine(FileNr, CStr(MoMuZul))
            PrintLine(FileNr, CStr(FestSicherheit))
            PrintLine(FileNr, CStr(UmSicherheit))
            PrintLine(FileNr, Trim(Antriebsbezeichnung))
            PrintLine(FileNr, CStr(Antriebsgewicht))

            PrintLine(FileNr, Trim(SpindelMaterial))
            PrintLine(FileNr, CStr(Gewindedurchmesser))
            PrintLine(FileNr, CStr(GetriebeÜbersetzung))
            PrintLine(FileNr, CStr(FlSpielM))
            PrintLine(FileNr, CStr(Reibwert))
            ' These results come from this method's own calculation, so they are present whatever
            ' kZK chose.
            PrintLine(FileNr, CStr(MaxLastAntrieb))
            PrintLine(FileNr, CStr(MaxLastRuecklauf))
            PrintLine(FileNr, CStr(LastMomentAntrieb))
            PrintLine(FileNr, CStr(LastMomentRuecklauf))
            PrintLine(FileNr, CStr(ZulMomentAntrieb))
            PrintLine(FileNr, CStr(ZulMomentRuecklauf))

            PrintLine(FileNr, Trim(SpindelAntriebart))
            PrintLine(FileNr, Trim(SpindelNenndrLast))
            PrintLine(FileNr, CStr(MotorBremsenzahl))
            PrintLine(FileNr, CStr(Getriebezahl))

            PrintLine(FileNr, "---")

            FileClose(FileNr)

        Catch ex As Exception

            ' A write failure returns 1, the same as a read failure; the file may already hold
            ' some lines.
            GA25x = 1

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung &= ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            FileClose(FileNr)

            Exit Function

        End Try

' This label is reached after a successful write and after each warning exit, but not after a
' caught exception.
lbl_Ende:

        Utility_ErrPos = "99:GA25x"

        MaxWert = Nothing

    End Function

#End Region    'Gewindespindelantriebe

#End Region    '   Antriebe

End Module
