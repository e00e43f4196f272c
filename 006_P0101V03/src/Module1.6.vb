Option Strict Off
Option Explicit On

Partial Module Module1

    ''' <summary>
    ''' Returns one stored dimension through ByRef parameters. wert is overwritten only when the
    ''' stored entry differs from it and is not 3.0E+33F; geaendert is then set to -1 and is
    ''' otherwise left as the caller had it, so callers can OR several calls together.
    ''' </summary>
    Private Sub ArmaturenKonstruktionsMasse801(ByVal was As String, _
                                               ByRef wert As Single, _
                                               ByRef stringwert As String, _
                                               ByRef geaendert As Integer)

        Dim i As Integer
        ' typ stays Nothing for an unknown code, and Nothing never equals "N", so unknown codes
        ' leave wert, stringwert and geaendert untouched.
        Dim typ As String

        ' The marker moves from "01" to "99" only if the body runs to its end; the early exit on
        ' the next line leaves it at "01".
        Utility_ErrPos = "01:ArmaturenKonstruktionsMasse801"


        ' A zero flag turns the whole lookup off, so all three ByRef outputs keep their incoming
        ' values.
        If bau.form1_801_KMasseFlag = 0 Then Exit Sub

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        'welche maße sind zu berechnen:

        was = was.ToUpper

        ' The codes are distinct, so at most one of these tests matches. Because was was
        ' uppercased, "h1" matches "H1" and gives slot 5; the two weight codes take slots 20 and
        ' 21.
        If was = "DN" Then typ = "N" : i = 0
        If was = "DN1" Then typ = "N" : i = 1
        If was = "L" Then typ = "N" : i = 2
        If was = "L1" Then typ = "N" : i = 3
        If was = "H" Then typ = "N" : i = 4
        If was = "H1" Then typ = "N" : i = 5
        If was = "A" Then typ = "N" : i = 6
        If was = "A1" Then typ = "N" : i = 7
        If was = "B" Then typ = "N" : i = 8
        If was = "B1" Then typ = "N" : i = 9
        If was = "B2" Then typ = "N" : i = 10
        If was = "C" Then typ = "N" : i = 11
        If was = "C1" Then typ = "N" : i = 12
        If was = "D" Then typ = "N" : i = 13
        If was = "E" Then typ = "N" : i = 14
        If was = "E1" Then typ = "N" : i = 15
        If was = "G" Then typ = "N" : i = 16
        If was = "J" Then typ = "N" : i = 17
        If was = "K" Then typ = "N" : i = 18
        If was = "M" Then typ = "N" : i = 19
        If was = "GEWICHTMITANTRIEB" Then typ = "N" : i = 20
        If was = "GEWICHTOHNEANTRIEB" Then typ = "N" : i = 21

        ' stringwert is cleared for every known code, even when wert itself does not change.
        ' Example: wert = 12.5 and form1_werte4(2) = 15 for "L" gives wert = 15 and geaendert =
        ' -1; if the slot already held 12.5, only stringwert is cleared.
        If typ = "N" Then
            stringwert = ""
            If bau.form1_werte4(i) <> 3.0E+33F Then
                If bau.form1_werte4(i) <> wert Then
                    wert = bau.form1_werte4(i)
                    geaendert = -1
                End If
            End If
        End If

        If typ = "A" Then
        End If


        Utility_ErrPos = "99:ArmaturenKonstruktionsMasse801"

    End Sub

    ''' <summary>
    ''' DOCVentil has no declared type, so with Option Strict Off every use of it is late bound and
    ''' only WORDErsetzen touches it. Every value follows the same steps: read a form1_werte6 slot,
    ''' convert it with UnitAufbereiten, format it with "F07.00", and replace one token.
    ''' </summary>
    Private Sub WORD_ZusatzAngaben(ByVal DOCVentil)

        Utility_ErrPos = "01:WORD_Zusatzangaben"

        'Berechnungsdaten / Zusatzangaben
        Dim sattesi As Single
        ' sattein is reused for every value and ends up as "~" for the cleanup pass at the end.
        Dim sattein As String

        'trennung

        sattesi = GlobalBufferV3.bau.form1_werte6(0)
        ' The first two arguments differ by row: (10,1) for the first two values of each group,
        ' (11,1) for the next two, and (3,3) for the last three. UNITRcode is overwritten on each
        ' call and not checked here.
        UNITRcode = UnitAufbereiten(10, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        ' Token numbers do not follow slot order. #w10 to #w13 take slots 0 to 3, but #w14 to #w16
        ' take slots 12 to 14.
        WORDErsetzen(DOCVentil, sattein, "#w10#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(1)
        UNITRcode = UnitAufbereiten(10, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w11#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(2)
        UNITRcode = UnitAufbereiten(11, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w12#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(3)
        UNITRcode = UnitAufbereiten(11, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w13#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(12)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w14#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(13)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w15#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(14)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w16#", 0, 8, 0, 0, 0)

        ' Second group: #w20 to #w23 come from slots 4 to 7, and #w24 to #w26 from slots 15 to 17.
        Utility_ErrPos = "02:WORD_Zusatzangaben"
        sattesi = GlobalBufferV3.bau.form1_werte6(4)
        UNITRcode = UnitAufbereiten(10, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w20#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(5)
        UNITRcode = UnitAufbereiten(10, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w21#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(6)
        UNITRcode = UnitAufbereiten(11, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w22#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(7)
        UNITRcode = UnitAufbereiten(11, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w23#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(15)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w24#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(16)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w25#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(17)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w26#", 0, 8, 0, 0, 0)

        ' Third group: #w30 to #w33 come from slots 8 to 11, and #w34 to #w36 from slots 18 to 20.
        Utility_ErrPos = "03:WORD_Zusatzangaben"
        sattesi = GlobalBufferV3.bau.form1_werte6(8)
        UNITRcode = UnitAufbereiten(10, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w30#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(9)
        UNITRcode = UnitAufbereiten(10, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w31#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(10)
        UNITRcode = UnitAufbereiten(11, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w32#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(11)
        UNITRcode = UnitAufbereiten(11, 1, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w33#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(18)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w34#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(19)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w35#", 0, 8, 0, 0, 0)

        sattesi = GlobalBufferV3.bau.form1_werte6(20)
        UNITRcode = UnitAufbereiten(3, 3, sattesi, Utility_sdecimal, sattein, 0)
        UTILITYFestFormat("F07.00", sattein)
        WORDErsetzen(DOCVentil, sattein, "#w36#", 0, 8, 0, 0, 0)

        Utility_ErrPos = "99:WORD_Zusatzangaben"

        ' Every token is written again with "~", so any #wNN# still in the document after the
        ' value pass shows as "~" instead of a raw placeholder. This pass must stay after the
        ' value pass, or it would take the tokens before the values could.
        sattein = "~"
        WORDErsetzen(DOCVentil, sattein, "#w10#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w11#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w12#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w13#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w14#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w15#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w16#", 0, 8, 0, 0, 0)

        WORDErsetzen(DOCVentil, sattein, "#w20#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w21#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w22#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w23#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w24#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w25#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w26#", 0, 8, 0, 0, 0)

        WORDErsetzen(DOCVentil, sattein, "#w30#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w31#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w32#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w33#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w34#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w35#", 0, 8, 0, 0, 0)
        WORDErsetzen(DOCVentil, sattein, "#w36#", 0, 8, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' The Boolean results are converted to Integer, so the function returns -1 when transition
    ''' rings are omitted and 0 otherwise.
    ''' </summary>
    Public Function OhneUebergangsringe(ByVal Anschluss As String, ByVal Anschlusswerkstoff As String, ByVal GehaeuseWerkstoff As String) As Integer

        OhneUebergangsringe = False

        ' Trimming and uppercasing both material names first means that " x5crni " and "X5CRNI"
        ' count as the same material.
        Dim BezWerkstoffA As String = UCase(Trim(Anschlusswerkstoff))
        Dim BezWerkstoffG As String = UCase(Trim(GehaeuseWerkstoff))

        ' Spaces inside the names are removed as well, so "1.45 71" and "1.4571" compare as equal.
        UTILITYStringReplace(" ", "", BezWerkstoffA)
        UTILITYStringReplace(" ", "", BezWerkstoffG)


        ' Anschluss is neither trimmed nor uppercased, so only the exact string "S" can give -1.
        ' Any other connection returns 0, whatever the materials are.
        If Anschluss <> "S" Then Exit Function

        If BezWerkstoffA = BezWerkstoffG Then
            OhneUebergangsringe = True
        End If

    End Function


End Module
