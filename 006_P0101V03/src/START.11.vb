' Loads the values held in bau into the START form and rebuilds the form's lookup lists. The order
' of work is: status bar, input descriptors (efelder) and allowed-character sets (erlaubt) for
' every input page, unit labels, load cases, numeric pages, series tab, drive combos, materials,
' then the four type list views, header texts and dimension check boxes. Each type list is built
' from rows of MDIALOG table 1 and then searched for the stored type. Only the list of the active
' series (form1_GewaehlteSerie) updates the shared type labels, the info text, the sketch pictures
' and the Text1_9/Text1_10/Text1_12 enablement. The sketch boxes share one Image object with the
' active series box, so BildEinerSerie and BildGrossGezeigt decide which replaced images may be
' disposed. Utility_ErrPos is advanced step by step and appears in the error box when a list
' section fails.
Imports System.Math
Imports System.Runtime.InteropServices

Partial Public Class START


    ''' <summary>
    ''' Fills every control from bau; woher only decides the extra work at the end. After trimming
    ''' and upper-casing, "LOAD" or "DATENLADEN" also refreshes the series infos and, for computed
    ''' data, the results; any other text just fills the form. woher must not be Nothing, because
    ''' ToUpper is called on it first. cret starts as True and nothing changes it. Errors inside the
    ''' four list selection sections are shown in a message box and the method carries on; errors
    ''' anywhere else leave the method.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        ' Utility_ErrPos is a running position marker ("01" to "15", then "98" and "99"). The
        ' catch blocks put it into the message title, so a reported error names the last section
        ' reached.
        Utility_ErrPos = "01:FormMitWertenBelegen"
        Dim cret As Boolean = True
        ' Normalised once here so the two woher tests at the end can compare against fixed
        ' upper-case words, e.g. " load " becomes "LOAD".
        woher = Trim(woher.ToUpper)
        RTB1.Clear()
        RTB2.Clear()
        Utility_ErrPos = "02:FormMitWertenBelegen"
        ' The panel shows "T" when the module still has to be saved and "F" otherwise. The flag is
        ' Boolean, so exactly one of the two tests applies.
        If Utility_MussModulGespeichertWerden = True Then
            StatusBarPanelSpeicherstatus.Text = "T"
        End If
        If Utility_MussModulGespeichertWerden = False Then
            StatusBarPanelSpeicherstatus.Text = "F"
        End If
        ' Berechnet 0, 1 and 2 select the texts UDIALOG(0,17), (0,18) and (0,19); any other value
        ' leaves the panel text as it was. Berechnet = 2 also gates the version migration below,
        ' the skipping of the material combo defaults, and the ErgebnisBelegen call at the end.
        If bau.Berechnet = 0 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 17)
        If bau.Berechnet = 1 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        If bau.Berechnet = 2 Then StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)

        '##################################################################
        '15.02.05
        '0101V03 Kentl-Nr 100328
        '##################################################################
        Dim V As String
        ' Migration of stored data for computed modules only. It must run before form1_werte6 is
        ' written to Text6_12 and Text6_15 further down, so the boxes already show the moved
        ' value.
        If bau.Berechnet = 2 Then
            ' Trimmed and upper-cased so that " v02.01 " compares as "V02.01".
            V = UCase(Trim(bau.ModulVersion))
            ' This is a string comparison, done character by character, not a numeric one. For
            ' example, "V02.01" <= "V02.02" holds, so the value in slot 12 moves to slot 15 and
            ' slot 12 becomes 0. "V02.10" is greater than "V02.02" and is left unchanged.
            If V <= "V02.02" Then
                bau.form1_werte6(15) = bau.form1_werte6(12)
                bau.form1_werte6(12) = 0
            End If
        End If

        Utility_ErrPos = "03:FormMitWertenBelegen"
        ' Every descriptor has a fixed-width layout: a kind letter, "-", a right-aligned
        ' 10-character lower bound, "-", a 10-character upper bound, "-", and two two-digit codes.
        ' The "A-" entries have blank bounds and codes. Each descriptor is handed to
        ' WertAufbereiten1 together with its value and text box.
        efelder0(0) = "A-          -          -  -  "

        ' efelder1 has indices 0 to 13, all of the blank "A-" kind. They pair with the empty
        ' erlaubt1 sets assigned further down.
        efelder1(0) = "A-          -          -  -  "
        efelder1(1) = "A-          -          -  -  "

        efelder1(2) = "A-          -          -  -  "
        efelder1(3) = "A-          -          -  -  "
        efelder1(4) = "A-          -          -  -  "
        efelder1(5) = "A-          -          -  -  "
        efelder1(6) = "A-          -          -  -  "
        efelder1(7) = "A-          -          -  -  "
        efelder1(8) = "A-          -          -  -  "
        efelder1(9) = "A-          -          -  -  "
        efelder1(10) = "A-          -          -  -  "
        efelder1(11) = "A-          -          -  -  "
        efelder1(12) = "A-          -          -  -  "
        efelder1(13) = "A-          -          -  -  "

        ' Index 0 is blank. Entries 1 to 15 end in the unit code taken from bau.form1_unit of the
        ' same index, formatted to two digits. For example, form1_unit(1) = 5 gives "N-     -0.99-
        ' 349-01-05".
        efelder2(0) = "A-          -          -  -  "
        ' Entries 1 to 3 also serve the pb, tb and qm fields of all six load cases, so those
        ' fields share these bounds and units. Even indices 4 to 14 repeat the bounds of entry 1,
        ' and odd indices 5 to 15 repeat those of entry 2.
        efelder2(1) = "N-     -0.99-       349-01-" & Format(bau.form1_unit(1), "00")
        efelder2(2) = "N-     -0.02-       800-02-" & Format(bau.form1_unit(2), "00")
        ' Entry 3 has its own bounds and the code 07. This matches the code 7 passed for
        ' LabelUnit2_3 and the slot AusgabeUnit(7) filled from form1_unit(3).
        efelder2(3) = "N-       0.1-   3600000-07-" & Format(bau.form1_unit(3), "00")
        efelder2(4) = "N-     -0.99-       349-01-" & Format(bau.form1_unit(4), "00")
        efelder2(5) = "N-     -0.02-       800-02-" & Format(bau.form1_unit(5), "00")
        efelder2(6) = "N-     -0.99-       349-01-" & Format(bau.form1_unit(6), "00")
        efelder2(7) = "N-     -0.02-       800-02-" & Format(bau.form1_unit(7), "00")
        efelder2(8) = "N-     -0.99-       349-01-" & Format(bau.form1_unit(8), "00")
        efelder2(9) = "N-     -0.02-       800-02-" & Format(bau.form1_unit(9), "00")
        efelder2(10) = "N-     -0.99-       349-01-" & Format(bau.form1_unit(10), "00")
        efelder2(11) = "N-     -0.02-       800-02-" & Format(bau.form1_unit(11), "00")
        efelder2(12) = "N-     -0.99-       349-01-" & Format(bau.form1_unit(12), "00")
        efelder2(13) = "N-     -0.02-       800-02-" & Format(bau.form1_unit(13), "00")
        efelder2(14) = "N-     -0.99-       349-01-" & Format(bau.form1_unit(14), "00")
        efelder2(15) = "N-     -0.02-       800-02-" & Format(bau.form1_unit(15), "00")

        ' efelder3, efelder4 and efelder5 are built to the same pattern: indices 0 and 1 share one
        ' range, 2 to 19 another, and 20 and 21 a third. A change to one page's limits usually has
        ' to be repeated on the other two.
        efelder3(0) = "N-         0-     10000-21-09"
        efelder3(1) = "N-         0-     10000-21-09"
        efelder3(2) = "N-         0-    10.000-03-03"
        efelder3(3) = "N-         0-    10.000-03-03"
        efelder3(4) = "N-         0-    10.000-03-03"
        efelder3(5) = "N-         0-    10.000-03-03"
        efelder3(6) = "N-         0-    10.000-03-03"
        efelder3(7) = "N-         0-    10.000-03-03"
        efelder3(8) = "N-         0-    10.000-03-03"
        efelder3(9) = "N-         0-    10.000-03-03"
        efelder3(10) = "N-         0-    10.000-03-03"
        efelder3(11) = "N-         0-    10.000-03-03"
        efelder3(12) = "N-         0-    10.000-03-03"
        efelder3(13) = "N-         0-    10.000-03-03"
        efelder3(14) = "N-         0-    10.000-03-03"
        efelder3(15) = "N-         0-    10.000-03-03"
        efelder3(16) = "N-         0-    10.000-03-03"
        efelder3(17) = "N-         0-    10.000-03-03"
        efelder3(18) = "N-         0-    10.000-03-03"
        efelder3(19) = "N-         0-    10.000-03-03"
        efelder3(20) = "N-         0-     50000-19-01"
        efelder3(21) = "N-         0-     50000-19-01"

        efelder4(0) = "N-         0-     10000-21-09"
        efelder4(1) = "N-         0-     10000-21-09"
        efelder4(2) = "N-         0-    10.000-03-03"
        efelder4(3) = "N-         0-    10.000-03-03"
        efelder4(4) = "N-         0-    10.000-03-03"
        efelder4(5) = "N-         0-    10.000-03-03"
        efelder4(6) = "N-         0-    10.000-03-03"
        efelder4(7) = "N-         0-    10.000-03-03"
        efelder4(8) = "N-         0-    10.000-03-03"
        efelder4(9) = "N-         0-    10.000-03-03"
        efelder4(10) = "N-         0-    10.000-03-03"
        efelder4(11) = "N-         0-    10.000-03-03"
        efelder4(12) = "N-         0-    10.000-03-03"
        efelder4(13) = "N-         0-    10.000-03-03"
        efelder4(14) = "N-         0-    10.000-03-03"
        efelder4(15) = "N-         0-    10.000-03-03"
        efelder4(16) = "N-         0-    10.000-03-03"
        efelder4(17) = "N-         0-    10.000-03-03"
        efelder4(18) = "N-         0-    10.000-03-03"
        efelder4(19) = "N-         0-    10.000-03-03"
        efelder4(20) = "N-         0-     50000-19-01"
        efelder4(21) = "N-         0-     50000-19-01"

        efelder5(0) = "N-         0-     10000-21-09"
        efelder5(1) = "N-         0-     10000-21-09"
        efelder5(2) = "N-         0-    10.000-03-03"
        efelder5(3) = "N-         0-    10.000-03-03"
        efelder5(4) = "N-         0-    10.000-03-03"
        efelder5(5) = "N-         0-    10.000-03-03"
        efelder5(6) = "N-         0-    10.000-03-03"
        efelder5(7) = "N-         0-    10.000-03-03"
        efelder5(8) = "N-         0-    10.000-03-03"
        efelder5(9) = "N-         0-    10.000-03-03"
        efelder5(10) = "N-         0-    10.000-03-03"
        efelder5(11) = "N-         0-    10.000-03-03"
        efelder5(12) = "N-         0-    10.000-03-03"
        efelder5(13) = "N-         0-    10.000-03-03"
        efelder5(14) = "N-         0-    10.000-03-03"
        efelder5(15) = "N-         0-    10.000-03-03"
        efelder5(16) = "N-         0-    10.000-03-03"
        efelder5(17) = "N-         0-    10.000-03-03"
        efelder5(18) = "N-         0-    10.000-03-03"
        efelder5(19) = "N-         0-    10.000-03-03"
        efelder5(20) = "N-         0-     50000-19-01"
        efelder5(21) = "N-         0-     50000-19-01"

        ' For indices 0 to 11 the last-but-one code alternates in pairs, 10, 10, 11, 11 and so on,
        ' with the same upper bound throughout. Indices 12 to 20 are the only page-six fields with
        ' a negative lower bound.
        efelder6(0) = "N-         0-   9999999-10-01"
        efelder6(1) = "N-         0-   9999999-10-01"
        efelder6(2) = "N-         0-   9999999-11-01"
        efelder6(3) = "N-         0-   9999999-11-01"
        efelder6(4) = "N-         0-   9999999-10-01"
        efelder6(5) = "N-         0-   9999999-10-01"
        efelder6(6) = "N-         0-   9999999-11-01"
        efelder6(7) = "N-         0-   9999999-11-01"
        efelder6(8) = "N-         0-   9999999-10-01"
        efelder6(9) = "N-         0-   9999999-10-01"
        efelder6(10) = "N-         0-   9999999-11-01"
        efelder6(11) = "N-         0-   9999999-11-01"
        ' The lower bound -10.000 only works because the matching erlaubt6 entries further down
        ' also allow "-".
        efelder6(12) = "N-   -10.000-    10.000-03-03"
        efelder6(13) = "N-   -10.000-    10.000-03-03"
        efelder6(14) = "N-   -10.000-    10.000-03-03"
        efelder6(15) = "N-   -10.000-    10.000-03-03"
        efelder6(16) = "N-   -10.000-    10.000-03-03"
        efelder6(17) = "N-   -10.000-    10.000-03-03"
        efelder6(18) = "N-   -10.000-    10.000-03-03"
        efelder6(19) = "N-   -10.000-    10.000-03-03"
        efelder6(20) = "N-   -10.000-    10.000-03-03"

        Utility_ErrPos = "04:FormMitWertenBelegen"

        ' Each allowed-character set holds the digits, a space, the current decimal separator
        ' Utility_sdecimal and CON_BACK. The sets are rebuilt on every call, so a change to
        ' Utility_sdecimal between calls is picked up.
        erlaubt2(1) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(2) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(3) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(4) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(5) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(6) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(7) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(8) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(9) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(10) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(11) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(12) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(13) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(14) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt2(15) = "0123456789 " & Utility_sdecimal & CON_BACK

        ' Pages three to five allow the same characters for all 22 fields, indices 0 to 21,
        ' matching the 22 descriptors of each page.
        erlaubt3(0) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(1) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(2) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(3) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(4) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(5) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(6) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(7) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(8) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(9) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(10) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(11) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(12) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(13) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(14) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(15) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(16) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(17) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(18) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(19) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(20) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt3(21) = "0123456789 " & Utility_sdecimal & CON_BACK

        erlaubt4(0) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(1) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(2) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(3) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(4) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(5) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(6) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(7) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(8) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(9) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(10) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(11) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(12) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(13) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(14) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(15) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(16) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(17) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(18) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(19) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(20) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt4(21) = "0123456789 " & Utility_sdecimal & CON_BACK

        erlaubt5(0) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(1) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(2) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(3) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(4) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(5) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(6) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(7) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(8) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(9) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(10) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(11) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(12) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(13) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(14) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(15) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(16) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(17) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(18) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(19) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(20) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt5(21) = "0123456789 " & Utility_sdecimal & CON_BACK

        ' Page six fields 0 to 11 take the plain numeric set and have lower bound 0 in efelder6,
        ' so a minus sign cannot be typed there.
        erlaubt6(0) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(1) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(2) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(3) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(4) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(5) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(6) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(7) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(8) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(9) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(10) = "0123456789 " & Utility_sdecimal & CON_BACK
        erlaubt6(11) = "0123456789 " & Utility_sdecimal & CON_BACK
        ' Indices 12 to 20 add "-" so that values down to the -10.000 bound of efelder6 can be
        ' entered. Removing it here would make negative values untypeable even though the
        ' descriptor allows them.
        erlaubt6(12) = "0123456789- " & Utility_sdecimal & CON_BACK
        erlaubt6(13) = "0123456789- " & Utility_sdecimal & CON_BACK
        erlaubt6(14) = "0123456789- " & Utility_sdecimal & CON_BACK
        erlaubt6(15) = "0123456789- " & Utility_sdecimal & CON_BACK
        erlaubt6(16) = "0123456789- " & Utility_sdecimal & CON_BACK
        erlaubt6(17) = "0123456789- " & Utility_sdecimal & CON_BACK
        erlaubt6(18) = "0123456789- " & Utility_sdecimal & CON_BACK
        erlaubt6(19) = "0123456789- " & Utility_sdecimal & CON_BACK
        erlaubt6(20) = "0123456789- " & Utility_sdecimal & CON_BACK

        Utility_ErrPos = "05:FormMitWertenBelegen"
        '###########################################################################################
        erlaubt0(0) = ""

        erlaubt1(0) = ""
        erlaubt1(1) = ""
        erlaubt1(2) = ""
        erlaubt1(3) = ""
        erlaubt1(4) = ""
        erlaubt1(5) = ""
        erlaubt1(6) = ""
        erlaubt1(7) = ""
        erlaubt1(8) = ""
        erlaubt1(9) = ""
        erlaubt1(10) = ""
        erlaubt1(11) = ""
        erlaubt1(12) = ""
        erlaubt1(13) = ""

        ' Set after erlaubt2(1..15), so only index 0 of page two is empty, matching its blank
        ' descriptor.
        erlaubt2(0) = ""

        ' The output unit slots copy the input units: slot 7 from unit 3, slot 50 from unit 2, and
        ' slot 51 from unit 1.
        bau.AusgabeUnit(7) = bau.form1_unit(3)
        bau.AusgabeUnit(50) = bau.form1_unit(2)
        bau.AusgabeUnit(51) = bau.form1_unit(1)
        ' The third argument follows the second code of the matching descriptor: 1 for the "-01-"
        ' fields, 2 for the "-02-" fields, and 7 for LabelUnit2_3. The fourth argument is the same
        ' unit that ends that descriptor.
        UnitLabelBelegen(LabelUnit2_1, Utility_Sprache, 1, bau.form1_unit(1))
        UnitLabelBelegen(LabelUnit2_2, Utility_Sprache, 2, bau.form1_unit(2))
        UnitLabelBelegen(LabelUnit2_3, Utility_Sprache, 7, bau.form1_unit(3))
        UnitLabelBelegen(LabelUnit2_4, Utility_Sprache, 1, bau.form1_unit(4))
        UnitLabelBelegen(LabelUnit2_5, Utility_Sprache, 2, bau.form1_unit(5))
        UnitLabelBelegen(LabelUnit2_6, Utility_Sprache, 1, bau.form1_unit(6))
        UnitLabelBelegen(LabelUnit2_7, Utility_Sprache, 2, bau.form1_unit(7))
        UnitLabelBelegen(LabelUnit2_8, Utility_Sprache, 1, bau.form1_unit(8))
        UnitLabelBelegen(LabelUnit2_9, Utility_Sprache, 2, bau.form1_unit(9))
        UnitLabelBelegen(LabelUnit2_10, Utility_Sprache, 1, bau.form1_unit(10))
        UnitLabelBelegen(LabelUnit2_11, Utility_Sprache, 2, bau.form1_unit(11))
        UnitLabelBelegen(LabelUnit2_12, Utility_Sprache, 1, bau.form1_unit(12))
        UnitLabelBelegen(LabelUnit2_13, Utility_Sprache, 2, bau.form1_unit(13))
        UnitLabelBelegen(LabelUnit2_14, Utility_Sprache, 1, bau.form1_unit(14))
        UnitLabelBelegen(LabelUnit2_15, Utility_Sprache, 2, bau.form1_unit(15))

        'Seite1 Lastfallnamen
        UTILITYUnicode_AufString(bau.form1_LastfallA_Bez_Unicode, bau.form1_Lastfall_Bez(1))
        ' Only a non-blank stored name replaces the text box content, so a blank name leaves
        ' whatever TextA_bez already showed. Load cases B to F follow the same rule with their own
        ' Unicode field and index 2 to 6.
        If Trim(bau.form1_Lastfall_Bez(1)) <> "" Then
            TextA_bez.Text = Trim(bau.form1_Lastfall_Bez(1))
        End If

        UTILITYUnicode_AufString(bau.form1_LastfallB_Bez_Unicode, bau.form1_Lastfall_Bez(2))
        If Trim(bau.form1_Lastfall_Bez(2)) <> "" Then
            TextB_bez.Text = Trim(bau.form1_Lastfall_Bez(2))
        End If

        UTILITYUnicode_AufString(bau.form1_LastfallC_Bez_Unicode, bau.form1_Lastfall_Bez(3))
        If Trim(bau.form1_Lastfall_Bez(3)) <> "" Then
            TextC_bez.Text = Trim(bau.form1_Lastfall_Bez(3))
        End If

        UTILITYUnicode_AufString(bau.form1_LastfallD_Bez_Unicode, bau.form1_Lastfall_Bez(4))
        If Trim(bau.form1_Lastfall_Bez(4)) <> "" Then
            TextD_bez.Text = Trim(bau.form1_Lastfall_Bez(4))
        End If

        UTILITYUnicode_AufString(bau.form1_LastfallE_Bez_Unicode, bau.form1_Lastfall_Bez(5))
        If Trim(bau.form1_Lastfall_Bez(5)) <> "" Then
            TextE_bez.Text = Trim(bau.form1_Lastfall_Bez(5))
        End If

        UTILITYUnicode_AufString(bau.form1_LastfallF_Bez_Unicode, bau.form1_Lastfall_Bez(6))
        If Trim(bau.form1_Lastfall_Bez(6)) <> "" Then
            TextF_bez.Text = Trim(bau.form1_Lastfall_Bez(6))
        End If

        'Lastfaelle
        Dim BH1 As Boolean = False
        ' BH1 is reset to False before each load case, so it reflects only that case's check box
        ' when it is passed to LastfallVerwalten together with the box. Cases A to F map to
        ' form1_Lastfall(1) to (6).
        CB_A.Checked = bau.form1_Lastfall(1)
        If CB_A.Checked = True Then BH1 = True
        LastfallVerwalten(CB_A, BH1)
        BH1 = False
        CB_B.Checked = bau.form1_Lastfall(2)
        If CB_B.Checked = True Then BH1 = True
        LastfallVerwalten(CB_B, BH1)
        BH1 = False
        CB_C.Checked = bau.form1_Lastfall(3)
        If CB_C.Checked = True Then BH1 = True
        LastfallVerwalten(CB_C, BH1)
        BH1 = False
        CB_D.Checked = bau.form1_Lastfall(4)
        If CB_D.Checked = True Then BH1 = True
        LastfallVerwalten(CB_D, BH1)
        BH1 = False
        CB_E.Checked = bau.form1_Lastfall(5)
        If CB_E.Checked = True Then BH1 = True
        LastfallVerwalten(CB_E, BH1)
        BH1 = False
        CB_F.Checked = bau.form1_Lastfall(6)
        If CB_F.Checked = True Then BH1 = True
        LastfallVerwalten(CB_F, BH1)

        'In Lastfall rechnen
        'Lastfall1
        WertAufbereiten1(bau.form1_Lastfall_pb(1), efelder2(1), TextA_pb, 0)
        ' The tb fields pass 2 as the last argument of WertAufbereiten1, while the pb and qm
        ' fields and all page fields pass 0. All six cases reuse descriptors efelder2(1), (2) and
        ' (3).
        WertAufbereiten1(bau.form1_Lastfall_tb(1), efelder2(2), TextA_tb, 2)
        WertAufbereiten1(bau.form1_Lastfall_qm(1), efelder2(3), TextA_qm, 0)
        'Lastfall2
        WertAufbereiten1(bau.form1_Lastfall_pb(2), efelder2(1), TextB_pb, 0)
        WertAufbereiten1(bau.form1_Lastfall_tb(2), efelder2(2), TextB_tb, 2)
        WertAufbereiten1(bau.form1_Lastfall_qm(2), efelder2(3), TextB_qm, 0)
        'Lastfall3
        WertAufbereiten1(bau.form1_Lastfall_pb(3), efelder2(1), TextC_pb, 0)
        WertAufbereiten1(bau.form1_Lastfall_tb(3), efelder2(2), TextC_tb, 2)
        WertAufbereiten1(bau.form1_Lastfall_qm(3), efelder2(3), TextC_qm, 0)
        'Lastfall4
        WertAufbereiten1(bau.form1_Lastfall_pb(4), efelder2(1), TextD_pb, 0)
        WertAufbereiten1(bau.form1_Lastfall_tb(4), efelder2(2), TextD_tb, 2)
        WertAufbereiten1(bau.form1_Lastfall_qm(4), efelder2(3), TextD_qm, 0)
        'Lastfall5
        WertAufbereiten1(bau.form1_Lastfall_pb(5), efelder2(1), TextE_pb, 0)
        WertAufbereiten1(bau.form1_Lastfall_tb(5), efelder2(2), TextE_tb, 2)
        WertAufbereiten1(bau.form1_Lastfall_qm(5), efelder2(3), TextE_qm, 0)
        'Lastfall6
        WertAufbereiten1(bau.form1_Lastfall_pb(6), efelder2(1), TextF_pb, 0)
        WertAufbereiten1(bau.form1_Lastfall_tb(6), efelder2(2), TextF_tb, 2)
        WertAufbereiten1(bau.form1_Lastfall_qm(6), efelder2(3), TextF_qm, 0)
        'Seite1
        WertAufbereiten1(bau.form1_werte1(4), efelder2(4), Text2_4, 0)
        WertAufbereiten1(bau.form1_werte1(5), efelder2(5), Text2_5, 0)
        WertAufbereiten1(bau.form1_werte1(6), efelder2(6), Text2_6, 0)
        WertAufbereiten1(bau.form1_werte1(7), efelder2(7), Text2_7, 0)
        WertAufbereiten1(bau.form1_werte1(8), efelder2(8), Text2_8, 0)
        WertAufbereiten1(bau.form1_werte1(9), efelder2(9), Text2_9, 0)
        WertAufbereiten1(bau.form1_werte1(10), efelder2(10), Text2_10, 0)
        WertAufbereiten1(bau.form1_werte1(11), efelder2(11), Text2_11, 0)
        WertAufbereiten1(bau.form1_werte1(12), efelder2(12), Text2_12, 0)
        WertAufbereiten1(bau.form1_werte1(13), efelder2(13), Text2_13, 0)
        WertAufbereiten1(bau.form1_werte1(14), efelder2(14), Text2_14, 0)
        WertAufbereiten1(bau.form1_werte1(15), efelder2(15), Text2_15, 0)

        'Seite2
        WertAufbereiten1(bau.form1_werte3(0), efelder3(0), Text3_0, 0)
        WertAufbereiten1(bau.form1_werte3(1), efelder3(1), Text3_1, 0)
        WertAufbereiten1(bau.form1_werte3(2), efelder3(2), Text3_2, 0)
        WertAufbereiten1(bau.form1_werte3(3), efelder3(3), Text3_3, 0)
        WertAufbereiten1(bau.form1_werte3(4), efelder3(4), Text3_4, 0)
        WertAufbereiten1(bau.form1_werte3(5), efelder3(5), Text3_5, 0)
        WertAufbereiten1(bau.form1_werte3(6), efelder3(6), Text3_6, 0)
        WertAufbereiten1(bau.form1_werte3(7), efelder3(7), Text3_7, 0)
        WertAufbereiten1(bau.form1_werte3(8), efelder3(8), Text3_8, 0)
        WertAufbereiten1(bau.form1_werte3(9), efelder3(9), Text3_9, 0)
        WertAufbereiten1(bau.form1_werte3(10), efelder3(10), Text3_10, 0)
        WertAufbereiten1(bau.form1_werte3(11), efelder3(11), Text3_11, 0)
        WertAufbereiten1(bau.form1_werte3(12), efelder3(12), Text3_12, 0)
        WertAufbereiten1(bau.form1_werte3(13), efelder3(13), Text3_13, 0)
        WertAufbereiten1(bau.form1_werte3(14), efelder3(14), Text3_14, 0)
        WertAufbereiten1(bau.form1_werte3(15), efelder3(15), Text3_15, 0)
        WertAufbereiten1(bau.form1_werte3(16), efelder3(16), Text3_16, 0)
        WertAufbereiten1(bau.form1_werte3(17), efelder3(17), Text3_17, 0)
        WertAufbereiten1(bau.form1_werte3(18), efelder3(18), Text3_18, 0)
        WertAufbereiten1(bau.form1_werte3(19), efelder3(19), Text3_19, 0)
        WertAufbereiten1(bau.form1_werte3(20), efelder3(20), Text3_20, 0)
        WertAufbereiten1(bau.form1_werte3(21), efelder3(21), Text3_21, 0)

        WertAufbereiten1(bau.form1_werte4(0), efelder4(0), Text4_0, 0)
        WertAufbereiten1(bau.form1_werte4(1), efelder4(1), Text4_1, 0)
        WertAufbereiten1(bau.form1_werte4(2), efelder4(2), Text4_2, 0)
        WertAufbereiten1(bau.form1_werte4(3), efelder4(3), Text4_3, 0)
        WertAufbereiten1(bau.form1_werte4(4), efelder4(4), Text4_4, 0)
        WertAufbereiten1(bau.form1_werte4(5), efelder4(5), Text4_5, 0)
        WertAufbereiten1(bau.form1_werte4(6), efelder4(6), Text4_6, 0)
        WertAufbereiten1(bau.form1_werte4(7), efelder4(7), Text4_7, 0)
        WertAufbereiten1(bau.form1_werte4(8), efelder4(8), Text4_8, 0)
        WertAufbereiten1(bau.form1_werte4(9), efelder4(9), Text4_9, 0)
        WertAufbereiten1(bau.form1_werte4(10), efelder4(10), Text4_10, 0)
        WertAufbereiten1(bau.form1_werte4(11), efelder4(11), Text4_11, 0)
        WertAufbereiten1(bau.form1_werte4(12), efelder4(12), Text4_12, 0)
        WertAufbereiten1(bau.form1_werte4(13), efelder4(13), Text4_13, 0)
        WertAufbereiten1(bau.form1_werte4(14), efelder4(14), Text4_14, 0)
        WertAufbereiten1(bau.form1_werte4(15), efelder4(15), Text4_15, 0)
        WertAufbereiten1(bau.form1_werte4(16), efelder4(16), Text4_16, 0)
        WertAufbereiten1(bau.form1_werte4(17), efelder4(17), Text4_17, 0)
        WertAufbereiten1(bau.form1_werte4(18), efelder4(18), Text4_18, 0)
        WertAufbereiten1(bau.form1_werte4(19), efelder4(19), Text4_19, 0)
        WertAufbereiten1(bau.form1_werte4(20), efelder4(20), Text4_20, 0)
        WertAufbereiten1(bau.form1_werte4(21), efelder4(21), Text4_21, 0)

        WertAufbereiten1(bau.form1_werte5(0), efelder5(0), Text5_0, 0)
        WertAufbereiten1(bau.form1_werte5(1), efelder5(1), Text5_1, 0)
        WertAufbereiten1(bau.form1_werte5(2), efelder5(2), Text5_2, 0)
        WertAufbereiten1(bau.form1_werte5(3), efelder5(3), Text5_3, 0)
        WertAufbereiten1(bau.form1_werte5(4), efelder5(4), Text5_4, 0)
        WertAufbereiten1(bau.form1_werte5(5), efelder5(5), Text5_5, 0)
        WertAufbereiten1(bau.form1_werte5(6), efelder5(6), Text5_6, 0)
        WertAufbereiten1(bau.form1_werte5(7), efelder5(7), Text5_7, 0)
        WertAufbereiten1(bau.form1_werte5(8), efelder5(8), Text5_8, 0)
        WertAufbereiten1(bau.form1_werte5(9), efelder5(9), Text5_9, 0)
        WertAufbereiten1(bau.form1_werte5(10), efelder5(10), Text5_10, 0)
        WertAufbereiten1(bau.form1_werte5(11), efelder5(11), Text5_11, 0)
        WertAufbereiten1(bau.form1_werte5(12), efelder5(12), Text5_12, 0)
        WertAufbereiten1(bau.form1_werte5(13), efelder5(13), Text5_13, 0)
        WertAufbereiten1(bau.form1_werte5(14), efelder5(14), Text5_14, 0)
        WertAufbereiten1(bau.form1_werte5(15), efelder5(15), Text5_15, 0)
        WertAufbereiten1(bau.form1_werte5(16), efelder5(16), Text5_16, 0)
        WertAufbereiten1(bau.form1_werte5(17), efelder5(17), Text5_17, 0)
        WertAufbereiten1(bau.form1_werte5(18), efelder5(18), Text5_18, 0)
        WertAufbereiten1(bau.form1_werte5(19), efelder5(19), Text5_19, 0)
        WertAufbereiten1(bau.form1_werte5(20), efelder5(20), Text5_20, 0)
        WertAufbereiten1(bau.form1_werte5(21), efelder5(21), Text5_21, 0)

        WertAufbereiten1(bau.form1_werte6(0), efelder6(0), Text6_0, 0)
        WertAufbereiten1(bau.form1_werte6(1), efelder6(1), Text6_1, 0)
        WertAufbereiten1(bau.form1_werte6(2), efelder6(2), Text6_2, 0)
        WertAufbereiten1(bau.form1_werte6(3), efelder6(3), Text6_3, 0)
        WertAufbereiten1(bau.form1_werte6(4), efelder6(4), Text6_4, 0)
        WertAufbereiten1(bau.form1_werte6(5), efelder6(5), Text6_5, 0)
        WertAufbereiten1(bau.form1_werte6(6), efelder6(6), Text6_6, 0)
        WertAufbereiten1(bau.form1_werte6(7), efelder6(7), Text6_7, 0)
        WertAufbereiten1(bau.form1_werte6(8), efelder6(8), Text6_8, 0)
        WertAufbereiten1(bau.form1_werte6(9), efelder6(9), Text6_9, 0)
        WertAufbereiten1(bau.form1_werte6(10), efelder6(10), Text6_10, 0)
        WertAufbereiten1(bau.form1_werte6(11), efelder6(11), Text6_11, 0)
        ' Slots 12 and 15 already reflect the version migration at the start of the method when it
        ' applied.
        WertAufbereiten1(bau.form1_werte6(12), efelder6(12), Text6_12, 0)
        WertAufbereiten1(bau.form1_werte6(13), efelder6(13), Text6_13, 0)
        WertAufbereiten1(bau.form1_werte6(14), efelder6(14), Text6_14, 0)
        WertAufbereiten1(bau.form1_werte6(15), efelder6(15), Text6_15, 0)
        WertAufbereiten1(bau.form1_werte6(16), efelder6(16), Text6_16, 0)
        WertAufbereiten1(bau.form1_werte6(17), efelder6(17), Text6_17, 0)
        WertAufbereiten1(bau.form1_werte6(18), efelder6(18), Text6_18, 0)
        WertAufbereiten1(bau.form1_werte6(19), efelder6(19), Text6_19, 0)
        WertAufbereiten1(bau.form1_werte6(20), efelder6(20), Text6_20, 0)
        '################################################################
        '###############################################################
        If bau.form1_Berechnungsmethode = 0 Then RB0.Checked = True
        ' A value other than 0 or 1 sets neither radio button and keeps the previous choice on
        ' screen.
        If bau.form1_Berechnungsmethode = 1 Then RB1.Checked = True

        Utility_ErrPos = "06:FormMitWertenBelegen"

        ' Series maps to tab index as 1→0, 2→1, 3→3 and 4→2, and both tab controls always move
        ' together. The calculation method group is hidden for all four series. Any other series
        ' value leaves the tabs and controls as they were.
        If bau.form1_GewaehlteSerie = 1 Then 'V01.01 '803 neu
            TabControl2.SelectedIndex = 0
            TabControl3.SelectedIndex = 0
            Label1_11.Enabled = True
            Text1_11.Enabled = True
            GB_BerechnungsMethode.Visible = False
            LV803neu.Focus()
        End If

        If bau.form1_GewaehlteSerie = 2 Then 'V01.01 '803 alt 130
            TabControl2.SelectedIndex = 1
            TabControl3.SelectedIndex = 1
            ' Series 2 disables and empties Text1_11. The header section near the end still writes
            ' form1_Entwaesserung into it, so the box ends up showing the stored text while
            ' disabled.
            Label1_11.Enabled = False
            Text1_11.Enabled = False
            Text1_11.Text = ""
            GB_BerechnungsMethode.Visible = False
            LV803alt.Focus()
        End If

        If bau.form1_GewaehlteSerie = 3 Then 'V01.01 '801
            TabControl2.SelectedIndex = 3
            TabControl3.SelectedIndex = 3
            Label1_11.Enabled = True
            Text1_11.Enabled = True
            GB_BerechnungsMethode.Visible = False
            LV801.Focus()
        End If

        If bau.form1_GewaehlteSerie = 4 Then 'V01.01 '802 190
            TabControl2.SelectedIndex = 2
            TabControl3.SelectedIndex = 2
            Label1_11.Enabled = True
            Text1_11.Enabled = True
            GB_BerechnungsMethode.Visible = False
            LV802.Focus()
        End If

        Utility_ErrPos = "07:FormMitWertenBelegen"


        ' Items come from MDIALOG(1,80) and (1,81). The loop selects each item in turn, takes the
        ' text after the first "|", and compares its Val with the stored drive, stopping at the
        ' first match. For example, an item "abc | 1" yields "1", which matches drive 1. If
        ' nothing matches, the last item stays selected. Each step sets SelectedIndex, which
        ' raises SelectedIndexChanged for every item passed.
        ComboAntrieb803neu.Items.Clear()
        ComboAntrieb803neu.Items.Add(MDIALOG(1, 80))
        ComboAntrieb803neu.Items.Add(MDIALOG(1, 81))
        ComboAntrieb803neu.SelectedIndex = 0
        Dim L903 As String
        Dim Pos1 As Integer
        Dim T5 As String
        For i = 0 To ComboAntrieb803neu.Items.Count - 1
            ComboAntrieb803neu.SelectedIndex = i
            L903 = ComboAntrieb803neu.SelectedItem.ToString
            Pos1 = InStr(L903, "|")
            If Pos1 > 0 Then
                L903 = Trim(Mid(L903, Pos1 + 1))
                If Val(L903) = bau.form1_GewaehlterAntrieb803neu Then Exit For
            End If
        Next i
        ' Same selection procedure as above, against form1_GewaehlterAntrieb802.
        ComboAntrieb802.Items.Clear()
        ComboAntrieb802.Items.Add(MDIALOG(1, 80))
        ComboAntrieb802.Items.Add(MDIALOG(1, 81))
        ComboAntrieb802.SelectedIndex = 0
        For i = 0 To ComboAntrieb802.Items.Count - 1
            ComboAntrieb802.SelectedIndex = i
            L903 = ComboAntrieb802.SelectedItem.ToString
            Pos1 = InStr(L903, "|")
            If Pos1 > 0 Then
                L903 = Trim(Mid(L903, Pos1 + 1))
                If Val(L903) = bau.form1_GewaehlterAntrieb802 Then Exit For
            End If
        Next i
        ' This combo gets four entries, MDIALOG(1,80) to (1,83), and is matched against
        ' form1_GewaehlterAntrieb801.
        ComboAntrieb801.Items.Clear()
        ComboAntrieb801.Items.Add(MDIALOG(1, 80))
        ComboAntrieb801.Items.Add(MDIALOG(1, 81))
        ComboAntrieb801.Items.Add(MDIALOG(1, 82))
        ComboAntrieb801.Items.Add(MDIALOG(1, 83))
        ComboAntrieb801.SelectedIndex = 0
        For i = 0 To ComboAntrieb801.Items.Count - 1
            ComboAntrieb801.SelectedIndex = i
            L903 = ComboAntrieb801.SelectedItem.ToString
            Pos1 = InStr(L903, "|")
            If Pos1 > 0 Then
                L903 = Trim(Mid(L903, Pos1 + 1))
                If Val(L903) = bau.form1_GewaehlterAntrieb801 Then Exit For
            End If
        Next i

        Utility_ErrPos = "08:FormMitWertenBelegen"
        ' Fills Combo1_1, Combo1_0 and Combo1_2 for the current series and the three stored
        ' material numbers. It must come before their SelectedItem is read below.
        UtilityWerkstoffeIntern.P0101V03DatenWSTNR("FormMitWertenBelegen", Combo1_1, Combo1_0, Combo1_2, "", bau.form1_GewaehlteSerie, bau.form1_WSTNRGehaeuse, bau.form1_WSTNRAnschluss, bau.form1_WSTNREntwaesserung)
        ' For computed modules (Berechnet = 2) the material boxes keep their current text.
        ' Otherwise each box takes the text before the first "|" of a combo selection: Combo1_1
        ' goes to Text1_8, Combo1_0 to Text1_7, and Combo1_2 to Text1_13. For example, "ABC | x"
        ' gives "ABC". An item without "|" leaves the box unchanged.
        If bau.Berechnet = 2 Then
            'Ausgefüllt Daten aus L315 Lesen
        Else
            'Anschlusswertstoff --
            L903 = Combo1_1.SelectedItem.ToString
            Pos1 = InStr(L903, "|")
            If Pos1 > 0 Then
                Text1_8.Text = Trim(Mid(L903, 1, Pos1 - 1))
            End If

            'Schweisseinsatz --
            L903 = Combo1_0.SelectedItem.ToString
            Pos1 = InStr(L903, "|")
            If Pos1 > 0 Then
                Text1_7.Text = Trim(Mid(L903, 1, Pos1 - 1))
            End If

            'Entwässerung --
            L903 = Combo1_2.SelectedItem.ToString
            Pos1 = InStr(L903, "|")
            If Pos1 > 0 Then
                Text1_13.Text = Trim(Mid(L903, 1, Pos1 - 1))
            End If
        End If

        ' Stored non-blank materials override the combo defaults. This has to happen before the
        ' list sections, because OhneUebergangsringe reads Text1_7 and Text1_8 there to choose the
        ' sketch file.
        UTILITYUnicode_AufString(bau.form1_AnschlusswerkstoffUnicode, bau.form1_Anschlusswerkstoff)
        If Trim(bau.form1_Anschlusswerkstoff) <> "" Then
            Text1_7.Text = Trim(bau.form1_Anschlusswerkstoff)
        End If
        UTILITYUnicode_AufString(bau.form1_GehaeuseWerkstoffUnicode, bau.form1_GehaeuseWerkstoff)
        If Trim(bau.form1_GehaeuseWerkstoff) <> "" Then
            Text1_8.Text = Trim(bau.form1_GehaeuseWerkstoff)
        End If

' Each list section follows the same steps: clear the list, add the enabled table rows, then
' select the stored type inside a Try block.
Utility_ErrPos = "09:FormMitWertenBelegen"
        '##########################################################################################
        LV803neu.Items.Clear()
        ' Rows 100 to 120 of MDIALOG table 1 are split at "|". A row is listed only when its first
        ' field, trimmed and in any case, is "J". Field 1 becomes the item text and fields 2 to 19
        ' become SubItems 1 to 18, so SubItems(k) holds field k+1. Every enabled row must have at
        ' least 20 fields. This loop is outside the Try, so a shorter row raises an error that
        ' leaves the method.
        For i = 100 To 120 '803 Neu
            Dim S9() As String = Split(MDIALOG(1, i), "|")

            If UCase(Trim(S9(0))) = "J" Then

                Dim Item9 As New ListViewItem(Trim(S9(1)))

                ' Field 10, later SubItems(9), colours the row: "N" black, "L" blue, "R" green.
                ' Other values keep the default colour, and the test is case-sensitive.
                If S9(10) = "N" Then Item9.ForeColor = Color.Black
                If S9(10) = "L" Then Item9.ForeColor = Color.Blue
                If S9(10) = "R" Then Item9.ForeColor = Color.Green

                Item9.SubItems.Add(Trim(S9(2)))
                Item9.SubItems.Add(Trim(S9(3)))
                Item9.SubItems.Add(Trim(S9(4)))
                Item9.SubItems.Add(Trim(S9(5)))
                Item9.SubItems.Add(Trim(S9(6)))

                Item9.SubItems.Add(Trim(S9(7)))
                Item9.SubItems.Add(Trim(S9(8)))
                Item9.SubItems.Add(Trim(S9(9)))

                Item9.SubItems.Add(Trim(S9(10)))
                Item9.SubItems.Add(Trim(S9(11)))
                Item9.SubItems.Add(Trim(S9(12)))
                Item9.SubItems.Add(Trim(S9(13)))
                Item9.SubItems.Add(Trim(S9(14)))
                Item9.SubItems.Add(Trim(S9(15)))
                Item9.SubItems.Add(Trim(S9(16)))
                Item9.SubItems.Add(Trim(S9(17)))
                Item9.SubItems.Add(Trim(S9(18)))
                Item9.SubItems.Add(Trim(S9(19)))

                LV803neu.Items.AddRange(New ListViewItem() {Item9})
                Item9 = Nothing : S9 = Nothing
            End If 'freigeschalten?
        Next i
        ' Only the selection pass is guarded. On an error the message box is shown and the method
        ' continues with the next series section.
        Try
            Dim T As String
            Dim T1 As String
            Dim T2 As String
            Dim T4 As String
            Dim T7 As String

            For i = 0 To LV803neu.Items.Count - 1
                T = LV803neu.Items(i).SubItems(0).Text 'Sortiernummer
                T = LV803neu.Items(i).SubItems(1).Text 'Seriennummer
                T = LV803neu.Items(i).SubItems(2).Text 'Material Körper
                T = LV803neu.Items(i).SubItems(3).Text 'Material Laufrad
                ' The type column, SubItems(4) (field 5), is compared numerically with the stored
                ' type through Val.
                T1 = LV803neu.Items(i).SubItems(4).Text 'Typ
                T2 = LV803neu.Items(i).SubItems(5).Text 'Bezeichnung
                T4 = LV803neu.Items(i).SubItems(6).Text 'Sortiernummer Seite 1 Tab1
                ' The sketch file name is picked by the stored drive: 0 → SubItems(7), 1 → (12), 2
                ' → (13), 3 → (14). For example, drive 2 uses field 14 of the row. T5 is declared
                ' before all four lists, so for a drive outside 0 to 3 it keeps the name from an
                ' earlier row or list.
                If bau.form1_GewaehlterAntrieb803neu = 0 Then T5 = LV803neu.Items(i).SubItems(7).Text
                If bau.form1_GewaehlterAntrieb803neu = 1 Then T5 = LV803neu.Items(i).SubItems(12).Text
                If bau.form1_GewaehlterAntrieb803neu = 2 Then T5 = LV803neu.Items(i).SubItems(13).Text
                If bau.form1_GewaehlterAntrieb803neu = 3 Then T5 = LV803neu.Items(i).SubItems(14).Text
                'Grundkörper V01.07
                '################################################################################################
                If OhneUebergangsringe(bau.form1_GewaehlterAnschluss803neu, Text1_7.Text, Text1_8.Text) = True Then
                    ' When OhneUebergangsringe returns True, SubItems 15 to 18 replace that name.
                    ' At this point Text1_7 and Text1_8 hold the stored materials when these are
                    ' not blank, and otherwise the combo defaults (or their previous text when
                    ' Berechnet is 2).
                    If bau.form1_GewaehlterAntrieb803neu = 0 Then T5 = LV803neu.Items(i).SubItems(15).Text
                    If bau.form1_GewaehlterAntrieb803neu = 1 Then T5 = LV803neu.Items(i).SubItems(16).Text
                    If bau.form1_GewaehlterAntrieb803neu = 2 Then T5 = LV803neu.Items(i).SubItems(17).Text
                    If bau.form1_GewaehlterAntrieb803neu = 3 Then T5 = LV803neu.Items(i).SubItems(18).Text
                End If
                '################################################################################################
                If Val(T1) = bau.form1_GewaehlterTyp803neu Then
                    LV803neu.Items(i).Selected = True
                    LV803neu.Items(i).Focused = True
                    LV803neu.EnsureVisible(i)

                    ' Only the list of the active series writes the shared labels, sketches and
                    ' field enablement, so the later list sections do not overwrite them.
                    If bau.form1_GewaehlteSerie = 1 Then 'V01.01 '803 neu

                        LabelTypBezeichnung.Text = T2 'Textfeld unten ausfüllen
                        ' The row's page-one sort code selects the info text: 0→95, 1→96, 2→97,
                        ' 3→98, 4→99, 5→94, 6→93 in MDIALOG table 1. Any other value leaves
                        ' LabelInfo1 unchanged.
                        If Val(T4) = 0 Then LabelInfo1.Text = MDIALOG(1, 95)
                        If Val(T4) = 1 Then LabelInfo1.Text = MDIALOG(1, 96)
                        If Val(T4) = 2 Then LabelInfo1.Text = MDIALOG(1, 97)
                        If Val(T4) = 3 Then LabelInfo1.Text = MDIALOG(1, 98)
                        If Val(T4) = 4 Then LabelInfo1.Text = MDIALOG(1, 99)
                        If Val(T4) = 5 Then LabelInfo1.Text = MDIALOG(1, 94)
                        If Val(T4) = 6 Then LabelInfo1.Text = MDIALOG(1, 93)
                        'Zeichnung 803 Neu Zeichnung einblenden
                        'Bild muss im Bilderpfad des Programms vorhanden sein
                        Dim DateiName As String
                        ' The file name is appended directly to Utility_ProgPfadSystemBilder, so
                        ' T5 must be a name relative to that picture folder.
                        DateiName = Utility_ProgPfadSystemBilder & T5
                        If UTILITYFindeDatei(DateiName, "") = True Then
                            ' The old image is kept so it can be released after the swap. The
                            ' three sketch boxes receive the same Image object as PB803neu, not
                            ' copies. Image.FromFile holds the file open for as long as the image
                            ' lives.
                            Dim AltesBild As Image = PB803neu.Image
                            PB803neu.Image = Image.FromFile(DateiName)
                            PBSkizze.Image = PB803neu.Image
                            PBSkizze1.Image = PB803neu.Image
                            PBSkizze2.Image = PB803neu.Image
                            ' The previous image is disposed unless a GrosseSkizze window still
                            ' displays it; disposing an image that is still on screen would break
                            ' that window's painting.
                            If AltesBild IsNot Nothing AndAlso Not BildGrossGezeigt(AltesBild) Then AltesBild.Dispose()
                        Else
                            ' File not found: each clearing step has its own Try. A Dispose on
                            ' Nothing throws and is swallowed without skipping the other boxes,
                            ' and in that case the box is already empty.
                            Try
                                PB803neu.Image.Dispose()
                                PB803neu.Image = Nothing
                            Catch
                            End Try
                            Try
                                ' A sketch box may hold an image that belongs to another series
                                ' box. BildEinerSerie keeps that one alive, and only the reference
                                ' is removed. PB803neu was cleared just before, so its former
                                ' image no longer counts as a series image here.
                                If Not BildEinerSerie(PBSkizze.Image) Then PBSkizze.Image.Dispose()
                                PBSkizze.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze1.Image) Then PBSkizze1.Image.Dispose()
                                PBSkizze1.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze2.Image) Then PBSkizze2.Image.Dispose()
                                PBSkizze2.Image = Nothing
                            Catch
                            End Try
                        End If

                        ' SubItems(8) (field 9) equal to "S", exactly and case-sensitive, enables
                        ' Text1_9 and Text1_10 and disables Text1_12. Any other value does the
                        ' reverse.
                        T7 = LV803neu.Items(i).SubItems(8).Text
                        If T7 = "S" Then
                            Text1_9.Enabled = True
                            Text1_10.Enabled = True
                            Text1_12.Enabled = False
                        Else
                            Text1_9.Enabled = False
                            Text1_10.Enabled = False
                            Text1_12.Enabled = True
                        End If

                        'Typbezeichnung'' ' Die Stelle hier irgendetwas geändert, dann kein REPORT 1 mehr er sagt, dann   wird das Label nicht ausgefüllt!!!!!
                        T = LV803neu.Items(i).Text 'typ neue Bezeichnung
                        ' The item text is field 1 of the table row, the same text the list shows
                        ' in its first column.
                        LabelTypBezeichnung1.Text = T
                    End If
                    Exit For
                Else
                    Continue For
                End If
            Next i
        Catch ex As Exception
            ' The title carries the section marker, e.g. "[09:FormMitWertenBelegen]". Err.Number
            ' is filled from the caught exception, and ErrorToString supplies its text for the
            ' message.
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
' The same procedure follows for rows 130 to 141 in LV803alt.
Utility_ErrPos = "10:FormMitWertenBelegen"
        '##########################################################################################
        LV803alt.Items.Clear()
        ' These rows are read only up to field 15, so SubItems reach index 14 and each enabled row
        ' needs at least 16 fields. There is no OhneUebergangsringe step for this list, so its
        ' sketch always comes from SubItems 7, 12, 13 or 14.
        For i = 130 To 141 '803 Alt
            Dim S9() As String = Split(MDIALOG(1, i), "|")

            If UCase(Trim(S9(0))) = "J" Then

                Dim Item9 As New ListViewItem(Trim(S9(1)))

                If S9(10) = "N" Then Item9.ForeColor = Color.Black
                If S9(10) = "L" Then Item9.ForeColor = Color.Blue
                If S9(10) = "R" Then Item9.ForeColor = Color.Green

                Item9.SubItems.Add(Trim(S9(2)))
                Item9.SubItems.Add(Trim(S9(3)))
                Item9.SubItems.Add(Trim(S9(4)))
                Item9.SubItems.Add(Trim(S9(5)))
                Item9.SubItems.Add(Trim(S9(6)))

                Item9.SubItems.Add(Trim(S9(7)))
                Item9.SubItems.Add(Trim(S9(8)))
                Item9.SubItems.Add(Trim(S9(9)))

                Item9.SubItems.Add(Trim(S9(10)))
                Item9.SubItems.Add(Trim(S9(11)))
                Item9.SubItems.Add(Trim(S9(12)))
                Item9.SubItems.Add(Trim(S9(13)))
                Item9.SubItems.Add(Trim(S9(14)))
                Item9.SubItems.Add(Trim(S9(15)))

                LV803alt.Items.AddRange(New ListViewItem() {Item9})
                Item9 = Nothing : S9 = Nothing
            End If 'freigeschalten?
        Next i
        Try
            Dim T As String
            Dim T1 As String
            Dim T2 As String
            Dim T4 As String
            Dim T7 As String

            For i = 0 To LV803alt.Items.Count - 1
                T = LV803alt.Items(i).SubItems(0).Text 'Sortiernummer
                T = LV803alt.Items(i).SubItems(1).Text 'Seriennummer
                T = LV803alt.Items(i).SubItems(2).Text 'Material Körper
                T = LV803alt.Items(i).SubItems(3).Text 'Material Laufrad
                T1 = LV803alt.Items(i).SubItems(4).Text 'Typ
                T2 = LV803alt.Items(i).SubItems(5).Text 'Bezeichnung
                T4 = LV803alt.Items(i).SubItems(6).Text 'Sortiernummer Seite 1 Tab1
                ' Drive choice uses form1_GewaehlterAntrieb803alt with the same column mapping as
                ' the list above. A drive outside 0 to 3 again leaves T5 as it was.
                If bau.form1_GewaehlterAntrieb803alt = 0 Then T5 = LV803alt.Items(i).SubItems(7).Text
                If bau.form1_GewaehlterAntrieb803alt = 1 Then T5 = LV803alt.Items(i).SubItems(12).Text
                If bau.form1_GewaehlterAntrieb803alt = 2 Then T5 = LV803alt.Items(i).SubItems(13).Text
                If bau.form1_GewaehlterAntrieb803alt = 3 Then T5 = LV803alt.Items(i).SubItems(14).Text
                If Val(T1) = bau.form1_GewaehlterTyp803alt Then
                    LV803alt.Items(i).Selected = True
                    LV803alt.Items(i).Focused = True
                    LV803alt.EnsureVisible(i)

                    ' Only series 2 lets this list update the shared labels, pictures and
                    ' enablement.
                    If bau.form1_GewaehlteSerie = 2 Then 'V01.01 '803 alt

                        LabelTypBezeichnung.Text = T2 'Textfeld unten ausfüllen
                        If Val(T4) = 0 Then LabelInfo1.Text = MDIALOG(1, 95)
                        If Val(T4) = 1 Then LabelInfo1.Text = MDIALOG(1, 96)
                        If Val(T4) = 2 Then LabelInfo1.Text = MDIALOG(1, 97)
                        If Val(T4) = 3 Then LabelInfo1.Text = MDIALOG(1, 98)
                        If Val(T4) = 4 Then LabelInfo1.Text = MDIALOG(1, 99)
                        If Val(T4) = 5 Then LabelInfo1.Text = MDIALOG(1, 94)
                        If Val(T4) = 6 Then LabelInfo1.Text = MDIALOG(1, 93)
                        'Zeichnung 803 Alt Zeichnung einblenden
                        Dim DateiName As String
                        DateiName = Utility_ProgPfadSystemBilder & T5
                        If UTILITYFindeDatei(DateiName, "") = True Then
                            ' Same swap as for PB803neu: the three sketch boxes share the new
                            ' image, and the old one is disposed unless the large sketch window
                            ' shows it.
                            Dim AltesBild As Image = PB803alt.Image
                            PB803alt.Image = Image.FromFile(DateiName)
                            PBSkizze.Image = PB803alt.Image
                            PBSkizze1.Image = PB803alt.Image
                            PBSkizze2.Image = PB803alt.Image
                            If AltesBild IsNot Nothing AndAlso Not BildGrossGezeigt(AltesBild) Then AltesBild.Dispose()
                        Else
                            Try
                                PB803alt.Image.Dispose()
                                PB803alt.Image = Nothing
                            Catch
                            End Try
                            Try
                                ' PB803alt was cleared first, so its former image is not protected
                                ' by BildEinerSerie. Images held by the other three series boxes
                                ' are only detached.
                                If Not BildEinerSerie(PBSkizze.Image) Then PBSkizze.Image.Dispose()
                                PBSkizze.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze1.Image) Then PBSkizze1.Image.Dispose()
                                PBSkizze1.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze2.Image) Then PBSkizze2.Image.Dispose()
                                PBSkizze2.Image = Nothing
                            Catch
                            End Try
                        End If

                        T7 = LV803alt.Items(i).SubItems(8).Text
                        ' Same enablement rule as in the other lists, using field 9 of the matched
                        ' row.
                        If T7 = "S" Then
                            Text1_9.Enabled = True
                            Text1_10.Enabled = True
                            Text1_12.Enabled = False
                        Else
                            Text1_9.Enabled = False
                            Text1_10.Enabled = False
                            Text1_12.Enabled = True
                        End If
                        'Typbezeichnung
                        'Die Stelle hier irgendetwas geändert, dann kein REPORT 1 mehr er sagt, dann   wird das Label nicht ausgefüllt!!!!!
                        T = LV803alt.Items(i).Text 'typ neue Bezeichnung
                        LabelTypBezeichnung1.Text = T
                    End If
                    Exit For
                Else
                    Continue For
                End If
            Next i
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
' The same procedure follows for LV801 with table rows 160 and 161.
Utility_ErrPos = "11:FormMitWertenBelegen"
        '##########################################################################################
        LV801.Items.Clear()
        ' Only two table rows are candidates for this list. Like LV803alt, the rows are read up to
        ' field 15 and need at least 16 fields.
        For i = 160 To 161 '801
            Dim S9() As String = Split(MDIALOG(1, i), "|")

            If UCase(Trim(S9(0))) = "J" Then

                Dim Item9 As New ListViewItem(Trim(S9(1)))

                If S9(10) = "N" Then Item9.ForeColor = Color.Black
                If S9(10) = "L" Then Item9.ForeColor = Color.Blue
                If S9(10) = "R" Then Item9.ForeColor = Color.Green

                Item9.SubItems.Add(Trim(S9(2)))
                Item9.SubItems.Add(Trim(S9(3)))
                Item9.SubItems.Add(Trim(S9(4)))
                Item9.SubItems.Add(Trim(S9(5)))
                Item9.SubItems.Add(Trim(S9(6)))

                Item9.SubItems.Add(Trim(S9(7)))
                Item9.SubItems.Add(Trim(S9(8)))
                Item9.SubItems.Add(Trim(S9(9)))

                Item9.SubItems.Add(Trim(S9(10)))
                Item9.SubItems.Add(Trim(S9(11)))
                Item9.SubItems.Add(Trim(S9(12)))
                Item9.SubItems.Add(Trim(S9(13)))
                Item9.SubItems.Add(Trim(S9(14)))
                Item9.SubItems.Add(Trim(S9(15)))

                LV801.Items.AddRange(New ListViewItem() {Item9})
                Item9 = Nothing : S9 = Nothing
            End If 'freigeschalten?
        Next i
        Try
            Dim T As String
            Dim T1 As String
            Dim T2 As String
            Dim T4 As String
            Dim T7 As String

            For i = 0 To LV801.Items.Count - 1
                T = LV801.Items(i).SubItems(0).Text 'Sortiernummer
                T = LV801.Items(i).SubItems(1).Text 'Seriennummer
                T = LV801.Items(i).SubItems(2).Text 'Material Körper
                T = LV801.Items(i).SubItems(3).Text 'Material Laufrad
                T1 = LV801.Items(i).SubItems(4).Text 'Typ
                T2 = LV801.Items(i).SubItems(5).Text 'Bezeichnung
                T4 = LV801.Items(i).SubItems(6).Text 'Sortiernummer Seite 1 Tab1
                ' The drive is taken from form1_GewaehlterAntrieb801, whose combo above offers
                ' four entries.
                If bau.form1_GewaehlterAntrieb801 = 0 Then T5 = LV801.Items(i).SubItems(7).Text
                If bau.form1_GewaehlterAntrieb801 = 1 Then T5 = LV801.Items(i).SubItems(12).Text
                If bau.form1_GewaehlterAntrieb801 = 2 Then T5 = LV801.Items(i).SubItems(13).Text
                If bau.form1_GewaehlterAntrieb801 = 3 Then T5 = LV801.Items(i).SubItems(14).Text
                If Val(T1) = bau.form1_GewaehlterTyp801 Then
                    LV801.Items(i).Selected = True
                    LV801.Items(i).Focused = True
                    LV801.EnsureVisible(i)

                    ' Only series 3 lets this list update the shared labels, pictures and
                    ' enablement.
                    If bau.form1_GewaehlteSerie = 3 Then 'V01.01 '801

                        LabelTypBezeichnung.Text = T2 'Textfeld unten ausfüllen
                        If Val(T4) = 0 Then LabelInfo1.Text = MDIALOG(1, 95)
                        If Val(T4) = 1 Then LabelInfo1.Text = MDIALOG(1, 96)
                        If Val(T4) = 2 Then LabelInfo1.Text = MDIALOG(1, 97)
                        If Val(T4) = 3 Then LabelInfo1.Text = MDIALOG(1, 98)
                        If Val(T4) = 4 Then LabelInfo1.Text = MDIALOG(1, 99)
                        If Val(T4) = 5 Then LabelInfo1.Text = MDIALOG(1, 94)
                        If Val(T4) = 6 Then LabelInfo1.Text = MDIALOG(1, 93)
                        'Zeichnung 801 Zeichnung einblenden
                        Dim DateiName As String
                        DateiName = Utility_ProgPfadSystemBilder & T5
                        If UTILITYFindeDatei(DateiName, "") = True Then
                            ' Same image swap, this time owned by PB801.
                            Dim AltesBild As Image = PB801.Image
                            PB801.Image = Image.FromFile(DateiName)
                            PBSkizze.Image = PB801.Image
                            PBSkizze1.Image = PB801.Image
                            PBSkizze2.Image = PB801.Image
                            If AltesBild IsNot Nothing AndAlso Not BildGrossGezeigt(AltesBild) Then AltesBild.Dispose()
                        Else
                            Try
                                PB801.Image.Dispose()
                                PB801.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze.Image) Then PBSkizze.Image.Dispose()
                                PBSkizze.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze1.Image) Then PBSkizze1.Image.Dispose()
                                PBSkizze1.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze2.Image) Then PBSkizze2.Image.Dispose()
                                PBSkizze2.Image = Nothing
                            Catch
                            End Try
                        End If

                        T7 = LV801.Items(i).SubItems(8).Text
                        ' Same rule: "S" in field 9 enables the Text1_9/Text1_10 pair and disables
                        ' Text1_12.
                        If T7 = "S" Then
                            Text1_9.Enabled = True
                            Text1_10.Enabled = True
                            Text1_12.Enabled = False
                        Else
                            Text1_9.Enabled = False
                            Text1_10.Enabled = False
                            Text1_12.Enabled = True
                        End If

                        'Typbezeichnung
                        'Die Stelle hier irgendetwas geändert, dann kein REPORT 1 mehr er sagt, dann   wird das Label nicht ausgefüllt!!!!!
                        T = LV801.Items(i).Text 'typ neue Bezeichnung
                        LabelTypBezeichnung1.Text = T
                    End If
                    Exit For
                Else
                    Continue For
                End If
            Next i
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
' The same procedure follows for LV802 with table rows 190 to 210.
Utility_ErrPos = "12:FormMitWertenBelegen"
        '##########################################################################################
        LV802.Items.Clear()
        ' These rows are read up to field 19 like LV803neu, so each enabled row needs at least 20
        ' fields.
        For i = 190 To 210 '802
            Dim S9() As String = Split(MDIALOG(1, i), "|")

            If UCase(Trim(S9(0))) = "J" Then

                Dim Item9 As New ListViewItem(Trim(S9(1)))

                If S9(10) = "N" Then Item9.ForeColor = Color.Black
                If S9(10) = "L" Then Item9.ForeColor = Color.Blue
                If S9(10) = "R" Then Item9.ForeColor = Color.Green

                Item9.SubItems.Add(Trim(S9(2)))
                Item9.SubItems.Add(Trim(S9(3)))
                Item9.SubItems.Add(Trim(S9(4)))
                Item9.SubItems.Add(Trim(S9(5)))
                Item9.SubItems.Add(Trim(S9(6)))

                Item9.SubItems.Add(Trim(S9(7)))
                Item9.SubItems.Add(Trim(S9(8)))
                Item9.SubItems.Add(Trim(S9(9)))

                Item9.SubItems.Add(Trim(S9(10)))
                Item9.SubItems.Add(Trim(S9(11)))
                Item9.SubItems.Add(Trim(S9(12)))
                Item9.SubItems.Add(Trim(S9(13)))
                Item9.SubItems.Add(Trim(S9(14)))
                Item9.SubItems.Add(Trim(S9(15)))
                Item9.SubItems.Add(Trim(S9(16)))
                Item9.SubItems.Add(Trim(S9(17)))
                Item9.SubItems.Add(Trim(S9(18)))
                Item9.SubItems.Add(Trim(S9(19)))

                LV802.Items.AddRange(New ListViewItem() {Item9})
                Item9 = Nothing : S9 = Nothing
            End If 'freigeschalten?
        Next i
        Try
            Dim T As String
            Dim T1 As String
            Dim T2 As String
            Dim T4 As String
            Dim T7 As String

            For i = 0 To LV802.Items.Count - 1
                T = LV802.Items(i).SubItems(0).Text 'Sortiernummer
                T = LV802.Items(i).SubItems(1).Text 'Seriennummer
                T = LV802.Items(i).SubItems(2).Text 'Material Körper
                T = LV802.Items(i).SubItems(3).Text 'Material Laufrad
                T1 = LV802.Items(i).SubItems(4).Text 'Typ
                T2 = LV802.Items(i).SubItems(5).Text 'Bezeichnung
                T4 = LV802.Items(i).SubItems(6).Text 'Sortiernummer Seite 1 Tab1
                If bau.form1_GewaehlterAntrieb802 = 0 Then T5 = LV802.Items(i).SubItems(7).Text
                If bau.form1_GewaehlterAntrieb802 = 1 Then T5 = LV802.Items(i).SubItems(12).Text
                If bau.form1_GewaehlterAntrieb802 = 2 Then T5 = LV802.Items(i).SubItems(13).Text
                If bau.form1_GewaehlterAntrieb802 = 3 Then T5 = LV802.Items(i).SubItems(14).Text
                'Grundkörper V01.07
                '################################################################################################
                If OhneUebergangsringe(bau.form1_GewaehlterAnschluss802, Text1_7.Text, Text1_8.Text) = True Then
                    ' When OhneUebergangsringe returns True for the stored 802 connection and the
                    ' current Text1_7/Text1_8, the sketch name comes from SubItems 15 to 18
                    ' instead, chosen by the same drive index.
                    If bau.form1_GewaehlterAntrieb802 = 0 Then T5 = LV802.Items(i).SubItems(15).Text
                    If bau.form1_GewaehlterAntrieb802 = 1 Then T5 = LV802.Items(i).SubItems(16).Text
                    If bau.form1_GewaehlterAntrieb802 = 2 Then T5 = LV802.Items(i).SubItems(17).Text
                    If bau.form1_GewaehlterAntrieb802 = 3 Then T5 = LV802.Items(i).SubItems(18).Text
                End If
                '################################################################################################
                If Val(T1) = bau.form1_GewaehlterTyp802 Then
                    LV802.Items(i).Selected = True
                    LV802.Items(i).Focused = True
                    LV802.EnsureVisible(i)

                    ' Only series 4 lets this list update the shared labels, pictures and
                    ' enablement.
                    If bau.form1_GewaehlteSerie = 4 Then 'V01.01 '802

                        LabelTypBezeichnung.Text = T2 'Textfeld unten ausfüllen
                        If Val(T4) = 0 Then LabelInfo1.Text = MDIALOG(1, 95)
                        If Val(T4) = 1 Then LabelInfo1.Text = MDIALOG(1, 96)
                        If Val(T4) = 2 Then LabelInfo1.Text = MDIALOG(1, 97)
                        If Val(T4) = 3 Then LabelInfo1.Text = MDIALOG(1, 98)
                        If Val(T4) = 4 Then LabelInfo1.Text = MDIALOG(1, 99)
                        If Val(T4) = 5 Then LabelInfo1.Text = MDIALOG(1, 94)
                        If Val(T4) = 6 Then LabelInfo1.Text = MDIALOG(1, 93)
                        'Zeichnung 802 Zeichnung einblenden
                        'Bild muss im Bilderpfad des Programms vorhanden sein
                        Dim DateiName As String
                        DateiName = Utility_ProgPfadSystemBilder & T5
                        If UTILITYFindeDatei(DateiName, "") = True Then
                            ' Same image swap, owned by PB802.
                            Dim AltesBild As Image = PB802.Image
                            PB802.Image = Image.FromFile(DateiName)
                            PBSkizze.Image = PB802.Image
                            PBSkizze1.Image = PB802.Image
                            PBSkizze2.Image = PB802.Image
                            If AltesBild IsNot Nothing AndAlso Not BildGrossGezeigt(AltesBild) Then AltesBild.Dispose()
                        Else
                            Try
                                PB802.Image.Dispose()
                                PB802.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze.Image) Then PBSkizze.Image.Dispose()
                                PBSkizze.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze1.Image) Then PBSkizze1.Image.Dispose()
                                PBSkizze1.Image = Nothing
                            Catch
                            End Try
                            Try
                                If Not BildEinerSerie(PBSkizze2.Image) Then PBSkizze2.Image.Dispose()
                                PBSkizze2.Image = Nothing
                            Catch
                            End Try
                        End If
                        T7 = LV802.Items(i).SubItems(8).Text
                        ' Same field-9 rule for the enablement of Text1_9, Text1_10 and Text1_12.
                        If T7 = "S" Then
                            Text1_9.Enabled = True
                            Text1_10.Enabled = True
                            Text1_12.Enabled = False
                        Else
                            Text1_9.Enabled = False
                            Text1_10.Enabled = False
                            Text1_12.Enabled = True
                        End If


                        'Typbezeichnung
                        'Die Stelle hier irgendetwas geändert, dann kein REPORT 1 mehr er sagt, dann   wird das Label nicht ausgefüllt!!!!!
                        T = LV802.Items(i).Text 'typ neue Bezeichnung
                        LabelTypBezeichnung1.Text = T
                    End If
                    Exit For
                Else
                    Continue For
                End If
            Next i
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        '##########################################################################################

        SpaltenBreiten()

        Utility_ErrPos = "13:FormMitWertenBelegen"
        '19.01.06
        'Liste der Klappen in Abhängigkeit DN und Bauform
        MoeglicheKlappenDN_Fuer_LB1()


        Utility_ErrPos = "14:FormMitWertenBelegen"
        ' Each header text is passed through UTILITYUnicode_AufString with its Unicode counterpart
        ' before the string field is read. These boxes are overwritten even when the stored value
        ' is blank, unlike the material boxes.
        UTILITYUnicode_AufString(bau.ModulBezeichnungUnicode, bau.ModulBezeichnung)
        Text0_0.Text = Trim(bau.ModulBezeichnung)

        UTILITYUnicode_AufString(bau.form1_AnlageUnicode, bau.form1_Anlage)
        Text1_0.Text = Trim(bau.form1_Anlage)

        UTILITYUnicode_AufString(bau.form1_AngebotNummerUnicode, bau.form1_AngebotNummer)
        Text1_1.Text = Trim(bau.form1_AngebotNummer)

        UTILITYUnicode_AufString(bau.form1_KommissionNummerUnicode, bau.form1_KommissionNummer)
        Text1_2.Text = Trim(bau.form1_KommissionNummer)

        UTILITYUnicode_AufString(bau.form1_BestellNummerUnicode, bau.form1_BestellNummer)
        Text1_3.Text = Trim(bau.form1_BestellNummer)

        UTILITYUnicode_AufString(bau.form1_TurbinenNummerUnicode, bau.form1_TurbinenNummer)
        Text1_4.Text = Trim(bau.form1_TurbinenNummer)

        UTILITYUnicode_AufString(bau.form1_AngebotPositionUnicode, bau.form1_AngebotPosition)
        Text1_5.Text = Trim(bau.form1_AngebotPosition)

        UTILITYUnicode_AufString(bau.form1_KommissionPositionUnicode, bau.form1_KommissionPosition)
        Text1_6.Text = Trim(bau.form1_KommissionPosition)

        ' This repeats the material override made before the list sections, so the stored
        ' non-blank materials are what Text1_7 and Text1_8 show at the end.
        UTILITYUnicode_AufString(bau.form1_AnschlusswerkstoffUnicode, bau.form1_Anschlusswerkstoff)
        If Trim(bau.form1_Anschlusswerkstoff) <> "" Then
            Text1_7.Text = Trim(bau.form1_Anschlusswerkstoff)
        End If

        UTILITYUnicode_AufString(bau.form1_GehaeuseWerkstoffUnicode, bau.form1_GehaeuseWerkstoff)
        If Trim(bau.form1_GehaeuseWerkstoff) <> "" Then
            Text1_8.Text = Trim(bau.form1_GehaeuseWerkstoff)
        End If

        UTILITYUnicode_AufString(bau.form1_SchweissendeUnicode, bau.form1_Schweissende)
        ' Text1_9, Text1_10 and Text1_12 are filled whatever enablement the matched row chose for
        ' them.
        Text1_9.Text = Trim(bau.form1_Schweissende)

        UTILITYUnicode_AufString(bau.form1_FugenformUnicode, bau.form1_Fugenform)
        Text1_10.Text = Trim(bau.form1_Fugenform)

        UTILITYUnicode_AufString(bau.form1_EntwaesserungUnicode, bau.form1_Entwaesserung)
        ' Written for every series, including series 2, where Text1_11 was disabled and emptied
        ' earlier.
        Text1_11.Text = Trim(bau.form1_Entwaesserung)

        UTILITYUnicode_AufString(bau.form1_FlanschUnicode, bau.form1_Flansch)
        Text1_12.Text = Trim(bau.form1_Flansch)

        UTILITYUnicode_AufString(bau.form1_EntwaesserungWerkstoffUnicode, bau.form1_EntwaesserungWerkstoff)
        ' Like the other materials, a blank stored drainage material keeps the combo default, or
        ' the earlier text when Berechnet is 2.
        If Trim(bau.form1_EntwaesserungWerkstoff) <> "" Then
            Text1_13.Text = Trim(bau.form1_EntwaesserungWerkstoff)
        End If
Utility_ErrPos = "15:FormMitWertenBelegen"
        ' -1 is the Visual Basic value of True. Any other value, including 1, unchecks the box and
        ' disables its group. For example, a flag of 1 leaves GBAbmessung803neu disabled.
        If bau.form1_803neu_KMasseFlag = -1 Then
            CBAbmessung803neu.Checked = True
            GBAbmessung803neu.Enabled = True
        Else
            CBAbmessung803neu.Checked = False
            GBAbmessung803neu.Enabled = False
        End If
        If bau.form1_802_KMasseFlag = -1 Then
            CBAbmessung802.Checked = True
            GBAbmessung802.Enabled = True
        Else
            CBAbmessung802.Checked = False
            GBAbmessung802.Enabled = False
        End If
        If bau.form1_801_KMasseFlag = -1 Then
            CBAbmessung801.Checked = True
            GBAbmessung801.Enabled = True
        Else
            CBAbmessung801.Checked = False
            GBAbmessung801.Enabled = False
        End If

        Utility_ErrPos = "98:FormMitWertenBelegen"

        ' This block runs only when data was just loaded. The active series picks the key passed
        ' to InfosAktualiesieren, and a series outside 1 to 4 calls nothing.
        If woher = "DATENLADEN" Or woher = "LOAD" Then
            If bau.form1_GewaehlteSerie = 1 Then 'V01.01 '803 neu
                InfosAktualiesieren("803neu")
            End If
            If bau.form1_GewaehlteSerie = 2 Then 'V01.01 '803 alt 
                InfosAktualiesieren("803alt")
            End If
            If bau.form1_GewaehlteSerie = 3 Then 'V01.01 '801
                InfosAktualiesieren("801")
            End If
            If bau.form1_GewaehlteSerie = 4 Then 'V01.01 '802
                InfosAktualiesieren("802")
            End If

        End If

Utility_ErrPos = "99:FormMitWertenBelegen"
        If woher = "LOAD" Or woher = "DATENLADEN" Then
            ' Results are filled only for computed modules, and as the last step, so
            ' ErgebnisBelegen sees all input controls already set.
            If bau.Berechnet = 2 Then ErgebnisBelegen("FORMMITWERTENBELEGEN", "")
        End If

        ' cret is never changed after its initialisation, so the result is True whenever the
        ' method returns normally.
        Return cret
    End Function

    ''' <summary>
    ''' Compares by reference with Is, not by picture content. Nothing gives False, which is why the
    ''' clearing branches then call Dispose on Nothing and rely on their empty Catch. Images owned
    ''' by any of the four series boxes are kept alive when a sketch box is cleared.
    ''' </summary>
    Private Function BildEinerSerie(ByVal Bild As Image) As Boolean
        Return Bild IsNot Nothing AndAlso (Bild Is PB803neu.Image OrElse Bild Is PB803alt.Image OrElse Bild Is PB801.Image OrElse Bild Is PB802.Image)
    End Function

    ' The large sketch (PB1_Click) shows the clicked box's own image, which stays in use while it is open.
    Private Function BildGrossGezeigt(ByVal Bild As Image) As Boolean
        ' OfType passes over open forms of other types. With no GrosseSkizze open, Any returns
        ' False and the caller disposes the old image.
        Return Application.OpenForms.OfType(Of GrosseSkizze).Any(Function(g) g.PB1.Image Is Bild)
    End Function

End Class
