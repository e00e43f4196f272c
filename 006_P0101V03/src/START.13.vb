' Fills a flap's dimension and weight fields on the START form for whichever of three series
' form1_GewaehlteSerie selects. The other two series' fields are cleared first. Each series reads
' one fixed-width row from a table chosen by connection letter and matched on form1_dn and
' form1_d0, plus one actuator row from a table indexed by form1_dnpos. The parsed values are
' passed, together with an efelder entry and a text box, to WertAufbereiten1. Selections, tables
' and the Utility_ progress and save flags are shared globals from the imported modules. The file
' also holds an Enter-as-Tab key handler for several list and combo controls, and a button that
' opens the ModulBezAlle dialog and marks the module as needing a save.
Imports P0101V03.GlobalBufferV3
Imports P0101V03.Utility
Imports P0101V03.ust

Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region "--- KLAPPEN ---"

#Region "- KlappenAbmessungGewicht"
    '* Aufgabe - Klappenabmessungen berechnen
    '*
    Private Sub KlappenAbmessungGewicht(woher As String)

        ' Works on at most one series per call, because values 1, 4 and 3 of form1_GewaehlteSerie
        ' exclude each other. Series 1 uses the 803neu tables and Text3_ fields, series 4 uses 802
        ' and Text5_, and series 3 uses 801 and Text4_. Any other value only runs the two Auslesen
        ' calls. Utility_ErrPos records which section (01 to 04, then 99) was entered last.
        Utility_ErrPos = "01:KlappenAbmessungGewicht"
        woher = UCase(woher)
        ' Auslesen is called here before any field is touched, and again at the end after all
        ' fields are written.
        Auslesen("")

        Utility_ErrPos = "02:KlappenAbmessungGewicht"
        '- 801neu -
        Dim i, k, j, idx, ax, ay, LastIdx As Integer
        ' b receives a copy of the selected bauformen table and c holds the one row matched below.
        ' Each row is a grid of 7-character fields that start every 8 characters.
        Dim b(), c As String
        Dim dnv, dov As Integer
        ' dx carries each parsed field value to WertAufbereiten1. w is the actuator value from
        ' column 33, used only for the h13 sum, and dy is a second actuator column that only the
        ' 801 branch adds.
        Dim w, dx, dy As Single
        Dim ergebnisstring14 As String
        ' Series 1 clears the 801 (Text4_) and 802 (Text5_) fields and unchecks their checkboxes,
        ' so only the 803neu fields can show values afterwards.
        If form1_GewaehlteSerie = 1 Then
            CBAbmessung801.Checked = False
            Text4_0.Text = ""
            Text4_1.Text = ""
            Text4_2.Text = ""
            Text4_3.Text = ""
            Text4_4.Text = ""
            Text4_5.Text = ""
            Text4_6.Text = ""
            Text4_7.Text = ""
            Text4_8.Text = ""
            Text4_9.Text = ""
            Text4_10.Text = ""
            Text4_11.Text = ""
            Text4_12.Text = ""
            Text4_13.Text = ""
            Text4_14.Text = ""
            Text4_15.Text = ""
            Text4_16.Text = ""
            Text4_17.Text = ""
            Text4_18.Text = ""
            Text4_19.Text = ""
            Text4_20.Text = ""
            Text4_21.Text = ""
            '- 802neu -
            CBAbmessung802.Checked = False
            Text5_0.Text = ""
            Text5_1.Text = ""
            Text5_2.Text = ""
            Text5_3.Text = ""
            Text5_4.Text = ""
            Text5_5.Text = ""
            Text5_6.Text = ""
            Text5_7.Text = ""
            Text5_8.Text = ""
            Text5_9.Text = ""
            Text5_10.Text = ""
            Text5_11.Text = ""
            Text5_12.Text = ""
            Text5_13.Text = ""
            Text5_14.Text = ""
            Text5_15.Text = ""
            Text5_16.Text = ""
            Text5_17.Text = ""
            Text5_18.Text = ""
            Text5_19.Text = ""
            Text5_20.Text = ""
            Text5_21.Text = ""

            ' Lookup and filling run only while form1_803neu_KMasseFlag is 0. Otherwise this
            ' branch only clears the other series and leaves the Text3_ fields as they were.
            If form1_803neu_KMasseFlag = 0 Then
                If form1_GewaehlterAnschluss803neu = "S" Then
                    ' The _anz value is used as the last index, so ReDim b(k) creates k+1 slots
                    ' and the copy loop includes index k. The letters S, D and A each select a
                    ' different table.
                    k = Typ803bauformen0_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ803bauformen0(idx)
                    Next idx
                End If
                If form1_GewaehlterAnschluss803neu = "D" Then
                    k = Typ803bauformen1_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ803bauformen1(idx)
                    Next idx
                End If
                If form1_GewaehlterAnschluss803neu = "A" Then
                    k = Typ803bauformen2_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ803bauformen2(idx)
                    Next idx
                End If

                ' Linear search in which columns 1-7 are compared with form1_dn and columns 9-15
                ' with form1_d0. The first row matching both wins, so for dn 100 and d0 80 the
                ' first row reading 100 and 80 there is used, and any later duplicate is ignored.
                For idx = 0 To k
                    dnv = Val(Mid(b(idx), 1, 7))
                    dov = Val(Mid(b(idx), 9, 7))
                    If dnv = form1_dn And dov = form1_d0 Then
                        c = b(idx)
                        Exit For
                    End If
                Next idx

                '==== 803neu
                '- dh1
                j = 1
                ' Field n of the row starts at column 8n+1 and is read with Val over 7 characters.
                ' For example, t1 at 33 is field 4 and h9 at 121 is field 15. dh1 therefore comes
                ' from the same column used as the dn search key.
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(0), Text3_0, 0)

                '- a
                j = 9
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(1), Text3_1, 0)

                '- a1
                j = 17
                ' a1 is read from column 17 unless OhneUebergangsringe returns True for the chosen
                ' connection and materials, in which case it comes from column 25.
                ' efelder3(3)/Text3_3 is not written in this branch.
                If OhneUebergangsringe(form1_GewaehlterAnschluss803neu, form1_Anschlusswerkstoff, form1_GehaeuseWerkstoff) = True Then
                    j = 25
                End If

                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(2), Text3_2, 0)
                ' Label9 and Label10 are blanked every time a1 is filled.
                Label9.Text = ""
                Label10.Text = ""

                '- t1
                j = 33
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(4), Text3_4, 0)

                '- l
                j = 41
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(5), Text3_5, 0)

                '- l1
                j = 49
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(6), Text3_6, 0)

                '- w
                j = 57
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(7), Text3_7, 0)

                '- z
                j = 65
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(8), Text3_8, 0)

                '- w1
                j = 73
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(9), Text3_9, 0)

                '- j1
                j = 81
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(10), Text3_10, 0)

                '- 803i
                j = 89
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(11), Text3_11, 0)

                '- h6
                j = 97
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(12), Text3_12, 0)

                '- h7
                j = 105
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(13), Text3_13, 0)

                '- h8
                j = 113
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(14), Text3_14, 0)

                '- h9
                j = 121
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(15), Text3_15, 0)

                '==== Antrieb 1.Block
                'form1_GewaehlterAntrieb803neu -> 0 bis 3
                '--- wenn Antrieb NAMUR
                If form1_GewaehlterAntrieb803neu = 0 Then
                    ' The actuator row is chosen by form1_GewaehlterAntrieb803neu (0 to 3), and
                    ' its index is form1_dnpos rather than the row position found by the dn/d0
                    ' search above.
                    ergebnisstring14 = Typ803bauformenantrieb0(form1_dnpos)
                End If
                '--- wenn Antrieb Linear
                If form1_GewaehlterAntrieb803neu = 1 Then
                    ergebnisstring14 = Typ803bauformenantrieb1(form1_dnpos)
                End If
                '--- wenn Antrieb Schwenk
                If form1_GewaehlterAntrieb803neu = 2 Then
                    ergebnisstring14 = Typ803bauformenantrieb2(form1_dnpos)
                End If
                '--- wenn Antrieb Schwenk50
                If form1_GewaehlterAntrieb803neu = 3 Then
                    ergebnisstring14 = Typ803bauformenantrieb3(form1_dnpos)
                End If
                '- c
                j = 1
                ' c is the first 7-character field of the actuator row, not of the device row.
                dx = Val(Mid(ergebnisstring14, j, 7))
                WertAufbereiten1(dx, efelder3(16), Text3_16, 0)

                j = 33
                ' w is the actuator's column 33 value. It only feeds the combined h13 height
                ' below.
                w = Val(Mid(ergebnisstring14, j, 7))

                '==== Antrieb 2.Block
                'form1_GewaehlterAntrieb803neu -> 0 bis 3
                '- d5
                j = 137
                ' d5, d6 and d7 come from the device row again, at columns 137, 145 and 153.
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(17), Text3_17, 0)

                '- d6
                j = 145
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(18), Text3_18, 0)

                '- d7
                j = 153
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(19), Text3_19, 0)

                '- h13 '(Gerät+Antrieb)
                j = 193
                ' Column 193 of the device row, plus w when the column value is positive. With 120
                ' and w = 35 the field gets 155. If w is 0, the field gets 0 whatever column 193
                ' holds.
                dx = Val(Mid(c, j, 7))
                If dx > 0 Then
                    dx = dx + w
                End If
                If w = 0 Then	 'ist der Antrieb ein NAMUR-Antrieb ...
                    dx = 0	 '... dann dürfen die 2 maskentemplatetexte nicht erscheinen!
                End If
                WertAufbereiten1(dx, efelder3(20), Text3_20, 0)

                '- h13 '(Geräte-Gewicht)
                j = 193
                ' Index 21 gets the raw column 193 value without w, so the example above shows 120
                ' here.
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder3(21), Text3_21, 0)

            End If
        End If
        '83BZ0019 	83BZ0019
        Utility_ErrPos = "03:KlappenAbmessungGewicht"
        ' Series 4 clears the 803neu (Text3_) and 801 (Text4_) fields and fills the 802 fields
        ' Text5_ through efelder5. It uses the same column layout and rules as series 1.
        If form1_GewaehlteSerie = 4 Then
            CBAbmessung803neu.Checked = False
            Text3_0.Text = ""
            Text3_1.Text = ""
            Text3_2.Text = ""
            Text3_3.Text = ""
            Text3_4.Text = ""
            Text3_5.Text = ""
            Text3_6.Text = ""
            Text3_7.Text = ""
            Text3_8.Text = ""
            Text3_9.Text = ""
            Text3_10.Text = ""
            Text3_11.Text = ""
            Text3_12.Text = ""
            Text3_13.Text = ""
            Text3_14.Text = ""
            Text3_15.Text = ""
            Text3_16.Text = ""
            Text3_17.Text = ""
            Text3_18.Text = ""
            Text3_19.Text = ""
            Text3_20.Text = ""
            Text3_21.Text = ""
            '- 801neu -
            CBAbmessung801.Checked = False
            Text4_0.Text = ""
            Text4_1.Text = ""
            Text4_2.Text = ""
            Text4_3.Text = ""
            Text4_4.Text = ""
            Text4_5.Text = ""
            Text4_6.Text = ""
            Text4_7.Text = ""
            Text4_8.Text = ""
            Text4_9.Text = ""
            Text4_10.Text = ""
            Text4_11.Text = ""
            Text4_12.Text = ""
            Text4_13.Text = ""
            Text4_14.Text = ""
            Text4_15.Text = ""
            Text4_16.Text = ""
            Text4_17.Text = ""
            Text4_18.Text = ""
            Text4_19.Text = ""
            Text4_20.Text = ""
            Text4_21.Text = ""

            ' Only when form1_802_KMasseFlag is 0 is an 802 row looked up. Otherwise only the
            ' clearing above takes effect.
            If form1_802_KMasseFlag = 0 Then
                If form1_GewaehlterAnschluss802 = "S" Then
                    k = Typ802bauformen0_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ802bauformen0(idx)
                    Next idx
                End If
                If form1_GewaehlterAnschluss802 = "D" Then
                    k = Typ802bauformen1_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ802bauformen1(idx)
                    Next idx
                End If
                If form1_GewaehlterAnschluss802 = "A" Then
                    k = Typ802bauformen2_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ802bauformen2(idx)
                    Next idx
                End If

                For idx = 0 To k
                    dnv = Val(Mid(b(idx), 1, 7))
                    dov = Val(Mid(b(idx), 9, 7))
                    ' The same first-match search on dn and d0 is applied to the chosen 802 table.
                    If dnv = form1_dn And dov = form1_d0 Then
                        c = b(idx)
                        Exit For
                    End If
                Next idx

                '==== 802
                '- dh1
                j = 1
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(0), Text5_0, 0)

                '- a
                j = 9
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(1), Text5_1, 0)

                '- a1
                j = 17
                ' For 802, too, a1 switches from column 17 to 25 when OhneUebergangsringe is True.
                ' Label142 and Label143 are blanked afterwards.
                If OhneUebergangsringe(form1_GewaehlterAnschluss802, form1_Anschlusswerkstoff, form1_GehaeuseWerkstoff) = True Then
                    j = 25
                End If

                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(2), Text5_2, 0)
                Label142.Text = ""
                Label143.Text = ""

                '- t1
                j = 33
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(4), Text5_4, 0)

                '- l
                j = 41
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(5), Text5_5, 0)

                '- l1
                j = 49
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(6), Text5_6, 0)

                '- w
                j = 57
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(7), Text5_7, 0)

                '- z
                j = 65
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(8), Text5_8, 0)

                '- w1
                j = 73
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(9), Text5_9, 0)

                '- j1
                j = 81
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(10), Text5_10, 0)

                '- 802i
                j = 89
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(11), Text5_11, 0)

                '- h6
                j = 97
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(12), Text5_12, 0)

                '- h7
                j = 105
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(13), Text5_13, 0)

                '- h8
                j = 113
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(14), Text5_14, 0)

                '- h9
                j = 121
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(15), Text5_15, 0)

                '==== Antrieb 1.Block
                'form1_GewaehlterAntrieb802 -> 0 bis 3
                '--- wenn Antrieb NAMUR
                If form1_GewaehlterAntrieb802 = 0 Then
                    ' The 802 actuator row is picked by form1_GewaehlterAntrieb802 and indexed by
                    ' form1_dnpos, as in series 1.
                    ergebnisstring14 = Typ802bauformenantrieb0(form1_dnpos)
                End If
                '--- wenn Antrieb Linear
                If form1_GewaehlterAntrieb802 = 1 Then
                    ergebnisstring14 = Typ802bauformenantrieb1(form1_dnpos)
                End If
                '--- wenn Antrieb Schwenk
                If form1_GewaehlterAntrieb802 = 2 Then
                    ergebnisstring14 = Typ802bauformenantrieb2(form1_dnpos)
                End If
                '--- wenn Antrieb Schwenk50
                If form1_GewaehlterAntrieb802 = 3 Then
                    ergebnisstring14 = Typ802bauformenantrieb3(form1_dnpos)
                End If
                '- c
                j = 1
                dx = Val(Mid(ergebnisstring14, j, 7))
                WertAufbereiten1(dx, efelder5(16), Text5_16, 0)

                j = 33
                w = Val(Mid(ergebnisstring14, j, 7))

                '==== Antrieb 2.Block
                'form1_GewaehlterAntrieb802 -> 0 bis 3
                '- d5
                j = 137
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(17), Text5_17, 0)

                '- d6
                j = 145
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(18), Text5_18, 0)

                '- d7
                j = 153
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(19), Text5_19, 0)

                '- h13 '(Gerät+Antrieb)
                j = 193
                ' Same h13 rule: for example, 120 plus w = 35 shows 155, and w = 0 shows 0.
                dx = Val(Mid(c, j, 7))
                If dx > 0 Then
                    dx = dx + w
                End If
                If w = 0 Then	 'ist der Antrieb ein NAMUR-Antrieb ...
                    dx = 0	 '... dann dürfen die 2 maskentemplatetexte nicht erscheinen!
                End If
                WertAufbereiten1(dx, efelder5(20), Text5_20, 0)

                '- h13 '(Geräte-Gewicht)
                j = 193
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder5(21), Text5_21, 0)

            End If
        End If

        '83BZ0021 	83BZ0021
        Utility_ErrPos = "04:KlappenAbmessungGewicht"
        ' Series 3 clears the 803neu and 802 fields and fills the 801 fields Text4_ through
        ' efelder4.
        If form1_GewaehlteSerie = 3 Then
            CBAbmessung803neu.Checked = False
            Text3_0.Text = ""
            Text3_1.Text = ""
            Text3_2.Text = ""
            Text3_3.Text = ""
            Text3_4.Text = ""
            Text3_5.Text = ""
            Text3_6.Text = ""
            Text3_7.Text = ""
            Text3_8.Text = ""
            Text3_9.Text = ""
            Text3_10.Text = ""
            Text3_11.Text = ""
            Text3_12.Text = ""
            Text3_13.Text = ""
            Text3_14.Text = ""
            Text3_15.Text = ""
            Text3_16.Text = ""
            Text3_17.Text = ""
            Text3_18.Text = ""
            Text3_19.Text = ""
            Text3_20.Text = ""
            Text3_21.Text = ""
            '- 802neu -
            CBAbmessung802.Checked = False
            Text5_0.Text = ""
            Text5_1.Text = ""
            Text5_2.Text = ""
            Text5_3.Text = ""
            Text5_4.Text = ""
            Text5_5.Text = ""
            Text5_6.Text = ""
            Text5_7.Text = ""
            Text5_8.Text = ""
            Text5_9.Text = ""
            Text5_10.Text = ""
            Text5_11.Text = ""
            Text5_12.Text = ""
            Text5_13.Text = ""
            Text5_14.Text = ""
            Text5_15.Text = ""
            Text5_16.Text = ""
            Text5_17.Text = ""
            Text5_18.Text = ""
            Text5_19.Text = ""
            Text5_20.Text = ""
            Text5_21.Text = ""

            ' The 801 lookup runs only while form1_801_KMasseFlag is 0.
            If form1_801_KMasseFlag = 0 Then

                If form1_GewaehlterAnschluss801 = "S" Then
                    k = Typ801bauformen0_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ801bauformen0(idx)
                    Next idx
                End If
                If form1_GewaehlterAnschluss801 = "D" Then
                    k = Typ801bauformen1_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ801bauformen1(idx)
                    Next idx
                End If
                If form1_GewaehlterAnschluss801 = "A" Then
                    k = Typ801bauformen2_anz
                    ReDim b(k)
                    For idx = 0 To k
                        b(idx) = Typ801bauformen2(idx)
                    Next idx
                End If

                For idx = 0 To k
                    dnv = Val(Mid(b(idx), 1, 7))
                    dov = Val(Mid(b(idx), 9, 7))
                    ' The 801 row is selected by the same first-match rule on columns 1-7 and
                    ' 9-15.
                    If dnv = form1_dn And dov = form1_d0 Then
                        c = b(idx)
                        Exit For
                    End If
                Next idx
                '-- 801
                '- dh1
                j = 1
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(0), Text4_0, 0)

                '- a
                j = 9
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(1), Text4_1, 0)

                '- a1
                j = 17
                ' For 801, a1 is always column 17. Column 25 is a separate a2 field written to
                ' index 3, and no OhneUebergangsringe check is made.
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(2), Text4_2, 0)

                '- a2
                j = 25
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(3), Text4_3, 0)

                '- t1
                j = 33
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(4), Text4_4, 0)

                '- l
                j = 41
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(5), Text4_5, 0)

                '- l1
                j = 49
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(6), Text4_6, 0)

                '- w
                j = 57
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(7), Text4_7, 0)

                '- z
                j = 65
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(8), Text4_8, 0)

                '- w1
                j = 73
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(9), Text4_9, 0)

                '- j1
                j = 81
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(10), Text4_10, 0)

                '- 801i
                j = 89
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(11), Text4_11, 0)

                '- h6
                j = 97
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(12), Text4_12, 0)

                '- h7
                j = 105
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(13), Text4_13, 0)

                '- h8
                j = 113
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(14), Text4_14, 0)

                '- h9
                j = 121
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(15), Text4_15, 0)

                ' The 801 c value depends on the actuator type. Types 0 and 1 use only column 1 of
                ' the actuator row, while types 2 and 3 add column 9 to it, so 80 and 25 show as
                ' 105.
                If form1_GewaehlterAntrieb801 = 0 Then
                    '- wenn Antrieb NAMUR
                    ergebnisstring14 = Typ801bauformenantrieb0(form1_dnpos)
                    j = 1
                    dx = Val(Mid(ergebnisstring14, j, 7))

                ElseIf form1_GewaehlterAntrieb801 = 1 Then
                    '- wenn Antrieb Linear
                    ergebnisstring14 = Typ801bauformenantrieb1(form1_dnpos)
                    j = 1
                    dx = Val(Mid(ergebnisstring14, j, 7))

                ElseIf form1_GewaehlterAntrieb801 = 2 Then
                    '- wenn Antrieb Schwenk
                    ergebnisstring14 = Typ801bauformenantrieb2(form1_dnpos)
                    j = 1
                    dx = Val(Mid(ergebnisstring14, j, 7))
                    j = 9
                    dy = Val(Mid(ergebnisstring14, j, 7))
                    dx = dx + dy

                ElseIf form1_GewaehlterAntrieb801 = 3 Then
                    '- wenn Antrieb Schwenk50
                    ergebnisstring14 = Typ801bauformenantrieb3(form1_dnpos)
                    j = 1
                    dx = Val(Mid(ergebnisstring14, j, 7))
                    j = 9
                    dy = Val(Mid(ergebnisstring14, j, 7))
                    dx = dx + dy
                End If
                '- c
                WertAufbereiten1(dx, efelder4(16), Text4_16, 0)


                '==== Antrieb
                'form1_GewaehlterAntrieb801 -> 0 bis 3
                '- d2
                j = 33
                ' w comes from whichever actuator row the chain above selected. It is read after c
                ' was written and is used only for h13.
                w = Val(Mid(ergebnisstring14, j, 7))

                '- d5
                j = 137
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(17), Text4_17, 0)

                '- d6
                j = 145
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(18), Text4_18, 0)

                '- d7
                j = 153
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(19), Text4_19, 0)

                '- h13 '(Gerät+Antrieb)
                j = 193
                ' The 801 h13 follows the same rule: it adds w only to a positive column 193 value
                ' and shows 0 when w is 0.
                dx = Val(Mid(c, j, 7))
                If dx > 0 Then
                    dx = dx + w
                End If
                If w = 0 Then	 'ist der Antrieb ein NAMUR-Antrieb ...
                    dx = 0	 '... dann dürfen die 2 maskentemplatetexte nicht erscheinen!
                End If
                WertAufbereiten1(dx, efelder4(20), Text4_20, 0)

                '- h13 '(Geräte-Gewicht)
                j = 193
                dx = Val(Mid(c, j, 7))
                WertAufbereiten1(dx, efelder4(21), Text4_21, 0)
            End If
        End If
        ' After marker 99, Auslesen runs again, now with the fields written above in place.
        Utility_ErrPos = "99:KlappenAbmessungGewicht"
        Auslesen("")


    End Sub
#End Region

#End Region

    ''' <summary>
    ''' For every control listed in Handles, Enter is swallowed via e.Handled and replaced by a
    ''' simulated Tab. Focus therefore moves to the next control in tab order. SendWait returns only
    ''' after the Tab has been processed.
    ''' </summary>
    Private Sub LV803neu_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LV803neu.KeyPress, LV802.KeyPress, LV801.KeyPress, LV803alt.KeyPress, ComboAntrieb801.KeyPress, ComboAntrieb803neu.KeyPress, CBAbmessung801.KeyPress, CBAbmessung803neu.KeyPress, Combo1_1.KeyPress, Combo1_0.KeyPress, LB1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        End If
    End Sub


    ''' <summary>
    ''' Opens the ModulBezAlle dialog modally and then checks the shared flag that the dialog leaves
    ''' in Utility_ModulBezAlleBearbeitet.
    ''' </summary>
    Private Sub ButtonModulBezAlle_Click(sender As System.Object, e As System.EventArgs) Handles ButtonModulBezAlle.Click

        Utility_ErrPos = "01:ButtonModulBezAlle"
        Auslesen("")

        Dim f As New ModulBezAlle
        ' The dialog result is kept in the shared Utility_Result. The form is disposed explicitly
        ' because a form shown with ShowDialog is not disposed when it closes.
        Utility_Result = f.ShowDialog()
        f.Dispose()

        ' Trim and UCase make " ja" or "Ja" count too. The flag is reset to "NEIN" so that a later
        ' click without edits does not mark the module again. When it was set, the module is
        ' marked as needing a save and the status panel shows "T".
        If Trim(UCase(Utility_ModulBezAlleBearbeitet)) = "JA" Then                            'sicherheitshalber
            Utility_ModulBezAlleBearbeitet = "NEIN"
            Utility_MussModulGespeichertWerden = True
            StatusBarPanelSpeicherstatus.Text = "T"                '- "T", denn es gab Daten-Änderungen
        End If


    End Sub

End Class
