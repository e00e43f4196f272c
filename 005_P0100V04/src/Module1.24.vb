' Builds output strings from the current valve data in bau: connection, construction, medium state
' and product-range texts. Each text is either a DRUCKDIALOG entry or a bau field. Each
' Aufbereiten routine first writes its own name into Utility.Utility_ErrPos and returns its texts
' through ByRef parameters. When bau.EndAus_SpezialVentilAktiviert is set, most outputs are
' replaced by the matching SP_ fields, and empty results mostly become "~". EinheitAusFormWaehlen
' is separate: it runs a unit dialog, reads the choice back from the registry and writes a
' two-digit unit code into a field string.
Option Explicit On
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Module Module1



    ''' <summary>
    ''' Used as a DRUCKDIALOG index in Aufbereiten_Aggregatzustand, beside the literal index 29.
    ''' </summary>
    Public Const Const_Hubblock30Prozent As Int32 = 30
    ''' <summary>
    ''' Fills eight outputs as inlet/outlet pairs: s1/s2 connection type, s3/s4 nominal size, s5/s6
    ''' class text, s7/s8 flange design.
    ''' </summary>
    Public Sub Aufbereiten_S_Anschluss(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String, ByRef s4 As String, _
                                                  ByRef s5 As String, ByRef s6 As String, ByRef s7 As String, ByRef s8 As String)
        Dim E1 As String = ""
        Dim E2 As String = ""
        Dim E3 As String = ""
        Utility.Utility_ErrPos = "01:Aufbereiten_S_Anschluss"

        ' E1 receives a two-character code; the first character governs the inlet (E2) and the
        ' second the outlet (E3), with "+" selecting entry 50 and blanking the flange design for
        ' that side.
        Call Kontrolle_S_ZubehoerAufSchweissende(E1)
        Dim sp As Int32 = bau.EndAus_SpezialVentilAktiviert

        E2 = DRUCKDIALOG(49) 'Flansch
        E3 = DRUCKDIALOG(49)
        ' Trace: "+-" gives inlet entry 50 and outlet entry 49; any code other than "++", "+-" or
        ' "-+" keeps entry 49 on both sides.
        If E1 = "++" Then
            E2 = DRUCKDIALOG(50)
            E3 = DRUCKDIALOG(50)
        End If
        If E1 = "+-" Then
            E2 = DRUCKDIALOG(50)
            E3 = DRUCKDIALOG(49)
        End If
        If E1 = "-+" Then
            E2 = DRUCKDIALOG(49)
            E3 = DRUCKDIALOG(50)
        End If

        ' sp is Int32 and Option Strict is Off, so True converts to -1 here; the SP_ override only
        ' applies when the field holds -1.
        If sp = True Then E2 = bau.SP_Anschluss_E_Anschlussart
        If sp = True Then E3 = bau.SP_Anschluss_A_Anschlussart
        ' The "~" fallback runs after the SP_ override, so an empty special-valve field still ends
        ' up as "~".
        If Trim(E2) = "" Then E2 = "~"
        If Trim(E3) = "" Then E3 = "~"
        s1 = E2
        s2 = E3

        E2 = bau.Geometrie_dn_eintritt_z
        ' The replacement only touches the calculated size; the SP_ value set on the next line
        ' bypasses it.
        Call UTILITYStringReplace(".", " ", E2)
        If sp = True Then E2 = bau.SP_Anschluss_E_Nennweite
        E3 = bau.Geometrie_dn_austritt_z
        Call UTILITYStringReplace(".", " ", E3)
        If sp = True Then E3 = bau.SP_Anschluss_A_Nennweite
        If Trim(E2) = "" Then E2 = "~"
        If Trim(E3) = "" Then E3 = "~"
        s3 = E2
        s4 = E3

        Dim W1 As Single = bau.Geometrie_iclass_e
        ' "#####" drops decimals with rounding, e.g. 150.6 gives "151" and then "151 " plus entry
        ' 51; a zero class formats as "", but the appended suffix usually keeps E2 non-empty.
        E2 = Format(W1, "#####")
        E2 = Trim(E2) & " " & DRUCKDIALOG(51)
        If sp = True Then E2 = bau.SP_Anschluss_E_Class
        W1 = bau.Geometrie_iclass_a
        E3 = Format(W1, "#####")
        E3 = Trim(E3) & " " & DRUCKDIALOG(51)
        If sp = True Then E3 = bau.SP_Anschluss_A_Class
        If Trim(E2) = "" Then E2 = "~"
        If Trim(E3) = "" Then E3 = "~"
        s5 = E2
        s6 = E3

        ' Whatever the selection leaves in E2/E3 is then blanked on each side that E1 marks with
        ' "+", exactly mirroring the type choice above.
        Aufbereiten_S_WahlFlansch(E2, E3)
        If E1 = "++" Then
            E2 = "~"
            E3 = "~"
        End If
        If E1 = "+-" Then E2 = "~"
        If E1 = "-+" Then E3 = "~"
        If sp = True Then E2 = bau.SP_Anschluss_E_Flanschausfuehrung
        If sp = True Then E3 = bau.SP_Anschluss_A_Flanschausfuehrung
        If Trim(E2) = "" Then E2 = "~"
        If Trim(E3) = "" Then E3 = "~"
        s7 = E2
        s8 = E3

    End Sub
    ''' <summary>
    ''' s1 is the SKB text, s2 the bellows text chosen from form1_VentilHaube, s3 and s4 the cap and
    ''' seat texts from the S-series helpers.
    ''' </summary>
    Public Sub Aufbereiten_S_Konstruktion(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String, ByRef s4 As String)
        Dim E1 As String = ""
        Utility.Utility_ErrPos = "01:Aufbereiten_S_Konstruktion"

        Dim sp As Int32 = bau.EndAus_SpezialVentilAktiviert
        E1 = bau.form1_VentilSKB
        If sp = True Then E1 = bau.SP_Konstruktion_SKB
        If Trim(E1) = "" Then E1 = "~"
        s1 = E1
        ' Resetting to "~" makes any Haube value other than "O", "C" or "B" yield "~"; s2 gets no
        ' empty check, so an empty SP_Konstruktion_Faltenbalg passes through as "".
        E1 = "~"

        If bau.form1_VentilHaube = "O" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "C" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "B" Then E1 = DRUCKDIALOG(41)
        If sp = True Then E1 = bau.SP_Konstruktion_Faltenbalg
        s2 = E1

        ' E1 still holds the bellows text when passed in; s3 only differs from s2 if the helper or
        ' the SP_ override changes it.
        Aufbereiten_S_WahlKappe(E1)
        If sp = True Then E1 = bau.SP_Konstruktion_Kappe
        If Trim(E1) = "" Then E1 = "~"
        s3 = E1

        Aufbereiten_S_WahlSitz(E1)
        If sp = True Then E1 = bau.SP_Konstruktion_Sitz
        If Trim(E1) = "" Then E1 = "~"
        s4 = E1

    End Sub
    ''' <summary>
    ''' Same sequence as Aufbereiten_S_Konstruktion, but the cap and seat texts come from the SM
    ''' helpers.
    ''' </summary>
    Public Sub Aufbereiten_SM_Konstruktion(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String, ByRef s4 As String)
        Dim E1 As String = ""
        Utility.Utility_ErrPos = "01:Aufbereiten_SM_Konstruktion"

        Dim sp As Int32 = bau.EndAus_SpezialVentilAktiviert
        E1 = bau.form1_VentilSKB
        If sp = True Then E1 = bau.SP_Konstruktion_SKB
        If Trim(E1) = "" Then E1 = "~"
        s1 = E1
        E1 = "~"

        If bau.form1_VentilHaube = "O" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "C" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "B" Then E1 = DRUCKDIALOG(41)
        If sp = True Then E1 = bau.SP_Konstruktion_Faltenbalg
        s2 = E1

        Aufbereiten_SM_WahlKappe(E1)
        If sp = True Then E1 = bau.SP_Konstruktion_Kappe
        If Trim(E1) = "" Then E1 = "~"
        s3 = E1

        Aufbereiten_SM_WahlSitz(E1)
        If sp = True Then E1 = bau.SP_Konstruktion_Sitz
        If Trim(E1) = "" Then E1 = "~"
        s4 = E1

    End Sub
    ''' <summary>
    ''' Same sequence as Aufbereiten_S_Konstruktion, with the SDIN cap and seat helpers.
    ''' </summary>
    Public Sub Aufbereiten_SDIN_Konstruktion(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String, ByRef s4 As String)
        Dim E1 As String = ""
        Utility.Utility_ErrPos = "01:Aufbereiten_SDIN_Konstruktion"

        Dim sp As Int32 = bau.EndAus_SpezialVentilAktiviert
        E1 = bau.form1_VentilSKB
        If sp = True Then E1 = bau.SP_Konstruktion_SKB
        If Trim(E1) = "" Then E1 = "~"
        s1 = E1
        E1 = "~"

        If bau.form1_VentilHaube = "O" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "C" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "B" Then E1 = DRUCKDIALOG(41)
        If sp = True Then E1 = bau.SP_Konstruktion_Faltenbalg
        s2 = E1

        Aufbereiten_SDIN_WahlKappe(E1)
        If sp = True Then E1 = bau.SP_Konstruktion_Kappe
        If Trim(E1) = "" Then E1 = "~"
        s3 = E1

        Aufbereiten_SDIN_WahlSitz(E1)
        If sp = True Then E1 = bau.SP_Konstruktion_Sitz
        If Trim(E1) = "" Then E1 = "~"
        s4 = E1

    End Sub
    ''' <summary>
    ''' Three outputs only: SKB, a text chosen from EndAus_FailSafeStatus, and the seat; there is no
    ''' cap step.
    ''' </summary>
    Public Sub Aufbereiten_SEP_Konstruktion(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String)
        Dim E1 As String = ""
        Utility.Utility_ErrPos = "01:Aufbereiten_SEP_Konstruktion"

        Dim sp As Int32 = bau.EndAus_SpezialVentilAktiviert
        E1 = bau.form1_VentilSKB
        If sp = True Then E1 = bau.SP_Konstruktion_SKB
        If Trim(E1) = "" Then E1 = "~"
        s1 = E1
        E1 = "~"

        ' Only "O" selects entry 166; every other status, including empty, gives 165, and this
        ' text has no SP_ override.
        If bau.EndAus_FailSafeStatus = "O" Then
            E1 = DRUCKDIALOG(166)
        Else
            E1 = DRUCKDIALOG(165)
        End If
        s2 = E1

        Aufbereiten_SEP_WahlSitz(E1)
        If sp = True Then E1 = bau.SP_Konstruktion_Sitz
        If Trim(E1) = "" Then E1 = "~"
        s3 = E1

    End Sub
    ''' <summary>
    ''' Two outputs only, SKB and bellows; here form1_VentilHaube is compared against digit codes
    ''' rather than letters.
    ''' </summary>
    Public Sub Aufbereiten_VSE_Konstruktion(ByRef s1 As String, ByRef s2 As String)
        Dim E1 As String = ""
        Utility.Utility_ErrPos = "01:Aufbereiten_VSE_Konstruktion"

        Dim sp As Int32 = bau.EndAus_SpezialVentilAktiviert
        E1 = bau.form1_VentilSKB
        If sp = True Then E1 = bau.SP_Konstruktion_SKB
        If Trim(E1) = "" Then E1 = "~"
        s1 = E1
        E1 = "~"

        ' "0", "1", "2" and "4" give entry 42 and "5" gives 41; "3" or any other value leaves the
        ' "~" set above.
        If bau.form1_VentilHaube = "0" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "1" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "2" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "4" Then E1 = DRUCKDIALOG(42)
        If bau.form1_VentilHaube = "5" Then E1 = DRUCKDIALOG(41)

        If sp = True Then E1 = bau.SP_Konstruktion_Faltenbalg
        s2 = E1

    End Sub
    ''' <summary>
    ''' SWert1 is cleared first, but SWert is not, so an imedium outside 1 to 6 leaves the caller's
    ''' SWert unchanged.
    ''' </summary>
    Public Sub Aufbereiten_Aggregatzustand(ByRef SWert As String, ByRef SWert1 As String)
        Utility.Utility_ErrPos = "01:Aufbereiten_Aggregatzustand"

        SWert1 = ""
        If bau.form2_imedium = 1 Then SWert = DRUCKDIALOG(17) '"Gas/Dampf" '1 'Überschrift
        If bau.form2_imedium = 2 Then SWert = DRUCKDIALOG(18) '"Flüssigkeit" '2
        If bau.form2_imedium = 3 Then SWert = DRUCKDIALOG(19) '"Cryo" '3
        If bau.form2_imedium = 4 Then
            SWert = DRUCKDIALOG(20) '"O2"
            SWert1 = DRUCKDIALOG(21) '"Hilfsmedium: Wasser"
        End If
        If bau.form2_imedium = 5 Then SWert = DRUCKDIALOG(22)
        If bau.form2_imedium = 6 Then
            SWert = DRUCKDIALOG(23)
            If bau.form28_bmethode = 1 Then SWert1 = DRUCKDIALOG(24) 'Methode 1 ISO 4126-9
            If bau.form28_bmethode = 2 Then SWert1 = DRUCKDIALOG(25) 'Methode 2 DIN EN 161
            If bau.form28_bmethode = 3 Then SWert1 = DRUCKDIALOG(26) 'Methode vereinfacht
            If bau.form28_bmethode = 4 Then SWert1 = DRUCKDIALOG(27) 'Nadelhub 1 bar g
            If bau.form28_bmethode = 5 Then SWert1 = DRUCKDIALOG(28) 'Kundenvorgabe
        End If
        ' For medium 6 a suffix is always appended after a comma: entry 30 when Ergebnis_f01 is
        ' exactly 0, otherwise entry 29.
        If bau.form2_imedium = 6 Then
            If bau.Ergebnis_f01 = 0.0F Then
                SWert = SWert & ", " & DRUCKDIALOG(Const_Hubblock30Prozent) '", 30% des H"
            Else
                SWert = SWert & ", " & DRUCKDIALOG(29) '", 30% des Hub block"
            End If
        End If

    End Sub
    Public Sub Aufbereiten_Sortiment(ByRef SWert As String)
        Utility.Utility_ErrPos = "01:Aufbereiten_Sortiment"

        ' The SDIN check uses the whole trimmed, upper-cased series name; the later SM check uses
        ' only its first two characters.
        Dim SS As String = Trim(UCase(bau.form1_VentilSerieIntern))
        Dim iSortiment As Single = bau.form1_iSortiment

        If SS = "SDIN" Then
            ' SDIN remaps 3 and 4 to 13 and 7 and 8 to 14, so SDIN code 3 prints entry 137; the 13
            ' and 14 lines leave those values unchanged.
            If iSortiment = 3 Then iSortiment = 13 'neu SDIN
            If iSortiment = 4 Then iSortiment = 13 'neu SDIN
            If iSortiment = 7 Then iSortiment = 14 'neu SDIN
            If iSortiment = 8 Then iSortiment = 14 'neu SDIN
            If iSortiment = 13 Then iSortiment = 13 'neu SDIN
            If iSortiment = 14 Then iSortiment = 14 'neu SDIN
        End If

        SS = Trim(UCase(Mid(bau.form1_VentilSerieIntern, 1, 2)))
        ' Each code sets a default text, and an "SM" prefix then overrides codes 1, 2, 3, 4, 7 and
        ' 10 with entry 5 and codes 8 and 11 with entry 12; unmatched codes leave SWert untouched.
        If iSortiment = 1 Then SWert = DRUCKDIALOG(4)
        If iSortiment = 1 Then If SS = "SM" Then SWert = DRUCKDIALOG(5)
        If iSortiment = 2 Then SWert = DRUCKDIALOG(6)
        If iSortiment = 2 Then If SS = "SM" Then SWert = DRUCKDIALOG(5)
        If iSortiment = 3 Then SWert = DRUCKDIALOG(7)
        If iSortiment = 3 Then If SS = "SM" Then SWert = DRUCKDIALOG(5)
        If iSortiment = 4 Then SWert = DRUCKDIALOG(8)
        If iSortiment = 4 Then If SS = "SM" Then SWert = DRUCKDIALOG(5)
        If iSortiment = 5 Then SWert = DRUCKDIALOG(9)
        If iSortiment = 6 Then SWert = DRUCKDIALOG(152)
        If iSortiment = 7 Then SWert = DRUCKDIALOG(10)
        If iSortiment = 7 Then If SS = "SM" Then SWert = DRUCKDIALOG(5)
        If iSortiment = 8 Then SWert = DRUCKDIALOG(11)
        If iSortiment = 8 Then If SS = "SM" Then SWert = DRUCKDIALOG(12)
        If iSortiment = 9 Then SWert = DRUCKDIALOG(13)
        If iSortiment = 10 Then SWert = DRUCKDIALOG(14) 'Magnetventil
        If iSortiment = 10 Then If SS = "SM" Then SWert = DRUCKDIALOG(5)
        If iSortiment = 11 Then SWert = DRUCKDIALOG(15) 'Magnetventil
        If iSortiment = 11 Then If SS = "SM" Then SWert = DRUCKDIALOG(12)
        If iSortiment = 12 Then SWert = DRUCKDIALOG(16) 'Magnetventil
        If iSortiment = 13 Then SWert = DRUCKDIALOG(137)
        If iSortiment = 14 Then SWert = DRUCKDIALOG(138)
        If iSortiment = 15 Then SWert = DRUCKDIALOG(163)
        If iSortiment = 16 Then SWert = DRUCKDIALOG(162)

    End Sub
    ''' <summary>
    ''' Returns -1 when the user picked a different unit and 0 otherwise; On Error Resume Next means
    ''' any failing step is skipped silently.
    ''' </summary>
    Public Function EinheitAusFormWaehlen(ByVal C As Label, ByVal EFelderPos As Integer, ByVal Gruppe As Int32, ByVal EinheitAlt As Int32, ByRef Efelder1 As String, ByRef EinheitNeu As Int32) As Int32
        Dim S As String = ""

        On Error Resume Next
        Utility.Utility_ErrPos = "01:EinheitAusFormWaehlen"
        EinheitAusFormWaehlen = 0

        Dim ModulEinheiten As New ModulEinheiten

        ' The dialog receives the unit group and the current unit through the text of its labels.
        ModulEinheiten.LabelGruppe.Text = Gruppe
        ModulEinheiten.LabelEinheit.Text = EinheitAlt

        Utility_Result = ModulEinheiten.ShowDialog()

        ' The chosen unit comes back through the registry value "NeueEinheit"; clearing it right
        ' after reading means a later call only sees a value written during its own dialog.
        Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", "", S)
        Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "NeueEinheit", "")

        Call Einheiten.UnitBestimmenIndex(S, EinheitNeu)

        If EinheitNeu <> EinheitAlt Then
            EinheitAusFormWaehlen = -1
            ' The Mid statement overwrites characters 28 and 29 in place without changing the
            ' length, e.g. unit 7 writes "07".
            Mid(Efelder1, 28, 2) = Format(EinheitNeu, "00")
            ' The label C is re-captioned for the new unit in the current language.
            Call Einheiten.UnitLabelBelegen(C, Utility.Utility_Sprache, Gruppe, EinheitNeu)
        End If

        ModulEinheiten.Dispose()

    End Function

End Module
