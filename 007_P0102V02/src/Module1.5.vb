' Fills placeholders of the form #name# in the Word document passed as DOCVentil, through
' WORDErsetzen, with the module title and the drive input data of the current configuration in
' bau. Each numeric field runs the same chain: UnitUmrechnen converts the stored value into the
' output unit, UnitAufbereiten turns it into text, UnitBestimmenText supplies the unit label, and
' UTILITYFestFormat applies a format code. The conversion state (UNITGruppe, UNITEinheit,
' UNITEinheitNeu, UNITWert, UNITErgebnis, UNITRcode) is shared module-level storage, and each
' block overwrites it. So each block must set all of it before converting. Any field that is not
' filled gets "~" instead.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop

Imports System.Data.DataTable
Imports System.Data.DataRow

Imports DatenLibrary.clsDatenzugriff

Imports Microsoft.Office.Interop.Word

Partial Module Module1

    ''' <summary>
    ''' Writes two title lines. The first goes to #modul# and may carry an extra DRUCKDIALOG text
    ''' chosen from the internal valve code. The second goes to #modul1# and falls back to "~" when
    ''' blank. The two WORDErsetzen calls differ only in their fifth argument, 12 versus 10.
    ''' </summary>
    Sub Ausgabe_Modultitel(ByVal DOCVentil)

        Dim ModulTitel_Ausdruck As String

        ModulTitel_Ausdruck = Utility_ModulTitel_Ausdruck

        ' Only the first five characters are compared, and the comparison ignores case. For
        ' example, "va500-12" becomes "VA500" and appends DRUCKDIALOG(9). The two codes exclude
        ' each other, so at most one suffix is added.
        If UCase(Mid$(bau.form2_armaturintern, 1, 5)) = "VA500" Then ModulTitel_Ausdruck = ModulTitel_Ausdruck & " " & DRUCKDIALOG(9)
        If UCase(Mid$(bau.form2_armaturintern, 1, 5)) = "VA510" Then ModulTitel_Ausdruck = ModulTitel_Ausdruck & " " & DRUCKDIALOG(10)

        WORDErsetzen(DOCVentil, ModulTitel_Ausdruck, "#modul#", -1, 12, 0, 0, 0)

        Utility_ErrPos = "102.00:WordDokumentErstellen"

        ModulTitel_Ausdruck = Utility_ModulTitel_Ausdruck1
        ' A blank or all-space second title is replaced by "~", so that #modul1# is still
        ' overwritten.
        If Trim$(ModulTitel_Ausdruck) = "" Then ModulTitel_Ausdruck = "~"
        WORDErsetzen(DOCVentil, ModulTitel_Ausdruck, "#modul1#", -1, 10, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Writes the drive input values and their unit labels into paired placeholders, where #x#
    ''' holds the value and #ux# holds the unit. It also writes the medium, two fields that depend
    ''' on form7_Agew, and two handwheel fields that depend on form7_aopt1.
    ''' </summary>
    Sub Ausgabe_antreingabe(ByVal DOCVentil)

        Dim DruckAusgabe As String
        Dim Dummy As String
        Dim idummy As Integer
        Dim Ldr As Integer

        Dim A As String = "D"

        ' Any language code other than 2 keeps the German table ("D"). This matters only for the
        ' handwheel lookup below.
        If Utility_DruckSprache = 1 Then A = "D"
        If Utility_DruckSprache = 2 Then A = "E"

        DruckAusgabe = "~"
        Dummy = "~"


        ' Group 2, for #ta#, is the only group in this section that is formatted with "I05.00".
        ' Groups 1 and 17 use "F06.00".
        UNITGruppe = 2
        UNITEinheit = bau.form7_unit_0
        UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
        UNITWert = bau.form7_werte1_0
        ' When the stored value equals 3.0E+33, conversion and label lookup are skipped. Both
        ' placeholders then keep the "~" that was set just before.
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, Dummy, "")
        End If
        UTILITYFestFormat("I05.00", DruckAusgabe)
        WORDErsetzen(DOCVentil, DruckAusgabe, "#ta#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, Dummy, "#uta#", 0, 8, 0, 0, 0)
        '-----------------------------------------------------
        DruckAusgabe = "~"
        Dummy = "~"
        UNITGruppe = 1
        UNITEinheit = bau.form7_unit_1
        UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
        UNITWert = bau.form7_werte1_1
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, Dummy, "")
        End If
        UTILITYFestFormat("F06.00", DruckAusgabe)
        WORDErsetzen(DOCVentil, DruckAusgabe, "#pa#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, Dummy, "#upa#", 0, 8, 0, 0, 0)
        '-----------------------------------------------------
        DruckAusgabe = "~"
        Dummy = "~"
        UNITGruppe = 1
        UNITEinheit = bau.form7_unit_2
        UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
        UNITWert = bau.form7_werte1_2
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, Dummy, "")
        End If
        UTILITYFestFormat("F06.00", DruckAusgabe)
        WORDErsetzen(DOCVentil, DruckAusgabe, "#pbs#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, Dummy, "#upbs#", 0, 8, 0, 0, 0)
        '-----------------------------------------------------
        DruckAusgabe = "~"
        Dummy = "~"
        UNITGruppe = 1
        UNITEinheit = bau.form7_unit_3
        UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
        UNITWert = bau.form7_werte1_3
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 0)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, Dummy, "")
        End If
        UTILITYFestFormat("F06.00", DruckAusgabe)
        WORDErsetzen(DOCVentil, DruckAusgabe, "#pbo#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, Dummy, "#upbo#", 0, 8, 0, 0, 0)
        '-----------------------------------------------------
        DruckAusgabe = "~"
        Dummy = "~"
        UNITGruppe = 17
        UNITEinheit = bau.form7_unit_4
        UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
        UNITWert = bau.form7_werte1_4
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            ' The two group-17 fields pass 1 as the last argument of UnitAufbereiten, while all
            ' other fields pass 0.
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 1)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, Dummy, "")
        End If
        UTILITYFestFormat("F06.00", DruckAusgabe)
        WORDErsetzen(DOCVentil, DruckAusgabe, "#dps#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, Dummy, "#udps#", 0, 8, 0, 0, 0)
        '-----------------------------------------------------
        DruckAusgabe = "~"
        Dummy = "~"
        UNITGruppe = 17
        UNITEinheit = bau.form7_unit_5
        UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
        UNITWert = bau.form7_werte1_5
        If UNITWert <> 3.0E+33F Then
            UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 1)
            UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, Dummy, "")
        End If
        UTILITYFestFormat("F06.00", DruckAusgabe)
        WORDErsetzen(DOCVentil, DruckAusgabe, "#dpo#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, Dummy, "#udpo#", 0, 8, 0, 0, 0)
        '-----------------------------------------------------

        If bau.form2_imedium = 0 Then DruckAusgabe = DRUCKDIALOG(0)
        If bau.form2_imedium = 1 Then DruckAusgabe = DRUCKDIALOG(1)
        WORDErsetzen(DOCVentil, DruckAusgabe, "#medium#", 0, 8, 0, 0, 0)
        '------------------------------------

        If bau.form7_Agew = 0 Or bau.form7_Agew = 5 Then
            DruckAusgabe = "~"
            Dummy = "~"
            WORDErsetzen(DOCVentil, DruckAusgabe, "#tserf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, Dummy, "#utserf#", 0, 8, 0, 0, 0)
        Else

            DruckAusgabe = "~"
            Dummy = "~"
            UNITGruppe = 21
            ' The source and target units are the same in group 21, so the value passes through
            ' only for its text formatting. The unit label is a fixed literal ("s" here, "%" for
            ' #un#) instead of coming from UnitBestimmenText.
            UNITEinheit = 1
            UNITEinheitNeu = 1
            UNITWert = bau.form7_werte1_6
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 0)
                ' The label is set only when a value was converted. A skipped value leaves both
                ' placeholders as "~".
                Dummy = "s"
            End If
            UTILITYFestFormat("F06.00", DruckAusgabe)
            WORDErsetzen(DOCVentil, DruckAusgabe, "#tserf#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, Dummy, "#utserf#", 0, 8, 0, 0, 0)

        End If

        If bau.form7_Agew = 0 Or bau.form7_Agew = 5 Then
            DruckAusgabe = "~"
            Dummy = "~"
            WORDErsetzen(DOCVentil, DruckAusgabe, "#un#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, Dummy, "#uun#", 0, 8, 0, 0, 0)
        Else

            DruckAusgabe = "~"
            Dummy = "~"
            UNITGruppe = 21
            UNITEinheit = 9
            UNITEinheitNeu = 9
            UNITWert = bau.form7_werte1_7
            If UNITWert <> 3.0E+33F Then
                UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 0)
                Dummy = "%"
            End If
            UTILITYFestFormat("F06.00", DruckAusgabe)
            WORDErsetzen(DOCVentil, DruckAusgabe, "#un#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, Dummy, "#uun#", 0, 8, 0, 0, 0)

        End If

        '-----------------------------------------------------
        'Kraftrichtung Handrad
        '-----------------------------------------------------
        If bau.form7_Agew = 0 Then
            ' When form7_Agew is 0, #handradkraft# and #fhmax# split on form7_aopt1. A value of 2
            ' fills only #fhmax#, and any other value fills only #handradkraft#.
            If bau.form7_aopt1 <> 2 Then
                ' Searches the first three entries of the language table for the one whose code
                ' matches form7_aopt1. The whole entry text, including its code column, becomes
                ' the placeholder text. If no entry matches, #handradkraft# is not replaced at
                ' all.
                For Ldr = 0 To 2
                    If A = "D" Then DruckAusgabe = Hopt1_deu(Ldr)
                    If A = "E" Then DruckAusgabe = Hopt1_eng(Ldr)
                    ' The entry code sits at characters 32 to 34. For example, "  1" gives Val =
                    ' 1, which matches form7_aopt1 = 1. Non-numeric text gives 0.
                    idummy = CInt(Val(Mid$(DruckAusgabe, 32, 3)))
                    If idummy = bau.form7_aopt1 Then
                        WORDErsetzen(DOCVentil, DruckAusgabe, "#" & "handradkraft" & "#", 0, 8, 0, 0, 0)
                        Exit For
                    End If
                Next
            Else
                DruckAusgabe = "~"
                WORDErsetzen(DOCVentil, DruckAusgabe, "#" & "handradkraft" & "#", 0, 8, 0, 0, 0)
            End If
        Else
            DruckAusgabe = "~"
            WORDErsetzen(DOCVentil, DruckAusgabe, "#" & "handradkraft" & "#", 0, 8, 0, 0, 0)
        End If

        '-----------------------------------------------------
        'hmax Handrad für MGD/elektrischen Antrieb
        '-----------------------------------------------------
        If bau.form7_Agew = 0 Then
            ' The maximum handwheel value uses unit group 10 and integer format "I05.00". It
            ' follows the same convert, format and label chain as the fields above.
            If bau.form7_aopt1 = 2 Then
                DruckAusgabe = "~"
                Dummy = "~"
                UNITGruppe = 10
                UNITEinheit = bau.form7_unit_8
                UNITEinheitNeu = CInt(bau.AusgabeUnit(UNITGruppe))
                UNITWert = bau.form7_werte1_8
                If UNITWert <> 3.0E+33F Then
                    UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
                    UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, DruckAusgabe, 0)
                    UnitBestimmenText(Utility_Sprache, UNITGruppe, UNITEinheitNeu, Dummy, "")
                End If
                UTILITYFestFormat("I05.00", DruckAusgabe)
                WORDErsetzen(DOCVentil, DruckAusgabe, "#fhmax#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, Dummy, "#ufhmax#", 0, 8, 0, 0, 0)
            Else
                ' For the other cases of form7_Agew and form7_aopt1, both #fhmax# placeholders get
                ' "~".
                DruckAusgabe = "~"
                Dummy = "~"
                WORDErsetzen(DOCVentil, DruckAusgabe, "#fhmax#", 0, 8, 0, 0, 0)
                WORDErsetzen(DOCVentil, Dummy, "#ufhmax#", 0, 8, 0, 0, 0)
            End If
        Else
            DruckAusgabe = "~"
            Dummy = "~"
            WORDErsetzen(DOCVentil, DruckAusgabe, "#fhmax#", 0, 8, 0, 0, 0)
            WORDErsetzen(DOCVentil, Dummy, "#ufhmax#", 0, 8, 0, 0, 0)
        End If

        '-----------------------------------------------------
    End Sub


End Module
