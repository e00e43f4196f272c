' Fills the ten placeholders #azube0# to #azube9# of a Word document with text lines for the drive
' special codes entered in bau.form7_antriebsonderheit. The gearbox maker from
' ArmaturAntriebGetriebe picks the data directory. Three AusDatenpool calls then each reload LB,
' and every line whose leading code appears in the field goes to the next free placeholder. One
' counter runs through all three passes, so matches fill the slots in list order. Placeholders
' left over, or all ten when the field is blank, are replaced with "~".
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Module Module1
    ''' <summary>
    ''' DOCVentil is the Word document that WORDErsetzen edits, C is the ListView passed to the data
    ''' pool routines, and LB is the ListBox those routines fill and this method reads line by line
    ''' after each call.
    ''' </summary>
    Public Sub Ausgabe_sonderheitantrieb(ByVal DOCVentil As Object, ByVal C As System.Windows.Forms.ListView, ByVal LB As System.Windows.Forms.ListBox)
        'IN LB wird die Vorauswahl übergeben
        Utility_ErrPos = "01:Ausgabe_sonderheitantrieb"
        Dim ANTRIEB_PFAD As Object
        Dim Sprache, ANSWERTFELD As String : Dim ii As Integer, Ind As Integer, i As Integer
        ii = 1 'aktuellen Datensat in Combobox listen o.k. 080600
        Dim ANTRIEB As String, FLANSCHGETRIEBE As String, Getriebehersteller As String
        ' German is the default, so any print language other than 2 yields "D".
        Sprache = "D"
        If Utility_DruckSprache = 1 Then Sprache = "D"
        If Utility_DruckSprache = 2 Then Sprache = "E"
        ' The three strings are passed ByRef; only Getriebehersteller is used afterwards, to
        ' choose the path and the data lists.
        Call ArmaturAntriebGetriebe(ANTRIEB, FLANSCHGETRIEBE, Getriebehersteller)

        ' For a maker other than "AUMA" or "EMG", ANTRIEB_PFAD keeps its default of Nothing and is
        ' passed on unchanged.
        Select Case Getriebehersteller 'AUMA /EMG
            Case "AUMA"
                ANTRIEB_PFAD = Utility_Lokal_Babsy32TempDir & ANTRIEB_AUMA 'aus VENDAT-MODUL
            Case "EMG"
                ANTRIEB_PFAD = Utility_Lokal_Babsy32TempDir & ANTRIEB_EMG
        End Select

        Utility_ErrPos = "02:Ausgabe_sonderheitantrieb"
        ' With a blank field nothing can match, so every slot is cleared at once and no data pool
        ' is loaded.
        If Trim(bau.form7_antriebsonderheit) = "" Then
            'Alle Zeilen löschen
            Call WORDErsetzen(DOCVentil, "~", "#azube0#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube1#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube2#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube3#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube4#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube5#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube6#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube7#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube8#", 0, 8, 0, 0, 0)
            Call WORDErsetzen(DOCVentil, "~", "#azube9#", 0, 8, 0, 0, 0)
            Exit Sub
        End If
        Utility_ErrPos = "03:Ausgabe_sonderheitantrieb"
        ' The added spaces let the first and last code in the field match too, since each key is
        ' compared with a space on each side.
        ANSWERTFELD = " " & RTrim(bau.form7_antriebsonderheit) & " " 'Hole Feld Sonderheit
        C.Items.Clear() 'Combo löschen
        Utility_ErrPos = "04:Ausgabe_sonderheitantrieb"
        ' ii is 1 when this call is made, and Ind receives a value from it, but this method does
        ' not use Ind afterwards.
        Call DatenpoolArmaturAntriebGetriebeDATEN(ii, Ind, ANTRIEB_PFAD, C)
        If Ind <> 0 Then
        End If
        Utility_ErrPos = "05:Ausgabe_sonderheitantrieb"
        ' This call loads the connection lines into LB, and the loop below reads LB as it stands
        ' after the call.
        Call AusDatenpoolAntriebAnschluss(Getriebehersteller, Sprache, LB, C) 'keine flTEXTe
        Dim Zeile As String, zeile4 As String, j As Integer
        ' j is the index of the next free placeholder and is not reset between the three lists.
        j = 0
        For i = 0 To LB.Items.Count - 1
            Zeile = LB.Items(i).ToString
            ' The code is taken from the first ten characters of each line. A line starting "B3"
            ' followed by spaces gives the key "B3", and a longer code is cut to ten characters.
            zeile4 = Trim(Mid(Zeile, 1, 10))
            ' The surrounding spaces keep a short code from matching inside a longer one: with the
            ' field " A12 B3 ", the key " A1 " is not found but " A12 " is.
            zeile4 = " " + zeile4 + " "
            ' Match number j goes to placeholder #azube<j>#. After ten matches (j = 10), no branch
            ' fires, so further matches are counted but not written.
            If InStr(ANSWERTFELD, zeile4) > 0 Then
                If j = 0 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube0#", 0, 8, 0, 0, 0)
                If j = 1 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube1#", 0, 8, 0, 0, 0)
                If j = 2 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube2#", 0, 8, 0, 0, 0)
                If j = 3 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube3#", 0, 8, 0, 0, 0)
                If j = 4 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube4#", 0, 8, 0, 0, 0)
                If j = 5 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube5#", 0, 8, 0, 0, 0)
                If j = 6 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube6#", 0, 8, 0, 0, 0)
                If j = 7 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube7#", 0, 8, 0, 0, 0)
                If j = 8 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube8#", 0, 8, 0, 0, 0)
                If j = 9 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube9#", 0, 8, 0, 0, 0)
                j = j + 1
            End If
        Next i
        Utility_ErrPos = "06:Ausgabe_sonderheitantrieb"
        ' The SF lines continue the numbering. If the connection pass found two matches, the first
        ' SF match fills #azube2#.
        Call AusDatenpoolAntriebSF(Getriebehersteller, Sprache, LB, C) ' keine flTEXTe
        For i = 0 To LB.Items.Count - 1
            Zeile = LB.Items(i).ToString
            zeile4 = Trim(Mid(Zeile, 1, 10))
            zeile4 = " " + zeile4 + " "
            If InStr(ANSWERTFELD, zeile4) > 0 Then
                If j = 0 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube0#", 0, 8, 0, 0, 0)
                If j = 1 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube1#", 0, 8, 0, 0, 0)
                If j = 2 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube2#", 0, 8, 0, 0, 0)
                If j = 3 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube3#", 0, 8, 0, 0, 0)
                If j = 4 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube4#", 0, 8, 0, 0, 0)
                If j = 5 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube5#", 0, 8, 0, 0, 0)
                If j = 6 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube6#", 0, 8, 0, 0, 0)
                If j = 7 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube7#", 0, 8, 0, 0, 0)
                If j = 8 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube8#", 0, 8, 0, 0, 0)
                If j = 9 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube9#", 0, 8, 0, 0, 0)
                j = j + 1
            End If
        Next i
        Utility_ErrPos = "07:Ausgabe_sonderheitantrieb"
        ' The SN lines are the last source, taking whatever slots the first two passes left free.
        Call AusDatenpoolAntriebGetriebeSN(Getriebehersteller, Sprache, LB, C) ' keine flTEXTe
        For i = 0 To LB.Items.Count - 1
            Zeile = LB.Items(i).ToString
            zeile4 = Trim(Mid(Zeile, 1, 10))
            zeile4 = " " + zeile4 + " "
            If InStr(ANSWERTFELD, zeile4) > 0 Then
                If j = 0 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube0#", 0, 8, 0, 0, 0)
                If j = 1 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube1#", 0, 8, 0, 0, 0)
                If j = 2 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube2#", 0, 8, 0, 0, 0)
                If j = 3 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube3#", 0, 8, 0, 0, 0)
                If j = 4 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube4#", 0, 8, 0, 0, 0)
                If j = 5 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube5#", 0, 8, 0, 0, 0)
                If j = 6 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube6#", 0, 8, 0, 0, 0)
                If j = 7 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube7#", 0, 8, 0, 0, 0)
                If j = 8 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube8#", 0, 8, 0, 0, 0)
                If j = 9 Then Call WORDErsetzen(DOCVentil, Zeile, "#azube9#", 0, 8, 0, 0, 0)
                j = j + 1
            End If
        Next i
        Utility_ErrPos = "08:Ausgabe_sonderheitantrieb"
        'Jetzt noch alle unbenutzen Zeilen löschen
        Call WORDErsetzen(DOCVentil, "~", "#azube0#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube1#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube2#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube3#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube4#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube5#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube6#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube7#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube8#", 0, 8, 0, 0, 0)
        Call WORDErsetzen(DOCVentil, "~", "#azube9#", 0, 8, 0, 0, 0)
    End Sub

End Module
