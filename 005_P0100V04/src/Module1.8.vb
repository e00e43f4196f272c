' Fills result placeholders in an open Word document with the formatted results held in bau, with
' one routine per formula group. Each routine first stores a position label in
' Utility.Utility_ErrPos. It then replaces #formelinfo1# with a DRUCKDIALOG text and each #fkNN#
' marker with one Ergebnis field passed through Format. The shared UNITra variable holds every
' value in turn, so each replacement must directly follow its own Format call.
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Color
Partial Public Module Module1

    ''' <summary>
    ''' Handles formula 204 by writing the heading from DRUCKDIALOG(164), nine results and a
    ''' cross-section text. The Format patterns set the decimals for each value: 12.345678 with
    ''' "####0.0000" becomes 12.3457, and 0.04 with "#######0.0" becomes 0.0. The decimal sign
    ''' follows the current culture.
    ''' </summary>
    Private Sub Ausgabe_fk_204(ByVal DOCVentil As Object)
        Dim BT As String = "", HT As String = ""

        Utility.Utility_ErrPos = "01:Ausgabe_fk_204"

        WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(164), "#formelinfo1#", 0, 7, 0, 0, 0)

        UNITra = Format(bau.Ergebnis_f01, "####0.0000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)

        ' BT and HT start empty and are handed to Aufbereiten_Querschnitt. Only BT is used
        ' afterwards, written into #fk01x#, and HT is not read here.
        Aufbereiten_Querschnitt("EQ", BT, HT)

        WordUtility.WORDErsetzen(DOCVentil, BT, "#fk01x#", 0, 8, 0, 0, 0)

        UNITra = Format(bau.Ergebnis_f02, "#######0.0") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)

        UNITra = Format(bau.Ergebnis_f03, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
        UNITra = Format(bau.Ergebnis_f04, "#######0.0") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)
        UNITra = Format(bau.Ergebnis_f05, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
        UNITra = Format(bau.Ergebnis_f06, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)
        ' Marker names do not follow the field numbers from here on: f07 goes to #fk09#, f08 to
        ' #fk07# and f09 to #fk08#. The template and this mapping have to be changed together.
        UNITra = Format(bau.Ergebnis_f07, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk09#", 0, 8, 0, 0, 0)
        UNITra = Format(bau.Ergebnis_f08, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)
        UNITra = Format(bau.Ergebnis_f09, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk08#", 0, 8, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Checks bau.Ergebnis_formel in three separate If blocks. At most one of them runs, and for
    ''' any value other than 401, 402 or 412 the document is left unchanged.
    ''' </summary>
    Private Sub Ausgabe_fk_401_402_412(ByVal DOCVentil As Object)
        Dim BT As String = "", HT As String = ""

        Utility.Utility_ErrPos = "01:Ausgabe_fk_401_402_403_412"

        ' Only the 401 block fills #fk01x# through Aufbereiten_Querschnitt, and it writes eight
        ' results in total.
        If bau.Ergebnis_formel = 401 Then
            WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(67), "#formelinfo1#", 0, 7, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f01, "####0.0000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)

            Aufbereiten_Querschnitt("EQ", BT, HT)

            WordUtility.WORDErsetzen(DOCVentil, BT, "#fk01x#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f02, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f03, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f04, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f05, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f06, "######0.00") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f07, "#######0.0") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f08, "#######0.0") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk08#", 0, 8, 0, 0, 0)
        End If

        ' The 402 and 412 blocks use the same patterns for f01 to f06. They differ only in the
        ' heading text and in 412 also writing f07.
        If bau.Ergebnis_formel = 402 Then
            WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(65), "#formelinfo1#", 0, 7, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f01, "######0.00") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f02, "#######0.0") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f03, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f04, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f05, "######0.00") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f06, "######0.00") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)
        End If

        If bau.Ergebnis_formel = 412 Then
            WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(96), "#formelinfo1#", 0, 7, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f01, "######0.00") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f02, "#######0.0") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f03, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f04, "#####0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f05, "######0.00") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f06, "######0.00") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)
            ' This pattern keeps three decimals with room for seven integer digits, so 1.23456
            ' becomes 1.235.
            UNITra = Format(bau.Ergebnis_f07, "######0.000") : WordUtility.WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)
        End If
    End Sub

End Module
