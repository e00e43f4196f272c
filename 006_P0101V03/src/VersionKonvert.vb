' Brings component buffer files written in older binary layouts up to the structure the program
' works with. BauteilbufferKonvert reads a two-digit version from the data file's extension and
' compares it with the version held in P0101V03.Utility_DatenDateiEndung. A version 1 file is
' first rewritten as a GlobalBufferV2.gurkeV2 record into a temporary file per process, which is
' then loaded and deleted. A version 2 file is loaded directly, which means reading a gurkeV2
' record whole and copying it field by field into the shared P0101V03.bau. Each stage writes its
' position into P0101V03.Utility_ErrPos so that error dialogs show where a failure happened, and
' every failure ends in a message box and a False result.
Imports System.IO

Module VersionKonvert

    ''' <summary>
    ''' Entry point; returns True when the file needed no conversion or every conversion step it
    ''' took succeeded. The converted data is not returned but lands in P0101V03.bau. A file newer
    ''' than the program is refused with an information message and False. A version that parses as
    ''' neither 1 nor 2 takes no branch, and the function returns True with bau untouched. This
    ''' includes 0, which comes from a non-numeric or too short extension.
    ''' </summary>
    Public Function BauteilbufferKonvert(ByVal woher As String, ByVal Datei As String) As Boolean

        Dim KonvertOK As Boolean
        Dim DatenDatei As String = ""
        Dim DatenDateiEndung As String = ""
        Dim DatenDateiVersion As Integer
        Dim ProgDateiVersion As Integer
        ' VersionOK starts True so that a file needing no conversion, or one refused as too new,
        ' is judged by KonvertOK alone in the final result.
        Dim VersionOK As Boolean = True

        '### Prozedur ###
        P0101V03.Utility_ErrPos = "01:BauteilbufferKonvert"

        ' The wait cursor is reset to Default after lblVERSIONEND, which every path through this
        ' function reaches.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        KonvertOK = True

        '################################################################################
        '###  Parameter absichern                                                     ###
        '################################################################################
        'woher = Datei aus dem EASY-Baueteil oder aus der BAUTEILBUFFER-Datei
        woher = Trim(UCase(woher))
        ' Datei is trimmed and passed through P0101V03.UTILITYPfadUCase before its extension is
        ' taken, so the version digits are read from the normalized path.
        DatenDatei = Trim(P0101V03.UTILITYPfadUCase(Datei))
        ' Path.GetExtension keeps the leading dot, so characters 8 and 9 of the extension are
        ' characters 7 and 8 of the text after the dot.
        DatenDateiEndung = Path.GetExtension(DatenDatei)
        ' Example: for an extension ".ABCDEF02", Mid returns "02" and Val gives 2. Letters in
        ' those positions, or an extension shorter than eight characters, give 0.
        DatenDateiVersion = Val(Mid(DatenDateiEndung, 8, 2))

        '################################################################################
        '###  Erste Prüfung:  Versionsdifferenz                                       ###
        '################################################################################
        '--- Aktuelle Version der eingelesenen Datei
        P0101V03.Utility_ErrPos = "02:BauteilbufferKonvert"
        ' The program-side version is read from position 7, one less than for the file. When the
        ' setting is stored without a leading dot, this lines both reads up on the same two
        ' characters; "ABCDEF03" gives 3.
        ProgDateiVersion = Val(Mid(P0101V03.Utility_DatenDateiEndung, 7, 2))

        ' Only newer files are refused. With a program version of 3, a file of version 2 goes on
        ' to conversion, while a file of version 4 stops here.
        If DatenDateiVersion > ProgDateiVersion Then
            KonvertOK = False
            P0101V03.Utility_Titel = P0101V03.UDIALOG(0, 1)
            P0101V03.Utility_Meldung = P0101V03.MDIALOG(1, 74)
            P0101V03.Utility_Antwort = MsgBox(P0101V03.Utility_Meldung, MsgBoxStyle.Information, P0101V03.Utility_Titel)
            ' Skips all conversion. VersionOK is still True here, so the False result comes only
            ' through KonvertOK.
            GoTo lblVERSIONEND
        End If


        '################################################################################
        '###  Prüfen der Version der eingelesenen Datei                               ###
        '################################################################################
        P0101V03.Utility_ErrPos = "03:BauteilbufferKonvert"
        ' Version 1 takes two steps because only a V1-to-V2 converter exists. The V2 step is
        ' shared with files that are version 2 already.
        If DatenDateiVersion = 1 Then
            P0101V03.Utility_ErrPos = "04.00:BauteilbufferKonvert"
            ' DatenDatei is passed ByRef. After a successful run it holds the path of the
            ' temporary V2 file, no longer the path of the original file.
            VersionOK = P0101V03.BauteilbufferKonvert_V1_auf_V2("", DatenDatei)
            If VersionOK = True Then
                P0101V03.Utility_ErrPos = "04.01:BauteilbufferKonvert"
                ' Reads that temporary file into P0101V03.bau. Its result replaces VersionOK, but
                ' it does not decide whether the deletion below runs.
                VersionOK = P0101V03.BauteilbufferKonvert_V2_auf_Aktuell("", DatenDatei)
                Try
                    P0101V03.Utility_ErrPos = "04.02:BauteilbufferKonvert"
                    ' Deletes the temporary file from the V1 step, because DatenDatei now points
                    ' to it; the original version 1 file stays on disk. Errors from Kill are
                    ' swallowed, so a temp file that cannot be removed does not change the result.
                    Kill(DatenDatei)
                Catch ex As Exception

                End Try
            End If
        ElseIf DatenDateiVersion = 2 Then
            P0101V03.Utility_ErrPos = "05.00:BauteilbufferKonvert"
            ' A file already at version 2 involves no temporary file, so nothing is deleted
            ' afterwards.
            VersionOK = P0101V03.BauteilbufferKonvert_V2_auf_Aktuell("", DatenDatei)
        End If

lblVERSIONEND:

        '################################################################################
        '###  Abbruch der gesamten Konvertierung                                      ###
        '################################################################################
        P0101V03.Utility_ErrPos = "99:BauteilbufferKonvert"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Examples: a version 1 file with both steps succeeding gives True And True, which is
        ' True. A file that is too new gives False And True, which is False.
        BauteilbufferKonvert = KonvertOK And VersionOK

    End Function

    ''' <summary>
    ''' Reads a whole GlobalBufferV1.gurkeV1 record from DatenDatei, maps it onto a freshly
    ''' initialized GlobalBufferV2.gurkeV2 and writes that record to a temporary .DAT file. On
    ''' success DatenDatei is left pointing at that file. Returns False after a critical message if
    ''' reading, mapping or writing throws.
    ''' </summary>
    Private Function BauteilbufferKonvert_V1_auf_V2(ByVal woher As String,
                                                  ByRef DatenDatei As String) As Boolean

        Dim KonvertOK As Boolean
        Dim FileNumber As Integer
        Dim n As Integer

        ' altBau receives the file contents; neuBau is the record that is written back out in the
        ' V2 layout.
        Dim altBau As New GlobalBufferV1.gurkeV1
        Dim neuBau As New GlobalBufferV2.gurkeV2

        ' Runs before any field is assigned, so V2 members that have no V1 counterpart keep the
        ' values Initialize gives them.
        neuBau.Initialize()

        '################################################################################
        '###  neue Namen definieren und prüfen                                        ###
        '################################################################################

        '### Prozedur ###
        P0101V03.Utility_ErrPos = "01:BauteilbufferKonvert_V1_auf_V2"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        KonvertOK = True

        '################################################################################
        '###  Parameter absichern                                                     ###
        '################################################################################
        'woher = Datei aus dem EASY-Baueteil oder aus der BAUTEILBUFFER-Datei
        woher = Trim(UCase(woher))
        ' DatenDatei is normalized in place; because it is ByRef, the caller's variable changes
        ' too.
        DatenDatei = Trim(P0101V03.UTILITYPfadUCase(DatenDatei))

        '################################################################################
        '###  Datei lesen                                                             ###
        '################################################################################
        P0101V03.Utility_ErrPos = "02:BauteilbufferKonvert_V1_auf_V2"
        Try
            ' FreeFile hands out an unused file number. In binary mode with position -1, FileGet
            ' reads the structure from the current position, which right after opening is the
            ' start of the file.
            FileNumber = FreeFile()
            FileOpen(FileNumber, DatenDatei, OpenMode.Binary,
                     OpenAccess.Default, OpenShare.Default, -1)
            FileGet(FileNumber, altBau, -1)
            FileClose(FileNumber)
        Catch ex As Exception
            KonvertOK = False
            ' FileNumber stays 0 if FreeFile never ran, so only a number that was actually handed
            ' out gets closed.
            If FileNumber > 0 Then FileClose(FileNumber)
            ' The title carries the stage from Utility_ErrPos in brackets, for example
            ' "[02:BauteilbufferKonvert_V1_auf_V2]" for a read failure. The message adds the file
            ' name, the VB error number with its text, and the exception message.
            P0101V03.Utility_Titel = P0101V03.UDIALOG(0, 0) & " [" & P0101V03.Utility_ErrPos & "]"
            P0101V03.Utility_Meldung = P0101V03.UDIALOG(0, 14) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & "Datei : " & DatenDatei & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & LTrim(Str(Err.Number)) &
                                       " : " & ErrorToString(Err.Number) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & ex.Message
            P0101V03.Utility_Antwort = MsgBox(P0101V03.Utility_Meldung, MsgBoxStyle.Critical,
                                              P0101V03.Utility_Titel)
            ' Skips mapping and writing; DatenDatei still holds the normalized original path.
            GoTo lblBAUTEILBUFFERKONVERT_V1_AUF_V2_Ende
        End Try

        '################################################################################
        '###  Daten umsetzen                                                          ###
        '################################################################################

        P0101V03.Utility_ErrPos = "03:BauteilbufferKonvert_V1_auf_V2"

        ' Mapping step. Any exception, such as an index past an array bound, abandons the
        ' conversion before anything is written.
        Try

            '-------------------------------------------------------------------------------
            'neue Struktur gegenüber alter Struktur
            neuBau.ModulBezeichnung = altBau.ModulBezeichnung
            neuBau.ModulBezeichnungUnicode = altBau.ModulBezeichnungUnicode
            neuBau.ModulBezeichnungAlle = altBau.ModulBezeichnungAlle
            neuBau.ModulBezeichnungAlleUnicode = altBau.ModulBezeichnungAlleUnicode

            ' Loops run to the V1 upper bound, so the matching V2 arrays must be at least as long;
            ' otherwise the index error ends up in the catch below.
            For n = 0 To UBound(altBau.SingleDummy)
                neuBau.SingleDummy(n) = altBau.SingleDummy(n)
            Next n
            For n = 0 To UBound(altBau.IntegerDummy)
                neuBau.IntegerDummy(n) = altBau.IntegerDummy(n)
            Next n
            For n = 0 To UBound(altBau.StringDummy)
                neuBau.StringDummy(n) = altBau.StringDummy(n)
            Next n

            '-------------------------------------------------------------------------------
            neuBau.wstnr1_MitVgwst = altBau.wstnr1_MitVgwst
            ' The wstnr1, spez1 and dicbez1 groups are copied one to one by name, with no change
            ' of index or shape.
            neuBau.wstnr1_Vgwst = altBau.wstnr1_Vgwst
            neuBau.wstnr1_Wstnr = altBau.wstnr1_Wstnr
            neuBau.wstnr1_WstnrDatei = altBau.wstnr1_WstnrDatei
            neuBau.wstnr1_WstnrTyp = altBau.wstnr1_WstnrTyp
            neuBau.wstnr1_weart = altBau.wstnr1_weart

            neuBau.spez1_MitSpezbz = altBau.spez1_MitSpezbz
            neuBau.spez1_Spezbz = altBau.spez1_Spezbz
            neuBau.spez1_SpezbzTyp = altBau.spez1_SpezbzTyp
            neuBau.spez1_SpezbzBArt = altBau.spez1_SpezbzBArt

            neuBau.dicbez1_dicbez = altBau.dicbez1_dicbez
            neuBau.dicbez1_da = altBau.dicbez1_da
            neuBau.dicbez1_di = altBau.dicbez1_di
            neuBau.dicbez1_dicart = altBau.dicbez1_dicart

            ' A fixed 52 entries, indices 0 to 51, are copied, so both structures must hold at
            ' least that many.
            For n = 0 To 51
                neuBau.AusgabeUnit(n) = altBau.AusgabeUnit(n)
            Next n


            neuBau.form1_Anlage = altBau.form1_Anlage
            neuBau.form1_TurbinenNummer = altBau.form1_TurbinenNummer
            neuBau.form1_AngebotNummer = altBau.form1_AngebotNummer
            neuBau.form1_AngebotPosition = altBau.form1_AngebotPosition
            neuBau.form1_KommissionNummer = altBau.form1_KommissionNummer
            neuBau.form1_KommissionPosition = altBau.form1_KommissionPosition
            neuBau.form1_BestellNummer = altBau.form1_BestellNummer
            neuBau.form1_Anschlusswerkstoff = altBau.form1_Anschlusswerkstoff
            neuBau.form1_GehaeuseWerkstoff = altBau.form1_GehaeuseWerkstoff
            neuBau.form1_Schweissende = altBau.form1_Schweissende
            neuBau.form1_Fugenform = altBau.form1_Fugenform
            neuBau.form1_Flansch = altBau.form1_Flansch
            neuBau.form1_Entwaesserung = altBau.form1_Entwaesserung
            neuBau.form1_EntwaesserungWerkstoff = altBau.form1_EntwaesserungWerkstoff

            '--- Bei der ersten Version war Unicode noch nicht aktiv
            neuBau.form1_AnlageUnicode = altBau.form1_AnlageUnicode
            neuBau.form1_TurbinenNummerUnicode = altBau.form1_TurbinenNummerUnicode
            neuBau.form1_AngebotNummerUnicode = altBau.form1_AngebotNummerUnicode
            neuBau.form1_AngebotPositionUnicode = altBau.form1_AngebotPositionUnicode
            neuBau.form1_KommissionNummerUnicode = altBau.form1_KommissionNummerUnicode
            neuBau.form1_KommissionPositionUnicode = altBau.form1_KommissionPositionUnicode
            neuBau.form1_BestellNummerUnicode = altBau.form1_BestellNummerUnicode
            neuBau.form1_AnschlusswerkstoffUnicode = altBau.form1_AnschlusswerkstoffUnicode
            neuBau.form1_GehaeuseWerkstoffUnicode = altBau.form1_GehaeuseWerkstoffUnicode
            neuBau.form1_SchweissendeUnicode = altBau.form1_SchweissendeUnicode
            neuBau.form1_FugenformUnicode = altBau.form1_FugenformUnicode
            neuBau.form1_FlanschUnicode = altBau.form1_FlanschUnicode
            neuBau.form1_EntwaesserungUnicode = altBau.form1_EntwaesserungUnicode
            neuBau.form1_EntwaesserungWerkstoffUnicode = altBau.form1_EntwaesserungWerkstoffUnicode

            neuBau.form1_GewaehlteSerie = altBau.form1_GewaehlteSerie
            neuBau.form1_GewaehlterTyp803neu = altBau.form1_GewaehlterTyp803neu
            neuBau.form1_GewaehlterTyp803alt = altBau.form1_GewaehlterTyp803alt
            neuBau.form1_GewaehlterTyp801 = altBau.form1_GewaehlterTyp801
            neuBau.form1_GewaehlterTyp802 = altBau.form1_GewaehlterTyp802

            neuBau.form1_GewaehlterAntrieb803neu = altBau.form1_GewaehlterAntrieb803neu
            neuBau.form1_GewaehlterAntrieb803alt = altBau.form1_GewaehlterAntrieb803alt
            neuBau.form1_GewaehlterAntrieb801 = altBau.form1_GewaehlterAntrieb801
            neuBau.form1_GewaehlterAntrieb802 = altBau.form1_GewaehlterAntrieb802

            neuBau.form1_WSTNRGehaeuse = altBau.form1_WSTNRGehaeuse
            neuBau.form1_WSTNRAnschluss = altBau.form1_WSTNRAnschluss
            neuBau.form1_WSTNREntwaesserung = altBau.form1_WSTNREntwaesserung

            neuBau.form1_GewaehlterAnschluss803neu = altBau.form1_GewaehlterAnschluss803neu
            neuBau.form1_GewaehlterAnschluss803alt = altBau.form1_GewaehlterAnschluss803alt
            neuBau.form1_GewaehlterAnschluss801 = altBau.form1_GewaehlterAnschluss801
            neuBau.form1_GewaehlterAnschluss802 = altBau.form1_GewaehlterAnschluss802

            neuBau.form1_GewaehltMitAntrieb803neu = altBau.form1_GewaehltMitAntrieb803neu
            neuBau.form1_GewaehltMitAntrieb803alt = altBau.form1_GewaehltMitAntrieb803alt
            neuBau.form1_GewaehltMitAntrieb801 = altBau.form1_GewaehltMitAntrieb801
            neuBau.form1_GewaehltMitAntrieb802 = altBau.form1_GewaehltMitAntrieb802

            neuBau.form1_GewaehltMitMessumformer803neu = altBau.form1_GewaehltMitMessumformer803neu
            neuBau.form1_GewaehltMitMessumformer803alt = altBau.form1_GewaehltMitMessumformer803alt
            neuBau.form1_GewaehltMitMessumformer801 = altBau.form1_GewaehltMitMessumformer801
            neuBau.form1_GewaehltMitMessumformer802 = altBau.form1_GewaehltMitMessumformer802

            neuBau.form1_GewaehlterKlappentyp803neu = altBau.form1_GewaehlterKlappentyp803neu
            neuBau.form1_GewaehlterKlappentyp803alt = altBau.form1_GewaehlterKlappentyp803alt
            neuBau.form1_GewaehlterKlappentyp801 = altBau.form1_GewaehlterKlappentyp801
            neuBau.form1_GewaehlterKlappentyp802 = altBau.form1_GewaehlterKlappentyp802

            neuBau.form1_dnpos = altBau.form1_dnpos
            neuBau.form1_dn = altBau.form1_dn
            neuBau.form1_d0 = altBau.form1_d0

            'U1.0: Der Index 1 steht für Lastfall A
            neuBau.form1_Lastfall_pb(1) = altBau.form1_werte1(0)
            ' V1 werte1(0), (1) and (2) leave the input array and move into the pb, tb and qm
            ' arrays at index 1. For that reason no V1 value is copied into V2 werte1(0) to (3).
            neuBau.form1_Lastfall_tb(1) = altBau.form1_werte1(1)
            neuBau.form1_Lastfall_qm(1) = altBau.form1_werte1(2)

            ' Die Initialisierung mit -1 kann erst nachträglich erfolgen, da
            ' das große Array insgesamt mit 0 initialisiert wird
            neuBau.form1_Lastfall(1) = -1
            ' Only case 1 is marked with -1, the Visual Basic value of True. Cases 2 to 6 are set
            ' to 0 explicitly, since V1 data fills index 1 only.
            neuBau.form1_Lastfall(2) = 0
            neuBau.form1_Lastfall(3) = 0
            neuBau.form1_Lastfall(4) = 0
            neuBau.form1_Lastfall(5) = 0
            neuBau.form1_Lastfall(6) = 0


            ' Units shift up by one index: V1 unit(0) becomes V2 unit(1), through V1 unit(14)
            ' becoming V2 unit(15). V2 unit(0) keeps the value from Initialize.
            neuBau.form1_unit(1) = altBau.form1_unit(0)
            neuBau.form1_unit(2) = altBau.form1_unit(1)
            neuBau.form1_unit(3) = altBau.form1_unit(2)
            neuBau.form1_unit(4) = altBau.form1_unit(3)
            neuBau.form1_unit(5) = altBau.form1_unit(4)
            neuBau.form1_unit(6) = altBau.form1_unit(5)
            neuBau.form1_unit(7) = altBau.form1_unit(6)
            neuBau.form1_unit(8) = altBau.form1_unit(7)
            neuBau.form1_unit(9) = altBau.form1_unit(8)
            neuBau.form1_unit(10) = altBau.form1_unit(9)
            neuBau.form1_unit(11) = altBau.form1_unit(10)
            neuBau.form1_unit(12) = altBau.form1_unit(11)
            neuBau.form1_unit(13) = altBau.form1_unit(12)
            neuBau.form1_unit(14) = altBau.form1_unit(13)
            neuBau.form1_unit(15) = altBau.form1_unit(14)

            ' The remaining inputs shift the same way: V1 werte1(3) to (14) go to V2 werte1(4) to
            ' (15), leaving V2 werte1(0) to (3) as Initialize left them.
            neuBau.form1_werte1(4) = altBau.form1_werte1(3)
            neuBau.form1_werte1(5) = altBau.form1_werte1(4)
            neuBau.form1_werte1(6) = altBau.form1_werte1(5)
            neuBau.form1_werte1(7) = altBau.form1_werte1(6)
            neuBau.form1_werte1(8) = altBau.form1_werte1(7)
            neuBau.form1_werte1(9) = altBau.form1_werte1(8)
            neuBau.form1_werte1(10) = altBau.form1_werte1(9)
            neuBau.form1_werte1(11) = altBau.form1_werte1(10)
            neuBau.form1_werte1(12) = altBau.form1_werte1(11)
            neuBau.form1_werte1(13) = altBau.form1_werte1(12)
            neuBau.form1_werte1(14) = altBau.form1_werte1(13)
            neuBau.form1_werte1(15) = altBau.form1_werte1(14)
            ' 15==> Lastfall P (Montagekraft)

            neuBau.form1_803neu_KMasseFlag = altBau.form1_803neu_KMasseFlag
            neuBau.form1_801_KMasseFlag = altBau.form1_801_KMasseFlag
            neuBau.form1_802_KMasseFlag = altBau.form1_802_KMasseFlag

            ' werte3 to werte6 keep their indices; the fixed bounds of 21 and 20 must stay within
            ' both declarations.
            For n = 0 To 21
                ' 22 Abmasse + Halsmaße bei 803neu
                neuBau.form1_werte3(n) = altBau.form1_werte3(n)
            Next n
            For n = 0 To 21
                ' 22 Abmasse bei 803alt, 801, 802
                neuBau.form1_werte4(n) = altBau.form1_werte4(n)
            Next n
            For n = 0 To 21
                ' 22 Toleranzen bei 803neu, 803alt, 801, 802
                neuBau.form1_werte5(n) = altBau.form1_werte5(n)
            Next n

            For n = 0 To 20
                ' 21 Halsmaße bei 803alt, 801, 802
                neuBau.form1_werte6(n) = altBau.form1_werte6(n)
            Next n

            ' V1 holds a single set of medium values as scalars, while V2 keeps them per load
            ' case. Each value therefore lands at index 1, next to the pb, tb and qm values set
            ' above.
            neuBau.form1_dichte(1) = altBau.form1_dichte
            neuBau.form1_alpha(1) = altBau.form1_alpha
            neuBau.form1_v_dn(1) = altBau.form1_v_dn
            neuBau.form1_v_d0(1) = altBau.form1_v_d0
            neuBau.form1_pv(1) = altBau.form1_pv
            neuBau.form1_zeta_dn(1) = altBau.form1_zeta_dn
            neuBau.form1_zeta_d0(1) = altBau.form1_zeta_d0
            neuBau.form1_medium_art(1) = altBau.form1_medium_art

            neuBau.form1_typbez803neu = altBau.form1_typbez803neu
            neuBau.form1_typbez803alt = altBau.form1_typbez803alt
            neuBau.form1_typbez801 = altBau.form1_typbez801
            neuBau.form1_typbez802 = altBau.form1_typbez802

        Catch ex As Exception
            KonvertOK = False
            P0101V03.Utility_Titel = P0101V03.UDIALOG(0, 0) & " [" & P0101V03.Utility_ErrPos & "]"
            P0101V03.Utility_Meldung = P0101V03.UDIALOG(0, 14) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & "Datei : " & DatenDatei & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & LTrim(Str(Err.Number)) &
                                       " : " & ErrorToString(Err.Number) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & ex.Message
            P0101V03.Utility_Antwort = MsgBox(P0101V03.Utility_Meldung, MsgBoxStyle.Critical,
                                              P0101V03.Utility_Titel)
            ' Jumps past the write step, so no temporary file is produced from partly mapped data.
            GoTo lblBAUTEILBUFFERKONVERT_V1_AUF_V2_Ende
        End Try

        '################################################################################
        '###  Datei erstellen als Kopie                                               ###
        '################################################################################
        P0101V03.Utility_ErrPos = "04:BauteilbufferKonvert_V1_auf_V2"
        Try
            Dim Xn As Integer
            Dim Xp As System.Diagnostics.Process
            Dim XProcessId As String
            Dim Xfilename As String

            ' Finds the first dot in Utility_ProgName; the text before it names the temp file. A
            ' name without a dot gives 0, which makes Mid's length -1. Mid then throws, and the
            ' catch reports it and returns False.
            Xn = InStr(P0101V03.Utility_ProgName, ".", CompareMethod.Binary)
            Xp = System.Diagnostics.Process.GetCurrentProcess()
            XProcessId = Xp.Id.ToString

            ' Example: Utility_ProgName "TOOL.EXE" and process id 4711 give TempDir &
            ' "BauteilBuffer_TOOL_4711.DAT". The process id keeps running instances from writing
            ' to the same file.
            Xfilename = P0101V03.Utility_Lokal_Babsy32TempDir & "BauteilBuffer_" &
                         Mid(P0101V03.Utility_ProgName, 1, Xn - 1) & "_" & XProcessId & ".DAT"

            ' DatenDatei is reassigned before writing, so the caller sees the temp path even if
            ' the write then fails. BauteilbufferKonvert only goes on with it when the result is
            ' True.
            DatenDatei = Xfilename

            FileNumber = FreeFile()
            FileOpen(FileNumber, DatenDatei, OpenMode.Binary,
                     OpenAccess.Default, OpenShare.Default, -1)
            ' Writes the whole V2 record from the start of the file.
            ' BauteilbufferKonvert_V2_auf_Aktuell reads it back with FileGet into the same type.
            FilePut(FileNumber, neuBau, -1)
            FileClose(FileNumber)
        Catch ex As Exception
            KonvertOK = False
            If FileNumber > 0 Then FileClose(FileNumber)
            P0101V03.Utility_Titel = P0101V03.UDIALOG(0, 0) & " [" & P0101V03.Utility_ErrPos & "]"
            ' Write failures use dialog text UDIALOG(0, 9) instead of the UDIALOG(0, 14) used for
            ' read and mapping failures.
            P0101V03.Utility_Meldung = P0101V03.UDIALOG(0, 9) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & "Datei : " & DatenDatei & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & LTrim(Str(Err.Number)) &
                                       " : " & ErrorToString(Err.Number) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & ex.Message
            P0101V03.Utility_Antwort = MsgBox(P0101V03.Utility_Meldung, MsgBoxStyle.Critical,
                                              P0101V03.Utility_Titel)
        End Try
' Every path lands here: success, a read failure, a mapping failure or a write failure.
lblBAUTEILBUFFERKONVERT_V1_AUF_V2_Ende:

        '################################################################################
        '###  Löschen                                                                 ###
        '################################################################################
        P0101V03.Utility_ErrPos = "99:BauteilbufferKonvert_V1_auf_V2"

        Try
            ' Releases the V1 record; the surrounding Try has no influence on the result.
            altBau = Nothing
        Catch ex As Exception

        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' True only when reading, mapping and writing all completed without an exception.
        BauteilbufferKonvert_V1_auf_V2 = KonvertOK

    End Function

    ''' <summary>
    ''' Reads a GlobalBufferV2.gurkeV2 record from DatenDatei and copies it field by field into the
    ''' shared P0101V03.bau, which is how loaded data reaches the rest of the program. Returns False
    ''' after a critical message if reading or copying throws. DatenDatei is normalized in place for
    ''' the caller.
    ''' </summary>
    Private Function BauteilbufferKonvert_V2_auf_Aktuell(ByVal woher As String,
                                                  ByRef DatenDatei As String) As Boolean
        Dim KonvertOK As Boolean
        Dim FileNumber As Integer
        Dim n As Integer
        Dim ProzedurEbene As String = ""

        Dim v0, v1, v2, v3 As Integer
        Dim neuBau As New GlobalBufferV2.gurkeV2

        '################################################################################
        '###  neue Namen definieren und prüfen                                        ###
        '################################################################################

        '### Prozedur ###
        P0101V03.Utility_ErrPos = "01:BauteilbufferKonvert_V2_auf_Aktuell"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        KonvertOK = True

        '################################################################################
        '###  Parameter absichern                                                     ###
        '################################################################################
        'woher = Datei aus dem EASY-Baueteil oder aus der BAUTEILBUFFER-Datei
        woher = Trim(UCase(woher))
        ' Same normalization as in the V1 step. For a temp file that step produced, this runs on
        ' the path it built.
        DatenDatei = Trim(P0101V03.UTILITYPfadUCase(DatenDatei))

        '################################################################################
        '###  Datei lesen                                                             ###
        '################################################################################
        P0101V03.Utility_ErrPos = "02:BauteilbufferKonvert_V2_auf_Aktuell"
        Try
            FileNumber = FreeFile()
            FileOpen(FileNumber, DatenDatei, OpenMode.Binary,
                     OpenAccess.Default, OpenShare.Default, -1)
            ' Reads the whole record in one call, so the file must already be in the V2 layout. It
            ' is either a file that was version 2 already or the temp file from
            ' BauteilbufferKonvert_V1_auf_V2.
            FileGet(FileNumber, neuBau, -1)
            FileClose(FileNumber)
        Catch ex As Exception
            KonvertOK = False
            If FileNumber > 0 Then FileClose(FileNumber)
            P0101V03.Utility_Titel = P0101V03.UDIALOG(0, 0) & " [" & P0101V03.Utility_ErrPos & "]"
            P0101V03.Utility_Meldung = P0101V03.UDIALOG(0, 14) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & "Datei : " & DatenDatei & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & LTrim(Str(Err.Number)) &
                                       " : " & ErrorToString(Err.Number) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & ex.Message
            P0101V03.Utility_Antwort = MsgBox(P0101V03.Utility_Meldung, MsgBoxStyle.Critical,
                                              P0101V03.Utility_Titel)
            ' A read failure leaves P0101V03.bau completely unchanged.
            GoTo lblBAUTEILBUFFERKONVERT_V2_AUF_Aktuell_Ende
        End Try

        '################################################################################
        '###  Daten umsetzen                                                          ###
        '################################################################################

        P0101V03.Utility_ErrPos = "03:BauteilbufferKonvert_V2_auf_Aktuell"

        ' Copy step. If it throws partway, the fields already copied stay in P0101V03.bau and the
        ' rest keep their earlier values.
        Try

            '-------------------------------------------------------------------------------
            'übereinstimmende Struktur gegenüber alter Struktur
            P0101V03.bau.ModulBezeichnung = neuBau.ModulBezeichnung
            P0101V03.bau.ModulBezeichnungUnicode = neuBau.ModulBezeichnungUnicode
            P0101V03.bau.ModulBezeichnungAlle = neuBau.ModulBezeichnungAlle
            P0101V03.bau.ModulBezeichnungAlleUnicode = neuBau.ModulBezeichnungAlleUnicode

            ' The bounds come from neuBau, so the arrays in bau must be at least as long.
            For n = 0 To UBound(neuBau.SingleDummy)
                P0101V03.bau.SingleDummy(n) = neuBau.SingleDummy(n)
            Next n
            For n = 0 To UBound(neuBau.IntegerDummy)
                P0101V03.bau.IntegerDummy(n) = neuBau.IntegerDummy(n)
            Next n
            For n = 0 To UBound(neuBau.StringDummy)
                P0101V03.bau.StringDummy(n) = neuBau.StringDummy(n)
            Next n

            '-------------------------------------------------------------------------------
            P0101V03.bau.wstnr1_MitVgwst = neuBau.wstnr1_MitVgwst
            P0101V03.bau.wstnr1_Vgwst = neuBau.wstnr1_Vgwst
            P0101V03.bau.wstnr1_Wstnr = neuBau.wstnr1_Wstnr
            P0101V03.bau.wstnr1_WstnrDatei = neuBau.wstnr1_WstnrDatei
            P0101V03.bau.wstnr1_WstnrTyp = neuBau.wstnr1_WstnrTyp
            P0101V03.bau.wstnr1_weart = neuBau.wstnr1_weart

            P0101V03.bau.spez1_MitSpezbz = neuBau.spez1_MitSpezbz
            P0101V03.bau.spez1_Spezbz = neuBau.spez1_Spezbz
            P0101V03.bau.spez1_SpezbzTyp = neuBau.spez1_SpezbzTyp
            P0101V03.bau.spez1_SpezbzBArt = neuBau.spez1_SpezbzBArt

            P0101V03.bau.dicbez1_dicbez = neuBau.dicbez1_dicbez
            P0101V03.bau.dicbez1_da = neuBau.dicbez1_da
            P0101V03.bau.dicbez1_di = neuBau.dicbez1_di
            P0101V03.bau.dicbez1_dicart = neuBau.dicbez1_dicart

            ' The same 52 unit entries as in the V1 step.
            For n = 0 To 51
                P0101V03.bau.AusgabeUnit(n) = neuBau.AusgabeUnit(n)
            Next n


            P0101V03.bau.form1_Anlage = neuBau.form1_Anlage
            P0101V03.bau.form1_TurbinenNummer = neuBau.form1_TurbinenNummer
            P0101V03.bau.form1_AngebotNummer = neuBau.form1_AngebotNummer
            P0101V03.bau.form1_AngebotPosition = neuBau.form1_AngebotPosition
            P0101V03.bau.form1_KommissionNummer = neuBau.form1_KommissionNummer
            P0101V03.bau.form1_KommissionPosition = neuBau.form1_KommissionPosition
            P0101V03.bau.form1_BestellNummer = neuBau.form1_BestellNummer
            P0101V03.bau.form1_Anschlusswerkstoff = neuBau.form1_Anschlusswerkstoff
            P0101V03.bau.form1_GehaeuseWerkstoff = neuBau.form1_GehaeuseWerkstoff
            P0101V03.bau.form1_Schweissende = neuBau.form1_Schweissende
            P0101V03.bau.form1_Fugenform = neuBau.form1_Fugenform
            P0101V03.bau.form1_Flansch = neuBau.form1_Flansch
            P0101V03.bau.form1_Entwaesserung = neuBau.form1_Entwaesserung
            P0101V03.bau.form1_EntwaesserungWerkstoff = neuBau.form1_EntwaesserungWerkstoff

            P0101V03.bau.form1_AnlageUnicode = neuBau.form1_AnlageUnicode
            P0101V03.bau.form1_TurbinenNummerUnicode = neuBau.form1_TurbinenNummerUnicode
            P0101V03.bau.form1_AngebotNummerUnicode = neuBau.form1_AngebotNummerUnicode
            P0101V03.bau.form1_AngebotPositionUnicode = neuBau.form1_AngebotPositionUnicode
            P0101V03.bau.form1_KommissionNummerUnicode = neuBau.form1_KommissionNummerUnicode
            P0101V03.bau.form1_KommissionPositionUnicode = neuBau.form1_KommissionPositionUnicode
            P0101V03.bau.form1_BestellNummerUnicode = neuBau.form1_BestellNummerUnicode
            P0101V03.bau.form1_AnschlusswerkstoffUnicode = neuBau.form1_AnschlusswerkstoffUnicode
            P0101V03.bau.form1_GehaeuseWerkstoffUnicode = neuBau.form1_GehaeuseWerkstoffUnicode
            P0101V03.bau.form1_SchweissendeUnicode = neuBau.form1_SchweissendeUnicode
            P0101V03.bau.form1_FugenformUnicode = neuBau.form1_FugenformUnicode
            P0101V03.bau.form1_FlanschUnicode = neuBau.form1_FlanschUnicode
            P0101V03.bau.form1_EntwaesserungUnicode = neuBau.form1_EntwaesserungUnicode
            P0101V03.bau.form1_EntwaesserungWerkstoffUnicode = neuBau.form1_EntwaesserungWerkstoffUnicode

            P0101V03.bau.form1_GewaehlteSerie = neuBau.form1_GewaehlteSerie
            P0101V03.bau.form1_GewaehlterTyp803neu = neuBau.form1_GewaehlterTyp803neu
            P0101V03.bau.form1_GewaehlterTyp803alt = neuBau.form1_GewaehlterTyp803alt
            P0101V03.bau.form1_GewaehlterTyp801 = neuBau.form1_GewaehlterTyp801
            P0101V03.bau.form1_GewaehlterTyp802 = neuBau.form1_GewaehlterTyp802

            P0101V03.bau.form1_GewaehlterAntrieb803neu = neuBau.form1_GewaehlterAntrieb803neu
            P0101V03.bau.form1_GewaehlterAntrieb803alt = neuBau.form1_GewaehlterAntrieb803alt
            P0101V03.bau.form1_GewaehlterAntrieb801 = neuBau.form1_GewaehlterAntrieb801
            P0101V03.bau.form1_GewaehlterAntrieb802 = neuBau.form1_GewaehlterAntrieb802

            P0101V03.bau.form1_WSTNRGehaeuse = neuBau.form1_WSTNRGehaeuse
            P0101V03.bau.form1_WSTNRAnschluss = neuBau.form1_WSTNRAnschluss
            P0101V03.bau.form1_WSTNREntwaesserung = neuBau.form1_WSTNREntwaesserung
            P0101V03.bau.form1_GewaehlterAnschluss803neu = neuBau.form1_GewaehlterAnschluss803neu
            P0101V03.bau.form1_GewaehlterAnschluss803alt = neuBau.form1_GewaehlterAnschluss803alt
            P0101V03.bau.form1_GewaehlterAnschluss801 = neuBau.form1_GewaehlterAnschluss801
            P0101V03.bau.form1_GewaehlterAnschluss802 = neuBau.form1_GewaehlterAnschluss802

            P0101V03.bau.form1_GewaehltMitAntrieb803neu = neuBau.form1_GewaehltMitAntrieb803neu
            P0101V03.bau.form1_GewaehltMitAntrieb803alt = neuBau.form1_GewaehltMitAntrieb803alt
            P0101V03.bau.form1_GewaehltMitAntrieb801 = neuBau.form1_GewaehltMitAntrieb801
            P0101V03.bau.form1_GewaehltMitAntrieb802 = neuBau.form1_GewaehltMitAntrieb802

            P0101V03.bau.form1_GewaehltMitMessumformer803neu = neuBau.form1_GewaehltMitMessumformer803neu
            P0101V03.bau.form1_GewaehltMitMessumformer803alt = neuBau.form1_GewaehltMitMessumformer803alt
            P0101V03.bau.form1_GewaehltMitMessumformer801 = neuBau.form1_GewaehltMitMessumformer801
            P0101V03.bau.form1_GewaehltMitMessumformer802 = neuBau.form1_GewaehltMitMessumformer802

            P0101V03.bau.form1_GewaehlterKlappentyp803neu = neuBau.form1_GewaehlterKlappentyp803neu
            P0101V03.bau.form1_GewaehlterKlappentyp803alt = neuBau.form1_GewaehlterKlappentyp803alt
            P0101V03.bau.form1_GewaehlterKlappentyp801 = neuBau.form1_GewaehlterKlappentyp801
            P0101V03.bau.form1_GewaehlterKlappentyp802 = neuBau.form1_GewaehlterKlappentyp802

            P0101V03.bau.form1_dnpos = neuBau.form1_dnpos
            P0101V03.bau.form1_dn = neuBau.form1_dn
            P0101V03.bau.form1_d0 = neuBau.form1_d0

            'U1.0: Der Index 1 steht für Lastfall A
            For n = 0 To 26
                ' Indices 0 to 26 are 27 entries. With index 1 as case A, indices 1 to 26 line up
                ' with the letters A to Z of the Unicode name fields below.
                P0101V03.bau.form1_Lastfall(n) = neuBau.form1_Lastfall(n)
                P0101V03.bau.form1_Lastfall_Bez(n) = neuBau.form1_Lastfall_Bez(n)
                P0101V03.bau.form1_Lastfall_pb(n) = neuBau.form1_Lastfall_pb(n)
                P0101V03.bau.form1_Lastfall_tb(n) = neuBau.form1_Lastfall_tb(n)
                P0101V03.bau.form1_Lastfall_qm(n) = neuBau.form1_Lastfall_qm(n)
            Next

            P0101V03.bau.form1_Lastfall(1) = neuBau.form1_Lastfall(1)
            P0101V03.bau.form1_Lastfall(2) = neuBau.form1_Lastfall(2)
            P0101V03.bau.form1_Lastfall(3) = neuBau.form1_Lastfall(3)
            P0101V03.bau.form1_Lastfall(4) = neuBau.form1_Lastfall(4)
            P0101V03.bau.form1_Lastfall(5) = neuBau.form1_Lastfall(5)
            P0101V03.bau.form1_Lastfall(6) = neuBau.form1_Lastfall(6)

            ' One Unicode name per lettered case, A to Z. Each is a separate member rather than an
            ' array element, so each is copied on its own line.
            P0101V03.bau.form1_LastfallA_Bez_Unicode = neuBau.form1_LastfallA_Bez_Unicode
            P0101V03.bau.form1_LastfallB_Bez_Unicode = neuBau.form1_LastfallB_Bez_Unicode
            P0101V03.bau.form1_LastfallC_Bez_Unicode = neuBau.form1_LastfallC_Bez_Unicode
            P0101V03.bau.form1_LastfallD_Bez_Unicode = neuBau.form1_LastfallD_Bez_Unicode
            P0101V03.bau.form1_LastfallE_Bez_Unicode = neuBau.form1_LastfallE_Bez_Unicode
            P0101V03.bau.form1_LastfallF_Bez_Unicode = neuBau.form1_LastfallF_Bez_Unicode
            P0101V03.bau.form1_LastfallG_Bez_Unicode = neuBau.form1_LastfallG_Bez_Unicode
            P0101V03.bau.form1_LastfallH_Bez_Unicode = neuBau.form1_LastfallH_Bez_Unicode
            P0101V03.bau.form1_LastfallI_Bez_Unicode = neuBau.form1_LastfallI_Bez_Unicode
            P0101V03.bau.form1_LastfallJ_Bez_Unicode = neuBau.form1_LastfallJ_Bez_Unicode
            P0101V03.bau.form1_LastfallK_Bez_Unicode = neuBau.form1_LastfallK_Bez_Unicode
            P0101V03.bau.form1_LastfallL_Bez_Unicode = neuBau.form1_LastfallL_Bez_Unicode
            P0101V03.bau.form1_LastfallM_Bez_Unicode = neuBau.form1_LastfallM_Bez_Unicode
            P0101V03.bau.form1_LastfallN_Bez_Unicode = neuBau.form1_LastfallN_Bez_Unicode
            P0101V03.bau.form1_LastfallO_Bez_Unicode = neuBau.form1_LastfallO_Bez_Unicode
            P0101V03.bau.form1_LastfallP_Bez_Unicode = neuBau.form1_LastfallP_Bez_Unicode
            P0101V03.bau.form1_LastfallQ_Bez_Unicode = neuBau.form1_LastfallQ_Bez_Unicode
            P0101V03.bau.form1_LastfallR_Bez_Unicode = neuBau.form1_LastfallR_Bez_Unicode
            P0101V03.bau.form1_LastfallS_Bez_Unicode = neuBau.form1_LastfallS_Bez_Unicode
            P0101V03.bau.form1_LastfallT_Bez_Unicode = neuBau.form1_LastfallT_Bez_Unicode
            P0101V03.bau.form1_LastfallU_Bez_Unicode = neuBau.form1_LastfallU_Bez_Unicode
            P0101V03.bau.form1_LastfallV_Bez_Unicode = neuBau.form1_LastfallV_Bez_Unicode
            P0101V03.bau.form1_LastfallW_Bez_Unicode = neuBau.form1_LastfallW_Bez_Unicode
            P0101V03.bau.form1_LastfallX_Bez_Unicode = neuBau.form1_LastfallX_Bez_Unicode
            P0101V03.bau.form1_LastfallY_Bez_Unicode = neuBau.form1_LastfallY_Bez_Unicode
            P0101V03.bau.form1_LastfallZ_Bez_Unicode = neuBau.form1_LastfallZ_Bez_Unicode

            For n = 0 To 15 ' 15 Pos.-nummer siehe FormBauteil.vb von der Klappensteuerung
                ' Unlike the V1 step, V2 and the current structure use the same indices, so
                ' unit(0) to unit(15) copy straight across.
                P0101V03.bau.form1_unit(n) = neuBau.form1_unit(n)
            Next n

            For n = 0 To 16 - 1 ' 16 Eingabemaske von der Klappensteuerung
                ' The bound 16 - 1 gives indices 0 to 15, the same 16 entries the V1 step filled
                ' from index 4 upward.
                P0101V03.bau.form1_werte1(n) = neuBau.form1_werte1(n)
            Next n

            P0101V03.bau.form1_803neu_KMasseFlag = neuBau.form1_803neu_KMasseFlag
            P0101V03.bau.form1_801_KMasseFlag = neuBau.form1_801_KMasseFlag
            P0101V03.bau.form1_802_KMasseFlag = neuBau.form1_802_KMasseFlag

            For n = 0 To 21
                ' 22 Abmasse + Halsmaße bei 803neu
                P0101V03.bau.form1_werte3(n) = neuBau.form1_werte3(n)
            Next n
            For n = 0 To 21
                ' 22 Abmasse bei 803alt, 801, 802
                P0101V03.bau.form1_werte4(n) = neuBau.form1_werte4(n)
            Next n
            For n = 0 To 21
                ' 22 Toleranzen bei 803neu, 803alt, 801, 802
                P0101V03.bau.form1_werte5(n) = neuBau.form1_werte5(n)
            Next n

            For n = 0 To 20
                ' 21 Halsmaße bei 803alt, 801, 802
                P0101V03.bau.form1_werte6(n) = neuBau.form1_werte6(n)
            Next n

            'Die Medien wandern in die Lastfall-Struktur
            For n = 0 To 26
                ' Medium data is copied for all 27 cases. For a file from the V1 step, only index
                ' 1 holds converted values; the rest are as Initialize left them.
                P0101V03.bau.form1_dichte(n) = neuBau.form1_dichte(n)
                P0101V03.bau.form1_alpha(n) = neuBau.form1_alpha(n)
                P0101V03.bau.form1_v_dn(n) = neuBau.form1_v_dn(n)
                P0101V03.bau.form1_v_d0(n) = neuBau.form1_v_d0(n)
                P0101V03.bau.form1_pv(n) = neuBau.form1_pv(n)
                P0101V03.bau.form1_zeta_dn(n) = neuBau.form1_zeta_dn(n)
                P0101V03.bau.form1_zeta_d0(n) = neuBau.form1_zeta_d0(n)
                P0101V03.bau.form1_medium_art(n) = neuBau.form1_medium_art(n)
            Next

            P0101V03.bau.form1_typbez803neu = neuBau.form1_typbez803neu
            P0101V03.bau.form1_typbez803alt = neuBau.form1_typbez803alt
            P0101V03.bau.form1_typbez801 = neuBau.form1_typbez801
            P0101V03.bau.form1_typbez802 = neuBau.form1_typbez802

        Catch ex As Exception
            ' Unlike a read failure, this leaves bau partly updated, because the assignments
            ' before the exception have already taken effect.
            KonvertOK = False
            P0101V03.Utility_Titel = P0101V03.UDIALOG(0, 0) & " [" & P0101V03.Utility_ErrPos & "]"
            P0101V03.Utility_Meldung = P0101V03.UDIALOG(0, 14) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & "Datei : " & DatenDatei & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & LTrim(Str(Err.Number)) &
                                       " : " & ErrorToString(Err.Number) & P0101V03.Utility_NL
            P0101V03.Utility_Meldung = P0101V03.Utility_Meldung & ex.Message
            P0101V03.Utility_Antwort = MsgBox(P0101V03.Utility_Meldung, MsgBoxStyle.Critical,
                                              P0101V03.Utility_Titel)
        End Try

' Reached both after a read failure and when the copy step ends, successfully or not.
lblBAUTEILBUFFERKONVERT_V2_AUF_Aktuell_Ende:

        '################################################################################
        '###  Löschen                                                                 ###
        '################################################################################
        P0101V03.Utility_ErrPos = "99:BauteilbufferKonvert_V2_auf_Aktuell"

        Try
            ' Releases the V2 record; the data now lives in P0101V03.bau.
            neuBau = Nothing
        Catch ex As Exception

        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' True only when both reading and copying completed without an exception.
        BauteilbufferKonvert_V2_auf_Aktuell = KonvertOK
    End Function

End Module
