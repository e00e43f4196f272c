' Upgrades a component buffer file saved in an older layout (data version 1, 2 or 3, read from the
' file extension) into the record bau. BauteilbufferKonvert compares that version with the current
' one and chooses where to enter a chain of private steps. Each step reads the whole file into a
' structure of its own layout with FileGet and copies the fields into the next layout. The V1 and
' V2 steps write their result to a temp file for this process and hand its path back through the
' ByRef DatenDatei, so the next step reads that temp file. The last step fills unset pressure
' fields and copies everything into bau instead of writing a file. Each step shows its own error
' dialog, sets a stage marker in Utility.Utility_ErrPos and returns False on failure.
Option Explicit On
Imports System.IO
''' <summary>
''' Keeps no fields of its own; converted data is written into bau, and dialog text and stage
''' markers go into Utility fields.
''' </summary>
Module VersionKonvert

    ''' <summary>
    ''' Entry point: Datei is the path of the buffer file. Returns True when the file needs no step
    ''' or every step that ran succeeded, and False when the file is newer than the program or a
    ''' step failed. Data reaches bau only when the V3-to-current step runs. Each step receives an
    ''' empty string for woher.
    ''' </summary>
    Public Function BauteilbufferKonvert(ByVal woher As String,
                                         ByVal Datei As String) As Boolean
        Dim bBuffer As Boolean
        Dim nr As Integer
        ' antw starts True, and bBuffer is set True below; when no version branch matches, neither
        ' changes and the function returns True.
        Dim antw As Boolean = True
        Dim DatenDatei As String = ""
        Dim DatenDateiEx As String = ""
        Dim DatenVersion As Integer
        Dim AktVersion As Integer

        ' Each stage writes a marker into the shared Utility_ErrPos; the step functions put the
        ' current marker into their error dialog titles and overwrite it with their own, so it
        ' names the innermost stage reached.
        Utility.Utility_ErrPos = "01:BauteilbufferKonvert"
        ' The wait cursor is set here and reset at Ende; each step also sets and resets it, so
        ' between steps it falls back to the default cursor until the next step sets it again.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        bBuffer = True

        woher = Trim(UCase(woher))
        ' This normalised path is what the steps receive, and what the version-3 branch reads
        ' directly.
        DatenDatei = Trim(UTILITYPfadUCase(Datei))
        ' GetExtension keeps the leading dot, so the extension string starts with "." and the
        ' positions below count that dot.
        DatenDateiEx = Path.GetExtension(DatenDatei)
        ' Characters 8 and 9 of the extension hold the data version. Example: for an extension
        ' ".XXXXXX02", Mid gives "02" and Val gives 2. A shorter extension makes Mid return an
        ' empty string and Val return 0; Val stops at the first non-digit, so "3A" yields 3.
        DatenVersion = Val(Mid(DatenDateiEx, 8, 2))
        Utility.Utility_ErrPos = "02:BauteilbufferKonvert"
        ' The current version is read from characters 7 and 8 of Utility_DatenDateiEndung, one
        ' position earlier than in the file extension; both are compared as integers below.
        AktVersion = Val(Mid(Utility_DatenDateiEndung, 7, 2))
        '
        'Datenversion > Aktuelle Version
        '==============================
        If DatenVersion > AktVersion Then
            ' A file written by a newer program is refused: the result becomes False and the
            ' information box is shown.
            bBuffer = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 1)
            Utility.Utility_Meldung = MDIALOG(1, 74)
            ' Only this dialog uses MsgBoxStyle.Information and a title without the stage marker;
            ' its answer is stored and not examined.
            Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Information, Utility.Utility_Titel)
            ' Jumps past every conversion step, so no file is read, written or deleted and bau
            ' stays as it was.
            GoTo Ende
        End If
        '
        Utility.Utility_ErrPos = "03:BauteilbufferKonvert"
        ' Version 1 runs all three steps in order. Each step rewrites DatenDatei through ByRef:
        ' after V1_auf_V2 it names the temp file, so V2_auf_V3 reads that temp file and writes the
        ' V3 layout under the same name, and V3_auf_Aktuell loads it into bau.
        If DatenVersion = 1 Then
            Utility.Utility_ErrPos = "04.00:BauteilbufferKonvert"
            antw = BauteilbufferKonvert_V1_auf_V2("", DatenDatei)
            If antw = True Then
                Utility.Utility_ErrPos = "04.01:BauteilbufferKonvert"
                ' Reached only when the V1 step wrote its temp file; a failure in any step leaves
                ' antw False and skips the steps after it.
                antw = BauteilbufferKonvert_V2_auf_V3("", DatenDatei)
                If antw = True Then
                    Utility.Utility_ErrPos = "04.03:BauteilbufferKonvert"
                    ' The result of this last step is kept in antw, but the temp file below is
                    ' deleted whether this step succeeded or not.
                    antw = BauteilbufferKonvert_V3_auf_Aktuell("", DatenDatei)
                    Try
                        Utility.Utility_ErrPos = "04.04:BauteilbufferKonvert"
                        ' DatenDatei now holds the temp path, not the caller's file, so only the
                        ' intermediate file is removed and the original stays. A failed delete is
                        ' swallowed and does not change the result.
                        Kill(DatenDatei)
                    Catch ex As Exception
                    End Try
                End If
            End If
        ElseIf DatenVersion = 2 Then
            Utility.Utility_ErrPos = "05.00:BauteilbufferKonvert"
            ' Version 2 skips the first step; the temp-file hand-over through ByRef DatenDatei
            ' works the same way as in the version-1 branch.
            antw = BauteilbufferKonvert_V2_auf_V3("", DatenDatei)
            If antw = True Then
                Utility.Utility_ErrPos = "05.01:BauteilbufferKonvert"
                ' Runs only after V2_auf_V3 has written the temp file, so it reads the V3 record
                ' from there.
                antw = BauteilbufferKonvert_V3_auf_Aktuell("", DatenDatei)
                Try
                    Utility.Utility_ErrPos = "05.02:BauteilbufferKonvert"
                    ' Removes the temp file written by V2_auf_V3; the caller's version-2 file is
                    ' kept, and a failed delete is ignored.
                    Kill(DatenDatei)
                Catch ex As Exception
                End Try
            End If
        ElseIf DatenVersion = 3 Then
            Utility.Utility_ErrPos = "06.00:BauteilbufferKonvert"
            ' Version 3 is read straight from the caller's file, DatenDatei is never redirected to
            ' a temp path, and there is no Kill, so the original file is kept. Any other version
            ' not above AktVersion, including 0 from a short or non-numeric extension, matches no
            ' branch, leaving antw True, so the function returns True with bau untouched.
            antw = BauteilbufferKonvert_V3_auf_Aktuell("", DatenDatei)
        End If
        '
Ende:
        '
        Utility.Utility_ErrPos = "99:BauteilbufferKonvert"
        ' Reached both on the normal path and by the GoTo from the version check.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' bBuffer is set False only by the version check. Failures inside the steps are reported
        ' by their own message boxes, and a failed step in antw also makes the result False.
        Return bBuffer And antw
    End Function

    ''' <summary>
    ''' Reads a version-1 buffer from DatenDatei, copies it field by field into a freshly
    ''' initialised V2 structure and writes that to a temp file; on success DatenDatei holds the
    ''' temp path. Returns False after a dialog if the read, the copy or the write fails.
    ''' </summary>
    Private Function BauteilbufferKonvert_V1_auf_V2(ByVal woher As String,
                                                    ByRef DatenDatei As String) As Boolean
        Dim bBuffer As Boolean
        Dim nr As Integer
        Dim antw As Boolean
        ' FileGet fills this record from the file in one call, following the structure's declared
        ' layout.
        Dim sGurkeV1 As New GlobalBufferV1.gurkeV1
        Dim sGurkeV2 As New GlobalBufferV2.gurkeV2
        ' Initialize prepares the V2 target before any copy; the array loops below take their
        ' bounds from sGurkeV2, so they follow the sizes it sets.
        sGurkeV2.Initialize()
        Dim i As Integer
        '
        Utility.Utility_ErrPos = "01:BauteilbufferKonvert_V1_auf_V2"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        bBuffer = True
        '
        woher = Trim(UCase(woher))
        ' The caller's variable is rewritten with the normalised path at once, before the file is
        ' opened.
        DatenDatei = Trim(UTILITYPfadUCase(DatenDatei))
        '
        Utility.Utility_ErrPos = "02:BauteilbufferKonvert_V1_auf_V2"
        Try
            ' FreeFile gives an unused file number; the handle is closed right after the read so
            ' the path is free when a later step opens it.
            nr = FreeFile()
            FileOpen(nr, DatenDatei, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            ' Reads the whole record from the start of the file in binary mode.
            FileGet(nr, sGurkeV1)
            FileClose(nr)
        Catch ex As Exception
            ' Closes the handle if the open succeeded before the failure; the dialog then shows
            ' the marker, the file name, the runtime error number and text, and the exception
            ' message.
            FileClose(nr)
            bBuffer = False
            ' The title appends the current marker in brackets, e.g. the title text followed by "
            ' [02:BauteilbufferKonvert_V1_auf_V2]" for a read failure.
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 14) & Utility.Utility_NL        'Fehler beim Lesen von: %1 !
            Utility.Utility_Meldung = Utility.Utility_Meldung & "Datei : " & DatenDatei & Utility.Utility_NL
            ' Str puts a leading space before a positive number, which LTrim removes;
            ' ErrorToString gives the runtime message for Err.Number.
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            ' Skips copy and write; DatenDatei keeps the source path and the caller, seeing False,
            ' runs no further step.
            GoTo Ende
        End Try
        '
        Utility.Utility_ErrPos = "03:BauteilbufferKonvert_V1_auf_V2"
        Try
            ' From here every value is copied by name into the V2 layout; a V2 field not assigned
            ' below keeps what Initialize gave it.
            sGurkeV2.ModulBezeichnung = sGurkeV1.ModulBezeichnung
            sGurkeV2.ModulBezeichnungUnicode = sGurkeV1.ModulBezeichnungUnicode
            sGurkeV2.ModulBezeichnungAlle = sGurkeV1.ModulBezeichnungAlle
            sGurkeV2.ModulBezeichnungAlleUnicode = sGurkeV1.ModulBezeichnungAlleUnicode
            ' AusgabeUnit is copied over a fixed range of 52 elements (0 to 51), so both records
            ' must hold at least that many or the Catch is reached.
            For i = 0 To 51
                sGurkeV2.AusgabeUnit(i) = sGurkeV1.AusgabeUnit(i)
            Next
            '
            sGurkeV2.form1_Bemerkung1 = sGurkeV1.form1_Bemerkung1
            sGurkeV2.form1_Bemerkung2 = sGurkeV1.form1_Bemerkung2
            sGurkeV2.form1_Bemerkung3 = sGurkeV1.form1_Bemerkung3
            sGurkeV2.form1_Bemerkung4 = sGurkeV1.form1_Bemerkung4
            sGurkeV2.form1_Bemerkung1_Unicode = sGurkeV1.form1_Bemerkung1_Unicode
            sGurkeV2.form1_Bemerkung2_Unicode = sGurkeV1.form1_Bemerkung2_Unicode
            sGurkeV2.form1_Bemerkung3_Unicode = sGurkeV1.form1_Bemerkung3_Unicode
            sGurkeV2.form1_Bemerkung4_Unicode = sGurkeV1.form1_Bemerkung4_Unicode
            sGurkeV2.form1_Bemerkung5 = sGurkeV1.form1_Bemerkung5
            sGurkeV2.form1_Bemerkung6 = sGurkeV1.form1_Bemerkung6
            sGurkeV2.form1_Bemerkung7 = sGurkeV1.form1_Bemerkung7
            sGurkeV2.form1_Bemerkung8 = sGurkeV1.form1_Bemerkung8
            sGurkeV2.form1_Bemerkung5_Unicode = sGurkeV1.form1_Bemerkung5_Unicode
            sGurkeV2.form1_Bemerkung6_Unicode = sGurkeV1.form1_Bemerkung6_Unicode
            sGurkeV2.form1_Bemerkung7_Unicode = sGurkeV1.form1_Bemerkung7_Unicode
            sGurkeV2.form1_Bemerkung8_Unicode = sGurkeV1.form1_Bemerkung8_Unicode
            sGurkeV2.form1_Kunde = sGurkeV1.form1_Kunde
            sGurkeV2.form1_AngebotKommission = sGurkeV1.form1_AngebotKommission
            sGurkeV2.form1_AnfrageBestellNr = sGurkeV1.form1_AnfrageBestellNr
            sGurkeV2.form1_Abnahme = sGurkeV1.form1_Abnahme
            sGurkeV2.form1_Auslieferungstermin = sGurkeV1.form1_Auslieferungstermin
            sGurkeV2.form1_KomponentenNr = sGurkeV1.form1_KomponentenNr
            sGurkeV2.form1_ProjektDummy2 = sGurkeV1.form1_ProjektDummy2
            sGurkeV2.form1_ProjektDummy3 = sGurkeV1.form1_ProjektDummy3
            sGurkeV2.form1_ProjektDummy4 = sGurkeV1.form1_ProjektDummy4
            sGurkeV2.form1_ProjektDummy5 = sGurkeV1.form1_ProjektDummy5
            sGurkeV2.form1_Kunde_Unicode = sGurkeV1.form1_Kunde_Unicode
            sGurkeV2.form1_AngebotKommission_Unicode = sGurkeV1.form1_AngebotKommission_Unicode
            sGurkeV2.form1_AnfrageBestellNr_Unicode = sGurkeV1.form1_AnfrageBestellNr_Unicode
            sGurkeV2.form1_Abnahme_Unicode = sGurkeV1.form1_Abnahme_Unicode
            sGurkeV2.form1_Auslieferungstermin_Unicode = sGurkeV1.form1_Auslieferungstermin_Unicode
            sGurkeV2.form1_KomponentenNr_Unicode = sGurkeV1.form1_KomponentenNr_Unicode
            sGurkeV2.form1_ProjektDummy2_Unicode = sGurkeV1.form1_ProjektDummy2_Unicode
            sGurkeV2.form1_ProjektDummy3_Unicode = sGurkeV1.form1_ProjektDummy3_Unicode
            sGurkeV2.form1_ProjektDummy4_Unicode = sGurkeV1.form1_ProjektDummy4_Unicode
            sGurkeV2.form1_ProjektDummy5_Unicode = sGurkeV1.form1_ProjektDummy5_Unicode
            sGurkeV2.form1_iSortiment = sGurkeV1.form1_iSortiment
            ' Sortiment codes 10, 11 and 12 are all mapped to 1; any other code is copied
            ' unchanged. Example: 11 becomes 1, 9 stays 9. The same mapping is repeated in the
            ' later steps, so it also applies to files that start at version 2 or 3.
            If sGurkeV2.form1_iSortiment = 10 Then sGurkeV2.form1_iSortiment = 1
            If sGurkeV2.form1_iSortiment = 11 Then sGurkeV2.form1_iSortiment = 1
            If sGurkeV2.form1_iSortiment = 12 Then sGurkeV2.form1_iSortiment = 1
            sGurkeV2.form1_iAnschluss = sGurkeV1.form1_iAnschluss
            sGurkeV2.form1_iZeta_OK = sGurkeV1.form1_iZeta_OK
            sGurkeV2.form1_iHubblock_OK = sGurkeV1.form1_iHubblock_OK
            sGurkeV2.form1_iMedium1_OK = sGurkeV1.form1_iMedium1_OK
            sGurkeV2.form1_iMedium2_OK = sGurkeV1.form1_iMedium2_OK
            sGurkeV2.form1_iMedium3_OK = sGurkeV1.form1_iMedium3_OK
            sGurkeV2.form1_iMedium4_OK = sGurkeV1.form1_iMedium4_OK
            sGurkeV2.form1_iMedium5_OK = sGurkeV1.form1_iMedium5_OK
            sGurkeV2.form1_iMedium6_OK = sGurkeV1.form1_iMedium6_OK

            ' form2 values are taken over one to one together with their u_ fields, with no
            ' conversion of any number.
            sGurkeV2.form2_iregelwerk = sGurkeV1.form2_iregelwerk
            sGurkeV2.form2_imedium = sGurkeV1.form2_imedium
            sGurkeV2.form2_ueberdruck = sGurkeV1.form2_ueberdruck
            sGurkeV2.form2_ueberdruckbar = sGurkeV1.form2_ueberdruckbar
            sGurkeV2.form2_u_ueberdruckbar = sGurkeV1.form2_u_ueberdruckbar
            sGurkeV2.form2_uvstamp = sGurkeV1.form2_uvstamp
            sGurkeV2.form2_SchallAktiviert = sGurkeV1.form2_SchallAktiviert
            sGurkeV2.form2_schallnorm = sGurkeV1.form2_schallnorm
            sGurkeV2.form2_schallnorm1 = sGurkeV1.form2_schallnorm1
            sGurkeV2.form2_schallnorm2 = sGurkeV1.form2_schallnorm2
            sGurkeV2.form2_schallnorm3 = sGurkeV1.form2_schallnorm3
            sGurkeV2.form2_ZetaAktiviert = sGurkeV1.form2_ZetaAktiviert
            sGurkeV2.form2_pansprech = sGurkeV1.form2_pansprech
            sGurkeV2.form2_pgegen_kon = sGurkeV1.form2_pgegen_kon
            sGurkeV2.form2_pgegen_var = sGurkeV1.form2_pgegen_var
            sGurkeV2.form2_temp = sGurkeV1.form2_temp
            sGurkeV2.form2_massenstrom = sGurkeV1.form2_massenstrom
            sGurkeV2.form2_volumenstrom = sGurkeV1.form2_volumenstrom
            sGurkeV2.form2_molmasse = sGurkeV1.form2_molmasse
            sGurkeV2.form2_rho_fluess = sGurkeV1.form2_rho_fluess
            sGurkeV2.form2_bez_rho_gas = sGurkeV1.form2_bez_rho_gas
            sGurkeV2.form2_isex = sGurkeV1.form2_isex
            sGurkeV2.form2_RealGasFaktor = sGurkeV1.form2_RealGasFaktor
            sGurkeV2.form2_dampfueberdruck = sGurkeV1.form2_dampfueberdruck
            sGurkeV2.form2_bez_rho_fluess = sGurkeV1.form2_bez_rho_fluess
            sGurkeV2.form2_visco = sGurkeV1.form2_visco
            sGurkeV2.form2_ADruckEintritt = sGurkeV1.form2_ADruckEintritt
            sGurkeV2.form2_ATempEintritt = sGurkeV1.form2_ATempEintritt
            sGurkeV2.form2_ADruckAustritt = sGurkeV1.form2_ADruckAustritt
            sGurkeV2.form2_ATempAustritt = sGurkeV1.form2_ATempAustritt
            sGurkeV2.form2_u_pansprech = sGurkeV1.form2_u_pansprech
            sGurkeV2.form2_u_pgegen_kon = sGurkeV1.form2_u_pgegen_kon
            sGurkeV2.form2_u_pgegen_var = sGurkeV1.form2_u_pgegen_var
            sGurkeV2.form2_u_temp = sGurkeV1.form2_u_temp
            sGurkeV2.form2_u_massenstrom = sGurkeV1.form2_u_massenstrom
            sGurkeV2.form2_u_volumenstrom = sGurkeV1.form2_u_volumenstrom
            sGurkeV2.form2_u_rho_fluess = sGurkeV1.form2_u_rho_fluess
            sGurkeV2.form2_u_dampfueberdruck = sGurkeV1.form2_u_dampfueberdruck
            sGurkeV2.form2_u_visco = sGurkeV1.form2_u_visco
            sGurkeV2.form2_u_ADruckEintritt = sGurkeV1.form2_u_ADruckEintritt
            sGurkeV2.form2_u_ATempEintritt = sGurkeV1.form2_u_ATempEintritt
            sGurkeV2.form2_u_ADruckAustritt = sGurkeV1.form2_u_ADruckAustritt
            sGurkeV2.form2_u_ATempAustritt = sGurkeV1.form2_u_ATempAustritt
            sGurkeV2.form2_QSAlphawert = sGurkeV1.form2_QSAlphawert
            sGurkeV2.form2_QSTypBezeichnung = sGurkeV1.form2_QSTypBezeichnung
            sGurkeV2.form2_QS_a0eff_mm2 = sGurkeV1.form2_QS_a0eff_mm2
            sGurkeV2.form2_QS_a0erf_mm2 = sGurkeV1.form2_QS_a0erf_mm2
            sGurkeV2.form2_QS_d0erf_mm = sGurkeV1.form2_QS_d0erf_mm

            sGurkeV2.form3_Medium = sGurkeV1.form3_Medium
            sGurkeV2.form3_MediumUnicode = sGurkeV1.form3_MediumUnicode
            ' Each loop runs to the bound of the V2 target and reads the V1 source at the same
            ' index; if an array read from the file is shorter, the access throws and the Catch
            ' below reports it.
            For i = 0 To UBound(sGurkeV2.form3_unit)
                sGurkeV2.form3_unit(i) = sGurkeV1.form3_unit(i)
            Next
            For i = 0 To UBound(sGurkeV2.form3_werte1)
                sGurkeV2.form3_werte1(i) = sGurkeV1.form3_werte1(i)
            Next

            For i = 0 To UBound(sGurkeV2.form4_unit)
                sGurkeV2.form4_unit(i) = sGurkeV1.form4_unit(i)
            Next
            For i = 0 To UBound(sGurkeV2.form4_werte1)
                sGurkeV2.form4_werte1(i) = sGurkeV1.form4_werte1(i)
            Next
            For i = 0 To UBound(sGurkeV2.form5_unit)
                sGurkeV2.form5_unit(i) = sGurkeV1.form5_unit(i)
            Next
            For i = 0 To UBound(sGurkeV2.form5_werte1)
                sGurkeV2.form5_werte1(i) = sGurkeV1.form5_werte1(i)
            Next
            sGurkeV2.form6_Medium = sGurkeV1.form6_Medium
            sGurkeV2.form6_MediumUnicode = sGurkeV1.form6_MediumUnicode
            For i = 0 To UBound(sGurkeV2.form6_unit)
                sGurkeV2.form6_unit(i) = sGurkeV1.form6_unit(i)
            Next
            For i = 0 To UBound(sGurkeV2.form6_werte1)
                sGurkeV2.form6_werte1(i) = sGurkeV1.form6_werte1(i)
            Next

            sGurkeV2.form21_stutzeneintritt = sGurkeV1.form21_stutzeneintritt
            For i = 0 To UBound(sGurkeV2.form21_unit)
                sGurkeV2.form21_unit(i) = sGurkeV1.form21_unit(i)
            Next
            For i = 0 To UBound(sGurkeV2.form21_werte1)
                sGurkeV2.form21_werte1(i) = sGurkeV1.form21_werte1(i)
            Next

            For i = 0 To UBound(sGurkeV2.form28_unit)
                sGurkeV2.form28_unit(i) = sGurkeV1.form28_unit(i)
            Next
            For i = 0 To UBound(sGurkeV2.form28_werte1)
                sGurkeV2.form28_werte1(i) = sGurkeV1.form28_werte1(i)
            Next
            sGurkeV2.form28_bmethode = sGurkeV1.form28_bmethode
            sGurkeV2.form28_bmethodewas = sGurkeV1.form28_bmethodewas
            '
        Catch ex As Exception
            ' A copy failure is reported with the same read-error text as a failed read, and no
            ' temp file is written.
            bBuffer = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 14) & Utility.Utility_NL        'Fehler beim Lesen von: %1 !
            Utility.Utility_Meldung = Utility.Utility_Meldung & "Datei : " & DatenDatei & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            GoTo Ende
        End Try
        '
        Utility.Utility_ErrPos = "04:BauteilbufferKonvert_V1_auf_V2"
        Try
            Dim ix As Integer
            Dim PID As String
            ' The temp name joins the program name up to its first dot and the process ID.
            ' Example: Utility_ProgName "ABC.EXE" and process 4711 give
            ' "BauteilBuffer_ABC_4711.DAT" in Utility_Lokal_Babsy32TempDir. Separate program
            ' instances get separate files, while the steps of one run share the name. If the name
            ' has no dot, InStr returns 0, Mid receives length -1 and throws, and the write-error
            ' dialog follows.
            ix = InStr(Utility_ProgName, ".", CompareMethod.Binary)
            Dim dzProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()
            PID = dzProcess.Id().ToString   'Creates String
            Dim BauTempName As String = Utility.Utility_Lokal_Babsy32TempDir & "BauteilBuffer_" & Mid(Utility.Utility_ProgName, 1, ix - 1) & "_" & PID & ".DAT"
            ' DatenDatei is switched to the temp path before the file is opened, so the caller
            ' sees the new path even when the write fails after this point.
            DatenDatei = BauTempName
            nr = FreeFile()
            FileOpen(nr, DatenDatei, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            ' Writes the V2 record at the start of the temp file in binary mode, in the layout
            ' that V2_auf_V3 reads back with FileGet.
            FilePut(nr, sGurkeV2)
            FileClose(nr)
        Catch ex As Exception
            ' No GoTo here because Ende follows directly; the result becomes False and the caller
            ' runs no further step.
            bBuffer = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 9) & Utility.Utility_NL     'Fehler beim Schreiben von: %1 !
            Utility.Utility_Meldung = Utility.Utility_Meldung & "Datei : " & DatenDatei & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        End Try

Ende:
        ' Ende is the single exit: the read and copy failures jump here, and the write path falls
        ' through to it.
        Utility.Utility_ErrPos = "99:BauteilbufferKonvert_V1_auf_V2"
        Try
            ' Clears the local V1 record before returning; the empty Catch keeps this cleanup from
            ' raising an error.
            sGurkeV1 = Nothing
        Catch ex As Exception
        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' True only when the read, the copy and the write all succeeded.
        Return bBuffer
    End Function
    '
    '
    Private Function BauteilbufferKonvert_V2_auf_V3(ByVal woher As String,
                                                    ByRef DatenDatei As String) As Boolean
        ' Same sequence as the V1 step, from the V2 layout to the V3 layout: read DatenDatei,
        ' enlarge the source arrays, copy, write to the same temp name and return that path
        ' through DatenDatei. When called after the V1 step, the file it reads and the file it
        ' writes are the same temp file.
        Dim bBuffer As Boolean
        Dim nr As Integer
        Dim antw As Boolean
        Dim sGurkeV2 As New GlobalBufferV2.gurkeV2
        Dim sGurkeV3 As New GlobalBufferV3.gurkeV3
        ' Initialize sets up the V3 target; the copy loops below run to the bounds it gives.
        sGurkeV3.Initialize()
        Dim i As Integer
        '
        Utility.Utility_ErrPos = "01:BauteilbufferKonvert_V2_auf_V3"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        bBuffer = True
        '
        woher = Trim(UCase(woher))
        DatenDatei = Trim(UTILITYPfadUCase(DatenDatei))
        '
        Utility.Utility_ErrPos = "02:BauteilbufferKonvert_V2_auf_V3"
        Try
            nr = FreeFile()
            FileOpen(nr, DatenDatei, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            ' When the V1 step produced the file, this reads back the record it just wrote with
            ' FilePut.
            FileGet(nr, sGurkeV2)
            FileClose(nr)
        Catch ex As Exception
            FileClose(nr)
            bBuffer = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 14) & Utility.Utility_NL        'Fehler beim Lesen von: %1 !
            Utility.Utility_Meldung = Utility.Utility_Meldung & "Datei : " & DatenDatei & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            GoTo Ende
        End Try
        '
        ReDim Preserve sGurkeV2.form3_unit(30)
        ReDim Preserve sGurkeV2.form3_werte1(30)

        ReDim Preserve sGurkeV2.form4_unit(30)
        ReDim Preserve sGurkeV2.form4_werte1(30)
        ReDim Preserve sGurkeV2.form5_unit(30)
        ReDim Preserve sGurkeV2.form5_werte1(30)
        ReDim Preserve sGurkeV2.form6_unit(30)
        ReDim Preserve sGurkeV2.form6_werte1(30)

        ReDim Preserve sGurkeV2.form21_unit(30)
        ReDim Preserve sGurkeV2.form21_werte1(30)

        ReDim Preserve sGurkeV2.form27_werte1(30)

        ReDim Preserve sGurkeV2.form28_unit(30)
        ReDim Preserve sGurkeV2.form28_werte1(30)
        '
        Utility.Utility_ErrPos = "03:BauteilbufferKonvert_V2_auf_V3"
        Try
            sGurkeV3.ModulBezeichnung = sGurkeV2.ModulBezeichnung
            sGurkeV3.ModulBezeichnungUnicode = sGurkeV2.ModulBezeichnungUnicode
            sGurkeV3.ModulBezeichnungAlle = sGurkeV2.ModulBezeichnungAlle
            sGurkeV3.ModulBezeichnungAlleUnicode = sGurkeV2.ModulBezeichnungAlleUnicode
            ' Same fixed range 0 to 51 as in the V1 step.
            For i = 0 To 51
                sGurkeV3.AusgabeUnit(i) = sGurkeV2.AusgabeUnit(i)
            Next
            '
            sGurkeV3.form1_Bemerkung1 = sGurkeV2.form1_Bemerkung1
            sGurkeV3.form1_Bemerkung2 = sGurkeV2.form1_Bemerkung2
            sGurkeV3.form1_Bemerkung3 = sGurkeV2.form1_Bemerkung3
            sGurkeV3.form1_Bemerkung4 = sGurkeV2.form1_Bemerkung4
            sGurkeV3.form1_Bemerkung1_Unicode = sGurkeV2.form1_Bemerkung1_Unicode
            sGurkeV3.form1_Bemerkung2_Unicode = sGurkeV2.form1_Bemerkung2_Unicode
            sGurkeV3.form1_Bemerkung3_Unicode = sGurkeV2.form1_Bemerkung3_Unicode
            sGurkeV3.form1_Bemerkung4_Unicode = sGurkeV2.form1_Bemerkung4_Unicode
            sGurkeV3.form1_Bemerkung5 = sGurkeV2.form1_Bemerkung5
            sGurkeV3.form1_Bemerkung6 = sGurkeV2.form1_Bemerkung6
            sGurkeV3.form1_Bemerkung7 = sGurkeV2.form1_Bemerkung7
            sGurkeV3.form1_Bemerkung8 = sGurkeV2.form1_Bemerkung8
            sGurkeV3.form1_Bemerkung5_Unicode = sGurkeV2.form1_Bemerkung5_Unicode
            sGurkeV3.form1_Bemerkung6_Unicode = sGurkeV2.form1_Bemerkung6_Unicode
            sGurkeV3.form1_Bemerkung7_Unicode = sGurkeV2.form1_Bemerkung7_Unicode
            sGurkeV3.form1_Bemerkung8_Unicode = sGurkeV2.form1_Bemerkung8_Unicode
            sGurkeV3.form1_Kunde = sGurkeV2.form1_Kunde
            sGurkeV3.form1_AngebotKommission = sGurkeV2.form1_AngebotKommission
            sGurkeV3.form1_AnfrageBestellNr = sGurkeV2.form1_AnfrageBestellNr
            sGurkeV3.form1_Abnahme = sGurkeV2.form1_Abnahme
            sGurkeV3.form1_Auslieferungstermin = sGurkeV2.form1_Auslieferungstermin
            sGurkeV3.form1_KomponentenNr = sGurkeV2.form1_KomponentenNr
            sGurkeV3.form1_ProjektDummy2 = sGurkeV2.form1_ProjektDummy2
            sGurkeV3.form1_ProjektDummy3 = sGurkeV2.form1_ProjektDummy3
            sGurkeV3.form1_ProjektDummy4 = sGurkeV2.form1_ProjektDummy4
            sGurkeV3.form1_ProjektDummy5 = sGurkeV2.form1_ProjektDummy5
            sGurkeV3.form1_Kunde_Unicode = sGurkeV2.form1_Kunde_Unicode
            sGurkeV3.form1_AngebotKommission_Unicode = sGurkeV2.form1_AngebotKommission_Unicode
            sGurkeV3.form1_AnfrageBestellNr_Unicode = sGurkeV2.form1_AnfrageBestellNr_Unicode
            sGurkeV3.form1_Abnahme_Unicode = sGurkeV2.form1_Abnahme_Unicode
            sGurkeV3.form1_Auslieferungstermin_Unicode = sGurkeV2.form1_Auslieferungstermin_Unicode
            sGurkeV3.form1_KomponentenNr_Unicode = sGurkeV2.form1_KomponentenNr_Unicode
            sGurkeV3.form1_ProjektDummy2_Unicode = sGurkeV2.form1_ProjektDummy2_Unicode
            sGurkeV3.form1_ProjektDummy3_Unicode = sGurkeV2.form1_ProjektDummy3_Unicode
            sGurkeV3.form1_ProjektDummy4_Unicode = sGurkeV2.form1_ProjektDummy4_Unicode
            sGurkeV3.form1_ProjektDummy5_Unicode = sGurkeV2.form1_ProjektDummy5_Unicode
            sGurkeV3.form1_iSortiment = sGurkeV2.form1_iSortiment
            ' Same Sortiment mapping as in the V1 step: 10, 11 and 12 become 1.
            If sGurkeV3.form1_iSortiment = 10 Then sGurkeV3.form1_iSortiment = 1
            If sGurkeV3.form1_iSortiment = 11 Then sGurkeV3.form1_iSortiment = 1
            If sGurkeV3.form1_iSortiment = 12 Then sGurkeV3.form1_iSortiment = 1
            sGurkeV3.form1_iAnschluss = sGurkeV2.form1_iAnschluss
            sGurkeV3.form1_iZeta_OK = sGurkeV2.form1_iZeta_OK
            sGurkeV3.form1_iHubblock_OK = sGurkeV2.form1_iHubblock_OK
            sGurkeV3.form1_iMedium1_OK = sGurkeV2.form1_iMedium1_OK
            sGurkeV3.form1_iMedium2_OK = sGurkeV2.form1_iMedium2_OK
            sGurkeV3.form1_iMedium3_OK = sGurkeV2.form1_iMedium3_OK
            sGurkeV3.form1_iMedium4_OK = sGurkeV2.form1_iMedium4_OK
            sGurkeV3.form1_iMedium5_OK = sGurkeV2.form1_iMedium5_OK
            sGurkeV3.form1_iMedium6_OK = sGurkeV2.form1_iMedium6_OK

            sGurkeV3.form2_iregelwerk = sGurkeV2.form2_iregelwerk
            sGurkeV3.form2_imedium = sGurkeV2.form2_imedium
            sGurkeV3.form2_ueberdruck = sGurkeV2.form2_ueberdruck
            sGurkeV3.form2_ueberdruckbar = sGurkeV2.form2_ueberdruckbar
            sGurkeV3.form2_u_ueberdruckbar = sGurkeV2.form2_u_ueberdruckbar
            sGurkeV3.form2_uvstamp = sGurkeV2.form2_uvstamp
            sGurkeV3.form2_SchallAktiviert = sGurkeV2.form2_SchallAktiviert
            sGurkeV3.form2_schallnorm = sGurkeV2.form2_schallnorm
            sGurkeV3.form2_schallnorm1 = sGurkeV2.form2_schallnorm1
            sGurkeV3.form2_schallnorm2 = sGurkeV2.form2_schallnorm2
            sGurkeV3.form2_schallnorm3 = sGurkeV2.form2_schallnorm3
            sGurkeV3.form2_ZetaAktiviert = sGurkeV2.form2_ZetaAktiviert
            sGurkeV3.form2_pansprech = sGurkeV2.form2_pansprech
            sGurkeV3.form2_pgegen_kon = sGurkeV2.form2_pgegen_kon
            sGurkeV3.form2_pgegen_var = sGurkeV2.form2_pgegen_var
            sGurkeV3.form2_temp = sGurkeV2.form2_temp
            sGurkeV3.form2_massenstrom = sGurkeV2.form2_massenstrom
            sGurkeV3.form2_volumenstrom = sGurkeV2.form2_volumenstrom
            sGurkeV3.form2_molmasse = sGurkeV2.form2_molmasse
            sGurkeV3.form2_rho_fluess = sGurkeV2.form2_rho_fluess
            sGurkeV3.form2_bez_rho_gas = sGurkeV2.form2_bez_rho_gas
            sGurkeV3.form2_isex = sGurkeV2.form2_isex
            sGurkeV3.form2_RealGasFaktor = sGurkeV2.form2_RealGasFaktor
            sGurkeV3.form2_dampfueberdruck = sGurkeV2.form2_dampfueberdruck
            sGurkeV3.form2_bez_rho_fluess = sGurkeV2.form2_bez_rho_fluess
            sGurkeV3.form2_visco = sGurkeV2.form2_visco
            sGurkeV3.form2_ADruckEintritt = sGurkeV2.form2_ADruckEintritt
            sGurkeV3.form2_ATempEintritt = sGurkeV2.form2_ATempEintritt
            sGurkeV3.form2_ADruckAustritt = sGurkeV2.form2_ADruckAustritt
            sGurkeV3.form2_ATempAustritt = sGurkeV2.form2_ATempAustritt
            sGurkeV3.form2_u_pansprech = sGurkeV2.form2_u_pansprech
            sGurkeV3.form2_u_pgegen_kon = sGurkeV2.form2_u_pgegen_kon
            sGurkeV3.form2_u_pgegen_var = sGurkeV2.form2_u_pgegen_var
            sGurkeV3.form2_u_temp = sGurkeV2.form2_u_temp
            sGurkeV3.form2_u_massenstrom = sGurkeV2.form2_u_massenstrom
            sGurkeV3.form2_u_volumenstrom = sGurkeV2.form2_u_volumenstrom
            sGurkeV3.form2_u_rho_fluess = sGurkeV2.form2_u_rho_fluess
            sGurkeV3.form2_u_dampfueberdruck = sGurkeV2.form2_u_dampfueberdruck
            sGurkeV3.form2_u_visco = sGurkeV2.form2_u_visco
            sGurkeV3.form2_u_ADruckEintritt = sGurkeV2.form2_u_ADruckEintritt
            sGurkeV3.form2_u_ATempEintritt = sGurkeV2.form2_u_ATempEintritt
            sGurkeV3.form2_u_ADruckAustritt = sGurkeV2.form2_u_ADruckAustritt
            sGurkeV3.form2_u_ATempAustritt = sGurkeV2.form2_u_ATempAustritt
            sGurkeV3.form2_QSAlphawert = sGurkeV2.form2_QSAlphawert
            sGurkeV3.form2_QSTypBezeichnung = sGurkeV2.form2_QSTypBezeichnung
            sGurkeV3.form2_QS_a0eff_mm2 = sGurkeV2.form2_QS_a0eff_mm2
            sGurkeV3.form2_QS_a0erf_mm2 = sGurkeV2.form2_QS_a0erf_mm2
            sGurkeV3.form2_QS_d0erf_mm = sGurkeV2.form2_QS_d0erf_mm

            sGurkeV3.form3_Medium = sGurkeV2.form3_Medium
            sGurkeV3.form3_MediumUnicode = sGurkeV2.form3_MediumUnicode
            ' These loops run to the V3 target's bounds; after the ReDim the source holds indices
            ' 0 to 30, so a target bound above 30 would throw into the Catch.
            For i = 0 To UBound(sGurkeV3.form3_unit)
                sGurkeV3.form3_unit(i) = sGurkeV2.form3_unit(i)
            Next
            For i = 0 To UBound(sGurkeV3.form3_werte1)
                sGurkeV3.form3_werte1(i) = sGurkeV2.form3_werte1(i)
            Next

            For i = 0 To UBound(sGurkeV3.form4_unit)
                sGurkeV3.form4_unit(i) = sGurkeV2.form4_unit(i)
            Next
            For i = 0 To UBound(sGurkeV3.form4_werte1)
                sGurkeV3.form4_werte1(i) = sGurkeV2.form4_werte1(i)
            Next
            For i = 0 To UBound(sGurkeV3.form5_unit)
                sGurkeV3.form5_unit(i) = sGurkeV2.form5_unit(i)
            Next
            For i = 0 To UBound(sGurkeV3.form5_werte1)
                sGurkeV3.form5_werte1(i) = sGurkeV2.form5_werte1(i)
            Next
            sGurkeV3.form6_Medium = sGurkeV2.form6_Medium
            sGurkeV3.form6_MediumUnicode = sGurkeV2.form6_MediumUnicode
            For i = 0 To UBound(sGurkeV3.form6_unit)
                sGurkeV3.form6_unit(i) = sGurkeV2.form6_unit(i)
            Next
            For i = 0 To UBound(sGurkeV3.form6_werte1)
                sGurkeV3.form6_werte1(i) = sGurkeV2.form6_werte1(i)
            Next

            sGurkeV3.form21_stutzeneintritt = sGurkeV2.form21_stutzeneintritt
            For i = 0 To UBound(sGurkeV3.form21_unit)
                sGurkeV3.form21_unit(i) = sGurkeV2.form21_unit(i)
            Next
            For i = 0 To UBound(sGurkeV3.form21_werte1)
                sGurkeV3.form21_werte1(i) = sGurkeV2.form21_werte1(i)
            Next

            For i = 0 To UBound(sGurkeV3.form28_unit)
                sGurkeV3.form28_unit(i) = sGurkeV2.form28_unit(i)
            Next
            For i = 0 To UBound(sGurkeV3.form28_werte1)
                sGurkeV3.form28_werte1(i) = sGurkeV2.form28_werte1(i)
            Next
            sGurkeV3.form28_bmethode = sGurkeV2.form28_bmethode
            sGurkeV3.form28_bmethodewas = sGurkeV2.form28_bmethodewas
            '
        Catch ex As Exception
            ' Same read-error dialog as in the V1 step; no temp file is written and the caller
            ' stops the chain.
            bBuffer = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 14) & Utility.Utility_NL        'Fehler beim Lesen von: %1 !
            Utility.Utility_Meldung = Utility.Utility_Meldung & "Datei : " & DatenDatei & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            GoTo Ende
        End Try
        '
        Utility.Utility_ErrPos = "04:BauteilbufferKonvert_V2_auf_V3"
        Try
            Dim ix As Integer
            Dim PID As String
            ix = InStr(Utility_ProgName, ".", CompareMethod.Binary)
            Dim dzProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()
            PID = dzProcess.Id().ToString   'Creates String
            ' For the same program and process this is the same name as in the V1 step, so the V2
            ' temp file is written over with the V3 record.
            Dim BauTempName As String = Utility.Utility_Lokal_Babsy32TempDir & "BauteilBuffer_" & Mid(Utility.Utility_ProgName, 1, ix - 1) & "_" & PID & ".DAT"
            ' DatenDatei changes to the temp path before writing; when the V1 step already set it,
            ' the value stays the same apart from normalisation.
            DatenDatei = BauTempName
            nr = FreeFile()
            FileOpen(nr, DatenDatei, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            ' Writes the V3 record that V3_auf_Aktuell reads back with FileGet.
            FilePut(nr, sGurkeV3)
            FileClose(nr)
        Catch ex As Exception
            bBuffer = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 9) & Utility.Utility_NL        'Fehler beim Schreiben von: %1 !
            Utility.Utility_Meldung = Utility.Utility_Meldung & "Datei : " & DatenDatei & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        End Try

Ende:
        ' Single exit as in the V1 step; clears the local V2 record and restores the default
        ' cursor.
        Utility.Utility_ErrPos = "99:BauteilbufferKonvert_V2_auf_V3"
        Try
            sGurkeV2 = Nothing
        Catch ex As Exception
        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return bBuffer
    End Function
    '
    '
    Private Function BauteilbufferKonvert_V3_auf_Aktuell(ByVal woher As String,
                                                    ByRef DatenDatei As String) As Boolean
        ' Last step: reads a V3 record from DatenDatei, enlarges its arrays, fills pressure fields
        ' that are unset, and copies everything into bau instead of writing a file. DatenDatei is
        ' only normalised, never redirected, so the caller's variable still names the file that
        ' was read. Returns False after a dialog if the read or the copy into bau fails.
        Dim bBuffer As Boolean
        Dim nr As Integer
        Dim antw As Boolean
        ' No Initialize call here: the record serves only as a source and FileGet fills it.
        Dim sGurkeV3 As New GlobalBufferV3.gurkeV3
        Dim i As Integer
        '
        Utility.Utility_ErrPos = "01:BauteilbufferKonvert_V3_auf_Aktuell"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        bBuffer = True
        '
        woher = Trim(UCase(woher))
        DatenDatei = Trim(UTILITYPfadUCase(DatenDatei))
        '
        Utility.Utility_ErrPos = "02:BauteilbufferKonvert_V3_auf_Aktuell"
        Try
            nr = FreeFile()
            FileOpen(nr, DatenDatei, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            ' Reads either the caller's version-3 file or the temp file written by V2_auf_V3.
            FileGet(nr, sGurkeV3)
            FileClose(nr)
        Catch ex As Exception
            FileClose(nr)
            bBuffer = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 14) & Utility.Utility_NL        'Fehler beim Lesen von: %1 !
            Utility.Utility_Meldung = Utility.Utility_Meldung & "Datei : " & DatenDatei & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            ' On a read failure nothing is corrected or copied, so bau keeps its earlier contents.
            GoTo Ende
        End Try
        '
        ReDim Preserve sGurkeV3.form3_unit(30)
        ' As in the V2 step, these calls set the arrays to 31 elements (0 to 30). This must come
        ' before the corrections, which write slots 14 and 15. It must also come before the copy
        ' into bau, whose form21 and form28 loops run to the bound of these arrays.
        ReDim Preserve sGurkeV3.form3_werte1(30)

        ReDim Preserve sGurkeV3.form4_unit(30)
        ReDim Preserve sGurkeV3.form4_werte1(30)
        ReDim Preserve sGurkeV3.form5_unit(30)
        ReDim Preserve sGurkeV3.form5_werte1(30)
        ReDim Preserve sGurkeV3.form6_unit(30)
        ReDim Preserve sGurkeV3.form6_werte1(30)

        ReDim Preserve sGurkeV3.form21_unit(30)
        ReDim Preserve sGurkeV3.form21_werte1(30)

        ReDim Preserve sGurkeV3.form27_werte1(30)

        ReDim Preserve sGurkeV3.form28_unit(30)
        ReDim Preserve sGurkeV3.form28_werte1(30)

        '*** Korrekturen/Anpassungen (manuell) *************************************************************************
        'Diese Lösung gab es bereits mit der Buffer-Version 3.09
        'Alle Daten der Version 3.09(Nov. 2006) (Excel Formelliste) wurden ca. ein Jahr später in die neue Formelliste
        'nachgetragen. Die Ankunft solcher Daten verursachte dann Platzverschiebungen, welche dann immer von Hand korrigiert
        'werden mussten.
        Try
            ' Each correction runs in its own Try with an empty Catch, so one that throws does not
            ' stop the others and does not change the result. A unit of zero or less for
            ' peigengegendruck takes the unit of pansprech, which also goes into slot 15 of the
            ' unit arrays of forms 3, 4, 5, 6 and 28.
            If sGurkeV3.form2_u_peigengegendruck <= 0 Then
                sGurkeV3.form2_u_peigengegendruck = sGurkeV3.form2_u_pansprech    'Neu setzen
                sGurkeV3.form3_unit(15) = sGurkeV3.form2_u_peigengegendruck
                sGurkeV3.form4_unit(15) = sGurkeV3.form2_u_peigengegendruck
                sGurkeV3.form5_unit(15) = sGurkeV3.form2_u_peigengegendruck
                sGurkeV3.form6_unit(15) = sGurkeV3.form2_u_peigengegendruck
                sGurkeV3.form28_unit(15) = sGurkeV3.form2_u_peigengegendruck
            End If
        Catch
        End Try
        '
        Try
            ' Only a value of exactly 0 is replaced here, unlike the other three checks that use
            ' <= 0, so a negative peigengegendruck is kept. A zero value becomes the fixed
            ' 3.0E+33, which is also written into slot 15 of the werte1 arrays of the same five
            ' forms.
            If sGurkeV3.form2_peigengegendruck = 0 Then
                sGurkeV3.form2_peigengegendruck = 3.0E+33
                sGurkeV3.form3_werte1(15) = sGurkeV3.form2_peigengegendruck
                sGurkeV3.form4_werte1(15) = sGurkeV3.form2_peigengegendruck
                sGurkeV3.form5_werte1(15) = sGurkeV3.form2_peigengegendruck
                sGurkeV3.form6_werte1(15) = sGurkeV3.form2_peigengegendruck
                sGurkeV3.form28_werte1(15) = sGurkeV3.form2_peigengegendruck
            End If
        Catch
        End Try
        '
        Try
            ' Same pattern for slot 14. Example: u_pberechnen 0 and u_pansprech 2 give 2 in
            ' form2_u_pberechnen and in slot 14 of each of the five unit arrays.
            If sGurkeV3.form2_u_pberechnen <= 0 Then
                sGurkeV3.form2_u_pberechnen = sGurkeV3.form2_u_pansprech    'Neu setzen
                sGurkeV3.form3_unit(14) = sGurkeV3.form2_u_pberechnen
                sGurkeV3.form4_unit(14) = sGurkeV3.form2_u_pberechnen
                sGurkeV3.form5_unit(14) = sGurkeV3.form2_u_pberechnen
                sGurkeV3.form6_unit(14) = sGurkeV3.form2_u_pberechnen
                sGurkeV3.form28_unit(14) = sGurkeV3.form2_u_pberechnen
            End If
        Catch
        End Try
        '
        Try
            ' A pberechnen value of zero or less takes the pansprech value, and slot 14 of each
            ' werte1 array gets it too. The slots are rewritten only when the field itself is
            ' corrected; a file whose field is already positive keeps its array entries as read.
            If sGurkeV3.form2_pberechnen <= 0 Then
                sGurkeV3.form2_pberechnen = sGurkeV3.form2_pansprech    'Neu setzen
                sGurkeV3.form3_werte1(14) = sGurkeV3.form2_pberechnen
                sGurkeV3.form4_werte1(14) = sGurkeV3.form2_pberechnen
                sGurkeV3.form5_werte1(14) = sGurkeV3.form2_pberechnen
                sGurkeV3.form6_werte1(14) = sGurkeV3.form2_pberechnen
                sGurkeV3.form28_werte1(14) = sGurkeV3.form2_pberechnen
            End If
        Catch
        End Try
        '
        Utility.Utility_ErrPos = "03:BauteilbufferKonvert_V3_auf_Aktuell"
        ' Copying overwrites the component held in bau; if an exception occurs part way, fields
        ' copied before it keep their new values and the rest keep their old ones.
        Try
            bau.ModulBezeichnung = sGurkeV3.ModulBezeichnung
            bau.ModulBezeichnungUnicode = sGurkeV3.ModulBezeichnungUnicode
            bau.ModulBezeichnungAlle = sGurkeV3.ModulBezeichnungAlle
            bau.ModulBezeichnungAlleUnicode = sGurkeV3.ModulBezeichnungAlleUnicode
            For i = 0 To 51
                bau.AusgabeUnit(i) = sGurkeV3.AusgabeUnit(i)
            Next
            '
            bau.form1_Bemerkung1 = sGurkeV3.form1_Bemerkung1
            bau.form1_Bemerkung2 = sGurkeV3.form1_Bemerkung2
            bau.form1_Bemerkung3 = sGurkeV3.form1_Bemerkung3
            bau.form1_Bemerkung4 = sGurkeV3.form1_Bemerkung4
            bau.form1_Bemerkung1_Unicode = sGurkeV3.form1_Bemerkung1_Unicode
            bau.form1_Bemerkung2_Unicode = sGurkeV3.form1_Bemerkung2_Unicode
            bau.form1_Bemerkung3_Unicode = sGurkeV3.form1_Bemerkung3_Unicode
            bau.form1_Bemerkung4_Unicode = sGurkeV3.form1_Bemerkung4_Unicode
            bau.form1_Bemerkung5 = sGurkeV3.form1_Bemerkung5
            bau.form1_Bemerkung6 = sGurkeV3.form1_Bemerkung6
            bau.form1_Bemerkung7 = sGurkeV3.form1_Bemerkung7
            bau.form1_Bemerkung8 = sGurkeV3.form1_Bemerkung8
            bau.form1_Bemerkung5_Unicode = sGurkeV3.form1_Bemerkung5_Unicode
            bau.form1_Bemerkung6_Unicode = sGurkeV3.form1_Bemerkung6_Unicode
            bau.form1_Bemerkung7_Unicode = sGurkeV3.form1_Bemerkung7_Unicode
            bau.form1_Bemerkung8_Unicode = sGurkeV3.form1_Bemerkung8_Unicode
            bau.form1_Kunde = sGurkeV3.form1_Kunde
            ' V2_auf_V3 does not assign form1_AnlageProjekt or its Unicode twin, so for files
            ' starting at version 1 or 2 these copy the values left by the V3 Initialize.
            bau.form1_AnlageProjekt = sGurkeV3.form1_AnlageProjekt
            bau.form1_AngebotKommission = sGurkeV3.form1_AngebotKommission
            bau.form1_AnfrageBestellNr = sGurkeV3.form1_AnfrageBestellNr
            bau.form1_Abnahme = sGurkeV3.form1_Abnahme
            bau.form1_Auslieferungstermin = sGurkeV3.form1_Auslieferungstermin
            bau.form1_KomponentenNr = sGurkeV3.form1_KomponentenNr
            bau.form1_ProjektDummy2 = sGurkeV3.form1_ProjektDummy2
            bau.form1_ProjektDummy3 = sGurkeV3.form1_ProjektDummy3
            bau.form1_ProjektDummy4 = sGurkeV3.form1_ProjektDummy4
            bau.form1_ProjektDummy5 = sGurkeV3.form1_ProjektDummy5
            bau.form1_Kunde_Unicode = sGurkeV3.form1_Kunde_Unicode
            bau.form1_AnlageProjekt_Unicode = sGurkeV3.form1_AnlageProjekt_Unicode
            bau.form1_AngebotKommission_Unicode = sGurkeV3.form1_AngebotKommission_Unicode
            bau.form1_AnfrageBestellNr_Unicode = sGurkeV3.form1_AnfrageBestellNr_Unicode
            bau.form1_Abnahme_Unicode = sGurkeV3.form1_Abnahme_Unicode
            bau.form1_Auslieferungstermin_Unicode = sGurkeV3.form1_Auslieferungstermin_Unicode
            bau.form1_KomponentenNr_Unicode = sGurkeV3.form1_KomponentenNr_Unicode
            bau.form1_ProjektDummy2_Unicode = sGurkeV3.form1_ProjektDummy2_Unicode
            bau.form1_ProjektDummy3_Unicode = sGurkeV3.form1_ProjektDummy3_Unicode
            bau.form1_ProjektDummy4_Unicode = sGurkeV3.form1_ProjektDummy4_Unicode
            bau.form1_ProjektDummy5_Unicode = sGurkeV3.form1_ProjektDummy5_Unicode
            '
            bau.form1_iSortiment = sGurkeV3.form1_iSortiment
            ' Same Sortiment mapping again, applied to bau after the copy.
            If bau.form1_iSortiment = 10 Then bau.form1_iSortiment = 1
            If bau.form1_iSortiment = 11 Then bau.form1_iSortiment = 1
            If bau.form1_iSortiment = 12 Then bau.form1_iSortiment = 1
            bau.form1_iAnschluss = sGurkeV3.form1_iAnschluss
            bau.form1_iZeta_OK = sGurkeV3.form1_iZeta_OK
            bau.form1_iHubblock_OK = sGurkeV3.form1_iHubblock_OK
            bau.form1_iMedium1_OK = sGurkeV3.form1_iMedium1_OK
            bau.form1_iMedium2_OK = sGurkeV3.form1_iMedium2_OK
            bau.form1_iMedium3_OK = sGurkeV3.form1_iMedium3_OK
            bau.form1_iMedium4_OK = sGurkeV3.form1_iMedium4_OK
            bau.form1_iMedium5_OK = sGurkeV3.form1_iMedium5_OK
            bau.form1_iMedium6_OK = sGurkeV3.form1_iMedium6_OK

            ' AusErrorWirdWarnung and BereichSpezial are likewise not assigned by V2_auf_V3, so
            ' for older files they carry the V3 record's initial values.
            bau.form2_AusErrorWirdWarnung = sGurkeV3.form2_AusErrorWirdWarnung
            bau.form2_BereichSpezial = sGurkeV3.form2_BereichSpezial
            bau.form2_iregelwerk = sGurkeV3.form2_iregelwerk
            bau.form2_imedium = sGurkeV3.form2_imedium
            bau.form2_ueberdruck = sGurkeV3.form2_ueberdruck
            bau.form2_ueberdruckbar = sGurkeV3.form2_ueberdruckbar
            bau.form2_u_ueberdruckbar = sGurkeV3.form2_u_ueberdruckbar
            bau.form2_uvstamp = sGurkeV3.form2_uvstamp
            bau.form2_SchallAktiviert = sGurkeV3.form2_SchallAktiviert
            bau.form2_schallnorm = sGurkeV3.form2_schallnorm
            bau.form2_schallnorm1 = sGurkeV3.form2_schallnorm1
            bau.form2_schallnorm2 = sGurkeV3.form2_schallnorm2
            bau.form2_schallnorm3 = sGurkeV3.form2_schallnorm3
            bau.form2_ZetaAktiviert = sGurkeV3.form2_ZetaAktiviert
            bau.form2_pansprech = sGurkeV3.form2_pansprech
            bau.form2_pgegen_kon = sGurkeV3.form2_pgegen_kon
            bau.form2_pgegen_var = sGurkeV3.form2_pgegen_var
            bau.form2_temp = sGurkeV3.form2_temp
            bau.form2_massenstrom = sGurkeV3.form2_massenstrom
            bau.form2_volumenstrom = sGurkeV3.form2_volumenstrom
            bau.form2_molmasse = sGurkeV3.form2_molmasse
            bau.form2_rho_fluess = sGurkeV3.form2_rho_fluess
            bau.form2_bez_rho_gas = sGurkeV3.form2_bez_rho_gas
            bau.form2_isex = sGurkeV3.form2_isex
            bau.form2_RealGasFaktor = sGurkeV3.form2_RealGasFaktor
            bau.form2_dampfueberdruck = sGurkeV3.form2_dampfueberdruck
            bau.form2_bez_rho_fluess = sGurkeV3.form2_bez_rho_fluess
            bau.form2_visco = sGurkeV3.form2_visco
            bau.form2_ADruckEintritt = sGurkeV3.form2_ADruckEintritt
            bau.form2_ATempEintritt = sGurkeV3.form2_ATempEintritt
            bau.form2_ADruckAustritt = sGurkeV3.form2_ADruckAustritt
            bau.form2_ATempAustritt = sGurkeV3.form2_ATempAustritt
            bau.form2_u_pansprech = sGurkeV3.form2_u_pansprech
            bau.form2_u_pgegen_kon = sGurkeV3.form2_u_pgegen_kon
            bau.form2_u_pgegen_var = sGurkeV3.form2_u_pgegen_var
            bau.form2_u_temp = sGurkeV3.form2_u_temp
            bau.form2_u_massenstrom = sGurkeV3.form2_u_massenstrom
            bau.form2_u_volumenstrom = sGurkeV3.form2_u_volumenstrom
            bau.form2_u_rho_fluess = sGurkeV3.form2_u_rho_fluess
            bau.form2_u_dampfueberdruck = sGurkeV3.form2_u_dampfueberdruck
            bau.form2_u_visco = sGurkeV3.form2_u_visco
            bau.form2_u_ADruckEintritt = sGurkeV3.form2_u_ADruckEintritt
            bau.form2_u_ATempEintritt = sGurkeV3.form2_u_ATempEintritt
            bau.form2_u_ADruckAustritt = sGurkeV3.form2_u_ADruckAustritt
            bau.form2_u_ATempAustritt = sGurkeV3.form2_u_ATempAustritt
            bau.form2_QSAlphawert = sGurkeV3.form2_QSAlphawert
            bau.form2_QSTypBezeichnung = sGurkeV3.form2_QSTypBezeichnung
            ' The Unicode type name and both Fabrikat fields are also not assigned in V2_auf_V3,
            ' so older files supply initial values here too.
            bau.form2_QSTypBezeichnungUnicode = sGurkeV3.form2_QSTypBezeichnungUnicode
            bau.form2_QSFabrikat = sGurkeV3.form2_QSFabrikat
            bau.form2_QSFabrikatUnicode = sGurkeV3.form2_QSFabrikatUnicode
            bau.form2_QS_a0eff_mm2 = sGurkeV3.form2_QS_a0eff_mm2
            bau.form2_QS_a0erf_mm2 = sGurkeV3.form2_QS_a0erf_mm2
            bau.form2_QS_d0erf_mm = sGurkeV3.form2_QS_d0erf_mm
            ' The four pressure fields corrected above are copied here, so bau receives the
            ' corrected values rather than those stored in the file.
            bau.form2_pberechnen = sGurkeV3.form2_pberechnen
            bau.form2_peigengegendruck = sGurkeV3.form2_peigengegendruck
            bau.form2_u_pberechnen = sGurkeV3.form2_u_pberechnen
            bau.form2_u_peigengegendruck = sGurkeV3.form2_u_peigengegendruck

            bau.form3_Medium = sGurkeV3.form3_Medium
            bau.form3_MediumUnicode = sGurkeV3.form3_MediumUnicode
            ' These loops run to bau's own bounds and read the V3 source at the same index; the
            ' source holds indices 0 to 30 after the ReDim, so a bau array with a larger bound
            ' would throw into the Catch.
            For i = 0 To UBound(bau.form3_unit)
                bau.form3_unit(i) = sGurkeV3.form3_unit(i)
            Next
            For i = 0 To UBound(bau.form3_werte1)
                bau.form3_werte1(i) = sGurkeV3.form3_werte1(i)
            Next

            For i = 0 To UBound(bau.form4_unit)
                bau.form4_unit(i) = sGurkeV3.form4_unit(i)
            Next
            For i = 0 To UBound(bau.form4_werte1)
                bau.form4_werte1(i) = sGurkeV3.form4_werte1(i)
            Next
            For i = 0 To UBound(bau.form5_unit)
                bau.form5_unit(i) = sGurkeV3.form5_unit(i)
            Next
            For i = 0 To UBound(bau.form5_werte1)
                bau.form5_werte1(i) = sGurkeV3.form5_werte1(i)
            Next
            bau.form6_Medium = sGurkeV3.form6_Medium
            bau.form6_MediumUnicode = sGurkeV3.form6_MediumUnicode
            For i = 0 To UBound(bau.form6_unit)
                bau.form6_unit(i) = sGurkeV3.form6_unit(i)
            Next
            For i = 0 To UBound(bau.form6_werte1)
                bau.form6_werte1(i) = sGurkeV3.form6_werte1(i)
            Next

            bau.form21_stutzeneintritt = sGurkeV3.form21_stutzeneintritt
            ' Unlike the form3 to form6 loops, the bound here comes from the source, so
            ' bau.form21_unit and the arrays below must each hold at least 31 elements.
            For i = 0 To UBound(sGurkeV3.form21_unit)
                bau.form21_unit(i) = sGurkeV3.form21_unit(i)
            Next
            For i = 0 To UBound(sGurkeV3.form21_werte1)
                bau.form21_werte1(i) = sGurkeV3.form21_werte1(i)
            Next

            For i = 0 To UBound(sGurkeV3.form28_unit)
                bau.form28_unit(i) = sGurkeV3.form28_unit(i)
            Next
            For i = 0 To UBound(sGurkeV3.form28_werte1)
                bau.form28_werte1(i) = sGurkeV3.form28_werte1(i)
            Next
            bau.form28_bmethode = sGurkeV3.form28_bmethode
            bau.form28_bmethodewas = sGurkeV3.form28_bmethodewas
            '
        Catch ex As Exception
            ' The dialog uses the read-error text and names DatenDatei, which is the temp path
            ' when the file came from version 1 or 2.
            bBuffer = False
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = Utility.UDIALOG(0, 14) & Utility.Utility_NL        'Fehler beim Lesen von: %1 !
            Utility.Utility_Meldung = Utility.Utility_Meldung & "Datei : " & DatenDatei & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number) & Utility.Utility_NL
            Utility.Utility_Meldung = Utility.Utility_Meldung & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
            GoTo Ende
        End Try

Ende:
        ' Single exit as in the other steps; clears the local V3 record and restores the default
        ' cursor.
        Utility.Utility_ErrPos = "99:BauteilbufferKonvert_V3_auf_Aktuell"
        Try
            sGurkeV3 = Nothing
        Catch ex As Exception
        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' True when both the read and the copy into bau succeeded; failures inside the corrections
        ' are not reflected.
        Return bBuffer
    End Function
End Module
