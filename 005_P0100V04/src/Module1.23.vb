' Builds the inlet and outlet connection texts of a valve (connection type, nominal size, class
' and flange design) and returns them through ByRef string parameters, one pair per topic. Each
' Sub reads the shared bau object and the DRUCKDIALOG text table and picks a default for each
' side. The bau.SP_Anschluss_* values replace that default whenever
' bau.EndAus_SpezialVentilAktiviert is -1, and a blank result is finally turned into "~". The
' SDIN, SEP and VSE variants first get a two-character flag string from a Kontrolle_* routine: the
' first character stands for the inlet, the second for the outlet, and a "+" changes that side's
' texts. Utility.Utility_ErrPos is rewritten before each stage, so it records the last stage
' reached.
Imports System.Math

Partial Public Module Module1

    '################################################################################
    Public Sub Aufbereiten_SM_Anschluss(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String _
, ByRef s4 As String, ByRef s5 As String, ByRef s6 As String, ByRef s7 As String, ByRef s8 As String)
        '################################################################################
        Dim sdummy As String = ""
        ' Fills s1..s8 as four inlet/outlet pairs: s1/s2 connection type, s3/s4 nominal size,
        ' s5/s6 class and s7/s8 flange design. In every stage, characters 6–7 of
        ' bau.form1_VentilSerieIntern, compared case-insensitively, choose between the "FF" and
        ' "GG" handling. For any other value no output is written, so the caller's arguments keep
        ' what they held.
        Dim lMAnschlussEin As String = ""
        Dim lMAnschlussAus As String = ""
        Dim texta As String = ""
        Dim iEndAus As Integer
        Dim fClass As Single

        Utility.Utility_ErrPos = "01:Aufbereiten_SM_Anschluss"

        ' iEndAus is compared with -1, the Visual Basic value of True, so the SP_Anschluss
        ' overrides apply only when the flag is exactly -1; any other value keeps the computed
        ' defaults.
        iEndAus = bau.EndAus_SpezialVentilAktiviert

        '#### Anschlussart Ein-/Austritt ################################################
        If UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
            ' The "FF" and "GG" series differ here only in which DRUCKDIALOG entry is the default
            ' connection-type text; both sides use the same entry.
            lMAnschlussEin = DRUCKDIALOG(49)
            lMAnschlussAus = DRUCKDIALOG(49)
            ' The override comes after the default and before the blank check, so an empty SP
            ' value still ends up as "~" rather than blank.
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Anschlussart
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Anschlussart
            ' The blank test uses Trim$, so a value made only of spaces also becomes "~".
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s1 = lMAnschlussEin
            s2 = lMAnschlussAus
        ElseIf UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
            lMAnschlussEin = DRUCKDIALOG(69)
            lMAnschlussAus = DRUCKDIALOG(69)
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Anschlussart
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Anschlussart
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s1 = lMAnschlussEin
            s2 = lMAnschlussAus
        End If

        '#### Nennweite Ein-/Austritt ###################################################
        If UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
            ' UTILITYStringReplace is called on the default text before the override, so an
            ' SP_Anschluss nominal size is copied as it stands and does not go through that
            ' replacement.
            lMAnschlussEin = bau.Geometrie_dn_eintritt_z
            UTILITYStringReplace(".", " ", lMAnschlussEin)
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Nennweite
            lMAnschlussAus = bau.Geometrie_dn_austritt_z
            UTILITYStringReplace(".", " ", lMAnschlussAus)
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Nennweite
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s3 = lMAnschlussEin
            s4 = lMAnschlussAus
        ElseIf UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
            lMAnschlussEin = bau.Geometrie_dn_eintritt_z
            UTILITYStringReplace(".", " ", lMAnschlussEin)
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Nennweite
            lMAnschlussAus = bau.Geometrie_dn_austritt_z
            UTILITYStringReplace(".", " ", lMAnschlussAus)
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Nennweite
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s3 = lMAnschlussEin
            s4 = lMAnschlussAus
        End If


        '#### Class Ein-/Austritt #######################################################
        If UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
            ' Characters 3–5 of the series code choose the label appended after the class number.
            ' If they are neither "API" nor "DIN", texta stays empty and the class text ends in a
            ' trailing space.
            If UCase(Mid$(bau.form1_VentilSerieIntern, 3, 3)) = "API" Then texta = DRUCKDIALOG(51)
            If UCase(Mid$(bau.form1_VentilSerieIntern, 3, 3)) = "DIN" Then texta = DRUCKDIALOG(126)
            fClass = bau.Geometrie_iclass_e
            ' "#####" prints no digits for zero. Example: fClass = 300 gives "300 " & texta. With
            ' fClass = 0 the text is " " & texta, which is not blank when texta is set, so it is
            ' not replaced by "~".
            lMAnschlussEin = Format$(fClass, "#####")
            lMAnschlussEin = Trim$(lMAnschlussEin) & " " & texta
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Class
            fClass = bau.Geometrie_iclass_a
            lMAnschlussAus = Format(fClass, "#####")
            lMAnschlussAus = Trim$(lMAnschlussAus) & " " & texta
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Class
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s5 = lMAnschlussEin
            s6 = lMAnschlussAus
        ElseIf UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
            ' For "GG" both class outputs are fixed to "~", and the SP_Anschluss class override is
            ' not consulted.
            s5 = "~"
            s6 = "~"
        End If

        '#### Flanschausfuehrung Ein-/Austritt ##########################################
        If UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "FF" Then
            ' For "FF" the two locals still carry the class texts when passed to
            ' Aufbereiten_SM_WahlFlansch. Whatever they hold after the call becomes the flange
            ' default for s7/s8.
            Aufbereiten_SM_WahlFlansch(lMAnschlussEin, lMAnschlussAus)
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Flanschausfuehrung
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Flanschausfuehrung
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s7 = lMAnschlussEin
            s8 = lMAnschlussAus
        ElseIf UCase(Mid$(bau.form1_VentilSerieIntern, 6, 2)) = "GG" Then
            ' For "GG" there is no computed flange default; only a non-blank SP_Anschluss override
            ' changes the "~".
            lMAnschlussEin = "~"
            lMAnschlussAus = "~"
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Flanschausfuehrung
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Flanschausfuehrung
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s7 = lMAnschlussEin
            s8 = lMAnschlussAus
        End If
    End Sub

    '################################################################################
    Public Sub Aufbereiten_SDIN_Anschluss(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String _
, ByRef s4 As String, ByRef s5 As String, ByRef s6 As String, ByRef s7 As String, ByRef s8 As String _
, ByRef s9 As String, ByRef s10 As String)
        '################################################################################
        Dim lSDIN As String = ""
        ' Fills ten outputs: s1/s2 connection type, s3/s4 nominal size, s5/s6 class and s7/s8
        ' flange design. s9/s10 hold a bracketed secondary class text that stays "~" unless that
        ' side's flag is "+". The flag string lSDIN comes from
        ' Kontrolle_SDIN_ZubehoerAufSchweissende and is filled first because the connection-type,
        ' class and flange stages branch on it.
        Dim lMAnschlussEin As String = ""
        Dim lMAnschlussAus As String = ""
        Dim lMClassEin_2 As String = ""
        Dim lMClassAus_2 As String = ""
        Dim i As Single
        Dim iEndAus As Integer
        ' Set to -1 when bau.form1_iSortiment is 1, 2, 3, 4, 7, 8, 13 or 14, otherwise 0. The same
        ' test is rebuilt before the nominal size, class and flange stages, so all three follow
        ' one assortment choice as long as form1_iSortiment does not change in between.
        Dim bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA As Integer

        Utility.Utility_ErrPos = "01:Aufbereiten_SDIN_Anschluss"

        Kontrolle_SDIN_ZubehoerAufSchweissende(lSDIN)

        Utility.Utility_ErrPos = "02:Aufbereiten_SDIN_Anschluss"
        iEndAus = bau.EndAus_SpezialVentilAktiviert

        Utility.Utility_ErrPos = "03:Aufbereiten_SDIN_Anschluss"
        '#### Anschlussart Ein/-Austritt ################################################
        lMAnschlussEin = DRUCKDIALOG(49)
        lMAnschlussAus = DRUCKDIALOG(49)

        If lSDIN = "++" Then
            lMAnschlussEin = DRUCKDIALOG(50)
            lMAnschlussAus = DRUCKDIALOG(50)
        End If

        If lSDIN = "+-" Then
            lMAnschlussEin = DRUCKDIALOG(50)
            lMAnschlussAus = DRUCKDIALOG(49)
        End If

        If lSDIN = "-+" Then
            lMAnschlussEin = DRUCKDIALOG(49)
            lMAnschlussAus = DRUCKDIALOG(50)
        End If

        If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Anschlussart
        If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Anschlussart
        If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
        If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
        s1 = lMAnschlussEin
        s2 = lMAnschlussAus

        Utility.Utility_ErrPos = "04:Aufbereiten_SDIN_Anschluss"
        '#### Nennweite Ein/-Austritt ###################################################
        bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = 0
        If bau.form1_iSortiment = 1 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 2 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 3 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 4 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 7 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 8 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 13 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 14 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        ' Assortments in the list take nominal sizes from the _z geometry fields and all others
        ' from the _m fields. Unlike the SM routine, no dot replacement is applied here.
        If bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1 Then
            lMAnschlussEin = bau.Geometrie_dn_eintritt_z
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Nennweite
            lMAnschlussAus = bau.Geometrie_dn_austritt_z
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Nennweite
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s3 = lMAnschlussEin
            s4 = lMAnschlussAus
        Else
            lMAnschlussEin = bau.Geometrie_dn_eintritt_m
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Nennweite
            lMAnschlussAus = bau.Geometrie_dn_austritt_m
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Nennweite
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s3 = lMAnschlussEin
            s4 = lMAnschlussAus
        End If

        Utility.Utility_ErrPos = "05:Aufbereiten_SDIN_Anschluss"
        '#### Class Ein-/Austritt #######################################################
        bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = 0
        If bau.form1_iSortiment = 1 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 2 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 3 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 4 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 7 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 8 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 13 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 14 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1 Then
            ' Secondary texts start as "~" in both branches, so a side without a "+" flag always
            ' returns "~" in s9/s10.
            lMClassEin_2 = "~"
            lMClassAus_2 = "~"
            '#### Wenn Class mit ... im Aufschrift steht ###############################
            lMAnschlussEin = sdin_class(Val(bau.form1_VentilClass_E))
            i = Val(Mid$(lMAnschlussEin, 6, 4))
            ' "#####" prints nothing for 0, so a result with no number in those characters leaves
            ' just the label and a space. That text is not blank and therefore does not become
            ' "~".
            lMAnschlussEin = Format$(i, "#####")
            lMAnschlussEin = DRUCKDIALOG(140) & " " & Trim$(lMAnschlussEin)
            ' A "+" on the inlet moves the class text into s9 in brackets and shows "..." in s5.
            ' The later override replaces only s5's text, so s9 keeps the computed bracketed
            ' class.
            If Mid$(lSDIN, 1, 1) = "+" Then
                lMClassEin_2 = "(" & lMAnschlussEin & ")"
                lMAnschlussEin = "..."
            End If
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Class
            '#######
            lMAnschlussAus = sdin_class(Val(bau.form1_VentilClass_A))
            i = Val(Mid$(lMAnschlussAus, 6, 4))
            lMAnschlussAus = Format(i, "#####")
            lMAnschlussAus = DRUCKDIALOG(140) & " " & Trim$(lMAnschlussAus)
            ' The outlet follows the same rule, using the second flag character, with s10
            ' receiving the bracketed text and s6 the "...".
            If Mid$(lSDIN, 2, 1) = "+" Then
                lMClassAus_2 = "(" & lMAnschlussAus & ")"
                lMAnschlussAus = "..."
            End If
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Class
            '############################################################################
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s5 = lMAnschlussEin
            s6 = lMAnschlussAus
            s9 = lMClassEin_2
            s10 = lMClassAus_2
        Else
            ' Other assortments use sdin_ds and DRUCKDIALOG(127) and read the number from
            ' characters 5 to 7 instead of 6 to 9. The bracket and override rules match the branch
            ' above.
            lMClassEin_2 = "~"
            lMClassAus_2 = "~"
            '#### Wenn Class mit ... im Aufschrift steht ###############################
            lMAnschlussEin = sdin_ds(Val(bau.form1_VentilClass_E))
            i = Val(Mid$(lMAnschlussEin, 5, 3))
            lMAnschlussEin = Format$(i, "#####")
            lMAnschlussEin = DRUCKDIALOG(127) & " " & Trim$(lMAnschlussEin)
            If Mid$(lSDIN, 1, 1) = "+" Then
                lMClassEin_2 = "(" & lMAnschlussEin & ")"
                lMAnschlussEin = "..."
            End If
            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Class
            '#######
            lMAnschlussAus = sdin_ds(Val(bau.form1_VentilClass_A))
            i = Val(Mid$(lMAnschlussAus, 5, 3))
            lMAnschlussAus = Format(i, "#####")
            lMAnschlussAus = DRUCKDIALOG(127) & " " & Trim$(lMAnschlussAus)
            If Mid$(lSDIN, 2, 1) = "+" Then
                lMClassAus_2 = "(" & lMAnschlussAus & ")"
                lMAnschlussAus = "..."
            End If
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Class
            '############################################################################
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s5 = lMAnschlussEin
            s6 = lMAnschlussAus
            s9 = lMClassEin_2
            s10 = lMClassAus_2
        End If

        Utility.Utility_ErrPos = "06:Aufbereiten_SDIN_Anschluss"
        '#### Flanschausfuehrung Ein-/Austritt ##########################################
        bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = 0
        If bau.form1_iSortiment = 1 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 2 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 3 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 4 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 7 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 8 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 13 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bau.form1_iSortiment = 14 Then bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1
        If bFoundSortiment_SchieberVentile_mit_Dn_eA_und_DN_KlasseA = -1 Then

            ' The first argument, -1 here and 0 below, passes the assortment choice to
            ' Aufbereiten_SDIN_WahlFlansch. The two locals still hold the class texts, possibly
            ' "...", when passed, and their values after the call are the flange defaults.
            Aufbereiten_SDIN_WahlFlansch(-1, lMAnschlussEin, lMAnschlussAus)

            Utility.Utility_ErrPos = "07:Aufbereiten_SDIN_Anschluss"
            ' A side flagged "+" gets no flange design, so its default becomes "~". When iEndAus
            ' is -1 the override below still replaces it.
            If lSDIN = "++" Then
                lMAnschlussEin = "~"
                lMAnschlussAus = "~"
            End If

            If lSDIN = "+-" Then
                lMAnschlussEin = "~"
            End If

            If lSDIN = "-+" Then
                lMAnschlussAus = "~"
            End If

            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Flanschausfuehrung
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Flanschausfuehrung
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s7 = lMAnschlussEin
            s8 = lMAnschlussAus
        Else
            Aufbereiten_SDIN_WahlFlansch(0, lMAnschlussEin, lMAnschlussAus)

            Utility.Utility_ErrPos = "08:Aufbereiten_SDIN_Anschluss"
            If lSDIN = "++" Then
                lMAnschlussEin = "~"
                lMAnschlussAus = "~"
            End If

            If lSDIN = "+-" Then
                lMAnschlussEin = "~"
            End If

            If lSDIN = "-+" Then
                lMAnschlussAus = "~"
            End If

            If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Flanschausfuehrung
            If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Flanschausfuehrung
            If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
            If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
            s7 = lMAnschlussEin
            s8 = lMAnschlussAus
        End If
        ' Final stage marker, reached only after every stage above has run.
        Utility.Utility_ErrPos = "99:Aufbereiten_SDIN_Anschluss"
    End Sub

    '################################################################################
    Public Sub Aufbereiten_SEP_Anschluss(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String _
, ByRef s4 As String, ByRef s5 As String, ByRef s6 As String, ByRef s7 As String, ByRef s8 As String _
, ByRef s9 As String, ByRef s10 As String)
        '################################################################################
        Dim lSEP As String = ""
        ' Same ten outputs and order of stages as the SDIN routine, driven by the flag string from
        ' Kontrolle_SEP_ZubehoerAufSchweissende. There is no assortment split: nominal sizes
        ' always come from the _z fields, and class texts come directly from the form1 class
        ' values.
        Dim lMAnschlussEin As String = ""
        Dim lMAnschlussAus As String = ""
        Dim lMClassEin_2 As String = ""
        Dim lMClassAus_2 As String = ""
        Dim iEndAus As Integer

        Utility.Utility_ErrPos = "01:Aufbereiten_SEP_Anschluss"

        Kontrolle_SEP_ZubehoerAufSchweissende(lSEP)

        Utility.Utility_ErrPos = "02:Aufbereiten_SEP_Anschluss"
        iEndAus = bau.EndAus_SpezialVentilAktiviert

        Utility.Utility_ErrPos = "03:Aufbereiten_SEP_Anschluss"
        '#### Anschlussart Ein/-Austritt ################################################
        lMAnschlussEin = DRUCKDIALOG(49)
        lMAnschlussAus = DRUCKDIALOG(49)

        If lSEP = "++" Then
            lMAnschlussEin = DRUCKDIALOG(50)
            lMAnschlussAus = DRUCKDIALOG(50)
        End If

        If lSEP = "+-" Then
            lMAnschlussEin = DRUCKDIALOG(50)
            lMAnschlussAus = DRUCKDIALOG(49)
        End If

        If lSEP = "-+" Then
            lMAnschlussEin = DRUCKDIALOG(49)
            lMAnschlussAus = DRUCKDIALOG(50)
        End If

        If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Anschlussart
        If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Anschlussart
        If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
        If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
        s1 = lMAnschlussEin
        s2 = lMAnschlussAus

        Utility.Utility_ErrPos = "04:Aufbereiten_SEP_Anschluss"
        '#### Nennweite Ein/-Austritt ###################################################
        lMAnschlussEin = bau.Geometrie_dn_eintritt_z
        If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Nennweite
        lMAnschlussAus = bau.Geometrie_dn_austritt_z
        If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Nennweite
        If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
        If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
        s3 = lMAnschlussEin
        s4 = lMAnschlussAus

        Utility.Utility_ErrPos = "05:Aufbereiten_SEP_Anschluss"
        '#### Class Ein-/Austritt #######################################################
        lMClassEin_2 = "~"
        lMClassAus_2 = "~"
        '#### Wenn Class mit ... im Aufschrift steht ###############################
        lMAnschlussEin = bau.form1_VentilClass_E
        lMAnschlussEin = DRUCKDIALOG(140) & " " & Trim$(lMAnschlussEin)
        If Mid$(lSEP, 1, 1) = "+" Then
            lMClassEin_2 = "(" & lMAnschlussEin & ")"
            lMAnschlussEin = "..."
        End If
        If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Class
        '#######
        lMAnschlussAus = CStr(Val(bau.form1_VentilClass_A))
        lMAnschlussAus = DRUCKDIALOG(140) & " " & Trim$(lMAnschlussAus)
        If Mid$(lSEP, 2, 1) = "+" Then
            lMClassAus_2 = "(" & lMAnschlussAus & ")"
            lMAnschlussAus = "..."
        End If
        If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Class
        '############################################################################
        If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
        If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
        ' With form1_VentilSchweissende = "SE" both bracketed secondary texts are reset to "~"
        ' after the bracket step. A side flagged "+" then shows "..." in s5/s6 with "~" in s9/s10.
        If bau.form1_VentilSchweissende = "SE" Then
            lMClassEin_2 = "~"
            lMClassAus_2 = "~"
        End If
        If bau.form1_VentilSchweissende = "SEE" Then
        End If
        ' The class outputs are stored before the flange stage because that stage reuses the same
        ' two locals.
        s5 = lMAnschlussEin
        s6 = lMAnschlussAus
        s9 = lMClassEin_2
        s10 = lMClassAus_2

        Utility.Utility_ErrPos = "06:Aufbereiten_SEP_Anschluss"
        '#### Flanschausfuehrung Ein-/Austritt ##########################################
        Aufbereiten_SEP_WahlFlansch(lMAnschlussEin, lMAnschlussAus)
        Utility.Utility_ErrPos = "07:Aufbereiten_SEP_Anschluss"
        If lSEP = "++" Then
            lMAnschlussEin = "~"
            lMAnschlussAus = "~"
        End If

        If lSEP = "+-" Then
            lMAnschlussEin = "~"
        End If

        If lSEP = "-+" Then
            lMAnschlussAus = "~"
        End If

        If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Flanschausfuehrung
        If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Flanschausfuehrung
        If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
        If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
        s7 = lMAnschlussEin
        s8 = lMAnschlussAus
        Utility.Utility_ErrPos = "99:Aufbereiten_SEP_Anschluss"
    End Sub

    '################################################################################
    Public Sub Aufbereiten_VSE_Anschluss(ByRef s1 As String, ByRef s2 As String, ByRef s3 As String _
, ByRef s4 As String)
        '################################################################################
        Dim lSDIN As String = ""
        ' Fills only the connection-type pair (s1/s2) and the nominal-size pair (s3/s4). It uses
        ' the SDIN flag routine with the same "+" rule for connection type and always the _m
        ' geometry fields for nominal size. Utility_ErrPos is set only once, so it stays at stage
        ' 01 for the whole routine.
        Dim lMAnschlussEin As String = ""
        Dim lMAnschlussAus As String = ""
        Dim iEndAus As Integer

        Utility.Utility_ErrPos = "01:Aufbereiten_VSE_Anschluss"

        Kontrolle_SDIN_ZubehoerAufSchweissende(lSDIN)

        iEndAus = bau.EndAus_SpezialVentilAktiviert
        '#### Anschlussart Ein/-Austritt ################################################
        lMAnschlussEin = DRUCKDIALOG(49)
        lMAnschlussAus = DRUCKDIALOG(49)

        If lSDIN = "++" Then
            lMAnschlussEin = DRUCKDIALOG(50)
            lMAnschlussAus = DRUCKDIALOG(50)
        End If

        If lSDIN = "+-" Then
            lMAnschlussEin = DRUCKDIALOG(50)
            lMAnschlussAus = DRUCKDIALOG(49)
        End If

        If lSDIN = "-+" Then
            lMAnschlussEin = DRUCKDIALOG(49)
            lMAnschlussAus = DRUCKDIALOG(50)
        End If

        If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Anschlussart
        If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Anschlussart
        If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
        If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
        s1 = lMAnschlussEin
        s2 = lMAnschlussAus

        '#### Nennweite Ein/-Austritt ###################################################
        lMAnschlussEin = bau.Geometrie_dn_eintritt_m
        ' Nominal size does not depend on the flags here; the _m value or, when iEndAus is -1, the
        ' SP override is passed on, with blanks turned into "~".
        If iEndAus = -1 Then lMAnschlussEin = bau.SP_Anschluss_E_Nennweite
        lMAnschlussAus = bau.Geometrie_dn_austritt_m
        If iEndAus = -1 Then lMAnschlussAus = bau.SP_Anschluss_A_Nennweite
        If Trim$(lMAnschlussEin) = "" Then lMAnschlussEin = "~"
        If Trim$(lMAnschlussAus) = "" Then lMAnschlussAus = "~"
        s3 = lMAnschlussEin
        s4 = lMAnschlussAus

    End Sub

End Module
