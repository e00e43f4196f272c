' Extracts nominal sizes and pressure ratings from the left and right connection texts held in
' bau, checks the design pressure against those ratings, and fills the form's Temperg_ list boxes
' with flow velocities and pressure drops for each of erganzahl rows. Every routine marks "no
' value" with the sentinel 3E+33, both as the number 3.0E+33F and as the string "3E+33", and skips
' work or writes that sentinel when an input carries it. The first character of ADS and ADS1
' always describes the left connection and the second character the right one. GeschwindigkeitenVS
' must run before DruckverlustPVS, because DruckverlustPVS reads the velocities that
' GeschwindigkeitenVS writes into Temperg_1.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    Private Sub TYPAUFBEREITEN_MUFFE(ByVal norm As String, ByVal ADS As String, ByRef DNmuffeL As String, ByRef DNmuffeR As String)
        On Error Resume Next

        Utility.Utility_ErrPos = "01:TYPAUFBEREITEN_MUFFE"

        ' Both outputs start blank, so a side whose ADS character is not "M", or a norm other than
        ' "DIN" or "ASTM", returns an empty string for that side.
        DNmuffeL = ""
        DNmuffeR = ""

        If norm = "DIN" Then
            If Mid$(ADS, 1, 1) = "M" Then
                ' If the text contains "EN", the size is the three characters right after the
                ' first "DN". For example, with "DN" at position 8 the read starts at position 10.
                ' If "EN" is present but "DN" is not, InStr returns 0 and the read starts at
                ' position 2.
                If InStr(bau.form2_anschlusstextL, "EN", vbBinaryCompare) > 0 Then
                    Dim ps As Integer
                    ps = InStr(bau.form2_anschlusstextL, "DN", vbBinaryCompare)
                    ps = ps + Len("DN")
                    DNmuffeL = Mid$(bau.form2_anschlusstextL, ps, 3)
                Else
                    DNmuffeL = Mid$(bau.form2_anschlusstextL, 3, 3)
                End If
            End If
        Else
            If norm = "ASTM" Then
                If Mid$(ADS, 1, 1) = "M" Then
                    ' ASTM texts are read at a fixed offset, characters 4 to 6, with no search.
                    DNmuffeL = Mid$(bau.form2_anschlusstextL, 4, 3)
                End If
            End If
        End If


        ' The right side repeats the left-side logic, using the second ADS character and
        ' anschlusstextR.
        If norm = "DIN" Then
            If Mid$(ADS, 2, 1) = "M" Then
                If InStr(bau.form2_anschlusstextR, "EN", vbBinaryCompare) > 0 Then
                    Dim ps As Integer
                    ps = InStr(bau.form2_anschlusstextR, "DN", vbBinaryCompare)
                    ps = ps + Len("DN")
                    DNmuffeR = Mid$(bau.form2_anschlusstextR, ps, 3)
                Else
                    DNmuffeR = Mid$(bau.form2_anschlusstextR, 3, 3)
                End If
            End If
        Else
            If norm = "ASTM" Then
                If Mid$(ADS, 2, 1) = "M" Then
                    DNmuffeR = Mid$(bau.form2_anschlusstextR, 4, 3)
                End If
            End If
        End If

        Utility.Utility_ErrPos = "99:TYPAUFBEREITEN_MUFFE"

    End Sub

    Private Sub TYPAUFBEREITEN_PNorCL_KON(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByVal norm As String, ByVal druckstufe_ber As String, ByVal ADS As String, ByVal ADS1 As String, ByRef t1 As String, ByRef t2 As String, ByRef t3 As String, ByRef t4 As String, ByRef t5 As String)

        Dim h As String     'Hilfstext
        Dim l As String
        Dim lL As String
        Dim ps As Integer

        On Error Resume Next

        Utility.Utility_ErrPos = "01:TYPAUFBEREITEN_PNorCL_KON"
        Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 2, 0, 0)

        ' t2 and t4 default to "INFO" and the ratings t3 and t5 default to the sentinel. A side
        ' that never receives a rating is therefore skipped by the comparisons below.
        l = ""
        t2 = "INFO"
        t3 = "3E+33"
        t4 = "INFO"
        t5 = "3E+33"

        If UCase(norm) = "DIN" Then
            If Mid$(ADS, 1, 1) = "F" Then
                ' l receives a message text chosen by connection kind (228, 229 or 230). It is
                ' later substituted for the "*" placeholder in the result message.
                l = MDIALOG(2, 228)
                ' Texts beginning with "EN" carry the rating as four characters after the first
                ' "PN". Other DIN texts hold it at characters 9 to 11.
                If Mid$(bau.form2_anschlusstextL, 1, Len("EN")) = "EN" Then
                    ps = InStr(bau.form2_anschlusstextL, "PN", vbBinaryCompare)
                    ps = ps + Len("PN")
                    t3 = Mid$(bau.form2_anschlusstextL, ps, 4)
                Else
                    t3 = Mid$(bau.form2_anschlusstextL, 9, 3)
                End If
            Else
                If Mid$(ADS, 1, 1) = "S" Then
                    If Mid$(ADS1, 1, 1) = "N" Then
                        l = MDIALOG(2, 229)
                        t3 = Mid$(bau.form2_anschlusstextL, 12, 3)
                    End If
                Else
                    If Mid$(ADS, 1, 1) = "M" Then
                        l = MDIALOG(2, 230)
                        t3 = "3E+33"
                    End If
                End If
            End If
        Else
            If UCase(norm) = "ASTM" Then
                If Mid$(ADS, 1, 1) = "A" Then
                    l = MDIALOG(2, 228)
                    ' Under ASTM the "W" case sets only the label and leaves t3 at the sentinel,
                    ' while "M" gets the fixed rating 2500.
                    t3 = Mid$(bau.form2_anschlusstextL, 10, 4)
                Else
                    If Mid$(ADS, 1, 1) = "W" Then
                        If Mid$(ADS1, 1, 1) = "N" Then
                            l = MDIALOG(2, 229)
                        End If
                    Else
                        If Mid$(ADS, 1, 1) = "M" Then
                            l = MDIALOG(2, 230)
                            t3 = "2500"
                        End If
                    End If
                End If
            End If
        End If

        ' lL keeps the left label because the right-side branches below overwrite l.
        lL = l

        If UCase(norm) = "DIN" Then
            If Mid$(ADS, 2, 1) = "F" Then
                l = MDIALOG(2, 228)
                If Mid$(bau.form2_anschlusstextR, 1, Len("EN")) = "EN" Then
                    ps = InStr(bau.form2_anschlusstextR, "PN", vbBinaryCompare)
                    ps = ps + Len("PN")
                    t5 = Mid$(bau.form2_anschlusstextR, ps, 4)
                Else
                    t5 = Mid$(bau.form2_anschlusstextR, 9, 3)
                End If
            Else
                If Mid$(ADS, 2, 1) = "S" Then
                    If Mid$(ADS1, 2, 1) = "N" Then
                        l = MDIALOG(2, 229)
                        t5 = Mid$(bau.form2_anschlusstextR, 12, 3)
                    End If
                Else
                    If Mid$(ADS, 2, 1) = "M" Then
                        l = MDIALOG(2, 230)
                        t5 = "3E+33"
                    End If
                End If
            End If
        Else
            If UCase(norm) = "ASTM" Then
                If Mid$(ADS, 2, 1) = "A" Then
                    l = MDIALOG(2, 228)
                    t5 = Mid$(bau.form2_anschlusstextR, 10, 4)
                Else
                    If Mid$(ADS, 2, 1) = "W" Then
                        If Mid$(ADS1, 2, 1) = "N" Then
                            l = MDIALOG(2, 229)
                        End If
                    Else
                        If Mid$(ADS, 2, 1) = "M" Then
                            l = MDIALOG(2, 230)
                            t5 = "2500"
                        End If
                    End If
                End If
            End If
        End If


        ' When iausleg(0) is -1, the calculated pressure stage is used. A "-" anywhere in it
        ' resets all outputs to their defaults, shows message 227 and skips both comparisons.
        If bau.form2_iausleg(0) = -1 Then
            t1 = druckstufe_ber
            If InStr(t1, "-") > 0 Then
                t2 = "INFO"
                t3 = "3E+33"
                t4 = "INFO"
                t5 = "3E+33"
                FehlerInfoText(2, "INFO.BMP", MDIALOG(2, 227), "", "", 0, "", "")
                GoTo Exit_TYPAUFBEREITEN_PNorCL_KON
            End If
        End If

        ' The iausleg(1) check runs after the iausleg(0) check and replaces t1 if both are -1. If
        ' neither is -1, t1 keeps the value the caller passed in. These norm tests are
        ' case-sensitive, unlike the UCase tests above.
        If bau.form2_iausleg(1) = -1 Then
            If norm = "DIN" Then t1 = bau.form2_ds_druckstufe
            If norm = "ASTM" Then t1 = bau.form2_ds_class
        End If

        ' CSng("3E+33") equals the sentinel, so only a side that received a real rating is
        ' compared. For example, t1 "16" against t3 "40" passes and produces nein with the OK
        ' icon, while t1 "63" against "40" produces ja with the NO icon.
        If CSng(t3) <> 3.0E+33F Then
            If Val(t1) <= Val(t3) Then
                h = MDIALOG(2, 223)
                ' In the message text, "*" is replaced by the connection label, "#" by the
                ' pressure stage and "~" by the rating.
                Utility.UTILITYStringReplace("*", lL, h)
                Utility.UTILITYStringReplace("#", Trim(t1), h)
                Utility.UTILITYStringReplace("~", Trim(t3), h)
                t2 = nein
                FehlerInfoText(2, "OK.BMP", h, "", "", 0, "", "")
            Else
                h = MDIALOG(2, 224)
                Utility.UTILITYStringReplace("*", lL, h)
                Utility.UTILITYStringReplace("#", Trim(t1), h)
                Utility.UTILITYStringReplace("~", Trim(t3), h)
                t2 = ja
                FehlerInfoText(2, "NO.BMP", h, "", "", 0, "", "")
            End If
        End If

        If CSng(t5) <> 3.0E+33F Then
            If Val(t1) <= Val(t5) Then
                h = MDIALOG(2, 225)
                Utility.UTILITYStringReplace("*", l, h)
                Utility.UTILITYStringReplace("#", Trim(t1), h)
                Utility.UTILITYStringReplace("~", Trim(t5), h)
                t4 = nein
                FehlerInfoText(2, "OK.BMP", h, "", "", 0, "", "")
            Else
                h = MDIALOG(2, 226)
                Utility.UTILITYStringReplace("*", l, h)
                Utility.UTILITYStringReplace("#", Trim(t1), h)
                Utility.UTILITYStringReplace("~", Trim(t5), h)
                t4 = ja
                FehlerInfoText(2, "NO.BMP", h, "", "", 0, "", "")
            End If
        End If


Exit_TYPAUFBEREITEN_PNorCL_KON:

        Utility.Utility_ErrPos = "99:TYPAUFBEREITEN_PNorCL_KON"
        Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 2, 0, 0)

        ' The outputs are padded or cut to fixed widths: 10 characters for t1, t3 and t5, and 4
        ' for t2 and t4. For example, "INFO" stays "INFO", and "16" becomes "16" followed by eight
        ' spaces.
        t1 = Mid$(t1 + Space(10), 1, 10)
        t2 = Mid$(t2 + Space(4), 1, 4)
        t3 = Mid$(t3 + Space(10), 1, 10)
        t4 = Mid$(t4 + Space(4), 1, 4)
        t5 = Mid$(t5 + Space(10), 1, 10)

    End Sub

    ''' <summary>
    ''' Computes a single flow velocity for the left ("L", written to Temperg_2) or right ("R",
    ''' written to Temperg_3) connection and repeats it on every one of the erganzahl rows.
    ''' </summary>
    Private Sub GeschwindigkeitenVA(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByRef fehler As Integer, ByVal was As String, ByVal dinnen As Single, ByVal rho As Single, ByVal massenstrom As Single)

        On Error GoTo L0

        Utility.Utility_ErrPos = "01:GeschwindigkeitenVA"
        Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        Dim i As Integer, ps As Integer
        Dim vg_docinnen, vg_drho, vg_dmstrom As Single
        Dim vg_v, vg_A As Single

        fehler = 0

        vg_docinnen = dinnen
        vg_drho = rho
        vg_dmstrom = massenstrom

        If was = "L" Then
            Temperg_2.Items.Clear()

            ' When no inner diameter is passed, it is taken from the connection text, in the same
            ' layout that TYPAUFBEREITEN_MUFFE reads. "NPS" texts derive nothing, so the diameter
            ' stays at the sentinel.
            If vg_docinnen = 3.0E+33F Then
                If Mid$(bau.form2_anschlusstextL, 1, Len("DN")) = "DN" Or Mid$(bau.form2_anschlusstextL, 1, Len("EN")) = "EN" Then
                    If Mid$(bau.form2_anschlusstextL, 1, Len("EN")) = "EN" Then
                        ps = InStr(bau.form2_anschlusstextL, "DN", vbBinaryCompare)
                        ps = ps + Len("DN")
                        ' If CSng fails here, the error handler reports it and resumes, and the
                        ' diameter stays at the sentinel.
                        vg_docinnen = CSng(Mid$(bau.form2_anschlusstextL, ps, 3))
                    Else
                        vg_docinnen = Val(Mid$(bau.form2_anschlusstextL, 3, 3))
                    End If
                Else
                    If Mid$(bau.form2_anschlusstextL, 1, Len("NPS")) = "NPS" Then
                    End If
                End If
            End If

        End If

        If was = "R" Then
            Temperg_3.Items.Clear()

            If vg_docinnen = 3.0E+33F Then
                If Mid$(bau.form2_anschlusstextR, 1, Len("DN")) = "DN" Or Mid$(bau.form2_anschlusstextR, 1, Len("EN")) = "EN" Then
                    If Mid$(bau.form2_anschlusstextR, 1, Len("EN")) = "EN" Then
                        ps = InStr(bau.form2_anschlusstextR, "DN", vbBinaryCompare)
                        ps = ps + Len("DN")
                        vg_docinnen = CSng(Mid$(bau.form2_anschlusstextR, ps, 3))
                    Else
                        vg_docinnen = Val(Mid$(bau.form2_anschlusstextR, 3, 3))
                    End If
                Else
                    If Mid$(bau.form2_anschlusstextR, 1, Len("NPS")) = "NPS" Then
                    End If
                End If
            End If

        End If

        ' A missing density or mass flow leaves the list cleared and empty, and the routine
        ' returns before the closing debug output.
        If vg_drho = 3.0E+33F Or vg_dmstrom = 3.0E+33F Then
            Exit Sub
        End If

        If vg_docinnen <> 3.0E+33F Then
            ' PI4 is pi/4, so vg_A is the circle area for the diameter.
            vg_A = (vg_docinnen ^ 2) * PI4 '[cm2]
            ' For example, diameter 100 gives A ≈ 7854. Then mass flow 36000 with density 1000
            ' gives v = 36000 / (1000 × 7854 × 0.0036) ≈ 1.273.
            vg_v = vg_dmstrom / (vg_drho * vg_A * 0.0036)   'vg_dmstrom [kg/h]
        Else
            vg_v = 3.0E+33F
        End If

        For i = 0 To erganzahl - 1
            If vg_v <> 3.0E+33F Then
                If was = "L" Then
                    Temperg_2.Items.Add(Format(vg_v, "#####0.000"))
                End If
                If was = "R" Then
                    Temperg_3.Items.Add(Format(vg_v, "#####0.000"))
                End If
            Else
                If was = "L" Then
                    ' The sentinel text is padded to 10 characters, which matches the width that
                    ' DruckverlustPVS cuts with Mid$(…, 1, 10).
                    Temperg_2.Items.Add("3E+33     ")
                End If
                If was = "R" Then
                    Temperg_3.Items.Add("3E+33     ")
                End If
            End If
        Next

        Utility.Utility_ErrPos = "99:GeschwindigkeitenVA"
        Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0
        Exit Sub

' Every run-time error shows a critical message box with the current ErrPos and then resumes at
' the next statement, so the loop goes on after a failing row.
L0:

        Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
        Utility.Utility_Meldung = Utility.UDIALOG(0, 9) & Utility.Utility_NL
        Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        Resume Next

    End Sub

    ''' <summary>
    ''' Computes a separate velocity for each row, using the diameter in the matching row of
    ''' Temperg_8, and writes the results to Temperg_1. It uses the same formula as
    ''' GeschwindigkeitenVA.
    ''' </summary>
    Private Sub GeschwindigkeitenVS(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByRef fehler As Integer, ByVal rho As Single, ByVal massenstrom As Single)

        On Error GoTo L0

        Utility.Utility_ErrPos = "01:GeschwindigkeitenVS"
        Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        Dim i As Integer
        Dim vg_docinnen, vg_drho, vg_dmstrom As Single
        Dim vg_v, vg_A As Single

        fehler = 0

        vg_drho = rho
        vg_dmstrom = massenstrom

        Temperg_1.Items.Clear()

        If vg_drho = 3.0E+33F Or vg_dmstrom = 3.0E+33F Then
            Exit Sub
        End If

        For i = 0 To erganzahl - 1
            ' Temperg_8 needs at least erganzahl items. If a row is missing or not numeric, the
            ' error is reported and the row is computed with the diameter left over from the
            ' previous row.
            vg_docinnen = CDbl(Temperg_8.Items(i).ToString)

            vg_A = (vg_docinnen ^ 2) * PI4 '[cm2]

            vg_v = vg_dmstrom / (vg_drho * vg_A * 0.0036)   'vg_dmstrom [kg/h]
            Temperg_1.Items.Add(Format(vg_v, "#####0.000"))
        Next

        Utility.Utility_ErrPos = "99:GeschwindigkeitenVS"
        Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0
        Exit Sub

L0:

        Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
        Utility.Utility_Meldung = Utility.UDIALOG(0, 9) & Utility.Utility_NL
        Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        Resume Next

    End Sub

    ''' <summary>
    ''' Computes a pressure drop for each row from the velocity in Temperg_1 and the friction factor
    ''' in Temperg_17, and writes the results to Temperg_4.
    ''' </summary>
    Private Sub DruckverlustPVS(ByVal TW As System.Diagnostics.TextWriterTraceListener, ByRef fehler As Integer, ByVal rho As Single, ByVal massenstrom As Single)

        On Error GoTo L0
        Utility.Utility_ErrPos = "01:DruckverlustPVS"
        Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        Dim i As Integer
        Dim vg_drho, vg_dmstrom As Single
        Dim vg_v As Single
        Dim vg_lamda, vg_deltap As Single

        fehler = 0

        vg_drho = rho
        vg_dmstrom = massenstrom

        Temperg_4.Items.Clear()

        ' Temperg_4 is cleared before this check, so missing inputs leave it empty rather than
        ' holding stale values.
        If vg_drho = 3.0E+33F Or vg_dmstrom = 3.0E+33F Then
            Exit Sub
        End If

        For i = 0 To erganzahl - 1
            ' Only the first 10 characters of each velocity entry are parsed. A row holding the
            ' text "3E+33" parses to the sentinel and produces a huge pressure drop rather than
            ' being skipped.
            vg_v = CDbl(Mid$(Temperg_1.Items(i).ToString, 1, 10))
            vg_lamda = CDbl(Temperg_17.Items(i).ToString)

            ' For example, λ = 0.5, density 1000 and velocity 2 give 0.5 × 500 × 4 = 1000, and
            ' scaling by 10^-5 gives 0.010.
            vg_deltap = vg_lamda * (vg_drho / 2) * (vg_v ^ 2) * 10 ^ -5
            Temperg_4.Items.Add(Format(vg_deltap, "#####0.000"))
        Next

        Utility.Utility_ErrPos = "99:DruckverlustPVS"
        Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0
        Exit Sub

L0:

        Utility.Utility_Titel = Utility.UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
        Utility.Utility_Meldung = Utility.UDIALOG(0, 9) & Utility.Utility_NL
        Utility.Utility_Meldung = Utility.Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        Resume Next

    End Sub

End Class
