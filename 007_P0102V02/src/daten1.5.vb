' Handles data entry for the twelve Text1 input boxes of the daten1 form and formats values with
' units for display, treating 3.0E+33 as the marker for "no value". Key handlers filter and
' normalise characters, and the validation handlers check and reformat entries through
' EingabeKontrolle. Any keystroke that changes an input calls ErgebnisClear, which resets every
' computed armature value, result label and list so stale results never stay beside changed input.
' DefaultVmax and the BERECHNEN button both read data through Auslesen before computing.
Option Strict Off
Option Explicit On

Imports System.Math
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Formats a value into a control's text using the unit group from characters 25-26 of Efeld
    ''' and the target unit from characters 28-29. The sentinel 3.0E+33 leaves the control empty.
    ''' Results pass through the shared UNIT globals, so any other code reading UNITra sees the last
    ''' formatted value.
    ''' </summary>
    Private Sub WertAufbereiten1(wert As Single, Efeld As String, C As Control, Optional ByVal zusatznachkommastelle As Int32 = 0)
        Dim ausgabedummy As String = ""
        If wert <> 3.0E+33F Then
            UNITGruppe = Val(Mid(Efeld, 25, 2))
            UNITEinheitNeu = Val(Mid(Efeld, 28, 2))
            UNITErgebnis = wert
            UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, zusatznachkommastelle)
            ausgabedummy = RTrim(UNITra)
        End If
        C.Text = ausgabedummy
    End Sub
    Private Sub WertAuslesen(C As Control, ByRef wert As Single)
        ' Blank text, including an empty string because Space(0) equals "", yields the sentinel;
        ' for example "   " has Len 3 and equals Space(3). Any other text is converted implicitly,
        ' which Option Strict Off allows.
        If C.Text = Space(Len(C.Text)) Then wert = 3.0E+33F Else wert = C.Text
    End Sub
    ''' <summary>
    ''' Shows a default maximum speed in LabelGeschwindigkeit, converted from unit 1 of group 9 into
    ''' the output unit chosen for group 9.
    ''' </summary>
    Private Sub DefaultVmax()
        Utility_ErrPos = "01:DefaultVmax"
        Dim faktor As Single
        Auslesen("DefaultVmax")
        Dim ausgabeunit, medname As String
        ' The factor is taken from one of two bau constants depending on the medium flag; for any
        ' value other than 0 or 1 it stays 0.
        If bau.form2_imedium = 0 Then
            faktor = bau.form23_konmaxVG
        ElseIf bau.form2_imedium = 1 Then
            faktor = bau.form23_konmaxVF
        End If
        Dim ug As Int32, ugv As Int32, eh As Int32
        Dim aus As Single
        Dim ra, ausgabetext As String
        Dim rc As Int32
        ug = 9
        ugv = 1 'geschwindigkeit
        eh = bau.AusgabeUnit(9)
        ausgabeunit = ""
        ' Fills medname with the unit name for unit eh in the current language; this name is
        ' appended after the value.
        UnitBestimmenText(Utility_Sprache, ug, eh, medname, ausgabeunit)
        ' Converts faktor from unit ugv into unit eh; the converted value comes back in aus before
        ' it is formatted.
        rc = UnitUmrechnen(faktor, eh, ug, ugv, aus)
        rc = UnitAufbereiten(ug, eh, aus, Utility_sdecimal, ra)
        ausgabetext = MDIALOG(2, 60) & bau.form2_mediumtext & " = " & RTrim(ra) & " " & RTrim(medname)
        LabelGeschwindigkeit.Text = ausgabetext
    End Sub

    Private Sub Text1_0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1_3.Enter, Text1_2.Enter, Text1_5.Enter, Text1_6.Enter, Text1_11.Enter, Text1_10.Enter, Text1_9.Enter, Text1_8.Enter, Text1_7.Enter, Text1_4.Enter, Text1_1.Enter, Text1_0.Enter
        ' Selects the whole content on entry so typing replaces the old value; sender is
        ' late-bound.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub Text1_0_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1_3.KeyDown, Text1_2.KeyDown, Text1_5.KeyDown, Text1_6.KeyDown, Text1_11.KeyDown, Text1_10.KeyDown, Text1_9.KeyDown, Text1_8.KeyDown, Text1_7.KeyDown, Text1_4.KeyDown, Text1_1.KeyDown, Text1_0.KeyDown
        Dim es As String
        ' Delete produces no KeyPress event, so the results must be cleared here to stay in step
        ' with edits.
        If e.KeyCode = Keys.Delete Then
            es = sender.name
            es = es.ToUpper
            ErgebnisClear(es)
        End If
    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_3.KeyPress, Text1_2.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_11.KeyPress, Text1_10.KeyPress, Text1_9.KeyPress, Text1_8.KeyPress, Text1_7.KeyPress, Text1_4.KeyPress, Text1_1.KeyPress, Text1_0.KeyPress
        Dim es, erlaubt, z As String
        Dim L, p As Int32
        Utility_ErrPos = "01:Text1_0_Keypress"
        ' NichtAusfuehren suppresses all filtering while it is True.
        If NichtAusfuehren = True Then Exit Sub
        ' Enter is swallowed and turned into a Tab so focus moves to the next field.
        If e.KeyChar = vbCr Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If
        DatenZurTextboxErmitteln("EFELDER", sender.name, erlaubt, L)
        z = Mid(erlaubt, 1, 1)
        ' A field definition starting with "N" marks a numeric field: either typed separator is
        ' replaced by the local decimal separator. With "," as the separator, "." becomes ",".
        ' This runs before the allowed-character check, so only the replaced character is checked.
        If (z = "N") Then
            z = e.KeyChar
            If (z = "." And Utility_sdecimal = ",") Then
                e.KeyChar = Utility_sdecimal
            ElseIf (z = "," And Utility_sdecimal = ".") Then
                e.KeyChar = Utility_sdecimal
            End If
        End If
        es = sender.name
        es = es.ToUpper
        DatenZurTextboxErmitteln("ERLAUBT", es, erlaubt, L)
        ' An empty allowed list accepts every character; otherwise a character missing from the
        ' list beeps and is discarded without clearing the results.
        If erlaubt <> "" Then
            z = e.KeyChar
            p = erlaubt.IndexOf(z)
            If p = -1 Then
                Beep()
                e.Handled = True
                Utility_ErrPos = "99:Text1_0_Keypress"
                Exit Sub
            End If
        End If
        ' Any accepted keystroke changes the input, so earlier results are cleared.
        ErgebnisClear(es)
        Utility_ErrPos = "99:Text1_0_Keypress"
    End Sub

    Private Sub Text1_0_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_3.Validating, Text1_2.Validating, Text1_5.Validating, Text1_6.Validating, Text1_11.Validating, Text1_10.Validating, Text1_9.Validating, Text1_8.Validating, Text1_7.Validating, Text1_4.Validating, Text1_1.Validating, Text1_0.Validating
        Dim ausgabefeld As String
        Dim w As String = sender.name
        w = w.ToUpper()
        Dim efeld As String
        Dim rc As Int32
        Dim s1, s2 As String
        Dim L As Int32
        DatenZurTextboxErmitteln("EFELDER", w, efeld, L)
        s1 = sender.Text
        ' EingabeKontrolle checks s1 against the field definition and returns a code, a message in
        ' ausgabefeld and the reformatted text in s2.
        EingabeKontrolle(rc, ausgabefeld, efeld, s1, s2, L)
        ' Code 1 blanks the field and keeps focus there; code 2 keeps focus but leaves the entry
        ' for correcting. Any other code accepts the input and replaces it with the reformatted
        ' text.
        If rc = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = ausgabefeld
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            If (rc = 2) Then
                e.Cancel = True
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = ausgabefeld
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Else
                sender.Text = (RTrim(s2))
            End If
        End If
    End Sub
    Private Sub Schaltknoepfe(welcher As String)
        ' Only "BERECHNEN" is handled; any other value has no effect. Input is read before
        ' Berechnen runs.
        If welcher = "BERECHNEN" Then
            Auslesen("")
            Berechnen()
        End If
    End Sub
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        '@ MOEGLICHE AKTION:  RTB1.NOCLEAR
        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()
        Utility_ErrPos = "02:ErgebnisClear"
        ' Marks the form as modified and flags parts 0, 1, 3 and 4 for recalculation; part 2 is
        ' left unchanged.
        Global_FormModify = True
        bau.TeilBerechnet_0 = 1
        bau.TeilBerechnet_1 = 1
        bau.TeilBerechnet_3 = 1
        bau.TeilBerechnet_4 = 1
        bau.form6_zubehoer = ""
        Utility_ErrPos = "03:ErgebnisClear"
        ' The uppercasing above makes the RTB1.NOCLEAR check case-insensitive; the text box is
        ' kept only when that flag is present.
        If InStr(aktion, "RTB1.NOCLEAR") > 0 Then
        Else
            RTB1.Clear()
        End If
        Utility_ErrPos = "04:ErgebnisClear"
        bau.form2_armaturgewaehlt = ""
        bau.form2_armaturintern = ""
        bau.form2_armaturanschluss = ""
        bau.form2_armaturdn = ""
        bau.form2_armaturds = ""
        bau.form2_armatursempellds = ""
        ' Numeric results are reset to the "no value" sentinel and text results to blanks, in some
        ' cases of fixed width (12 and 4 spaces).
        bau.form2_armatursitz = 3.0E+33F
        bau.form2_armaturpaprozent = 3.0E+33F
        bau.form2_armaturpa = 3.0E+33F
        bau.form2_armaturvmaxprozent = 3.0E+33F
        bau.form2_armaturvmax = 3.0E+33F
        bau.form2_armaturvsprozent = 3.0E+33F
        bau.form2_armaturvs = 3.0E+33F
        bau.form2_armaturpvs = 3.0E+33F
        bau.form2_armaturzetaA = 3.0E+33F
        bau.form2_armaturCV = 3.0E+33F
        bau.form2_armaturvaL = 3.0E+33F
        bau.form2_armaturvaR = 3.0E+33F
        bau.form2_armaturvaLprozent = 3.0E+33F
        bau.form2_armaturvaRprozent = 3.0E+33F
        bau.form2_ergzylseL = 3.0E+33F
        bau.form2_ergzylseR = 3.0E+33F
        bau.form2_erganschlusskon = Space(12)
        bau.form2_vmax = 3.0E+33F
        bau.form2_zetasitz = 3.0E+33F
        bau.form2_druckstufe_ber = Space(4)
        bau.form2_kanal = 3.0E+33F
        bau.form2_kanalL = 3.0E+33F
        bau.form2_kanalR = 3.0E+33F
        bau.form2_daMML = 3.0E+33F
        bau.form2_diMML = 3.0E+33F
        bau.form2_daINL = 3.0E+33F
        bau.form2_diINL = 3.0E+33F
        bau.form2_daMMR = 3.0E+33F
        bau.form2_diMMR = 3.0E+33F
        bau.form2_daINR = 3.0E+33F
        bau.form2_diINr = 3.0E+33F
        bau.form2_vdatenpos = 0
        bau.form2_dhandrad = 3.0E+33F
        Utility_ErrPos = "05:ErgebnisClear"
        LV1.Items.Clear()
        TempEintritt.Items.Clear()
        TempAustritt.Items.Clear()
        Temperg_0.Items.Clear()
        Temperg_1.Items.Clear()
        Temperg_2.Items.Clear()
        Temperg_3.Items.Clear()
        Temperg_4.Items.Clear()
        Temperg_5.Items.Clear()
        Temperg_6.Items.Clear()
        Temperg_7.Items.Clear()
        Temperg_8.Items.Clear()
        Temperg_9.Items.Clear()
        Temperg_10.Items.Clear()
        Temperg_11.Items.Clear()
        Temperg_12.Items.Clear()
        Temperg_13.Items.Clear()
        Temperg_14.Items.Clear()
        Temperg_15.Items.Clear()
        Temperg_16.Items.Clear()
        Temperg_17.Items.Clear()
        Temperg_18.Items.Clear()
        Temperg_19.Items.Clear()
        Temperg_20.Items.Clear()
        Temperg_21.Items.Clear()
        Temperg_22.Items.Clear()
        Temperg_23.Items.Clear()
        Temperg_24.Items.Clear()
        Temperg_25.Items.Clear()
        Temperg_26.Items.Clear()
        Temperg_27.Items.Clear()
        TempergLabel_0.Text = ""
        TempergLabel_1.Text = ""
        TempergLabel_2.Text = ""
        TempergLabel_3.Text = ""
        LabelLegende4_0.Flash = False
        LabelAchtung.Visible = False
        ErgLabel_0.Text = ""
        ErgLabel_1.Text = ""
        ErgLabel_2.Text = ""
        ErgLabel_3.Text = ""
        ErgLabel_4.Text = ""
        ErgLabel_5.Text = ""
        ErgLabel_6.Text = ""
        ErgLabel_7.Text = ""
        ErgLabel_8.Text = ""
        ErgLabel_9.Text = ""
        ErgLabel_10.Text = ""
        ErgLabel_11.Text = ""
        ErgLabel_12.Text = ""
        ErgLabel_13.Text = ""
        ErgLabel_14.Text = ""
        ErgLabel_15.Text = ""
        ErgLabel_16.Text = ""
        ErgLabel_17.Text = ""
        ErgLabel_18.Text = ""
        ErgLabel_19.Text = ""
        ErgLabel_20.Text = ""
        ErgLabel_21.Text = ""
        ErgLabel_22.Text = ""
        ErgLabel_23.Text = ""
        ErgLabel_24.Text = ""
        ErgLabel_25.Text = ""
        ErgLabel_26.Text = ""
        ErgLabel_27.Text = ""
        ErgLabel_28.Text = ""
        ErgLabel_29.Text = ""
        ErgLabel_30.Text = ""
        ErgLabel_31.Text = ""
        ErgLabel_32.Text = ""
        ErgLabel_33.Text = ""
        ErgLabel_34.Text = ""
        ErgLabel_35.Text = ""
        ErgLabel_36.Text = ""
        ErgLabel_37.Text = ""
        Utility_ErrPos = "99:ErgebnisClear"
        ' After the visible results are cleared, the stored computed values in bau are blanked as
        ' well.
        BauBlank("NURBERECHNETEWERTE")
        BauBlank_Wstnr_Spezbz_Dicbez_Gewdat_Dummy("ERGEBNISCLEAR")
    End Sub
    ''' <summary>
    ''' Re-checks a field's current text the same way as the Validating handler but never changes
    ''' the text; it returns False and shows the message on code 1 or 2.
    ''' </summary>
    Private Function NochmalRangeKontrolle(sender As Object) As Boolean
        ' Runtime errors are skipped, so if the check never sets rc, it stays 0 and the function
        ' returns True.
        On Error Resume Next
        Dim bo As Boolean = True
        Dim rc As Int32
        Dim ausgabefeld, es, s As String
        Dim w As String = sender.name
        Dim ss As String = sender.text
        Dim efeld As String
        Dim L As Int32
        DatenZurTextboxErmitteln("EFELDER", w, efeld, L)
        EingabeKontrolle(rc, ausgabefeld, efeld, ss, s, L)
        If rc = 1 Then
            bo = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = ausgabefeld
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
        If rc = 2 Then
            bo = False
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = ausgabefeld
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End If
        NochmalRangeKontrolle = bo
    End Function
End Class
