' Copies the sizing inputs for one valve into element 1 of VP_SAPI and builds its order
' designation string. The designation is assembled left to right: a four-character type prefix
' from Haube and Ausfuehrung, then either ds or a zero-padded pressure class, then skb, then the
' inlet and outlet sizes. The sortiment number chooses between the two size styles. Sortiments 1,
' 2, 3, 4, 7, 8, 13 and 14 use ds and whole-inch sizes. Every other value uses the class and the
' nominal sizes dn_e and dn_a. Utility.Utility_ErrPos is set on entry to mark this routine.
Imports System.Math

Partial Module P0100_SBerechnung

    ''' <summary>
    ''' Fills only element 1 of VP_SAPI with the entered data and builds its order designation.
    ''' VP_SAPI needs an upper bound of at least 1, and other elements are not touched.
    ''' </summary>
    Private Sub S_VENTILBEZ_ALLEDATEN(ByVal TW As System.Diagnostics.TextWriterTraceListener,
                           ByVal regelwerk As String,
                           ByVal sortiment As Single,
                           ByVal Haube As String,
                           ByVal BauteilGeprueft_966 As Integer,
                           ByVal Ausfuehrung As String,
                           ByVal ds As String,
                           ByVal skb As String,
                           ByVal dn_e As Single,
                           ByVal dn_a As Single,
                           ByVal dn_e_zoll As Single,
                           ByVal dn_a_zoll As Single,
                           ByVal class_e As Single,
                           ByVal class_a As Single,
                           ByVal pansprech As Single,
                           ByVal pberechnen As Single,
                           ByVal peigengegendruck As Single,
                           ByVal peigengegendruck_status As Integer,
                           ByVal pansprech_min As Single,
                           ByVal pansprech_max As Single,
                           ByVal pemax As Single,
                           ByVal pamax As Single,
                           ByVal pamax_c As Single,
                           ByVal pamax_b As Single,
                           ByVal v_pgegen_kon As Single,
                           ByVal v_pgegen_var As Single,
                           ByVal te As Single,
                           ByVal te_min_GrdK As Single,
                           ByVal te_max_GrdK As Single,
                           ByVal pgegen As Single,
                           ByVal pgegen_kon As Single,
                           ByVal pgegen_var As Single,
                           ByVal alpha_gas_ist As Single,
                           ByVal alpha_fluess_ist As Single,
                           ByRef VP_SAPI() As [Global].VentilPasstSAPI)

        'Hinweis:  die Ventilbezeichnung aus SK-Bestell-System kommt aus Tabelle  "LIBWSD.BESTELLMOD.ZVANAME"
        '          aus dem Spezifikationsform-Listbox in Tabelle "libwsd.BESTELLBEGDZVA"


        Dim VentilBez As String = ""
        ' IstGroesser_999 is recomputed three times from the same sortiment list. It is -1 when
        ' sortiment is exactly 1, 2, 3, 4, 7, 8, 13 or 14, and 0 for any other value.
        Dim IstGroesser_999 As Integer

        Dim strTemp As String = ""

        Utility.Utility_ErrPos = "01:S_VENTILBEZ_ALLEDATEN"


        VP_SAPI(1).Haube = Haube

        ' The default stellring is "*". Only a regelwerk whose first nine characters are exactly
        ' "ASME VIII", with a case-sensitive match, gets "R": "ASME VIII Div. 1" gives "R", but
        ' "asme viii" keeps "*".
        VP_SAPI(1).stellring = "*"
        If Mid(regelwerk, 1, 9) = "ASME VIII" Then
            VP_SAPI(1).stellring = "R"
        End If


        VP_SAPI(1).ds = Trim(ds)
        VP_SAPI(1).skb = Trim(skb)
        VP_SAPI(1).class_e = class_e
        VP_SAPI(1).class_a = class_a
        VP_SAPI(1).dn_e = dn_e
        VP_SAPI(1).dn_a = dn_a

        ' The inch sizes are stored as text through CStr, so 1.5 is kept as "1.5" here, while the
        ' designation below rounds them with CInt.
        VP_SAPI(1).dn_e_zoll = CStr(dn_e_zoll)
        VP_SAPI(1).dn_a_zoll = CStr(dn_a_zoll)

        VP_SAPI(1).serie = "S"
        VP_SAPI(1).pansprech_BARA = pansprech
        VP_SAPI(1).pberechnen_BARA = pberechnen

        VP_SAPI(1).peigengegendruck_BARA = peigengegendruck

        VP_SAPI(1).pansprech_min_BARA = pansprech_min



        VP_SAPI(1).pemax_BARA = pemax
        VP_SAPI(1).pamax_c_BARA = pamax_c
        VP_SAPI(1).pamax_b_BARA = pamax_b
        VP_SAPI(1).v_pgegen_kon_PROZENT = v_pgegen_kon
        VP_SAPI(1).v_pgegen_var_PROZENT = v_pgegen_var

        VP_SAPI(1).te_grdK = te

        VP_SAPI(1).pgegen_BARA = pgegen
        VP_SAPI(1).pgegen_kon_BARA = pgegen_kon
        VP_SAPI(1).pgegen_var_BARA = pgegen_var

        ' CInt rounds to the nearest integer and sends ties to the even neighbour, so 2.5 is
        ' stored as 2. The sortiment comparisons below use the unrounded Single, so 2.5 matches
        ' none of them.
        VP_SAPI(1).iSortiment = CInt(sortiment) ' Sortiment
        VP_SAPI(1).regelwerk = regelwerk


        VP_SAPI(1).alpha_gas_ist = alpha_gas_ist
        VP_SAPI(1).alpha_fluess_ist = alpha_fluess_ist

        ' The default prefix is "S" plus Haube plus two spaces, for example "SO  ". When
        ' Ausfuehrung matches the Haube-specific code, that code plus one space replaces it, for
        ' example "SOH ", so the prefix stays four characters wide.
        VentilBez = "S" & Haube & "  "
        If Haube = "O" And Ausfuehrung = "SOH" Then
            VentilBez = "SOH "
        ElseIf Haube = "C" And Ausfuehrung = "SCH" Then
            VentilBez = "SCH "
        ElseIf Haube = "B" And Ausfuehrung = "SBH" Then
            VentilBez = "SBH "
        End If
        ' For the T variants the class values are forced to 999 both locally and in VP_SAPI(1),
        ' overwriting the copy made above. Because the parameters are ByVal, the caller's
        ' variables keep their original values.
        If Haube = "O" And Ausfuehrung = "SOT" Then
            VentilBez = "SOT "
            class_e = 999
            class_a = 999
            VP_SAPI(1).class_e = class_e
            VP_SAPI(1).class_a = class_a
        ElseIf Haube = "C" And Ausfuehrung = "SCT" Then
            VentilBez = "SCT "
            class_e = 999
            class_a = 999
            VP_SAPI(1).class_e = class_e
            VP_SAPI(1).class_a = class_a
        ElseIf Haube = "B" And Ausfuehrung = "SBT" Then
            VentilBez = "SBT "
            class_e = 999
            class_a = 999
            VP_SAPI(1).class_e = class_e
            VP_SAPI(1).class_a = class_a
        End If


        ' In the T variants a placeholder replaces ds or the class: "XX " for the ds-style
        ' sortiments and "XXX " for all others.
        If Ausfuehrung = "SOT" Or Ausfuehrung = "SCT" Or Ausfuehrung = "SBT" Then
            IstGroesser_999 = 0
            If sortiment = 1 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 2 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 3 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 4 Then
                IstGroesser_999 = -1
            End If

            If sortiment = 7 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 8 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 13 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 14 Then
                IstGroesser_999 = -1
            End If

            If IstGroesser_999 = -1 Then
                VentilBez = VentilBez + "XX "
            Else
                VentilBez = VentilBez + "XXX "
            End If
        Else
            IstGroesser_999 = 0
            If sortiment = 1 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 2 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 3 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 4 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 7 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 8 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 13 Then
                IstGroesser_999 = -1
            End If
            If sortiment = 14 Then
                IstGroesser_999 = -1
            End If


            If IstGroesser_999 = -1 Then
                VentilBez = VentilBez + Trim(ds) + " "
            Else
                ' The class is left-padded to three digits: 2 gives "002", 40 gives "040", 300
                ' stays "300" and 1500 stays "1500". A fractional value such as 2.5 gives "2.5",
                ' which already has three characters and is not padded.
                strTemp = Trim(CStr(class_e))
                If Len(strTemp) = 1 Then
                    strTemp = "00" & strTemp
                ElseIf Len(strTemp) = 2 Then
                    strTemp = "0" & strTemp
                End If

                VentilBez = VentilBez + strTemp + " "
            End If
        End If
        'Ausführung
        If Trim(skb) = "T1" Then
            ' When the trimmed skb is "T1", one space comes before the dash; for any other value
            ' two spaces do. In both cases the untrimmed skb is appended.
            VentilBez = VentilBez + skb + " - "
        Else
            VentilBez = VentilBez + skb + "  - "

        End If
        ' This is the same sortiment test a third time. It gives the same flag as before, because
        ' sortiment has not changed.
        IstGroesser_999 = 0
        If sortiment = 1 Then
            IstGroesser_999 = -1
        End If
        If sortiment = 2 Then
            IstGroesser_999 = -1
        End If
        If sortiment = 3 Then
            IstGroesser_999 = -1
        End If
        If sortiment = 4 Then
            IstGroesser_999 = -1
        End If
        If sortiment = 7 Then
            IstGroesser_999 = -1
        End If
        If sortiment = 8 Then
            IstGroesser_999 = -1
        End If
        If sortiment = 13 Then
            IstGroesser_999 = -1
        End If
        If sortiment = 14 Then
            IstGroesser_999 = -1
        End If

        If IstGroesser_999 = -1 Then
            ' The inch sizes are rounded by CInt, so dn_e_zoll 1.5 and dn_a_zoll 3 give "2 - 3",
            ' and 2.5 would round down to 2.
            VentilBez = VentilBez & CInt(dn_e_zoll) & " - " & CInt(dn_a_zoll)

        Else


            ' Two-character sizes get a leading space so they line up with three-character ones.
            ' For example, with Haube "O", a non-matching Ausfuehrung, class 300, skb "T2", dn_e
            ' 25 and dn_a 50, the result is "SO  300 T2  -  25 -  50".
            strTemp = Trim(CStr(dn_e))
            If Len(strTemp) = 2 Then strTemp = " " & strTemp
            VentilBez = VentilBez & strTemp & " - "

            strTemp = Trim(CStr(dn_a))
            If Len(strTemp) = 2 Then strTemp = " " & strTemp
            VentilBez = VentilBez & strTemp

        End If


        ' The designation is written only here. Other VP_SAPI elements are not touched.
        VP_SAPI(1).VentilBez = VentilBez

    End Sub


End Module
