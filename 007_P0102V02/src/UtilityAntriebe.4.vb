' Runs a load-data import for a chosen drive type. The type code is normalized and mapped to a
' routine name and a software stand. The matching routine is then called with the trace listener,
' the caller name, the task, and both database names. Any nonzero routine result is reduced to 1,
' so callers only ever see 0 or 1. The chosen routine name is also returned through RoutinenName.
Option Strict Off
Option Explicit On

Imports DatenLibrary

Partial Module UtilityAntriebe

    ''' <summary>
    ''' Alle Lastdaten des gewünschten AN- oder VAT-Typs einlesen und in die gewünschte Datenbank übertragen
    ''' </summary>
    ''' <returns>fehler</returns>
    Public Function ALLEAntriebe(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                                 ByVal AufrufVonWelchemModul As String, ByVal Was As String, ByVal GewaehlterTyp As String,
                                 ByVal EDatenbank As String, ByVal ADatenbank As String,
                                 ByRef RoutinenName As String) As Integer

        ' Records the current position in the shared error-position field before any work is done.
        Utility.Utility_ErrPos = "01:ALLEAntriebe"

        ALLEAntriebe = 0

        ' The caller name is normalized before it is passed on, so " app.exe" is compared as
        ' "APP.EXE" before the ".EXE" replacement.
        AufrufVonWelchemModul = UCase(Trim(AufrufVonWelchemModul))
        Call UTILITYStringReplace(".EXE", "", AufrufVonWelchemModul)

        ' Upper-casing makes the type match case-insensitive, so "va510" still selects the VA5xx
        ' branch. An unknown code leaves all three variables unset, and RoutinenName keeps the
        ' caller's value.
        GewaehlterTyp = UCase(Trim(GewaehlterTyp))

        Dim HoleVonTyp As String
        Dim SoftwareStand As String

        '27.03.2019
        If GewaehlterTyp = "GA1" Then
            HoleVonTyp = "GA15x"
            RoutinenName = "GA15x"
            SoftwareStand = "V 1.00"
        ElseIf GewaehlterTyp = "GA2" Then
            HoleVonTyp = "GA25x"
            RoutinenName = "GA25x"
            SoftwareStand = "V 1.00"
        ElseIf GewaehlterTyp = "GA3" Then
            HoleVonTyp = "GA35x"
            RoutinenName = "GA35x"
            SoftwareStand = "V 1.00"
        ElseIf GewaehlterTyp = "VA500" Then
            HoleVonTyp = "VA5xx"
            RoutinenName = "VA5xx"
            SoftwareStand = "V 1.00"
        ElseIf GewaehlterTyp = "VA510" Then
            ' VA500 and VA510 share one routine. Only the routine name and stand are passed on,
            ' not the specific type.
            HoleVonTyp = "VA5xx"
            RoutinenName = "VA5xx"
            SoftwareStand = "V 1.00"
        End If

        ' GA15x has no routine, so GA1 returns 1. Any other HoleVonTyp that matches no branch runs
        ' no routine and the result stays 0.
        Dim Fehler As Integer

        '27.03.2019
        If HoleVonTyp = "GA25x" Then
            ' The routine's own nonzero code is discarded; only 1 is reported.
            Fehler = GA25x(TW, AufrufVonWelchemModul, Was, EDatenbank, ADatenbank, SoftwareStand)
            If Fehler <> 0 Then
                ALLEAntriebe = 1
            Else
            End If
        ElseIf HoleVonTyp = "GA35x" Then
            Fehler = GA35x(TW, AufrufVonWelchemModul, Was, EDatenbank, ADatenbank, SoftwareStand)
            If Fehler <> 0 Then
                ALLEAntriebe = 1
            Else
            End If
        ElseIf HoleVonTyp = "VA5xx" Then
            Fehler = VA5xx(TW, AufrufVonWelchemModul, Was, EDatenbank, ADatenbank, SoftwareStand)
            If Fehler <> 0 Then
                ALLEAntriebe = 1
            Else
            End If
        ElseIf HoleVonTyp = "GA15x" Then
            ALLEAntriebe = 1
        End If

    End Function

End Module
