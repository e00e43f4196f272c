' Supplies the form with fixed selection data for its text fields and list controls. One routine
' writes, for a given field name and request kind, the matching element of erlaubt1 or efelder1
' back to the caller; the others each rebuild a group of list controls from hard-coded string
' tables. Every list entry is a display text padded to a fixed width, then "|" and a four-digit
' code. In each group the first table goes into the control ending in _0 (and _2 where filled) and
' the second into the one ending in _1 (and _3). The routines share no state besides those
' controls and the step marker in Utility.Utility_ErrPos.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

#Region "Das auswählbarer Text OHNE Zusatzwerte"
    ''' <summary>
    ''' Writes the value for the field named TextboxName into v1. With aktion "ERLAUBT" the field's
    ''' number indexes erlaubt1, and with "EFELDER" it indexes efelder1. If the request kind or the
    ''' field name matches none of the listed cases, v1 keeps whatever the caller passed in, so
    ''' callers should preset it. Neither string argument may be Nothing, because ToUpper is called
    ''' on both.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        '======================================================================================================================================================================
        Utility.Utility_ErrPos = "01:DatenZurTextboxErmitteln"

        ' Upper-casing both inputs makes the comparisons below case-insensitive. For example
        ' "erlaubt" with "Text1_3" becomes "ERLAUBT" and "TEXT1_3" and selects erlaubt1(3). The
        ' changes stay local because both parameters are ByVal.
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ' ZusatzNachkommanStelle is ByRef and is reset to 0 on every call, whatever the request
        ' kind, so the caller never gets back a value left over from earlier use of its variable.
        ZusatzNachkommanStelle = 0
        Utility.Utility_ErrPos = "02:DatenZurTextboxErmitteln"

        '------------------------------------------------Alle auswählbarer-Text-OHNE Zusatzwerte------------------------------------------------------------------------------------
        'ERLAUBTE WERTE_____________________________________________________================>
        Utility.Utility_ErrPos = "03:DatenZurTextboxErmitteln"

        ' The field names TEXT1_0 to TEXT1_11 map one to one onto indexes 0 to 11. The Ifs are
        ' independent rather than ElseIf, but since the names differ, at most one assignment runs;
        ' a name such as TEXT1_12 leaves v1 unchanged. TEXT1_11 reads index 11, so erlaubt1 needs
        ' at least 12 elements for that name to work.
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
            If TextboxName = "TEXT1_4" Then v1 = erlaubt1(4)
            If TextboxName = "TEXT1_5" Then v1 = erlaubt1(5)
            If TextboxName = "TEXT1_6" Then v1 = erlaubt1(6)
            If TextboxName = "TEXT1_7" Then v1 = erlaubt1(7)
            If TextboxName = "TEXT1_8" Then v1 = erlaubt1(8)
            If TextboxName = "TEXT1_9" Then v1 = erlaubt1(9)
            If TextboxName = "TEXT1_10" Then v1 = erlaubt1(10)
            If TextboxName = "TEXT1_11" Then v1 = erlaubt1(11)
        End If

        ' The EFELDER block uses the same name-to-index mapping as ERLAUBT but reads efelder1.
        ' Because the two aktion values differ, at most one of the two blocks runs per call.
        Utility.Utility_ErrPos = "04:DatenZurTextboxErmitteln"

        'ERLAUBTE WERTE - ERSTE WERTE______________________________________________________________________________(hier kann z.B. DN10, DN15, NPS5 ....stehen
        If aktion = "EFELDER" Then
            'hier kann z.B. DN10, DN15, NPS5 ....stehen
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
            If TextboxName = "TEXT1_4" Then v1 = efelder1(4)
            If TextboxName = "TEXT1_5" Then v1 = efelder1(5)
            If TextboxName = "TEXT1_6" Then v1 = efelder1(6)
            If TextboxName = "TEXT1_7" Then v1 = efelder1(7)
            If TextboxName = "TEXT1_8" Then v1 = efelder1(8)
            If TextboxName = "TEXT1_9" Then v1 = efelder1(9)
            If TextboxName = "TEXT1_10" Then v1 = efelder1(10)
            If TextboxName = "TEXT1_11" Then v1 = efelder1(11)
        End If

    End Sub
#End Region


#Region "Auswahllisten füllen"
    ''' <summary>
    ''' Rebuilds the four LB6 list controls: LB6_0 and LB6_2 get the same 14 EN/DIN entries, and
    ''' LB6_1 and LB6_3 get the same 7 NPS entries. The code after "|" is not the list position: the
    ''' EN 12760 entries come first yet carry 0007 to 0013, while the DIN 3239/2 entries at
    ''' positions 7 to 13 carry 0000 to 0006.
    ''' </summary>
    Private Sub GruppenMuffen(ByVal woher As String)
        Dim i As Integer
        ' Dim feld(13) declares indexes 0 to 13, which is 14 slots, and UBound(feld) returns 13,
        ' so each loop visits every slot. Adding an entry means raising the bound here as well.
        Dim feld(13) As String
        Dim feld2(6) As String
        ' Each entry is a display text padded with spaces to 30 characters, followed by "|" and
        ' four digits, so the "|" always sits at character index 30. For example, "DN 10 S4-6 DIN
        ' 3239/2" is 21 characters plus 9 spaces.
        Utility.Utility_ErrPos = "01:GruppenMuffen"


        '''SchweißMuffen
        feld(0) = "(SW) EN 12760 DN 10           |0007"
        feld(1) = "(SW) EN 12760 DN 15           |0008"
        feld(2) = "(SW) EN 12760 DN 20           |0009"
        feld(3) = "(SW) EN 12760 DN 25           |0010"
        feld(4) = "(SW) EN 12760 DN 32           |0011"
        feld(5) = "(SW) EN 12760 DN 40           |0012"
        feld(6) = "(SW) EN 12760 DN 50           |0013"
        feld(7) = "DN 10 S4-6 DIN 3239/2         |0000"
        feld(8) = "DN 15 S4-6 DIN 3239/2         |0001"
        feld(9) = "DN 20 S4-6 DIN 3239/2         |0002"
        feld(10) = "DN 25 S4-6 DIN 3239/2         |0003"
        feld(11) = "DN 32 S4-6 DIN 3239/2         |0004"
        feld(12) = "DN 40 S4-6 DIN 3239/2         |0005"
        feld(13) = "DN 50 S4-6 DIN 3239/2         |0006"

        feld2(0) = "NPS3/8 ASME                   |0000"
        feld2(1) = "NPS1/2 ASME                   |0001"
        feld2(2) = "NPS3/4 ASME                   |0002"
        feld2(3) = "NPS 1  ASME                   |0003"
        feld2(4) = "NPS 1¼ ASME                   |0004"
        feld2(5) = "NPS 1½ ASME                   |0005"
        feld2(6) = "NPS 2  ASME                   |0006"


        ' The loops add entries in array order, so the item index equals the array index, not the
        ' code. For every entry in LB6_0 the two differ, for example item 0 carries code 0007.
        LB6_0.Items.Clear()
        For i = 0 To UBound(feld)
            LB6_0.Items.Add(feld(i))
        Next
        LB6_1.Items.Clear()
        For i = 0 To UBound(feld2)
            LB6_1.Items.Add(feld2(i))
        Next

        ' LB6_2 is filled from the same array as LB6_0, so both hold identical items at identical
        ' indexes; the same holds for LB6_3 and LB6_1.
        LB6_2.Items.Clear()
        For i = 0 To UBound(feld)
            LB6_2.Items.Add(feld(i))
        Next
        LB6_3.Items.Clear()
        For i = 0 To UBound(feld2)
            LB6_3.Items.Add(feld2(i))
        Next

        ' Erase releases only the local arrays. The list controls keep their items because Add has
        ' already stored each string.
        Erase feld
        Erase feld2

    End Sub

    ''' <summary>
    ''' Rebuilds the four LB4 list controls. LB4_0 and LB4_2 get 25 DIN 3239/2 entries (five sizes,
    ''' each with ratings R3 to R7), and LB4_1 and LB4_3 get 36 ASME entries. Here the code after
    ''' "|" equals the array position, for example SchweissWerte(17) carries 0017.
    ''' </summary>
    Private Sub GruppenSchweissendenNorm(ByVal woher As String)
        Dim i As Integer
        Dim SchweissWerte(24) As String
        Dim SchweissWerte2(35) As String
        Utility.Utility_ErrPos = "01:GruppenSchweisendenNorm"

        '''SchweißEnden
        SchweissWerte(0) = "DN 10 R3(PN100) DIN 3239/2    |0000"
        SchweissWerte(1) = "DN 10 R4(PN160) DIN 3239/2    |0001"
        SchweissWerte(2) = "DN 10 R5(PN250) DIN 3239/2    |0002"
        SchweissWerte(3) = "DN 10 R6(PN320) DIN 3239/2    |0003"
        SchweissWerte(4) = "DN 10 R7(PN400) DIN 3239/2    |0004"
        SchweissWerte(5) = "DN 15 R3(PN100) DIN 3239/2    |0005"
        SchweissWerte(6) = "DN 15 R4(PN160) DIN 3239/2    |0006"
        SchweissWerte(7) = "DN 15 R5(PN250) DIN 3239/2    |0007"
        SchweissWerte(8) = "DN 15 R6(PN320) DIN 3239/2    |0008"
        SchweissWerte(9) = "DN 15 R7(PN400) DIN 3239/2    |0009"
        SchweissWerte(10) = "DN 25 R3(PN100) DIN 3239/2    |0010"
        SchweissWerte(11) = "DN 25 R4(PN160) DIN 3239/2    |0011"
        SchweissWerte(12) = "DN 25 R5(PN250) DIN 3239/2    |0012"
        SchweissWerte(13) = "DN 25 R6(PN320) DIN 3239/2    |0013"
        SchweissWerte(14) = "DN 25 R7(PN400) DIN 3239/2    |0014"
        SchweissWerte(15) = "DN 40 R3(PN100) DIN 3239/2    |0015"
        SchweissWerte(16) = "DN 40 R4(PN160) DIN 3239/2    |0016"
        SchweissWerte(17) = "DN 40 R5(PN250) DIN 3239/2    |0017"
        SchweissWerte(18) = "DN 40 R6(PN320) DIN 3239/2    |0018"
        SchweissWerte(19) = "DN 40 R7(PN400) DIN 3239/2    |0019"
        SchweissWerte(20) = "DN 50 R3(PN100) DIN 3239/2    |0020"
        SchweissWerte(21) = "DN 50 R4(PN160) DIN 3239/2    |0021"
        SchweissWerte(22) = "DN 50 R5(PN250) DIN 3239/2    |0022"
        SchweissWerte(23) = "DN 50 R6(PN320) DIN 3239/2    |0023"
        SchweissWerte(24) = "DN 50 R7(PN400) DIN 3239/2    |0024"

        ' The NPS codes run on consecutively from 0000 to 0035, even where the norm text changes
        ' to B16.25 at index 33, so only the display text tells the two norms apart.
        SchweissWerte2(0) = "NPS3/8 S 30 ASME B36.10M      |0000"
        SchweissWerte2(1) = "NPS3/8 S 40 ASME B36.10M      |0001"
        SchweissWerte2(2) = "NPS3/8 S 80 ASME B36.10M      |0002"
        SchweissWerte2(3) = "NPS1/2 S 30 ASME B36.10M      |0003"
        SchweissWerte2(4) = "NPS1/2 S 40 ASME B36.10M      |0004"
        SchweissWerte2(5) = "NPS1/2 S 80 ASME B36.10M      |0005"
        SchweissWerte2(6) = "NPS1/2 S160 ASME B36.10M      |0006"
        SchweissWerte2(7) = "NPS1/2 SXXS ASME B36.10M      |0007"
        SchweissWerte2(8) = "NPS3/4 S 30 ASME B36.10M      |0008"
        SchweissWerte2(9) = "NPS3/4 S 40 ASME B36.10M      |0009"
        SchweissWerte2(10) = "NPS3/4 S 80 ASME B36.10M      |0010"
        SchweissWerte2(11) = "NPS3/4 S160 ASME B36.10M      |0011"
        SchweissWerte2(12) = "NPS3/4 SXXS ASME B36.10M      |0012"
        SchweissWerte2(13) = "NPS 1  S 30 ASME B36.10M      |0013"
        SchweissWerte2(14) = "NPS 1  S 40 ASME B36.10M      |0014"
        SchweissWerte2(15) = "NPS 1  S 80 ASME B36.10M      |0015"
        SchweissWerte2(16) = "NPS 1  S160 ASME B36.10M      |0016"
        SchweissWerte2(17) = "NPS 1  SXXS ASME B36.10M      |0017"
        SchweissWerte2(18) = "NPS 1¼ S 30 ASME B36.10M      |0018"
        SchweissWerte2(19) = "NPS 1¼ S 40 ASME B36.10M      |0019"
        SchweissWerte2(20) = "NPS 1¼ S 80 ASME B36.10M      |0020"
        SchweissWerte2(21) = "NPS 1¼ S160 ASME B36.10M      |0021"
        SchweissWerte2(22) = "NPS 1¼ SXXS ASME B36.10M      |0022"
        SchweissWerte2(23) = "NPS 1½ S 30 ASME B36.10M      |0023"
        SchweissWerte2(24) = "NPS 1½ S 40 ASME B36.10M      |0024"
        SchweissWerte2(25) = "NPS 1½ S 80 ASME B36.10M      |0025"
        SchweissWerte2(26) = "NPS 1½ S160 ASME B36.10M      |0026"
        SchweissWerte2(27) = "NPS 1½ SXXS ASME B36.10M      |0027"
        SchweissWerte2(28) = "NPS 2  S 30 ASME B36.10M      |0028"
        SchweissWerte2(29) = "NPS 2  S 40 ASME B36.10M      |0029"
        SchweissWerte2(30) = "NPS 2  S 80 ASME B36.10M      |0030"
        SchweissWerte2(31) = "NPS 2  S160 ASME B36.10M      |0031"
        SchweissWerte2(32) = "NPS 2  SXXS ASME B36.10M      |0032"
        SchweissWerte2(33) = "NPS 2½ S160 ASME B16.25       |0033"
        SchweissWerte2(34) = "NPS 2½ SXXS ASME B16.25       |0034"
        SchweissWerte2(35) = "NPS 3  SXXS ASME B16.25       |0035"

        ' Each loop runs to its own array's UBound, so LB4_0 ends with 25 items and LB4_1 with 36.
        LB4_0.Items.Clear()
        For i = 0 To UBound(SchweissWerte)
            LB4_0.Items.Add(SchweissWerte(i))
        Next
        LB4_1.Items.Clear()
        For i = 0 To UBound(SchweissWerte2)
            LB4_1.Items.Add(SchweissWerte2(i))
        Next

        LB4_2.Items.Clear()
        For i = 0 To UBound(SchweissWerte)
            LB4_2.Items.Add(SchweissWerte(i))
        Next
        LB4_3.Items.Clear()
        For i = 0 To UBound(SchweissWerte2)
            LB4_3.Items.Add(SchweissWerte2(i))
        Next

        Erase SchweissWerte
        Erase SchweissWerte2

    End Sub

    ''' <summary>
    ''' Rebuilds the LB5 list controls with sizes only: 5 DN sizes into LB5_0 and LB5_2, and 9 NPS
    ''' sizes into LB5_1 and LB5_3. The padding here is 10 characters, so "DN 10     |0000" has its
    ''' "|" at index 10 and the code in characters 11 to 14. Codes equal array positions.
    ''' </summary>
    Private Sub GruppenNennweiten(ByVal woher As String)
        Dim i As Integer
        Dim feld(4) As String
        Dim feld2(8) As String
        Utility.Utility_ErrPos = "01:GruppenNennweiten"

        '''Nennweiten
        feld(0) = "DN 10     |0000"
        feld(1) = "DN 15     |0001"
        feld(2) = "DN 25     |0002"
        feld(3) = "DN 40     |0003"
        feld(4) = "DN 50     |0004"

        feld2(0) = "NPS3/8    |0000"
        feld2(1) = "NPS1/2    |0001"
        feld2(2) = "NPS3/4    |0002"
        feld2(3) = "NPS 1     |0003"
        feld2(4) = "NPS 1¼    |0004"
        feld2(5) = "NPS 1½    |0005"
        feld2(6) = "NPS 2     |0006"
        feld2(7) = "NPS 2½    |0007"
        feld2(8) = "NPS 3     |0008"

        LB5_0.Items.Clear()
        For i = 0 To UBound(feld)
            LB5_0.Items.Add(feld(i))
        Next
        LB5_1.Items.Clear()
        For i = 0 To UBound(feld2)
            LB5_1.Items.Add(feld2(i))
        Next

        LB5_2.Items.Clear()
        For i = 0 To UBound(feld)
            LB5_2.Items.Add(feld(i))
        Next
        LB5_3.Items.Clear()
        For i = 0 To UBound(feld2)
            LB5_3.Items.Add(feld2(i))
        Next

        Erase feld
        Erase feld2

    End Sub

    ''' <summary>
    ''' Rebuilds the LB3 list controls: 50 metric flange entries go into LB3_0 and LB3_2, and 31
    ''' ASME B16.5 entries go into LB3_1 and LB3_3. In feld the EN 1092-1 entries come first but
    ''' carry codes 0025 to 0049, while the DIN entries at positions 25 to 49 carry 0000 to 0024.
    ''' </summary>
    Private Sub GruppenFlansche(ByVal woher As String)
        Dim i As Integer
        Dim feld(49) As String
        Dim feld2(30) As String
        Utility.Utility_ErrPos = "01:GruppenFlansche"

        '''Flansche
        feld(0) = "EN 1092-1/11/xx/DN 10/PN 100  |0025"
        ' Within the EN block the codes do not follow list order. The PN 100 entry of each size
        ' takes 0025 to 0029 (DN 10 gets 0025, DN 15 gets 0026), and the other four ratings take
        ' consecutive codes from 0030. So DN 10/PN 160 at position 1 carries 0030, and DN 15/PN
        ' 160 at position 6 carries 0034.
        feld(1) = "EN 1092-1/11/xx/DN 10/PN 160  |0030"
        feld(2) = "EN 1092-1/11/xx/DN 10/PN 250  |0031"
        feld(3) = "EN 1092-1/11/xx/DN 10/PN 320  |0032"
        feld(4) = "EN 1092-1/11/xx/DN 10/PN 400  |0033"
        feld(5) = "EN 1092-1/11/xx/DN 15/PN 100  |0026"
        feld(6) = "EN 1092-1/11/xx/DN 15/PN 160  |0034"
        feld(7) = "EN 1092-1/11/xx/DN 15/PN 250  |0035"
        feld(8) = "EN 1092-1/11/xx/DN 15/PN 320  |0036"
        feld(9) = "EN 1092-1/11/xx/DN 15/PN 400  |0037"
        feld(10) = "EN 1092-1/11/xx/DN 25/PN 100  |0027"
        feld(11) = "EN 1092-1/11/xx/DN 25/PN 160  |0038"
        feld(12) = "EN 1092-1/11/xx/DN 25/PN 250  |0039"
        feld(13) = "EN 1092-1/11/xx/DN 25/PN 320  |0040"
        feld(14) = "EN 1092-1/11/xx/DN 25/PN 400  |0041"
        feld(15) = "EN 1092-1/11/xx/DN 40/PN 100  |0028"
        feld(16) = "EN 1092-1/11/xx/DN 40/PN 160  |0042"
        feld(17) = "EN 1092-1/11/xx/DN 40/PN 250  |0043"
        feld(18) = "EN 1092-1/11/xx/DN 40/PN 320  |0044"
        feld(19) = "EN 1092-1/11/xx/DN 40/PN 400  |0045"
        feld(20) = "EN 1092-1/11/xx/DN 50/PN 100  |0029"
        feld(21) = "EN 1092-1/11/xx/DN 50/PN 160  |0046"
        feld(22) = "EN 1092-1/11/xx/DN 50/PN 250  |0047"
        feld(23) = "EN 1092-1/11/xx/DN 50/PN 320  |0048"
        feld(24) = "EN 1092-1/11/xx/DN 50/PN 400  |0049"


        ' In the DIN block each code is the position minus 25; for example feld(30), DN 15 PN100,
        ' carries 0005.
        feld(25) = "DN 10 PN100 DIN 2637          |0000"
        feld(26) = "DN 10 PN160 DIN 2638          |0001"
        feld(27) = "DN 10 PN250 DIN 2628          |0002"
        feld(28) = "DN 10 PN320 DIN 2629          |0003"
        feld(29) = "DN 10 PN400 DIN 2627          |0004"
        feld(30) = "DN 15 PN100 DIN 2637          |0005"
        feld(31) = "DN 15 PN160 DIN 2638          |0006"
        feld(32) = "DN 15 PN250 DIN 2628          |0007"
        feld(33) = "DN 15 PN320 DIN 2629          |0008"
        feld(34) = "DN 15 PN400 DIN 2627          |0009"
        feld(35) = "DN 25 PN100 DIN 2637          |0010"
        feld(36) = "DN 25 PN160 DIN 2638          |0011"
        feld(37) = "DN 25 PN250 DIN 2628          |0012"
        feld(38) = "DN 25 PN320 DIN 2629          |0013"
        feld(39) = "DN 25 PN400 DIN 2627          |0014"
        feld(40) = "DN 40 PN100 DIN 2637          |0015"
        feld(41) = "DN 40 PN160 DIN 2638          |0016"
        feld(42) = "DN 40 PN250 DIN 2628          |0017"
        feld(43) = "DN 40 PN320 DIN 2629          |0018"
        feld(44) = "DN 40 PN400 DIN 2627          |0019"
        feld(45) = "DN 50 PN100 DIN 2637          |0020"
        feld(46) = "DN 50 PN160 DIN 2638          |0021"
        feld(47) = "DN 50 PN250 DIN 2628          |0022"
        feld(48) = "DN 50 PN320 DIN 2629          |0023"
        feld(49) = "DN 50 PN400 DIN 2627          |0024"

        ' The feld2 codes equal the array positions 0000 to 0030, and its 31 entries fill exactly
        ' the bound feld2(30) declared above.
        feld2(0) = "NPS1/2 CL 600 ASME B16.5      |0000"
        feld2(1) = "NPS1/2 CL 900 ASME B16.5      |0001"
        feld2(2) = "NPS1/2 CL1500 ASME B16.5      |0002"
        feld2(3) = "NPS1/2 CL2500 ASME B16.5      |0003"
        feld2(4) = "NPS3/4 CL 600 ASME B16.5      |0004"
        feld2(5) = "NPS3/4 CL 900 ASME B16.5      |0005"
        feld2(6) = "NPS3/4 CL1500 ASME B16.5      |0006"
        feld2(7) = "NPS3/4 CL2500 ASME B16.5      |0007"
        feld2(8) = "NPS 1  CL 600 ASME B16.5      |0008"
        feld2(9) = "NPS 1  CL 900 ASME B16.5      |0009"
        feld2(10) = "NPS 1  CL1500 ASME B16.5      |0010"
        feld2(11) = "NPS 1  CL2500 ASME B16.5      |0011"
        feld2(12) = "NPS 1¼ CL 600 ASME B16.5      |0012"
        feld2(13) = "NPS 1¼ CL 900 ASME B16.5      |0013"
        feld2(14) = "NPS 1¼ CL1500 ASME B16.5      |0014"
        feld2(15) = "NPS 1¼ CL2500 ASME B16.5      |0015"
        feld2(16) = "NPS 1½ CL 600 ASME B16.5      |0016"
        feld2(17) = "NPS 1½ CL 900 ASME B16.5      |0017"
        feld2(18) = "NPS 1½ CL1500 ASME B16.5      |0018"
        feld2(19) = "NPS 1½ CL2500 ASME B16.5      |0019"
        feld2(20) = "NPS 2  CL 900 ASME B16.5      |0020"
        feld2(21) = "NPS 2  CL1500 ASME B16.5      |0021"
        feld2(22) = "NPS 2  CL2500 ASME B16.5      |0022"
        feld2(23) = "NPS 2½ CL 600 ASME B16.5      |0023"
        feld2(24) = "NPS 2½ CL 900 ASME B16.5      |0024"
        feld2(25) = "NPS 2½ CL1500 ASME B16.5      |0025"
        feld2(26) = "NPS 2½ CL2500 ASME B16.5      |0026"
        feld2(27) = "NPS 3  CL 600 ASME B16.5      |0027"
        feld2(28) = "NPS 3  CL 900 ASME B16.5      |0028"
        feld2(29) = "NPS 3  CL1500 ASME B16.5      |0029"
        feld2(30) = "NPS 3  CL2500 ASME B16.5      |0030"


        ' Since the EN codes occupy 25 to 49 at positions 0 to 24 and the DIN codes occupy 0 to 24
        ' at positions 25 to 49, the selected index in LB3_0 or LB3_2 never equals the code after
        ' "|". A lookup has to read the code from the item text.
        LB3_0.Items.Clear()
        For i = 0 To UBound(feld)
            LB3_0.Items.Add(feld(i))
        Next
        LB3_1.Items.Clear()
        For i = 0 To UBound(feld2)
            LB3_1.Items.Add(feld2(i))
        Next

        LB3_2.Items.Clear()
        For i = 0 To UBound(feld)
            LB3_2.Items.Add(feld(i))
        Next
        LB3_3.Items.Clear()
        For i = 0 To UBound(feld2)
            LB3_3.Items.Add(feld2(i))
        Next
        Erase feld
        Erase feld2

    End Sub

    ''' <summary>
    ''' Fills only LB2_0 and LB2_1, with plain numbers: nine values from 16 to 400 and eight from
    ''' 150 to 4500. Each is padded to 10 characters before "|", followed by a code equal to its
    ''' array position. There are no _2 or _3 controls in this group.
    ''' </summary>
    Private Sub Gruppen_DS_Class(ByVal woher As String)
        Dim i As Integer
        Dim feld(8) As String
        Dim feld2(7) As String
        Utility.Utility_ErrPos = "01:Gruppen_DS_Class"

        feld(0) = "16        |0000"
        feld(1) = "25        |0001"
        feld(2) = "40        |0002"
        feld(3) = "63        |0003"
        feld(4) = "100       |0004"
        feld(5) = "160       |0005"
        feld(6) = "250       |0006"
        feld(7) = "320       |0007"
        feld(8) = "400       |0008"

        feld2(0) = "150       |0000"
        feld2(1) = "300       |0001"
        feld2(2) = "400       |0002"
        feld2(3) = "600       |0003"
        feld2(4) = "900       |0004"
        feld2(5) = "1500      |0005"
        feld2(6) = "2500      |0006"
        feld2(7) = "4500      |0007"

        ' Because each control is cleared first, a second call still leaves 9 and 8 items rather
        ' than 18 and 16.
        LB2_0.Items.Clear()
        For i = 0 To UBound(feld)
            LB2_0.Items.Add(feld(i))
        Next
        LB2_1.Items.Clear()
        For i = 0 To UBound(feld2)
            LB2_1.Items.Add(feld2(i))
        Next
        Erase feld
        Erase feld2

    End Sub
#End Region

End Class
