' Fills the SEP and VSE variants of a Word valve document and looks up stored text lines for the
' support-jacket style series. The two Ausgabe routines call Aufbereiten_* preparers that fill
' ByRef strings, then hand each string to WordUtility.WORDErsetzen with the placeholder token it
' replaces, such as "#k1#" or "#m1#". The Wahl* routines and Aufbereiten_SM_Mass_A choose one
' entry from module arrays using fields of the shared bau record. Every routine first writes its
' own tag into Utility.Utility_ErrPos, so that value names the step that last began.
Partial Public Module Module1

#Region "Variablendefinitionen alle Module"

#End Region
#Region "Konstanten alle Module"

#End Region

#Region "Ausgabe Zeichnungsvarianten"
#Region "Konstruktion"

#Region "SEP"


    ''' <summary>
    ''' Runs three preparers (construction, connection, material) first, then does all the
    ''' replacements, so each token gets the prepared value. The locals start as "", so any value a
    ''' preparer leaves unset is passed on as an empty string. The #f5.1# and #f6.1# calls use 7 as
    ''' the fifth argument, while the other connection and construction calls use 8.
    ''' </summary>
    Private Sub Ausgabe_SEP_KonstruktionFlanscheWerkstoff(ByVal DOCVentil As Object)

        ' S3_12, S2_12 and S1_12 are filled by Aufbereiten_SEP_Konstruktion in that argument order
        ' and go to #k1#, #k2# and #k3#.
        Dim S3_12 As String = "" 'Konstruktion #k1#
        Dim S2_12 As String = "" 'Konstruktion #k2#
        Dim S1_12 As String = "" 'Konstruktion #k3#

        Dim S11 As String = "" 'Anschluss #f1#
        Dim S12 As String = "" 'Anschluss #f2#
        Dim S13 As String = "" 'Anschluss #f3#
        Dim S14 As String = "" 'Anschluss #f4#
        Dim S15 As String = "" 'Anschluss #f5#
        Dim S16 As String = "" 'Anschluss #f6#
        Dim S17 As String = "" 'Anschluss #f7#
        Dim S18 As String = "" 'Anschluss #f8#
        ' Filled by the same Anschluss call as S11 to S18, in the ninth and tenth positions, and
        ' written to #f5.1# and #f6.1#.
        Dim S15_1 As String = "" 'Anschluss #f5.1#
        Dim S16_1 As String = "" 'Anschluss #f6.1#

        ' Aufbereiten_SEP_Werkstoff fills seven values, and the tokens #m1# to #m4# are filled
        ' from the first four of them, each with 7 as the fifth argument.
        Dim S21 As String = "" 'Werkstoff #m1#
        Dim S22 As String = "" 'Werkstoff #m2#
        Dim S23 As String = "" 'Werkstoff #m3#
        Dim S24 As String = "" 'Werkstoff #m4#
        Dim S25 As String = ""
        Dim S26 As String = ""
        Dim S27 As String = ""

        ' KONSTRUKTION 
        Utility.Utility_ErrPos = "01:Ausgabe_SEP_KonstruktionFlanscheWerkstoff"
        'BodyStyle:S3
        'HeadStyle:S2
        'Seal:S1
        Aufbereiten_SEP_Konstruktion(S3_12, S2_12, S1_12)
        ' ANSCHLUSS
        Aufbereiten_SEP_Anschluss(S11, S12, S13, S14, S15, S16, S17, S18, S15_1, S16_1)
        ' WERKSTOFF
        Aufbereiten_SEP_Werkstoff(S21, S22, S23, S24, S25, S26, S27)

        ' Konstruktion #k1#
        WordUtility.WORDErsetzen(DOCVentil, S3_12, "#k1#", 0, 8, 0, 0, 0)
        ' Konstruktion #k2#
        WordUtility.WORDErsetzen(DOCVentil, S2_12, "#k2#", 0, 8, 0, 0, 0)
        ' Konstruktion #k3#
        WordUtility.WORDErsetzen(DOCVentil, S1_12, "#k3#", 0, 8, 0, 0, 0)
        ' Anschluss #f1#
        WordUtility.WORDErsetzen(DOCVentil, S11, "#f1#", 0, 8, 0, 0, 0)
        ' Anschluss #f2#
        WordUtility.WORDErsetzen(DOCVentil, S12, "#f2#", 0, 8, 0, 0, 0)
        ' Anschluss #f3#
        WordUtility.WORDErsetzen(DOCVentil, S13, "#f3#", 0, 8, 0, 0, 0)
        ' Anschluss #f4#
        WordUtility.WORDErsetzen(DOCVentil, S14, "#f4#", 0, 8, 0, 0, 0)
        ' Anschluss #f5#
        WordUtility.WORDErsetzen(DOCVentil, S15, "#f5#", 0, 8, 0, 0, 0)
        ' Anschluss #f5.1#
        WordUtility.WORDErsetzen(DOCVentil, S15_1, "#f5.1#", 0, 7, 0, 0, 0)
        ' Anschluss #f6#
        WordUtility.WORDErsetzen(DOCVentil, S16, "#f6#", 0, 8, 0, 0, 0)
        ' Anschluss #f6.1#
        WordUtility.WORDErsetzen(DOCVentil, S16_1, "#f6.1#", 0, 7, 0, 0, 0)
        ' Anschluss #f7#
        WordUtility.WORDErsetzen(DOCVentil, S17, "#f7#", 0, 8, 0, 0, 0)
        ' Anschluss #f8#
        WordUtility.WORDErsetzen(DOCVentil, S18, "#f8#", 0, 8, 0, 0, 0)

        ' Werkstoff #m1#
        WordUtility.WORDErsetzen(DOCVentil, S21, "#m1#", 0, 7, 0, 0, 0)
        ' Werkstoff #m2#
        WordUtility.WORDErsetzen(DOCVentil, S22, "#m2#", 0, 7, 0, 0, 0)
        ' Werkstoff #m3#
        WordUtility.WORDErsetzen(DOCVentil, S23, "#m3#", 0, 7, 0, 0, 0)
        ' Werkstoff #m4#
        WordUtility.WORDErsetzen(DOCVentil, S24, "#m4#", 0, 7, 0, 0, 0)

    End Sub
#End Region

#Region "VSE"

    ''' <summary>
    ''' Follows the same prepare-then-replace order as the SEP routine, with two construction
    ''' tokens, four connection tokens and thirteen material values. The #matmeld# token is replaced
    ''' before #m1# to #m11#.
    ''' </summary>
    Private Sub Ausgabe_VSE_KonstruktionFlanscheWerkstoff(ByVal DOCVentil As Object)

        Dim S3_12 As String = "" 'Konstruktion #k1#
        Dim S2_12 As String = "" 'Konstruktion #k2#

        Dim S11 As String = "" 'Anschluss #f1#
        Dim S12 As String = "" 'Anschluss #f2#
        Dim S13 As String = "" 'Anschluss #f3#
        Dim S14 As String = "" 'Anschluss #f4#

        Dim S21 As String = "" 'Werkstoff #m1#
        Dim S22 As String = "" 'Werkstoff #m2#
        Dim S23 As String = "" 'Werkstoff #m3#
        Dim S24 As String = "" 'Werkstoff #m4#
        Dim S25 As String = "" 'Werkstoff #m5#
        Dim S26 As String = "" 'Werkstoff #m6#
        Dim S27 As String = "" 'Werkstoff #m7#
        Dim S28 As String = "" 'Werkstoff #m8#
        Dim S29 As String = "" 'Werkstoff #m9#
        ' S210 and S211 mean material slots 10 and 11 (#m10#, #m11#), not extra variants of S21.
        Dim S210 As String = "" 'Werkstoff #m10#
        Dim S211 As String = "" 'Werkstoff #m11#
        Dim S212 As String = ""
        ' Filled by the thirteenth argument of Aufbereiten_VSE_Werkstoff and written to #matmeld#.
        Dim S213 As String = "" 'Werkstoff #matmeld#

        ' KONSTRUKTION 
        Utility.Utility_ErrPos = "01:Ausgabe_VSE_KonstruktionFlanscheWerkstoff"
        'BodyStyle:S3
        'HeadStyle:S2
        Aufbereiten_VSE_Konstruktion(S3_12, S2_12)
        ' ANSCHLUSS
        Aufbereiten_VSE_Anschluss(S11, S12, S13, S14)
        ' WERKSTOFF
        Aufbereiten_VSE_Werkstoff(S21, S22, S23, S24, S25, S26, S27, S28, S29, S210, S211, S212, S213)

        ' Konstruktion #k1#
        WordUtility.WORDErsetzen(DOCVentil, S3_12, "#k1#", 0, 8, 0, 0, 0)
        ' Konstruktion #k2#
        WordUtility.WORDErsetzen(DOCVentil, S2_12, "#k2#", 0, 8, 0, 0, 0)

        ' Anschluss #f1#
        WordUtility.WORDErsetzen(DOCVentil, S11, "#f1#", 0, 8, 0, 0, 0)
        ' Anschluss #f2#
        WordUtility.WORDErsetzen(DOCVentil, S12, "#f2#", 0, 8, 0, 0, 0)
        ' Anschluss #f3#
        WordUtility.WORDErsetzen(DOCVentil, S13, "#f3#", 0, 8, 0, 0, 0)
        ' Anschluss #f4#
        WordUtility.WORDErsetzen(DOCVentil, S14, "#f4#", 0, 8, 0, 0, 0)

        ' Werkstoff-meld
        WordUtility.WORDErsetzen(DOCVentil, S213, "#matmeld#", 0, 7, 0, 0, 0)
        ' Werkstoff #m1#
        WordUtility.WORDErsetzen(DOCVentil, S21, "#m1#", 0, 7, 0, 0, 0)
        ' Werkstoff #m2#
        WordUtility.WORDErsetzen(DOCVentil, S22, "#m2#", 0, 7, 0, 0, 0)
        ' Werkstoff #m3#
        WordUtility.WORDErsetzen(DOCVentil, S23, "#m3#", 0, 7, 0, 0, 0)
        ' Werkstoff #m4#
        WordUtility.WORDErsetzen(DOCVentil, S24, "#m4#", 0, 7, 0, 0, 0)
        ' Werkstoff #m5#
        WordUtility.WORDErsetzen(DOCVentil, S25, "#m5#", 0, 7, 0, 0, 0)
        ' Werkstoff #m6#
        WordUtility.WORDErsetzen(DOCVentil, S26, "#m6#", 0, 7, 0, 0, 0)
        ' Werkstoff #m7#
        WordUtility.WORDErsetzen(DOCVentil, S27, "#m7#", 0, 7, 0, 0, 0)
        ' Werkstoff #m8#
        WordUtility.WORDErsetzen(DOCVentil, S28, "#m8#", 0, 7, 0, 0, 0)
        ' Werkstoff #m9#
        WordUtility.WORDErsetzen(DOCVentil, S29, "#m9#", 0, 7, 0, 0, 0)
        ' Werkstoff #m10#
        WordUtility.WORDErsetzen(DOCVentil, S210, "#m10#", 0, 7, 0, 0, 0)
        ' Werkstoff #m11#
        WordUtility.WORDErsetzen(DOCVentil, S211, "#m11#", 0, 7, 0, 0, 0)

    End Sub
#End Region
#End Region
#End Region

#Region "Aufbereiten Stützmantel"

#Region "Kappe"
    ''' <summary>
    ''' Scans sm_kappe and returns the first whole entry whose first character equals
    ''' bau.EndAus_Cap. For example, if the cap code is "2", the first line starting with "2" is
    ''' returned. Only one character is compared, so a cap code of two or more characters matches
    ''' nothing, and SWert stays "" when the code is blank or no entry matches.
    ''' </summary>
    Public Sub Aufbereiten_SM_WahlKappe(ByRef SWert As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_SM_WahlKappe"
        SWert = ""
        Dim i As Integer

        If Trim(bau.EndAus_Cap) <> "" Then
            For i = 0 To UBound(sm_kappe)
                If Mid(sm_kappe(i), 1, 1) = bau.EndAus_Cap Then
                    SWert = sm_kappe(i)
                    Exit For
                End If
            Next i
        End If

    End Sub
#End Region
#Region "Kappe"
    ''' <summary>
    ''' Uses the same first-character lookup as the SM variant, but over s_kappe.
    ''' </summary>
    Public Sub Aufbereiten_S_WahlKappe(ByRef SWert As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_S_WahlKappe"
        SWert = ""
        Dim i As Integer

        If Trim(bau.EndAus_Cap) <> "" Then
            For i = 0 To UBound(s_kappe)
                If Mid(s_kappe(i), 1, 1) = bau.EndAus_Cap Then
                    SWert = s_kappe(i)
                    Exit For
                End If
            Next i
        End If

    End Sub
#End Region

#Region "Kappe"
    ''' <summary>
    ''' Uses the same first-character lookup against bau.EndAus_Cap, over sdin_kappe.
    ''' </summary>
    Public Sub Aufbereiten_SDIN_WahlKappe(ByRef SWert As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_SDIN_WahlKappe"
        SWert = ""
        Dim i As Integer

        If Trim(bau.EndAus_Cap) <> "" Then
            For i = 0 To UBound(sdin_kappe)
                If Mid(sdin_kappe(i), 1, 1) = bau.EndAus_Cap Then
                    SWert = sdin_kappe(i)
                    Exit For
                End If
            Next i
        End If

    End Sub
#End Region


#Region "Kappe"
    ''' <summary>
    ''' Uses the same first-character lookup against bau.EndAus_Cap, over sep_kappe.
    ''' </summary>
    Public Sub Aufbereiten_SEP_WahlKappe(ByRef SWert As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_SEP_WahlKappe"
        SWert = ""
        Dim i As Integer

        If Trim(bau.EndAus_Cap) <> "" Then
            For i = 0 To UBound(sep_kappe)
                If Mid(sep_kappe(i), 1, 1) = bau.EndAus_Cap Then
                    SWert = sep_kappe(i)
                    Exit For
                End If
            Next i
        End If

    End Sub
#End Region

#Region "Sitz"
    ''' <summary>
    ''' Matches the first character of each sm_sitz entry against bau.EndAus_Seat and returns at
    ''' most the first 45 characters of the first hit. A 60-character line yields characters 1 to
    ''' 45, and a shorter line is returned whole.
    ''' </summary>
    Public Sub Aufbereiten_SM_WahlSitz(ByRef SWert As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_SM_WahlSitz"
        SWert = ""
        Dim i As Integer

        If Trim(bau.EndAus_Seat) <> "" Then
            For i = 0 To UBound(sm_sitz)
                If Mid(sm_sitz(i), 1, 1) = bau.EndAus_Seat Then
                    SWert = Mid(sm_sitz(i), 1, 45)
                    Exit For
                End If
            Next i
        End If

    End Sub
#End Region
#Region "Sitz"
    ''' <summary>
    ''' Uses the same seat lookup with 45-character truncation, over s_sitz.
    ''' </summary>
    Public Sub Aufbereiten_S_WahlSitz(ByRef SWert As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_S_WahlSitz"
        SWert = ""
        Dim i As Integer

        If Trim(bau.EndAus_Seat) <> "" Then
            For i = 0 To UBound(s_sitz)
                If Mid(s_sitz(i), 1, 1) = bau.EndAus_Seat Then
                    SWert = Mid(s_sitz(i), 1, 45)
                    Exit For
                End If
            Next i
        End If

    End Sub
#End Region
#Region "Sitz"
    ''' <summary>
    ''' Uses the same seat lookup with 45-character truncation, over sdin_sitz.
    ''' </summary>
    Public Sub Aufbereiten_SDIN_WahlSitz(ByRef SWert As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_SDIN_WahlSitz"
        SWert = ""
        Dim i As Integer

        If Trim(bau.EndAus_Seat) <> "" Then
            For i = 0 To UBound(sdin_sitz)
                If Mid(sdin_sitz(i), 1, 1) = bau.EndAus_Seat Then
                    SWert = Mid(sdin_sitz(i), 1, 45)
                    Exit For
                End If
            Next i
        End If

    End Sub
#End Region

#Region "Sitz"
    ''' <summary>
    ''' Uses the same seat lookup with 45-character truncation, over sep_sitz.
    ''' </summary>
    Public Sub Aufbereiten_SEP_WahlSitz(ByRef SWert As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_SEP_WahlSitz"
        SWert = ""
        Dim i As Integer

        If Trim(bau.EndAus_Seat) <> "" Then
            For i = 0 To UBound(sep_sitz)
                If Mid(sep_sitz(i), 1, 1) = bau.EndAus_Seat Then
                    SWert = Mid(sep_sitz(i), 1, 45)
                    Exit For
                End If
            Next i
        End If

    End Sub
#End Region

#Region "Einlassflansch"
    ''' <summary>
    ''' Gets the inlet (SWert) and outlet (SWert1) flange texts by index. Characters 3 to 5 of
    ''' bau.form1_VentilSerieIntern, upper-cased, choose the ANSI table for "API" and the DIN table
    ''' for "DIN". For any other series both results stay "".
    ''' </summary>
    Public Sub Aufbereiten_SM_WahlFlansch(ByRef SWert As String, ByRef SWert1 As String)

        Utility.Utility_ErrPos = "01:Aufbereiten_SM_WahlFlansch"
        SWert = ""
        SWert1 = ""
        Dim i As Integer

        If Trim(bau.EndAus_FlangeE) <> "" Then 'Einlassflanschbezeichnung (EndAus_FeText)
            If UCase(Mid(bau.form1_VentilSerieIntern, 3, 3)) = "API" Then
                ' The flange code is shifted by one: "3" gives Val 3, so i = 4 and element 4 is
                ' read. A non-numeric code gives Val 0 and so element 1. An index past UBound
                ' raises IndexOutOfRangeException.
                i = CInt(Val(bau.EndAus_FlangeE) + 1)
                SWert = sm_eftext_ansi(i)
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 3, 3)) = "DIN" Then
                i = CInt(Val(bau.EndAus_FlangeE) + 1)
                SWert = sm_eftext_din(i)
            End If
        End If

        ' Follows the same series choice and plus-one indexing as the inlet, using
        ' bau.EndAus_FlangeA with the sm_aftext tables.
        If Trim(bau.EndAus_FlangeA) <> "" Then 'Ausslassflanschbezeichnung (Aus_FeText)
            If UCase(Mid(bau.form1_VentilSerieIntern, 3, 3)) = "API" Then
                i = CInt(Val(bau.EndAus_FlangeA) + 1)
                SWert1 = sm_aftext_ansi(i)
            ElseIf UCase(Mid(bau.form1_VentilSerieIntern, 3, 3)) = "DIN" Then
                i = CInt(Val(bau.EndAus_FlangeA) + 1)
                SWert1 = sm_aftext_din(i)
            End If
        End If

    End Sub
#End Region
#Region "Anschlußmaße"
    ''' <summary>
    ''' Finds the first row in sm_anschlussmass_a whose key equals DS and whose size equals Mass,
    ''' and splits that fixed-width row into six outputs. If nothing matches, all six stay "".
    ''' </summary>
    Public Sub Aufbereiten_SM_Mass_A(ByVal Mass As String, ByVal DS As String, ByRef Az As String, ByRef Am As String, ByRef Sz As String, ByRef Sm As String, ByRef Glbs As String, ByRef Gkg As String)

        ' All outputs are reset first, so a failed lookup returns empty strings rather than values
        ' left over from the caller.
        Az = "" : Am = "" : Sz = "" : Sm = "" : Glbs = "" : Gkg = ""
        Mass = Trim(Mass)
        ' Mass goes through the same "." to " " call and trim as each row's size field does
        ' further down, so both sides of the size comparison are normalized alike.
        Utility.UTILITYStringReplace(".", " ", Mass)
        Mass = Trim(Mass)
        DS = Trim(DS)

        Dim c As Integer
        Dim l2 As String = ""
        Dim l1 As String = ""
        Dim l As String = ""

        l2 = Mass
        ' Aufbereiten_SM_Gewinde is given a copy of Mass in l2. If it returns anything non-empty,
        ' DS is forced to "00", so only rows keyed "00" can match.
        Aufbereiten_SM_Gewinde(l2)
        If l2 <> "" Then
            l = "G"
            DS = "00"
        End If
        ' Blank rows are skipped. Columns 1 to 3 hold the key and columns 9 to 13 hold the size;
        ' the result fields sit at 15, 23, 31 and 39 (7 wide each) and at 47 and 53 (5 wide each).
        For c = 0 To UBound(sm_anschlussmass_a)
            l2 = sm_anschlussmass_a(c)
            If Trim(l2) <> "" Then
                l = Trim(Mid(l2, 1, 3))
                l1 = Trim(Mid(l2, 9, 5))
                Utility.UTILITYStringReplace(".", " ", l1)
                l1 = Trim(l1)
                If l = DS Then
                    If l1 = Mass Then
                        ' Az and Sz keep their text, with dots replaced, while Am and Sm are
                        ' reformatted as numbers. Any empty field becomes "-".
                        Az = Trim(Mid(l2, 15, 7))
                        If Az <> "" Then
                            Utility.UTILITYStringReplace(".", " ", Az)
                        Else
                            Az = "-"
                        End If

                        Am = Trim(Mid(l2, 23, 7))
                        If Am <> "" Then
                            ' "####.00" always prints two decimals and drops a leading zero:
                            ' "12.5" becomes "12.50", and "0.5" becomes ".50".
                            Am = Format(Val(Am), "####.00")
                        Else
                            Am = "-"
                        End If

                        Sz = Trim(Mid(l2, 31, 7))
                        If Sz <> "" Then
                            Utility.UTILITYStringReplace(".", " ", Sz)
                        Else
                            Sz = "-"
                        End If

                        Sm = Trim(Mid(l2, 39, 7))
                        If Sm <> "" Then
                            Sm = Format(Val(Sm), "####.00")
                        Else
                            Sm = "-"
                        End If

                        Glbs = Trim(Mid(l2, 47, 5))
                        If Glbs <> "" Then
                            ' The weight fields get one decimal, so "7" becomes "7.0".
                            Glbs = Format(Val(Glbs), "####.0")
                        Else
                            Glbs = "-"
                        End If

                        Gkg = Trim(Mid(l2, 53, 5))
                        If Gkg <> "" Then
                            Gkg = Format(Val(Gkg), "####.0")
                        Else
                            Gkg = "-"
                        End If
                        ' Only the first matching row is used, and any later duplicate row with
                        ' the same key and size is ignored.
                        Exit For
                    End If
                End If
            End If
        Next c

    End Sub
#End Region
#End Region

End Module
