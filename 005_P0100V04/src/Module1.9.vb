' Fills the result placeholders of a Word document for calculation formulas 601, 602 and 612,
' using values already stored in the shared bau structure. The routine checks bau.Ergebnis_formel
' against each formula number in turn, and since it holds one value at a time, at most one branch
' runs. Each branch first passes a DRUCKDIALOG text for #formelinfo1#, then formats each result
' field into the shared scratch string UNITra and passes it to WORDErsetzen with its #fkNN# token.
' It then passes a second info text for #formelinfo2# and finishes by calling
' Ausgabe_info_zur_formel on the same document.
Imports System.Environment
Imports System.Math
Partial Public Module Module1

    ''' <summary>
    ''' DOCVentil is untyped, so it is handed on to WORDErsetzen and Ausgabe_info_zur_formel without
    ''' any type check here; for any other formula number the routine only sets Utility_ErrPos.
    ''' </summary>
    Private Sub Ausgabe_fk_601_602_612(ByVal DOCVentil)
        ' The shared Utility_ErrPos is set before any replacement, so it names this routine for
        ' everything that follows.
        Utility_ErrPos = "01:Ausgabe_fk_601_602_612"


        ' For formula 601, 18 values are written, fk01 to fk18, and both info tokens take
        ' DRUCKDIALOG(67).
        If bau.Ergebnis_formel = 601 Then
            ' Info tokens are passed with 7 as the fifth argument, and numeric values with 8.
            Call WORDErsetzen(DOCVentil, DRUCKDIALOG(67), "#formelinfo1#", 0, 7, 0, 0, 0)

            ' Each pattern fixes the number of decimals and keeps at least one integer digit, e.g.
            ' 0.456 with "######0.00" gives "0.46" and 12.3 with "#####0.000" gives "12.300"; the
            ' decimal separator follows the current culture.
            UNITra = Format(bau.Ergebnis_f01, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f02, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f03, "#######0.0")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f04, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f05, "#######0.0")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f06, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f07, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)

            ' fk18 is filled between fk07 and fk08, so the order of calls does not follow the
            ' token numbers.
            UNITra = Format(bau.Ergebnis_f18, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk18#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f08, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk08#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f09, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk09#", 0, 8, 0, 0, 0)

            Call WORDErsetzen(DOCVentil, DRUCKDIALOG(67), "#formelinfo2#", 0, 7, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f10, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk10#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f11, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk11#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f12, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk12#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f13, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk13#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f14, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk14#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f15, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk15#", 0, 8, 0, 0, 0)
            UNITra = Format(bau.Ergebnis_f16, "#######0.0")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk16#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f17, "#######0.0")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk17#", 0, 8, 0, 0, 0)

            ' Called only after every placeholder of this formula has been handed over.
            Call Ausgabe_info_zur_formel(DOCVentil)
        End If

        If bau.Ergebnis_formel = 602 Then
            ' Only rule sets 4 and 5 supply a #formelinfo1# text; for any other value of
            ' form2_iregelwerk no call is made for that token.
            If bau.form2_iregelwerk = 4 Then
                Call WORDErsetzen(DOCVentil, DRUCKDIALOG(65), "#formelinfo1#", 0, 7, 0, 0, 0)

            ElseIf bau.form2_iregelwerk = 5 Then
                Call WORDErsetzen(DOCVentil, DRUCKDIALOG(66), "#formelinfo1#", 0, 7, 0, 0, 0)

            End If

            ' Formula 602 fills twelve values, fk01 to fk12, and the number of decimals per token
            ' differs from formula 601, e.g. fk02 has two here but three there.
            UNITra = Format(bau.Ergebnis_f01, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f02, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f03, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f04, "#######0.0")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f05, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f06, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)

            ' #formelinfo2# gets DRUCKDIALOG(66) for rule set 5 and DRUCKDIALOG(65) for any
            ' other rule set.
            If bau.form2_iregelwerk = 5 Then
                Call WORDErsetzen(DOCVentil, DRUCKDIALOG(66), "#formelinfo2#", 0, 7, 0, 0, 0)
            Else
                Call WORDErsetzen(DOCVentil, DRUCKDIALOG(65), "#formelinfo2#", 0, 7, 0, 0, 0)
            End If

            UNITra = Format(bau.Ergebnis_f07, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f08, "#######0.0")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk08#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f09, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk09#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f10, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk10#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f11, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk11#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f12, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk12#", 0, 8, 0, 0, 0)

            Call Ausgabe_info_zur_formel(DOCVentil)
        End If

        ' Formula 612 fills fk01 to fk06 and fk09 to fk15; no call is made for fk07 or fk08.
        If bau.Ergebnis_formel = 612 Then

            ' DRUCKDIALOG(96) is used for both info tokens of this formula, whatever the rule set.
            Call WORDErsetzen(DOCVentil, DRUCKDIALOG(96), "#formelinfo1#", 0, 7, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f01, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f02, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f03, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f04, "#######0.0")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f05, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f06, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)

            Call WORDErsetzen(DOCVentil, DRUCKDIALOG(96), "#formelinfo2#", 0, 7, 0, 0, 0)

            ' Values fk09 to fk15 follow the second info token, mirroring the two-part layout of
            ' the other formulas.
            UNITra = Format(bau.Ergebnis_f09, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk09#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f10, "#######0.0")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk10#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f11, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk11#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f12, "#####0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk12#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f13, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk13#", 0, 8, 0, 0, 0)

            UNITra = Format(bau.Ergebnis_f14, "######0.00")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk14#", 0, 8, 0, 0, 0)

            ' This pattern has one more leading # than the others, but it still gives three
            ' decimals, e.g. 7.5 becomes "7.500".
            UNITra = Format(bau.Ergebnis_f15, "######0.000")
            Call WORDErsetzen(DOCVentil, UNITra, "#fk15#", 0, 8, 0, 0, 0)

            ' Same closing step as the other two branches, run once per call after the last
            ' placeholder.
            Call Ausgabe_info_zur_formel(DOCVentil)
        End If
    End Sub


End Module
