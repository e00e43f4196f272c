' Builds a Word document's text for two product variants by filling fixed placeholder tokens with
' strings prepared elsewhere. Each output routine first records its name in
' Utility.Utility_ErrPos, then passes a set of empty local strings to its matching Aufbereiten_
' routine, then hands each value with its token to WordUtility.WORDErsetzen. The preparation call
' must run before any replacement, because the locals are still empty until it returns. The flag
' GlobalBufferV4.bau.druopt_sonderdruck0 decides which tokens get replaced.
Imports System.Reflection
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports ADLabelEx
Imports DEFAULT_Manager
Imports DB_access

Partial Public Module Module1

#Region "SSheet und VSE Abmasse1 Ausgabe"
    ''' <summary>
    ''' Fills the "#a0#" to "#a9#" and "#d0#" to "#d9#" placeholders of DOCVentil for the SEP
    ''' variant. DOCVentil is late-bound and is only passed through to WordUtility.
    ''' </summary>
    Private Sub Ausgabe_SEP_SSheet_Abmasse1(ByVal DOCVentil As Object)

        ' Each local starts as an empty string. Any value the preparation call leaves unset is
        ' therefore written into the document as empty text.
        Dim Baust As String = ""
        Dim Baut1 As String = ""
        Dim Baut2 As String = ""
        Dim Fert1 As String = ""
        Dim TKS1 As String = ""
        Dim TKS2 As String = ""
        Dim TKS3 As String = ""
        Dim TKS4 As String = ""
        Dim TKC1 As String = ""
        Dim Datum As String = ""
        Dim Besteller As String = ""
        Dim Anlage As String = ""
        Dim Auftrag As String = ""
        Dim Zeichnung As String = ""
        Dim ArtikelNr As String = ""
        Dim Bezeichnung As String = ""
        Dim Dichtung As String = ""
        Dim GewichtnT As String = ""
        Dim GewichtT As String = ""
        Dim Gewicht As String = ""

        ' Stores this routine's name in the shared Utility_ErrPos field. The other routine
        ' overwrites the same field, so it only shows the most recently entered of the two.
        Utility.Utility_ErrPos = "01:Ausgabe_SEP_SSheet_Abmasse1"

        ' The argument order must match the parameter order of Aufbereiten_SEP_SSheet_Abmasse1
        ' exactly, since every argument is a plain String. Swapping two of them puts the wrong
        ' text under the wrong token without raising any error.
        Aufbereiten_SEP_SSheet_Abmasse1(Baust, Baut1, Baut2, Fert1, TKS1, TKS2, TKS3, TKS4, TKC1, Datum, Besteller, Anlage, Auftrag, Zeichnung, ArtikelNr, Bezeichnung, Dichtung, GewichtnT, GewichtT, Gewicht)

        ' The value -1 selects the full set of twenty replacements. Any other value, including 0,
        ' takes the reduced set below.
        If GlobalBufferV4.bau.druopt_sonderdruck0 = -1 Then

            WordUtility.WORDErsetzen(DOCVentil, Baust, "#a0#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Baut1, "#a1#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Baut2, "#a2#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Fert1, "#a3#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS1, "#a4#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS2, "#a5#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS3, "#a6#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS4, "#a7#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKC1, "#a8#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Datum, "#a9#", 0, 8, 0, 0, 0)

            WordUtility.WORDErsetzen(DOCVentil, Besteller, "#d0#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Anlage, "#d1#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Auftrag, "#d2#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Zeichnung, "#d3#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, ArtikelNr, "#d4#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Bezeichnung, "#d5#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Dichtung, "#d6#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, GewichtnT, "#d7#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, GewichtT, "#d8#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Gewicht, "#d9#", 0, 8, 0, 0, 0)

        Else
            ' Only eight tokens are replaced here: #a5#, #a6#, #a7#, #a9# and #d5#, #d6#, #d7#,
            ' #d9#. The tokens #a0# to #a4#, #a8#, #d0# to #d4# and #d8# are not touched by this
            ' routine. Their values are still computed by the preparation call but are not
            ' written.
            WordUtility.WORDErsetzen(DOCVentil, TKS2, "#a5#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Bezeichnung, "#d5#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS3, "#a6#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Dichtung, "#d6#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS4, "#a7#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, GewichtnT, "#d7#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Datum, "#a9#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Gewicht, "#d9#", 0, 8, 0, 0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Does the same job for the VSE variant. It adds two more values: Fert2 goes to "#a10#" and
    ''' Fert3 goes to "#d10#".
    ''' </summary>
    Private Sub Ausgabe_VSE_SSheet_Abmasse1(ByVal DOCVentil As Object)

        Dim Baust As String = ""
        Dim Baut1 As String = ""
        Dim Baut2 As String = ""
        Dim Fert1 As String = ""
        Dim TKS1 As String = ""
        Dim TKS2 As String = ""
        Dim TKS3 As String = ""
        Dim TKS4 As String = ""
        Dim TKC1 As String = ""
        Dim Datum As String = ""
        ' Fert2 is declared between Datum and Besteller because that is its position in the
        ' argument list of Aufbereiten_VSE_SSheet_Abmasse1. Fert3 is last for the same reason.
        Dim Fert2 As String = ""
        Dim Besteller As String = ""
        Dim Anlage As String = ""
        Dim Auftrag As String = ""
        Dim Zeichnung As String = ""
        Dim ArtikelNr As String = ""
        Dim Bezeichnung As String = ""
        Dim Dichtung As String = ""
        Dim GewichtnT As String = ""
        Dim GewichtT As String = ""
        Dim Gewicht As String = ""
        Dim Fert3 As String = ""

        ' Same error-position marker as in the SEP routine, with this routine's name.
        Utility.Utility_ErrPos = "01:Ausgabe_VSE_SSheet_Abmasse1"

        ' Twenty-two strings are passed, in the preparation routine's parameter order. As in the
        ' SEP routine, this call must come before the first replacement.
        Aufbereiten_VSE_SSheet_Abmasse1(Baust, Baut1, Baut2, Fert1, TKS1, TKS2, TKS3, TKS4, TKC1, Datum, Fert2, Besteller, Anlage, Auftrag, Zeichnung, ArtikelNr, Bezeichnung, Dichtung, GewichtnT, GewichtT, Gewicht, Fert3)

        ' Both branches of this test replace the same twenty-two tokens with the same values. Only
        ' the order of the calls differs.
        If GlobalBufferV4.bau.druopt_sonderdruck0 = -1 Then

            WordUtility.WORDErsetzen(DOCVentil, Baust, "#a0#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Baut1, "#a1#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Baut2, "#a2#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Fert1, "#a3#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS1, "#a4#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS2, "#a5#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS3, "#a6#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS4, "#a7#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKC1, "#a8#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Datum, "#a9#", 0, 8, 0, 0, 0)
            ' "#a1#" cannot match inside "#a10#", because in "#a10#" the "1" is followed by "0"
            ' rather than "#". So replacing "#a1#" earlier does not damage "#a10#". The same holds
            ' for "#d1#" and "#d10#".
            WordUtility.WORDErsetzen(DOCVentil, Fert2, "#a10#", 0, 8, 0, 0, 0)

            WordUtility.WORDErsetzen(DOCVentil, Besteller, "#d0#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Anlage, "#d1#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Auftrag, "#d2#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Zeichnung, "#d3#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, ArtikelNr, "#d4#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Bezeichnung, "#d5#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Dichtung, "#d6#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, GewichtnT, "#d7#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, GewichtT, "#d8#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Gewicht, "#d9#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Fert3, "#d10#", 0, 8, 0, 0, 0)

        Else
            ' Here the calls alternate between pairs with the same index: #a0# then #d0#, #a1#
            ' then #d1#, and so on up to #a10# and #d10#. The full set of twenty-two is still
            ' covered, unlike the reduced SEP branch.
            WordUtility.WORDErsetzen(DOCVentil, Baust, "#a0#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Besteller, "#d0#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Baut1, "#a1#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Anlage, "#d1#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Baut2, "#a2#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Auftrag, "#d2#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Fert1, "#a3#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Zeichnung, "#d3#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS1, "#a4#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, ArtikelNr, "#d4#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS2, "#a5#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Bezeichnung, "#d5#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS3, "#a6#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Dichtung, "#d6#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKS4, "#a7#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, GewichtnT, "#d7#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, TKC1, "#a8#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, GewichtT, "#d8#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Datum, "#a9#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Gewicht, "#d9#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Fert2, "#a10#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, Fert3, "#d10#", 0, 8, 0, 0, 0)

        End If

    End Sub
#End Region

End Module
