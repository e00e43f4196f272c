' Fills the placeholder tags of a Word valve document with prepared text for three valve variants,
' marked SM, S and SDIN. Each routine follows the same path. It declares empty strings for the
' construction (k), connection (f) and material (m) groups, hands them to that variant's
' Aufbereiten_ routines, then calls WordUtility.WORDErsetzen once per string with its tag. The
' preparation calls must come before the replacements, because each replacement uses whatever its
' string holds at that point. The variants differ in how many fields they fill: SM has twelve
' material fields, S has seven, and SDIN has seven plus two connection sub-fields.
Option Explicit On
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Reflection

Partial Module Module1

#Region "WORD"

    ''' <summary>
    ''' Handles the SM variant, the only one here with twelve material fields (m1 to m12).
    ''' </summary>
    Private Sub Ausgabe_SM_KonstruktionFlanscheWerkstoff(ByVal DOCVentil As Object)

        'Konstruktion
        Dim k1 As String = "" : Dim k2 As String = "" : Dim k3 As String = "" : Dim k4 As String = ""
        'allgemeine Anschlussdaten
        Dim f1 As String = "" : Dim f2 As String = "" : Dim f3 As String = "" : Dim f4 As String = ""
        Dim f5 As String = "" : Dim f6 As String = "" : Dim f7 As String = "" : Dim f8 As String = ""
        'Werkstoff Ventil/Flansch
        Dim m1 As String = "" : Dim m2 As String = "" : Dim m3 As String = "" : Dim m4 As String = ""
        ' Material fields m5 to m12 are matched by the #m5# to #m12# replacements further down;
        ' adding a field needs a variable, an argument to Aufbereiten_SM_Werkstoff and a
        ' replacement call.
        Dim m5 As String = "" : Dim m6 As String = "" : Dim m7 As String = "" : Dim m8 As String = ""
        Dim m9 As String = "" : Dim m10 As String = "" : Dim m11 As String = "" : Dim m12 As String = ""

        ' Writes a position marker of the form "01:" plus this routine's name into the shared
        ' Utility_ErrPos field before any other work, so the field names this routine while the
        ' preparation and replacement calls run.
        Utility.Utility_ErrPos = "01:" & "Ausgabe_SM_KonstruktionFlanscheWerkstoff"

        ' Preparation order is construction, connection, material, and all three run before any
        ' tag is replaced, so an exception in one of them leaves the document unchanged by this
        ' routine.
        Call Aufbereiten_SM_Konstruktion(k1, k2, k3, k4)
        Call Aufbereiten_SM_Anschluss(f1, f2, f3, f4, f5, f6, f7, f8)
        Call Aufbereiten_SM_Werkstoff(m1, m2, m3, m4, m5, m6, m7, m8, m9, m10, m11, m12)

        ' Each call passes the document, the replacement text and the tag, with the tag enclosed
        ' in #. The fifth argument is 8 for construction and connection tags and 7 for material
        ' tags; keep that grouping when adding tags.
        Call WordUtility.WORDErsetzen(DOCVentil, k1, "#k1#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k2, "#k2#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k3, "#k3#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k4, "#k4#", 0, 8, 0, 0, 0)

        Call WordUtility.WORDErsetzen(DOCVentil, f1, "#f1#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f2, "#f2#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f3, "#f3#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f4, "#f4#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f5, "#f5#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f6, "#f6#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f7, "#f7#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f8, "#f8#", 0, 8, 0, 0, 0)

        Call WordUtility.WORDErsetzen(DOCVentil, m1, "#m1#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m2, "#m2#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m3, "#m3#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m4, "#m4#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m5, "#m5#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m6, "#m6#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m7, "#m7#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m8, "#m8#", 0, 7, 0, 0, 0)
        ' The closing # keeps #m1# from matching inside #m10#, #m11# or #m12#, because "#m1#" is
        ' not a substring of "#m10#", so the order of these calls does not matter.
        Call WordUtility.WORDErsetzen(DOCVentil, m9, "#m9#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m10, "#m10#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m11, "#m11#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m12, "#m12#", 0, 7, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Handles the S variant with seven material fields. The construction and connection
    ''' replacements match the SM routine; the preparation routines and the material count differ.
    ''' </summary>
    Private Sub Ausgabe_S_KonstruktionFlanscheWerkstoff(ByVal DOCVentil As Object)

        'Konstruktion
        Dim k1 As String = "" : Dim k2 As String = "" : Dim k3 As String = "" : Dim k4 As String = ""
        'allgemeine Anschlussdaten
        Dim f1 As String = "" : Dim f2 As String = "" : Dim f3 As String = "" : Dim f4 As String = ""
        Dim f5 As String = "" : Dim f6 As String = "" : Dim f7 As String = "" : Dim f8 As String = ""
        'Werkstoff Ventil/Flansch
        Dim m1 As String = "" : Dim m2 As String = "" : Dim m3 As String = "" : Dim m4 As String = ""

        ' Only m5 to m7 exist here, so a template tag #m8# or higher is left untouched by this
        ' routine.
        Dim m5 As String = "" : Dim m6 As String = "" : Dim m7 As String = ""

        ' Same position marker as in the SM routine, with this routine's name.
        Utility.Utility_ErrPos = "01:" & "Ausgabe_S_KonstruktionFlanscheWerkstoff"

        Call Aufbereiten_S_Konstruktion(k1, k2, k3, k4)
        Call Aufbereiten_S_Anschluss(f1, f2, f3, f4, f5, f6, f7, f8)
        Call Aufbereiten_S_Werkstoff(m1, m2, m3, m4, m5, m6, m7)

        Call WordUtility.WORDErsetzen(DOCVentil, k1, "#k1#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k2, "#k2#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k3, "#k3#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k4, "#k4#", 0, 8, 0, 0, 0)

        Call WordUtility.WORDErsetzen(DOCVentil, f1, "#f1#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f2, "#f2#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f3, "#f3#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f4, "#f4#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f5, "#f5#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f6, "#f6#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f7, "#f7#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f8, "#f8#", 0, 8, 0, 0, 0)

        Call WordUtility.WORDErsetzen(DOCVentil, m1, "#m1#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m2, "#m2#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m3, "#m3#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m4, "#m4#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m5, "#m5#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m6, "#m6#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m7, "#m7#", 0, 7, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Handles the SDIN variant, which adds the connection sub-fields f5_1 and f6_1 to the eight
    ''' regular connection fields.
    ''' </summary>
    Private Sub Ausgabe_SDIN_KonstruktionFlanscheWerkstoff(ByVal DOCVentil As Object)

        'Konstruktion
        Dim k1 As String = "" : Dim k2 As String = "" : Dim k3 As String = "" : Dim k4 As String = ""
        'allgemeine Anschlussdaten
        Dim f1 As String = "" : Dim f2 As String = "" : Dim f3 As String = "" : Dim f4 As String = ""
        ' f5_1 and f6_1 hold the texts for the template tags #f5.1# and #f6.1#; the variable names
        ' use an underscore, the tags a dot.
        Dim f5 As String = "" : Dim f5_1 As String = "" : Dim f6 As String = "" : Dim f6_1 As String = "" : Dim f7 As String = "" : Dim f8 As String = ""
        'Werkstoff Ventil/Flansch
        Dim m1 As String = "" : Dim m2 As String = "" : Dim m3 As String = "" : Dim m4 As String = ""
        Dim m5 As String = "" : Dim m6 As String = "" : Dim m7 As String = ""

        ' Same position marker as in the other two routines, with this routine's name.
        Utility.Utility_ErrPos = "01:" & "Ausgabe_SDIN_KonstruktionFlanscheWerkstoff"

        Call Aufbereiten_SDIN_Konstruktion(k1, k2, k3, k4)
        ' The sub-fields are passed last, after f8, not next to f5 and f6; argument position, not
        ' name, decides which value goes where.
        Call Aufbereiten_SDIN_Anschluss(f1, f2, f3, f4, f5, f6, f7, f8, f5_1, f6_1)
        Call Aufbereiten_SDIN_Werkstoff(m1, m2, m3, m4, m5, m6, m7)

        Call WordUtility.WORDErsetzen(DOCVentil, k1, "#k1#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k2, "#k2#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k3, "#k3#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, k4, "#k4#", 0, 8, 0, 0, 0)

        Call WordUtility.WORDErsetzen(DOCVentil, f1, "#f1#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f2, "#f2#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f3, "#f3#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f4, "#f4#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f5, "#f5#", 0, 8, 0, 0, 0)
        ' The sub-field tags take 7 as fifth argument like the material tags, not 8 like the other
        ' connection tags. "#f5#" does not occur inside "#f5.1#", so replacing #f5# first leaves
        ' the sub-field tag intact for this call.
        Call WordUtility.WORDErsetzen(DOCVentil, f5_1, "#f5.1#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f6, "#f6#", 0, 8, 0, 0, 0)
        ' Same rule for #f6.1#: it keeps 7 as fifth argument, and the earlier #f6# replacement
        ' cannot consume it.
        Call WordUtility.WORDErsetzen(DOCVentil, f6_1, "#f6.1#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f7, "#f7#", 0, 8, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, f8, "#f8#", 0, 8, 0, 0, 0)

        Call WordUtility.WORDErsetzen(DOCVentil, m1, "#m1#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m2, "#m2#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m3, "#m3#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m4, "#m4#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m5, "#m5#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m6, "#m6#", 0, 7, 0, 0, 0)
        Call WordUtility.WORDErsetzen(DOCVentil, m7, "#m7#", 0, 7, 0, 0, 0)

    End Sub

#End Region

End Module
