' Reads drive data for an EMG/DC actuator from an EDA data file that is already open, applies
' torque corrections to it, and logs a closing sealing force that is returned as zero. AntriebEmgD
' reads the file line by line until it reaches the first record that starts with "D". It splits
' that record's columns via ColRead into its ByRef outputs, scales MKipp by the squared UN/100
' ratio, caps Meinmax, and picks the speed from a frequency code in AntriebOpt2Text. Its status
' goes back through KonAntrieb as READOK, EOF or ERROR, while Utility_ErrPos marks progress for
' the error dialog title. DichtkraftArmaturSchliessen only writes trace output and returns FdS as
' zero.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module UtilityAntriebe
    ''' <summary>
    ''' Holt Daten eines Antriebs aus einer bereits aufgemachten EDA-Datendatei (EMG/DC)
    ''' Achtung VGL/VKL werden hier nicht angesprochen, das geht über ScanSuchen + EDAGet
    ''' </summary>
    Private Sub AntriebEmgD(ByVal Woher As String, _
                         ByVal Was As String, _
                         ByRef KonAntrieb As String, _
                         ByVal EDAFile As Integer, _
                         ByVal UN As Single, _
                         ByVal AntriebOpt2Text As String, _
                         ByRef Antriebstyp As String, _
                         ByRef n50Hz As Single, _
                         ByRef nvorh As Single, _
                         ByRef MKipp As Single, _
                         ByRef Meinmin As Single, _
                         ByRef Meinmax As Single, _
                         ByRef AnschlussAntrieb() As String, _
                         ByRef dspmaxAntrieb() As Single, _
                         ByRef Selbsthemmend As String, _
                         ByRef AntriebIndex As Integer)



        ' Utility_ErrPos records the stage reached and the Catch block shows it in the dialog
        ' title; it is set to 99 after the Try, even when an error occurred.
        Utility_ErrPos = "00:AntriebEmgD"

        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        Utility_ErrPos = "01:AntriebEmgD"

        Try

            '/////////////////////////////////////
            '// Papierdaten wiederfinden        //
            '//-----------------------------------

            ' Auf die bekannte Art wiederfinden

            Dim daten As String
            daten = ""
            ' Reading starts at the current file position, so a second call continues after the
            ' previous D record. AntriebIndex is ByRef and never reset here, so it keeps counting
            ' lines across calls. If the file is already at its end, daten stays empty and
            ' KonAntrieb becomes EOF.
            Do Until Mid(daten, 1, 1) = "D" Or EOF(EDAFile)
                daten = Trim(LineInput(EDAFile))
                AntriebIndex = AntriebIndex + 1

            Loop

            '////////////////////////////////////////////////////
            '// Erstes "D" Satz gefunden: Gleich mal loslegen  //
            '////////////////////////////////////////////////////
            If Mid(daten, 1, 1) = "D" Then

                Antriebstyp = "EMG / " & ColRead(daten, 1)
                n50Hz = Val(ColRead(daten, 2))
                Selbsthemmend = UCase(ColRead(daten, 3))
                Meinmin = Val(ColRead(daten, 4))
                Meinmax = Val(ColRead(daten, 5))
                MKipp = Val(ColRead(daten, 6))

                Dim I As Integer
                ' Every slot first gets a placeholder, then indexes 0 to 5 get column 7 plus a
                ' connection suffix; an array with fewer than six elements raises an exception
                ' that ends in ERROR.
                For I = LBound(AnschlussAntrieb) To UBound(AnschlussAntrieb)
                    AnschlussAntrieb(I) = "******"
                Next I
                AnschlussAntrieb(0) = UCase(ColRead(daten, 7)) & " A1"
                AnschlussAntrieb(1) = UCase(ColRead(daten, 7)) & " A2"
                AnschlussAntrieb(2) = UCase(ColRead(daten, 7)) & " B1"
                AnschlussAntrieb(3) = UCase(ColRead(daten, 7)) & " B2"
                AnschlussAntrieb(4) = UCase(ColRead(daten, 7)) & " B3"
                AnschlussAntrieb(5) = UCase(ColRead(daten, 7)) & " B4"

                For I = LBound(dspmaxAntrieb) To UBound(dspmaxAntrieb)
                    dspmaxAntrieb(I) = 0
                Next I

                ' All six entries get the same column 8 value, and any further slots keep the zero
                ' set above.
                dspmaxAntrieb(0) = Val(ColRead(daten, 8))
                dspmaxAntrieb(1) = Val(ColRead(daten, 8))
                dspmaxAntrieb(2) = Val(ColRead(daten, 8))
                dspmaxAntrieb(3) = Val(ColRead(daten, 8))
                dspmaxAntrieb(4) = Val(ColRead(daten, 8))
                dspmaxAntrieb(5) = Val(ColRead(daten, 8))


                '/////////////////////////////////////////////////
                '// Und nun endlich die Drehmoment-Korrekturen  //
                '/////////////////////////////////////////////////

                ' MKipp is MKippkat
                MKipp = MKipp * (UN / 100) ^ 2

                ' Wegen schlechter Rohdaten des Kippmomentes ("MKipp") muss dieses neu belichtet
                ' und zwar zwischen dem EMG-Originalabrisskennwert "MKipp" (ohne großen Abstand)
                ' und Meinmax (also dem Stern)
                If Meinmax > 0.9 * MKipp Then
                    ' Meinmax is capped at 90 percent of the already scaled MKipp. With UN = 90
                    ' and a raw MKipp of 100, MKipp becomes 100 × 0.81 = 81, so any Meinmax above
                    ' 72.9 is cut to 72.9.
                    Meinmax = 0.9 * MKipp
                End If

                ' Wegen schlechter Rohdaten des Kippmomentes ("MKipp") muss dieses angepasst werden
                ' Die zweimaligen Daten kommen via SPEZIAL03 und MAX50
                Dim Spalte3bis5, Spalte7bis8 As Integer
                ' Both substrings must be numeric; otherwise CInt throws and the Catch sets ERROR
                ' before READOK is ever reached.
                Spalte3bis5 = CInt(Mid(AntriebOpt2Text, 3, 3))
                Spalte7bis8 = CInt(Mid(AntriebOpt2Text, 7, 2))

                ' Zweimaliges MKipp (MKippMIN, vorh) "L" (50Hz) bzw X+20% beim "N"-Kennbuchstaben (60Hz)
                If Spalte7bis8 = 50 Then
                    ' A value of 50 at positions 7 to 8 takes the file speed unchanged, while 60
                    ' scales it by 1.2, so 1400 becomes 1680. Any other value leaves nvorh as the
                    ' caller passed it in.
                    nvorh = n50Hz
                End If
                If Spalte7bis8 = 60 Then
                    nvorh = n50Hz * 1.2
                End If

                ' This line is reached only when every step above succeeded without an exception.
                KonAntrieb = "READOK"

            Else
                KonAntrieb = "EOF"
            End If

        Catch ex As Exception

            KonAntrieb = "ERROR"
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            ' The exception text is appended to whatever message Utility_Meldung already holds, so
            ' earlier text appears first in the dialog.
            Utility_Meldung &= ex.ToString
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

        Utility_ErrPos = "99:AntriebEmgD"

    End Sub

    Public Sub DichtkraftArmaturSchliessen(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
                                           ByVal Woher As String, _
                                           ByVal Was As String, _
                                           ByVal ArmaturADA As String, _
                                           ByVal iMedium As Integer, _
                                           ByRef FdS As Single)

        Utility_ErrPos = "00:DichtkraftArmaturSchliessen"

        Woher = UCase(Trim(Woher))
        Was = UCase(Trim(Was))

        ' FdS is reset here and not changed afterwards, so the result is always zero; the
        ' remaining lines only write trace output through UTILITYDebugAusgabe.
        FdS = 0

        UTILITYDebugAusgabe(TW, "////////////////////////////////////////////", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "// Subroutine DichtkraftArmaturSchliessen //", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////////", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Woher                                : " & Woher, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "Was                                  : " & Was, 2, 2, 0)
        UTILITYDebugAusgabe(TW, "ArmaturADA                           : " & UTILITYMyFormat(ArmaturADA, 19) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "ACHTUNG ACHTUNG ACHTUNG              : 15.08.2012 Nach Ruecksprache mit Max Mustermann gibt es keine Dichtkraft mehr.", 3, 3, 0)
        UTILITYDebugAusgabe(TW, "FdS        (Ergebnis)    [N         ]:" & UTILITYMyFormat(FdS, 20) & " |", 2, 2, 0)
        UTILITYDebugAusgabe(TW, "////////////////////////////////////////////", 2, 2, 0)

    End Sub
End Module
