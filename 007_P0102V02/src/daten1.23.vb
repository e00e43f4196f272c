' Copies one result row, chosen by index pos, from a set of parallel list controls into the shared
' bau record, and marks that row in the list view LV1. Each Temperg list holds one fixed-column
' string per row, and the method cuts values out of it by character position. The value 3 * 10 ^
' 33 marks a missing value. It also builds a 12-character status string, two characters per
' connection slot, and that string decides the row's colour and text. Utility_ErrPos is moved
' forward before each stage, so the error handler at the end can log which stage failed and then
' continue. ErgBelegenAttribute runs last, after the bau fields are filled.
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports System.Data.SqlClient

Imports System.Drawing.Printing

Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pos must be a valid index in every list that is read without a Count check: 8, 9, 10, 11,
    ''' 12, 13, 14, 17, 18, 19, 20, 21, 23, 26, 27, and 22 in most branches. An index outside a list
    ''' raises an error, which goes to the handler and is logged. The method then carries on with
    ''' the next statement.
    ''' </summary>
    Private Sub ErgBelegen(pos As Integer)
        ' Any runtime error jumps to fehler, which logs it and resumes after the failing
        ' statement. One unreadable field therefore does not stop the rest of the row from being
        ' filled.
        On Error GoTo fehler

        ' Xp holds copies of the three velocity values (indices 0 to 2), used only for the maximum
        ' search further down.
        Dim Xp(2) As Single
        Dim epos As Integer
        Dim maxp As Single
        Utility_ErrPos = "01:ErgBelegen"
        ' The reset to 0 is kept when the text matches no case. Text starting with "OK" in any
        ' letter case gives 1, text equal to ja gives 2, and text equal to nein gives 3.
        bau.form2_armaturwahl = 0
        'Armatur OK
        'Wenn Position nicht gewählt oder OK
        If Strings.Mid(UCase(Temperg_14.Items(pos).ToString), 1, 2) = "OK" Then
            bau.form2_armaturwahl = 1
        Else
            'Armatur nicht gewählt
            If Temperg_14.Items(pos).ToString = ja Then
                bau.form2_armaturwahl = 2
            Else
                'Positionen nicht drehen / behandeln
                If Temperg_14.Items(pos).ToString = nein Then
                    bau.form2_armaturwahl = 3
                End If

            End If

        End If
        Utility_ErrPos = "02:ErgBelegen"
        bau.form2_armaturgewaehlt = Temperg_9.Items(pos).ToString
        bau.form2_armaturdn = RTrim(Temperg_10.Items(pos).ToString)
        bau.form2_armaturds = RTrim(Temperg_11.Items(pos).ToString)
        bau.form2_armatursempellds = RTrim(Temperg_18.Items(pos).ToString)
        bau.form2_armaturintern = Temperg_19.Items(pos).ToString
        ' Takes the last two characters of the right-trimmed fitting name, then trims them. If the
        ' second-to-last character is a space, one letter is left and it is doubled below; a name
        ' ending in " S" gives "SS". Two-letter endings, and single letters other than these
        ' seven, are stored as they are.
        bau.form2_armaturanschluss = Strings.Right(RTrim(bau.form2_armaturgewaehlt), 2)
        Dim erg As Integer
        Dim aart As String
        aart = Trim(bau.form2_armaturanschluss)
        Select Case aart
            Case "S" : aart = "SS"
            Case "W" : aart = "WW"
            Case "F" : aart = "FF"
            Case "A" : aart = "AA"

            Case "U" : aart = "UU"
            Case "M" : aart = "MM"
            Case "G" : aart = "GG"
        End Select
        bau.form2_armaturanschluss = aart
        Utility_ErrPos = "03:ErgBelegen"
        bau.form2_armatursitz = Temperg_8.Items(pos).ToString
        Utility_ErrPos = "04:ErgBelegen"
        bau.form2_zetasitz = Temperg_17.Items(pos).ToString
        Utility_ErrPos = "05:ErgBelegen"
        ' These lists share one layout: characters 1 to 10 hold the value and characters 17 to 22
        ' the percentage. Temperg_13 is read with no Count check, unlike the lists that follow.
        bau.form2_armaturpa = Strings.Mid(Temperg_13.Items(pos).ToString, 1, 10)
        bau.form2_armaturpaprozent = Strings.Mid(Temperg_13.Items(pos).ToString, 17, 6)
        Utility_ErrPos = "06:ErgBelegen"
        If Temperg_1.Items.Count > 0 Then
            bau.form2_armaturvs = Strings.Mid(Temperg_1.Items(pos).ToString, 1, 10)
            bau.form2_armaturvsprozent = Strings.Mid(Temperg_1.Items(pos).ToString, 17, 6)
        Else
            ' An empty list stores the marker in both value and percentage. The Count check
            ' catches only an empty list, not a pos beyond the end of a shorter list.
            bau.form2_armaturvs = 3 * 10 ^ 33
            bau.form2_armaturvsprozent = 3 * 10 ^ 33
        End If
        Utility_ErrPos = "07:ErgBelegen"
        If Temperg_2.Items.Count > 0 Then
            bau.form2_armaturvaL = Strings.Mid(Temperg_2.Items(pos).ToString, 1, 10)
            bau.form2_armaturvaLprozent = Strings.Mid(Temperg_2.Items(pos).ToString, 17, 6)
        Else
            bau.form2_armaturvaL = 3 * 10 ^ 33
            bau.form2_armaturvaLprozent = 3 * 10 ^ 33
        End If
        Utility_ErrPos = "08:ErgBelegen"
        If Temperg_3.Items.Count > 0 Then
            bau.form2_armaturvaR = Strings.Mid(Temperg_3.Items(pos).ToString, 1, 10)
            bau.form2_armaturvaRprozent = Strings.Mid(Temperg_3.Items(pos).ToString, 17, 6)
        Else
            bau.form2_armaturvaR = 3 * 10 ^ 33
            bau.form2_armaturvaRprozent = 3 * 10 ^ 33
        End If
        Utility_ErrPos = "09:ErgBelegen"
        If Temperg_4.Items.Count > 0 Then
            bau.form2_armaturpvs = Strings.Mid(Temperg_4.Items(pos).ToString, 1, 10)
        Else
            bau.form2_armaturpvs = 3 * 10 ^ 33
        End If
        Utility_ErrPos = "10:ErgBelegen"
        If Temperg_5.Items.Count > 0 Then
            bau.form2_armaturzetaA = Strings.Mid(Temperg_5.Items(pos).ToString, 1, 10)
        Else
            bau.form2_armaturzetaA = 3 * 10 ^ 33
        End If
        Utility_ErrPos = "11:ErgBelegen"
        If Temperg_6.Items.Count > 0 Then
            bau.form2_armaturCV = Strings.Mid(Temperg_6.Items(pos).ToString, 1, 10)
        Else
            bau.form2_armaturCV = 3 * 10 ^ 33
        End If

        Utility_ErrPos = "12:ErgBelegen"
        ' Negative velocities are set to 0 only in this copy. The bau fields keep their negative
        ' values but count as 0 when the maximum is chosen.
        Xp(0) = bau.form2_armaturvs
        Xp(1) = bau.form2_armaturvaL
        Xp(2) = bau.form2_armaturvaR
        If Xp(1) < 0 Then Xp(1) = 0
        If Xp(2) < 0 Then Xp(2) = 0
        ' The comparison goes through CSng because Xp is Single: the marker rounded to Single is
        ' not equal to the unrounded Double, so without CSng the marker would never match. The
        ' maximum is chosen only when all three values are present. Otherwise vmax and its
        ' percentage keep whatever they held before.
        If Xp(0) <> CSng(3 * 10 ^ 33) And Xp(1) <> CSng(3 * 10 ^ 33) And Xp(2) <> CSng(3 * 10 ^ 33) Then
            ' epos, returned by the call, picks the source copied into vmax, value and percentage
            ' together: 0 is vs, 1 is vaL, 2 is vaR. Any other epos leaves vmax unchanged.
            erg = UTILITYMaxWert(Xp, 2, maxp, epos)
            If epos = 0 Then
                bau.form2_armaturvmax = bau.form2_armaturvs
                bau.form2_armaturvmaxprozent = bau.form2_armaturvsprozent
            ElseIf epos = 1 Then
                bau.form2_armaturvmax = bau.form2_armaturvaL
                bau.form2_armaturvmaxprozent = bau.form2_armaturvaLprozent
            ElseIf epos = 2 Then
                bau.form2_armaturvmax = bau.form2_armaturvaR
                bau.form2_armaturvmaxprozent = bau.form2_armaturvaRprozent
            End If
        End If
        ' In VB, -1 is True. For left slot 1 the four bore values are set to the marker, and
        ' character 1 of erganschlusskon comes from characters 12 to 15 of Temperg_15. The Mid$
        ' statement overwrites characters in place and never lengthens the string, so
        ' erganschlusskon must already hold at least 12 characters. Characters whose slot flag is
        ' off keep their earlier content.
        If bau.form2_ianschlussL(0) = -1 Then
            bau.form2_daMML = 3 * 10 ^ 33
            bau.form2_diMML = 3 * 10 ^ 33
            bau.form2_daINL = 3 * 10 ^ 33
            bau.form2_diINL = 3 * 10 ^ 33
            Utility_ErrPos = "13:ErgBelegen"
            If Temperg_15.Items.Count <= 0 Then
                bau.form2_ergzylseL = 3 * 10 ^ 33
                Mid$(bau.form2_erganschlusskon, 1, 1) = " "
            Else
                Utility_ErrPos = "14:ErgBelegen"
                bau.form2_ergzylseL = Strings.Mid(Temperg_15.Items(pos).ToString, 1, 10)
                ' Every status field maps the same way: ja gives "E", nein gives "O", "INFO" gives
                ' "I", and "ERR " (four characters, ending in a space) gives a blank. Any other
                ' text leaves the character as it was.
                If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = ja Then
                    Mid$(bau.form2_erganschlusskon, 1, 1) = "E"
                ElseIf Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = nein Then
                    Mid$(bau.form2_erganschlusskon, 1, 1) = "O"
                ElseIf Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = "INFO" Then
                    Mid$(bau.form2_erganschlusskon, 1, 1) = "I"
                ElseIf Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = "ERR " Then
                    Mid$(bau.form2_erganschlusskon, 1, 1) = " "
                End If

            End If

        End If
        ' Every right-side slot uses this test: its own right flag, or ianschlussR(6) together
        ' with the matching left flag. So when ianschlussR(6) is set, the right side follows the
        ' left selection. Right-side data comes from Temperg_16, or from characters 28 to 31 of
        ' Temperg_22 instead of 12 to 15.
        If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(0) = -1) Or bau.form2_ianschlussR(0) = -1 Then
            bau.form2_daMMR = 3 * 10 ^ 33
            bau.form2_diMMR = 3 * 10 ^ 33
            bau.form2_daINR = 3 * 10 ^ 33
            bau.form2_diINr = 3 * 10 ^ 33
            Utility_ErrPos = "15:ErgBelegen"
            If Temperg_16.Items.Count <= 0 Then
                bau.form2_ergzylseR = 3 * 10 ^ 33
                Mid$(bau.form2_erganschlusskon, 2, 1) = " "
            Else
                Utility_ErrPos = "16:ErgBelegen"
                bau.form2_ergzylseR = Strings.Mid(Temperg_16.Items(pos).ToString, 1, 10)
                If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = ja Then
                    Mid$(bau.form2_erganschlusskon, 2, 1) = "E"
                ElseIf Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = nein Then
                    Mid$(bau.form2_erganschlusskon, 2, 1) = "O"
                ElseIf Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = "INFO" Then
                    Mid$(bau.form2_erganschlusskon, 2, 1) = "I"
                ElseIf Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = "ERR " Then
                    Mid$(bau.form2_erganschlusskon, 2, 1) = " "


                End If
            End If
        End If
        ' Slots 3 and 4 read only the status fields of Temperg_22, with no Count check.
        If bau.form2_ianschlussL(1) = -1 Then
            Utility_ErrPos = "17:ErgBelegen"
            If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = ja Then
                Mid$(bau.form2_erganschlusskon, 3, 1) = "E"
            Else
                If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = nein Then
                    Mid$(bau.form2_erganschlusskon, 3, 1) = "O"
                Else
                    If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = "INFO" Then
                        Mid$(bau.form2_erganschlusskon, 3, 1) = "I"
                    Else
                        If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = "ERR " Then
                            Mid$(bau.form2_erganschlusskon, 3, 1) = " "
                        End If
                    End If
                End If
            End If
        End If
        If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(1) = -1) Or bau.form2_ianschlussR(1) = -1 Then
            Utility_ErrPos = "18:ErgBelegen"
            If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = ja Then
                Mid$(bau.form2_erganschlusskon, 4, 1) = "E"
            Else
                If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = nein Then
                    Mid$(bau.form2_erganschlusskon, 4, 1) = "O"
                Else
                    If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = "INFO" Then
                        Mid$(bau.form2_erganschlusskon, 4, 1) = "I"
                    Else
                        If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = "ERR " Then
                            Mid$(bau.form2_erganschlusskon, 4, 1) = " "
                        End If
                    End If
                End If
            End If
        End If
        ' Slot character 5 can be written twice. It is first set from Temperg_15 when iausleg(0)
        ' is set, then overwritten when iausleg(1) is set, from Temperg_22 for Norm "DIN" or from
        ' Temperg_15 for "ASTM". The later write wins. With any other Norm the first value stays.
        If bau.form2_ianschlussL(2) = -1 Then
            If bau.form2_iausleg(0) = -1 Then
                Utility_ErrPos = "19:ErgBelegen"
                If Temperg_15.Items.Count <= 0 Then
                    bau.form2_ergzylseL = 3 * 10 ^ 33
                    Mid$(bau.form2_erganschlusskon, 5, 1) = " "
                Else
                    Utility_ErrPos = "20:ErgBelegen"
                    bau.form2_ergzylseL = Strings.Mid(Temperg_15.Items(pos).ToString, 1, 10)
                    If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = ja Then
                        Mid$(bau.form2_erganschlusskon, 5, 1) = "E"
                    Else
                        If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = nein Then
                            Mid$(bau.form2_erganschlusskon, 5, 1) = "O"
                        Else
                            If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = "INFO" Then
                                Mid$(bau.form2_erganschlusskon, 5, 1) = "I"
                            Else
                                If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = "ERR " Then
                                    Mid$(bau.form2_erganschlusskon, 5, 1) = " "
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' This block runs after slot 1's, so when both flags are on these bore values replace
            ' the markers that slot 1 wrote.
            Utility_ErrPos = "21:ErgBelegen"
            ' The four bore values sit in 10-character fields at characters 24, 35, 46 and 57,
            ' each separated by one character. An empty list marks them with 3 * 10 ^ 33, like
            ' the status read above.
            If Temperg_15.Items.Count > 0 Then
                bau.form2_daMML = Strings.Mid(Temperg_15.Items(pos).ToString, 24, 10)
                bau.form2_diMML = Strings.Mid(Temperg_15.Items(pos).ToString, 35, 10)
                bau.form2_daINL = Strings.Mid(Temperg_15.Items(pos).ToString, 46, 10)
                bau.form2_diINL = Strings.Mid(Temperg_15.Items(pos).ToString, 57, 10)
            Else
                bau.form2_daMML = 3 * 10 ^ 33
                bau.form2_diMML = 3 * 10 ^ 33
                bau.form2_daINL = 3 * 10 ^ 33
                bau.form2_diINL = 3 * 10 ^ 33
            End If
            If bau.form2_iausleg(1) = -1 Then
                If RTrim(bau.form2_Norm) = "DIN" Then
                    Utility_ErrPos = "22:ErgBelegen"
                    If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = ja Then
                        Mid$(bau.form2_erganschlusskon, 5, 1) = "E"
                    Else
                        If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = nein Then
                            Mid$(bau.form2_erganschlusskon, 5, 1) = "O"
                        Else
                            If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = "INFO" Then
                                Mid$(bau.form2_erganschlusskon, 5, 1) = "I"
                            Else
                                If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = "ERR " Then
                                    Mid$(bau.form2_erganschlusskon, 5, 1) = " "
                                End If
                            End If
                        End If
                    End If
                Else
                    If RTrim(bau.form2_Norm) = "ASTM" Then
                        Utility_ErrPos = "23:ErgBelegen"
                        If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = ja Then
                            Mid$(bau.form2_erganschlusskon, 5, 1) = "E"
                        Else
                            If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = nein Then
                                Mid$(bau.form2_erganschlusskon, 5, 1) = "O"
                            Else
                                If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = "INFO" Then
                                    Mid$(bau.form2_erganschlusskon, 5, 1) = "I"
                                Else
                                    If Strings.Mid(Temperg_15.Items(pos).ToString, 12, 4) = "ERR " Then
                                        Mid$(bau.form2_erganschlusskon, 5, 1) = " "
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Mirrors the left block for character 6. It reads Temperg_16, or characters 28 to 31 of
        ' Temperg_22 under DIN, and writes the right-side bores.
        If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(2) = -1) Or bau.form2_ianschlussR(2) = -1 Then
            If bau.form2_iausleg(0) = -1 Then
                Utility_ErrPos = "24:ErgBelegen"
                If Temperg_16.Items.Count <= 0 Then
                    bau.form2_ergzylseR = 3 * 10 ^ 33
                    Mid$(bau.form2_erganschlusskon, 6, 1) = " "
                Else
                    Utility_ErrPos = "25:ErgBelegen"
                    bau.form2_ergzylseR = Strings.Mid(Temperg_16.Items(pos).ToString, 1, 10)
                    If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = ja Then
                        Mid$(bau.form2_erganschlusskon, 6, 1) = "E"
                    Else
                        If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = nein Then
                            Mid$(bau.form2_erganschlusskon, 6, 1) = "O"
                        Else
                            If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = "INFO" Then
                                Mid$(bau.form2_erganschlusskon, 6, 1) = "I"
                            Else
                                If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = "ERR " Then
                                    Mid$(bau.form2_erganschlusskon, 6, 1) = " "
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            Utility_ErrPos = "26:ErgBelegen"
            If Temperg_16.Items.Count > 0 Then
                bau.form2_daMMR = Strings.Mid(Temperg_16.Items(pos).ToString, 24, 10)
                bau.form2_diMMR = Strings.Mid(Temperg_16.Items(pos).ToString, 35, 10)
                bau.form2_daINR = Strings.Mid(Temperg_16.Items(pos).ToString, 46, 10)
                bau.form2_diINr = Strings.Mid(Temperg_16.Items(pos).ToString, 57, 10)
            Else
                bau.form2_daMMR = 3 * 10 ^ 33
                bau.form2_diMMR = 3 * 10 ^ 33
                bau.form2_daINR = 3 * 10 ^ 33
                bau.form2_diINr = 3 * 10 ^ 33
            End If
            If bau.form2_iausleg(1) = -1 Then
                If RTrim(bau.form2_Norm) = "DIN" Then
                    Utility_ErrPos = "27:ErgBelegen"
                    If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = ja Then
                        Mid$(bau.form2_erganschlusskon, 6, 1) = "E"
                    Else
                        If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = nein Then
                            Mid$(bau.form2_erganschlusskon, 6, 1) = "O"
                        Else
                            If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = "INFO" Then
                                Mid$(bau.form2_erganschlusskon, 6, 1) = "I"
                            Else
                                If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = "ERR " Then
                                    Mid$(bau.form2_erganschlusskon, 6, 1) = " "
                                End If
                            End If
                        End If
                    End If
                Else
                    If RTrim(bau.form2_Norm) = "ASTM" Then
                        Utility_ErrPos = "28:ErgBelegen"
                        If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = ja Then
                            Mid$(bau.form2_erganschlusskon, 6, 1) = "E"
                        Else
                            If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = nein Then
                                Mid$(bau.form2_erganschlusskon, 6, 1) = "O"
                            Else
                                If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = "INFO" Then
                                    Mid$(bau.form2_erganschlusskon, 6, 1) = "I"
                                Else
                                    If Strings.Mid(Temperg_16.Items(pos).ToString, 12, 4) = "ERR " Then
                                        Mid$(bau.form2_erganschlusskon, 6, 1) = " "
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Slots 7, 8, 11 and 12 are always marked "I" when selected, and no list is read for them.
        If bau.form2_ianschlussL(3) = -1 Then
            Utility_ErrPos = "29:ErgBelegen"
            Mid$(bau.form2_erganschlusskon, 7, 1) = "I"
        End If
        If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(3) = -1) Or bau.form2_ianschlussR(3) = -1 Then
            Utility_ErrPos = "30:ErgBelegen"
            Mid$(bau.form2_erganschlusskon, 8, 1) = "I"
        End If
        ' Slots 9 and 10 read the same Temperg_22 status fields as slots 3 and 4 (characters 12 to
        ' 15 on the left, 28 to 31 on the right).
        If bau.form2_ianschlussL(4) = -1 Then
            Utility_ErrPos = "31:ErgBelegen"
            If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = ja Then
                Mid$(bau.form2_erganschlusskon, 9, 1) = "E"
            Else
                If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = nein Then
                    Mid$(bau.form2_erganschlusskon, 9, 1) = "O"
                Else
                    If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = "INFO" Then
                        Mid$(bau.form2_erganschlusskon, 9, 1) = "I"
                    Else
                        If Strings.Mid(Temperg_22.Items(pos).ToString, 12, 4) = "ERR " Then
                            Mid$(bau.form2_erganschlusskon, 9, 1) = " "
                        End If
                    End If
                End If
            End If
        End If
        If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(4) = -1) Or bau.form2_ianschlussR(4) = -1 Then
            Utility_ErrPos = "32:ErgBelegen"
            If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = ja Then
                Mid$(bau.form2_erganschlusskon, 10, 1) = "E"
            Else
                If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = nein Then
                    Mid$(bau.form2_erganschlusskon, 10, 1) = "O"
                Else
                    If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = "INFO" Then
                        Mid$(bau.form2_erganschlusskon, 10, 1) = "I"
                    Else
                        If Strings.Mid(Temperg_22.Items(pos).ToString, 28, 4) = "ERR " Then
                            Mid$(bau.form2_erganschlusskon, 10, 1) = " "
                        End If
                    End If
                End If
            End If
        End If
        If bau.form2_ianschlussL(5) = -1 Then
            Utility_ErrPos = "33:ErgBelegen"
            Mid$(bau.form2_erganschlusskon, 11, 1) = "I"
        End If
        If (bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(5) = -1) Or bau.form2_ianschlussR(5) = -1 Then
            Utility_ErrPos = "34:ErgBelegen"
            Mid$(bau.form2_erganschlusskon, 12, 1) = "I"
        End If
        Utility_ErrPos = "35:ErgBelegen"
        ' kanal takes the left value whenever kanalL <= kanalR holds, including a tie, and the
        ' right value otherwise.
        bau.form2_kanalL = Temperg_20.Items(pos).ToString
        bau.form2_kanalR = Temperg_21.Items(pos).ToString
        If bau.form2_kanalL <= bau.form2_kanalR Then
            bau.form2_kanal = bau.form2_kanalL
        Else
            bau.form2_kanal = bau.form2_kanalR
        End If
        Utility_ErrPos = "36:ErgBelegen"
        ' The calculated pressure stage is the right-trimmed first 10 characters of Temperg_22,
        ' but only when iausleg(0) is set. Otherwise it is four spaces.
        If bau.form2_iausleg(0) = -1 Then

            bau.form2_druckstufe_ber = RTrim(Strings.Mid(Temperg_22.Items(pos).ToString, 1, 10))
        Else
            bau.form2_druckstufe_ber = Space(4)
        End If

        'Wertetabelle A, B oder C
        Utility_ErrPos = "37:ErgBelegen"
        ' The table name picks one of three 10-character columns, starting at characters 1, 12 and
        ' 23. The letters are tested in the order A, B, C, so a name containing several of them
        ' uses the first match. A name with none of them leaves the ASME value from before.
        If InStr(bau.form2_bertabname, "A") > 0 Then
            ASME_Druckstufe_SE_Eintritt = Strings.Mid(Temperg_26.Items(pos).ToString, 1, 10)
        ElseIf InStr(bau.form2_bertabname, "B") > 0 Then
            ASME_Druckstufe_SE_Eintritt = Strings.Mid(Temperg_26.Items(pos).ToString, 12, 10)
        ElseIf InStr(bau.form2_bertabname, "C") > 0 Then
            ASME_Druckstufe_SE_Eintritt = Strings.Mid(Temperg_26.Items(pos).ToString, 23, 10)
        End If
        'Wertetabelle A, B oder C
        Utility_ErrPos = "38:ErgBelegen"
        If InStr(bau.form2_bertabname, "A") > 0 Then
            ASME_Druckstufe_SE_Austritt = Strings.Mid(Temperg_27.Items(pos).ToString, 1, 10)
        ElseIf InStr(bau.form2_bertabname, "B") > 0 Then
            ASME_Druckstufe_SE_Austritt = Strings.Mid(Temperg_27.Items(pos).ToString, 12, 10)
        ElseIf InStr(bau.form2_bertabname, "C") > 0 Then
            ASME_Druckstufe_SE_Austritt = Strings.Mid(Temperg_27.Items(pos).ToString, 23, 10)
        End If
        Utility_ErrPos = "39:ErgBelegen"
        ' vdatenpos is the last five characters of the row in Temperg_12, whatever its length.
        bau.form2_dhandrad = Strings.Mid(Temperg_23.Items(pos).ToString, 1, 10)
        bau.form2_vdatenpos = Strings.Right(Temperg_12.Items(pos).ToString, 5)
        'Bearbeitungsfarbe eintragen
        Utility_ErrPos = "40:ErgBelegen"
        ' The colour follows a priority order. An all-blank status gives black and empty text.
        ' Otherwise any "E" gives red, else any "O" gives dark green, else any "I" gives blue. For
        ' example, "  O I       " has no E but has an O, so it shows dark green with MDIALOG(2,
        ' 87). A string with none of these letters that is not exactly 12 spaces leaves subitem 8
        ' unchanged.
        If bau.form2_erganschlusskon = Strings.Space(12) Then
            LV1.Items(pos).SubItems(8).ForeColor = Color.Black
            LV1.Items(pos).SubItems(8).Text = ""
        ElseIf InStr(bau.form2_erganschlusskon, "E") > 0 Then

            LV1.Items(pos).SubItems(8).ForeColor = Color.Red
            LV1.Items(pos).SubItems(8).Text = MDIALOG(2, 86)
        ElseIf InStr(bau.form2_erganschlusskon, "O") > 0 Then
            LV1.Items(pos).SubItems(8).ForeColor = Color.DarkGreen
            LV1.Items(pos).SubItems(8).Text = MDIALOG(2, 87)
        ElseIf InStr(bau.form2_erganschlusskon, "I") > 0 Then

            LV1.Items(pos).SubItems(8).ForeColor = Color.Blue
            LV1.Items(pos).SubItems(8).Text = MDIALOG(2, 88)
        End If
        ' Runs only after every bau field for this row has been written above.
        ErgBelegenAttribute()

        ' On Error GoTo 0 turns off the handler before the normal exit. Exit Sub keeps the flow
        ' from falling through into fehler.
        Erase Xp
        Utility_ErrPos = "99:ErgBelegen"
        On Error GoTo 0
        Exit Sub
fehler:
        ' Each error adds three entries to Temperg_Error: a title with the last checkpoint in
        ' brackets, a message with the error number and its text, and a separator. Utility_ErrPos
        ' names the last checkpoint passed, not the exact statement. An error between "17" and
        ' "18" is logged as "[17:ErgBelegen]".
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Temperg_Error.Items.Add(Utility_Titel)
        Temperg_Error.Items.Add(Utility_Meldung)
        Temperg_Error.Items.Add("-----")
        ' Resume Next continues after the failing statement, so several errors in one call add
        ' several groups of three entries.
        Resume Next

    End Sub


End Class
