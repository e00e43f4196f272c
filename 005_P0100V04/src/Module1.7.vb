' Fills placeholder tokens in a document object with formatted calculation results from
' GlobalBufferV4.bau. Ergebnis_formel decides which tokens are filled and which number formats are
' used. Each of the two routines covers one family of formula codes (101, 102, 112 and 201, 202,
' 212) with independent If blocks. They all test the same field, so at most one block per routine
' runs, and an unmatched code replaces nothing. Every value passes through the module-level UNITra
' string, which is overwritten right before each WORDErsetzen call, so each format line must stay
' paired with its replace line.
Option Explicit On
Option Strict Off
Imports VB = Microsoft.VisualBasic
Partial Module Module1


    ''' <summary>
    ''' Writes the formula description into #formelinfo1# and results f01 onward into the #fkNN#
    ''' tokens for codes 101, 102 and 112, passing DOCVentil on to every WORDErsetzen call.
    ''' </summary>
    Private Sub Ausgabe_fk_101_102_112(ByVal DOCVentil As System.Object)
        ' Stores a fixed position label in Utility.Utility_ErrPos before any document work; the
        ' label does not vary with the formula code.
        Utility.Utility_ErrPos = "01:Ausgabe_fk_101_102_103_112"

        ' Starts empty, so #fk01x# receives a defined string even if Aufbereiten_Querschnitt
        ' leaves buffer1 unchanged.
        Dim buffer1 As String = ""
        Dim buffer2 As String = ""


        '*** fk101 ***
        If GlobalBufferV4.bau.Ergebnis_formel = 101 Then

            ' The description comes from entry 67 of DRUCKDIALOG; description calls pass 0, 7
            ' where the value calls pass 0, 8.
            WORDErsetzen(DOCVentil, DRUCKDIALOG(67), "#formelinfo1#", 0, 7, 0, 0, 0)

            ' The zeros after the point force four decimals, so 12.3456789 becomes 12.3457 and 0.5
            ' becomes 0.5000; the leading # signs add no padding.
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f01, "####0.0000")
            WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)

            ' Only codes 101 and 201 fill the extra #fk01x# token, using whatever text buffer1
            ' holds after the "EQ" call.
            Call Aufbereiten_Querschnitt("EQ", buffer1, buffer2)
            WORDErsetzen(DOCVentil, buffer1, "#fk01x#", 0, 8, 0, 0, 0)

            ' One decimal, so 1234.56 is rounded to 1234.6.
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f02, "#######0.0")
            WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f03, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f04, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f05, "#######0.0")
            WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f06, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f07, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)

            ' Two decimals here, unlike the three used for f09 and f10 below.
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f08, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk08#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f09, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk09#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f10, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk10#", 0, 8, 0, 0, 0)

        End If

        '*** fk102 ***
        If GlobalBufferV4.bau.Ergebnis_formel = 102 Then
            ' Code 102 uses entry 65 and writes only f01 to f08; #fk01x#, #fk09# and #fk10# get no
            ' value from this block.
            WORDErsetzen(DOCVentil, DRUCKDIALOG(65), "#formelinfo1#", 0, 7, 0, 0, 0)
            ' f01 has two decimals for 102 against four for 101, so 3.14159 prints as 3.14.
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f01, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f02, "#######0.0")
            WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f03, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f04, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f05, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f06, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f07, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f08, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk08#", 0, 8, 0, 0, 0)

        End If

        '*** fk112 ***
        If GlobalBufferV4.bau.Ergebnis_formel = 112 Then

            ' Code 112 takes entry 96 for the description and has no #fk01x# line; it fills tokens
            ' up to #fk09#.
            WORDErsetzen(DOCVentil, DRUCKDIALOG(96), "#formelinfo1#", 0, 7, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f01, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f02, "#######0.0")
            WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f03, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f04, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f05, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f06, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)
            ' f07 has two decimals for 112 but three for 101 and 102, so the format strings differ
            ' per block and cannot be shared.
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f07, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f08, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk08#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f09, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk09#", 0, 8, 0, 0, 0)

        End If

    End Sub

    '-----------------------------------
    Private Sub Ausgabe_fk_201_202_212(ByVal DOCVentil As System.Object)
        ' Same marker step as the first routine, with its own fixed label.
        Utility.Utility_ErrPos = "01:Ausgabe_fk_201_202_203_212"

        Dim buffer1 As String = ""
        Dim buffer2 As String = ""


        '*** fk201 ***
        If GlobalBufferV4.bau.Ergebnis_formel = 201 Then

            ' Code 201 matches 101 for the description and the #fk01x# text, but its f04 uses one
            ' decimal and it stops at f09.
            WORDErsetzen(DOCVentil, DRUCKDIALOG(67), "#formelinfo1#", 0, 7, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f01, "####0.0000")
            WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)

            Call Aufbereiten_Querschnitt("EQ", buffer1, buffer2)
            WORDErsetzen(DOCVentil, buffer1, "#fk01x#", 0, 8, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f02, "#######0.0")
            WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f03, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f04, "#######0.0")
            WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f05, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f06, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk06#", 0, 8, 0, 0, 0)

            ' Here f09 is filled between f06 and f07; the other blocks go in numeric order.
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f09, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk09#", 0, 8, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f07, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk07#", 0, 8, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f08, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk08#", 0, 8, 0, 0, 0)

        End If


        '*** fk202 ***
        If GlobalBufferV4.bau.Ergebnis_formel = 202 Then

            ' form2_iregelwerk chooses the description: 4 selects entry 65 and 5 selects entry 66.
            ' Any other value leaves #formelinfo1# without a replacement from this block.
            If GlobalBufferV4.bau.form2_iregelwerk = 4 Then
                WORDErsetzen(DOCVentil, DRUCKDIALOG(65), "#formelinfo1#", 0, 7, 0, 0, 0)
            ElseIf GlobalBufferV4.bau.form2_iregelwerk = 5 Then
                WORDErsetzen(DOCVentil, DRUCKDIALOG(66), "#formelinfo1#", 0, 7, 0, 0, 0)
            End If
            ' Code 202 writes only f01 to f05; f02 has three decimals and f03 one, the reverse of
            ' the 201 block.
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f01, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f02, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f03, "#######0.0")
            WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f04, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f05, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)
        End If

        '*** fk212 ***
        If GlobalBufferV4.bau.Ergebnis_formel = 212 Then

            ' Code 212 uses the same five tokens and formats as 202, but takes entry 96 for the
            ' description with no form2_iregelwerk check.
            WORDErsetzen(DOCVentil, DRUCKDIALOG(96), "#formelinfo1#", 0, 7, 0, 0, 0)

            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f01, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk01#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f02, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk02#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f03, "#######0.0")
            WORDErsetzen(DOCVentil, UNITra, "#fk03#", 0, 8, 0, 0, 0)
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f04, "#####0.000")
            WORDErsetzen(DOCVentil, UNITra, "#fk04#", 0, 8, 0, 0, 0)

            ' #fk05# is the highest token this block fills; with two decimals, 17.5 appears as
            ' 17.50.
            UNITra = Format(GlobalBufferV4.bau.Ergebnis_f05, "######0.00")
            WORDErsetzen(DOCVentil, UNITra, "#fk05#", 0, 8, 0, 0, 0)

        End If

    End Sub

End Module
