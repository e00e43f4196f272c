' Shows calculated results on the form, each as text converted into the user's output units. When
' a row of LV1 is selected, ErgBelegen fills the bau fields, and ZylSe and ZylDaDi turn the left
' or right values into label text with UnitUmrechnen and then UnitAufbereiten.
' ASME_NormSchweissende and DIN_NormSchweissende look up two diameters in a fixed-width table
' file, matching the size and length cut from the connection text. ButtonDampftafel_Click computes
' a density from the entered temperature and pressure. Throughout, 3.0E+33 marks a value that is
' not set, and Utility_ErrPos records the step reached so error dialogs can report it.
Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns through ra the left ("L") or right ("R") value as trimmed text in the output unit of
    ''' group 3. Any other was leaves dSE at 0, which is then formatted like a real value.
    ''' </summary>
    Private Sub ZylSe(ByRef ra As String, was As String)
        Dim UNEH As Integer
        Dim WERT As Single
        Dim UNGR As Integer
        Dim ERG As Single

        Dim dSE As Single

        If UCase(was) = "L" Then dSE = bau.form2_ergzylseL
        If UCase(was) = "R" Then dSE = bau.form2_ergzylseR

        ' ra is cleared before the sentinel check, so an unset value gives the caller an empty
        ' string rather than its old text.
        ra = ""
        If dSE = 3.0E+33F Then Exit Sub

        UNEH = bau.AusgabeUnit(3)
        WERT = dSE
        ' Converts the value into bau.AusgabeUnit(3) of group 3 before formatting. The return
        ' codes kept in UNGR are overwritten and never checked.
        UNGR = UnitUmrechnen(WERT, UNEH, 3, 3, ERG)
        UNGR = UnitAufbereiten(3, UNEH, ERG, Utility_sdecimal, ra, 0)

        ra = Trim(ra)

    End Sub

    ''' <summary>
    ''' Builds two lines of text, the da value and then the di value for side "L" or "R", each
    ''' followed by the unit name of group 3. Unlike ZylSe, a missing value shows as "?.??" rather
    ''' than as an empty string.
    ''' </summary>
    Private Sub ZylDaDi(ByRef ratext As String, was As String)
        Dim UNEH As Integer
        Dim WERT As Single
        Dim UNGR As Integer
        Dim ERG As Single

        Dim dDaMM As Single
        Dim dDiMM As Single
        Dim stxtDaMM As String
        Dim stxtDiMM As String

        If UCase(was) = "L" Then
            dDaMM = bau.form2_daMML
            dDiMM = bau.form2_diMML
        ElseIf UCase(was) = "R" Then
            dDaMM = bau.form2_daMMR
            dDiMM = bau.form2_diMMR
        End If

        stxtDaMM = "?.??"
        If dDaMM <> 3.0E+33F Then
            UNEH = bau.AusgabeUnit(3)
            WERT = dDaMM
            UNGR = UnitUmrechnen(WERT, UNEH, 3, 3, ERG)
            UNGR = UnitAufbereiten(3, UNEH, ERG, Utility_sdecimal, stxtDaMM, 0)
            stxtDaMM = Trim(stxtDaMM)
            ' Right-aligns the number in a field six characters wide, so "12.5" gets two leading
            ' spaces and the two lines line up. This assumes the formatted text is at most six
            ' characters long, because Space does not accept a negative count.
            stxtDaMM = Space(6 - Len(stxtDaMM)) & stxtDaMM
        End If
        stxtDiMM = "?.??"
        If dDiMM <> 3.0E+33F Then
            UNEH = bau.AusgabeUnit(3)
            WERT = dDiMM
            UNGR = UnitUmrechnen(WERT, UNEH, 3, 3, ERG)
            UNGR = UnitAufbereiten(3, UNEH, ERG, Utility_sdecimal, stxtDiMM, 0)
            stxtDiMM = Trim(stxtDiMM)
            stxtDiMM = Space(6 - Len(stxtDiMM)) & stxtDiMM
        End If

        ' Puts the name of the current output unit into the shared UNITText, which both lines
        ' below then use.
        UnitBestimmenText(Utility_Sprache, 3, bau.AusgabeUnit(3), UNITText, "")

        ratext = ""
        ratext = MDIALOG(2, 89) & stxtDaMM & " " & UNITText
        ratext = ratext & Utility_NL
        ratext = ratext & MDIALOG(2, 90) & stxtDiMM & " " & UNITText

    End Sub

    ''' <summary>
    ''' The Datenpool tab page is added only if the P0102 rights check passes. The Static counter
    ''' then stays at -1, so later clicks on this form do not add the page a second time.
    ''' </summary>
    Private Sub GroupBoxErgebnis_Click(sender As Object, e As EventArgs) Handles GroupBoxErgebnis.Click
        Static i As Integer = 0
        If UTILITYErlaubteFunktionen("P0102", "DATENPOOL") = False Then Exit Sub

        If i = 0 Then
            i = -1
            TabControl1.TabPages.Add(TabPageDatenpool)
        End If

    End Sub

    Private Sub LV1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LV1.SelectedIndexChanged
        Dim i As Integer
        Dim iSelected As Integer
        Dim iFocused As Integer
        Dim sSE1 As String
        Dim stxtDaMM As String
        Dim stxtDiMM As String


        Utility_ErrPos = "01:LV1_SelectedIndexChanged"
        iSelected = -1
        iFocused = -1
        ' Notes the focused item while scanning, and stops at the first selected item. When
        ' several items are selected, only the lowest index is used.
        For i = 0 To LV1.Items.Count - 1
            If LV1.Items(i).Focused = True Then iFocused = i
            If LV1.Items(i).Selected = True Then
                iSelected = i
                Exit For
            End If
        Next i
        Utility_ErrPos = "02:LV1_SelectedIndexChanged"
        ' With nothing selected, the focused item is selected again, which raises this event once
        ' more with a valid selection. The method then returns so that results are not filled from
        ' a stale index.
        If iSelected = -1 Then
            If iFocused <> -1 Then LV1.Items(iFocused).Selected = True
            Exit Sub
        End If
        Utility_ErrPos = "03:LV1_SelectedIndexChanged"
        If bau.TeilBerechnet_0 = 1 Then Exit Sub

        Utility_ErrPos = "04:LV1_SelectedIndexChanged"
        If TempergLabel_0.Text = "-/-" Then Exit Sub

        ' ErgBelegen(iSelected) must run before the calls below, because ZylSe and ZylDaDi read
        ' the bau fields that belong to the selected row.
        ErgBelegen(iSelected)

        ZylSe(sSE1, "L")
        ErgLabel_0.Text = RTrim(sSE1)
        ZylSe(sSE1, "R")
        ErgLabel_1.Text = RTrim(sSE1)
        ' The left and right values go to two labels each, so ZylSe is called again for each side
        ' rather than reusing the earlier text.
        ZylSe(sSE1, "L")
        ErgLabel_6.Text = RTrim(sSE1)
        ErgLabel_23.Text = RTrim(sSE1)
        ZylSe(sSE1, "R")
        ErgLabel_11.Text = RTrim(sSE1)
        ErgLabel_26.Text = RTrim(sSE1)

        ZylDaDi(stxtDaMM, "L")
        ErgLabel_15.Text = RTrim(stxtDaMM)
        ErgLabel_24.Text = RTrim(stxtDaMM)
        ' ZylDaDi returns the full two-line text for one side, so stxtDiMM holds both the da and
        ' di lines of the right side.
        ZylDaDi(stxtDiMM, "R")
        ErgLabel_16.Text = RTrim(stxtDiMM)
        ErgLabel_27.Text = RTrim(stxtDiMM)

    End Sub

    ''' <summary>
    ''' Fills daMM and diMM (and the same values divided by 25.4 in daIN and diIN) from the ASME
    ''' table for side was. fehler is 0 when a row matches, 10000 when the file cannot be found,
    ''' 10001 when no row matches, and otherwise the runtime error number. When there is no match,
    ''' the outputs stay at 3.0E+33.
    ''' </summary>
    Private Sub ASME_NormSchweissende(TW As TextWriterTraceListener, was As String, ByRef fehler As Integer, ByRef daMM As Single, ByRef diMM As Single, ByRef daIN As Single, ByRef diIN As Single)
        Dim SEdat As String
        Dim sGroesse As String
        Dim sLaenge As String
        Dim sAnschluss As String

        Dim StdZeile As String
        Dim StdGroesse As String
        Dim StdLaenge As String
        Dim StdLDurchmesser As String
        Dim StdADurchmesser As String
        Dim datei1 As Integer

        On Error GoTo ERROR_Renamed

        Utility_ErrPos = "01:ASME_NormSchweissende"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        fehler = 0

        SEdat = ANSISE_MSchweissendenDatenbank
        daMM = 3000000000000000000000000000000000.0#
        diMM = 3000000000000000000000000000000000.0#
        daIN = 3000000000000000000000000000000000.0#
        diIN = 3000000000000000000000000000000000.0#

        If was = "L" Then
            sAnschluss = bau.form2_anschlusstextL
            ' The size is read from characters 4–6 of the connection text and the length from
            ' characters 9–11, each trimmed so they compare with the trimmed table columns.
            sGroesse = Trim(Mid(sAnschluss, 4, 3))
            sLaenge = Trim(Mid(sAnschluss, 9, 3))
        End If
        If was = "R" Then
            sAnschluss = bau.form2_anschlusstextR
            sGroesse = Trim(Mid(sAnschluss, 4, 3))
            sLaenge = Trim(Mid(sAnschluss, 9, 3))
        End If

        Utility_ErrPos = "02:ASME_NormSchweissende"
        If UTILITYFindeDatei(SEdat, "") = False Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 84) & Utility_NL
            Utility_Meldung = Utility_Meldung & SEdat
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            fehler = 10000
            GoTo ERROR_Exit
        End If

        Utility_ErrPos = "03:ASME_NormSchweissende"
        datei1 = FreeFile()
        FileOpen(datei1, SEdat, OpenMode.Input, OpenAccess.Read)

        Utility_ErrPos = "04:ASME_NormSchweissende"
        ' Each table line holds fixed 10-character columns: size in 1–10, length in 11–20, and the
        ' two diameters in 21–30 and 41–50. The first line whose size and length match exactly as
        ' text wins.
        Do Until EOF(datei1)
            StdZeile = LineInput(datei1)
            StdGroesse = Trim(Mid(StdZeile, 1, 10))
            StdLaenge = Trim(Mid(StdZeile, 11, 10))
            StdLDurchmesser = Trim(Mid(StdZeile, 21, 10))
            StdADurchmesser = Trim(Mid(StdZeile, 41, 10))

            If StdGroesse = sGroesse And StdLaenge = sLaenge Then
                fehler = 0
                ' Val reads the leading number of the column, and an empty column gives 0. For
                ' example, "114.3" gives daMM 114.3 and daIN 4.5.
                daIN = Val(StdLDurchmesser) / 25.4
                diIN = Val(StdADurchmesser) / 25.4
                daMM = Val(StdLDurchmesser)
                diMM = Val(StdADurchmesser)
                GoTo ERROR_Exit
            End If
        Loop
        fehler = 10001

' Both the normal end and the error handler arrive here, so the debug trace and FileClose run on
' every path that opened the file.
ERROR_Exit:
        Utility_ErrPos = "99:ASME_NormSchweissende"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0
        FileClose(datei1)

        Exit Sub

ERROR_Renamed:
        fehler = Err.Number
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str$(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        ' Resume ERROR_Exit clears the error and continues at the common exit, so the file is
        ' still closed after an error.
        Resume ERROR_Exit
    End Sub

    ''' <summary>
    ''' Works the same way as ASME_NormSchweissende and returns the same fehler codes, but reads the
    ''' DIN table and uses different text positions.
    ''' </summary>
    Private Sub DIN_NormSchweissende(TW As TextWriterTraceListener, was As String, ByRef fehler As Integer, ByRef daMM As Single, ByRef diMM As Single, ByRef daIN As Single, ByRef diIN As Single)
        Dim SEdat As String
        Dim sGroesse As String
        Dim sLaenge As String
        Dim sAnschluss As String

        Dim StdZeile As String
        Dim StdGroesse As String
        Dim StdLaenge As String
        Dim StdLDurchmesser As String
        Dim StdADurchmesser As String
        Dim datei1 As Integer

        On Error GoTo ERROR_Renamed

        Utility_ErrPos = "01:DIN_NormSchweissende"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        fehler = 0

        SEdat = DINSESchweissendenDatenbank
        daMM = 3000000000000000000000000000000000.0#
        diMM = 3000000000000000000000000000000000.0#
        daIN = 3000000000000000000000000000000000.0#
        diIN = 3000000000000000000000000000000000.0#

        If was = "L" Then
            sAnschluss = bau.form2_anschlusstextL
            ' For DIN, the size comes from characters 3–5 of the connection text and the length
            ' from characters 12–14.
            sGroesse = Trim(Mid(sAnschluss, 3, 3))
            sLaenge = Trim(Mid(sAnschluss, 12, 3))
        End If
        If was = "R" Then
            sAnschluss = bau.form2_anschlusstextR
            sGroesse = Trim(Mid(sAnschluss, 3, 3))
            sLaenge = Trim(Mid(sAnschluss, 12, 3))
        End If

        Utility_ErrPos = "02:DIN_NormSchweissende"
        If UTILITYFindeDatei(SEdat, "") = False Then
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 84) & Utility_NL
            Utility_Meldung = Utility_Meldung & SEdat
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            fehler = 10000
            GoTo ERROR_Exit
        End If


        Utility_ErrPos = "03:DIN_NormSchweissende"
        datei1 = FreeFile()
        FileOpen(datei1, SEdat, OpenMode.Input, OpenAccess.Read)

        Utility_ErrPos = "04:DIN_NormSchweissende"
        Do Until EOF(datei1)
            StdZeile = LineInput(datei1)
            StdGroesse = Trim(Mid(StdZeile, 1, 10))
            StdLaenge = Trim(Mid(StdZeile, 11, 10))
            ' In the DIN table the two diameters are in columns 61–70 and 71–80, while size and
            ' length use the same first two columns as in ASME.
            StdLDurchmesser = Trim(Mid(StdZeile, 61, 10))
            StdADurchmesser = Trim(Mid(StdZeile, 71, 10))

            If StdGroesse = sGroesse And StdLaenge = sLaenge Then
                fehler = 0
                daIN = Val(StdLDurchmesser) / 25.4
                diIN = Val(StdADurchmesser) / 25.4
                daMM = Val(StdLDurchmesser)
                diMM = Val(StdADurchmesser)
                GoTo ERROR_Exit
            End If
        Loop
        fehler = 10001

ERROR_Exit:
        Utility_ErrPos = "99:DIN_NormSchweissende"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 1, 0, 0)

        On Error GoTo 0
        FileClose(datei1)

        Exit Sub

ERROR_Renamed:
        fehler = Err.Number
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str$(Err.Number)) & " : " & ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Resume ERROR_Exit
    End Sub
    ''' <summary>
    ''' Colours the left and right result labels from the first character of
    ''' bau.form2_erganschlusskon. "E" makes the label red and flashing and shows LabelAchtung, "O"
    ''' makes it dark green, and twelve spaces or any other character leave it black. The left block
    ''' runs first and the right block second, and both write the shared LabelLegende4_0 and
    ''' LabelAchtung, so the right side's state overwrites the left's when both blocks apply.
    ''' </summary>
    Private Sub ErgBelegenAttribute()
        Utility_ErrPos = "01:ErgBelegenAttribute"

        If bau.form2_ianschlussL(0) = -1 Then
            If bau.form2_erganschlusskon = Space(12) Then
                ErgLabel_0.ForeColor = Color.Black
                ErgLabel_0.Flash = False
                LabelLegende4_0.Flash = False
                LabelAchtung.Visible = False
            Else
                ErgLabel_0.ForeColor = Color.Black
                ErgLabel_0.Flash = False
                LabelLegende4_0.Flash = False
                LabelAchtung.Visible = False
                If Mid(bau.form2_erganschlusskon, 1, 1) = "E" Then
                    ErgLabel_0.ForeColor = Color.Red
                    ErgLabel_0.Flash = True
                    LabelLegende4_0.Flash = True
                    LabelAchtung.Visible = True
                ElseIf Mid(bau.form2_erganschlusskon, 1, 1) = "O" Then
                    ErgLabel_0.ForeColor = Color.DarkGreen
                    ErgLabel_0.Flash = False
                End If
            End If
        End If

        ' And binds tighter than Or, so this holds when form2_ianschlussR(6) and
        ' form2_ianschlussL(0) are both -1, or when form2_ianschlussR(0) is -1 by itself.
        If bau.form2_ianschlussR(6) = -1 And bau.form2_ianschlussL(0) = -1 Or bau.form2_ianschlussR(0) = -1 Then
            If bau.form2_erganschlusskon = Space(12) Then
                ErgLabel_1.ForeColor = Color.Black
                ErgLabel_1.Flash = False
                LabelLegende4_0.Flash = False
                LabelAchtung.Visible = False
            Else
                ErgLabel_1.ForeColor = Color.Black
                ErgLabel_1.Flash = False
                LabelLegende4_0.Flash = False
                LabelAchtung.Visible = False
                If Mid(bau.form2_erganschlusskon, 1, 1) = "E" Then
                    ErgLabel_1.ForeColor = Color.Red
                    ErgLabel_1.Flash = True
                    LabelLegende4_0.Flash = True
                    LabelAchtung.Visible = True
                ElseIf Mid(bau.form2_erganschlusskon, 1, 1) = "O" Then
                    ErgLabel_1.ForeColor = Color.DarkGreen
                    ErgLabel_1.Flash = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Computes a density from operating temperature and pressure and shows it in Text1_8 in the
    ''' output unit of group 14. Empty Text1_10 and Text1_11 are first filled from Text1_0 and
    ''' Text1_1, so Auslesen sees those inputs.
    ''' </summary>
    Private Sub ButtonDampftafel_Click(sender As Object, e As EventArgs) Handles ButtonDampftafel.Click
        Utility_ErrPos = "01:ButtonDampftafel_Click"
        ErgebnisClear("ButtonDampftafel", "")

        Utility_ErrPos = "02:ButtonDampftafel_Click"
        If Trim(Text1_10.Text) = "" Then
            If Trim(Text1_0.Text) <> "" Then Text1_10.Text = Text1_0.Text
        End If

        Utility_ErrPos = "03:ButtonDampftafel_Click"
        If Trim(Text1_11.Text) = "" Then
            If Trim(Text1_1.Text) <> "" Then Text1_11.Text = Text1_1.Text
        End If

        Utility_ErrPos = "04:ButtonDampftafel_Click"
        Auslesen("DAMPFTAFEL")

        Dim rho As Double
        Dim Tc As Single
        Dim pc As Single

        Utility_ErrPos = "05:ButtonDampftafel_Click"
        ' The checks stop with a message if Auslesen left either value unset. Text1_8 is not
        ' touched on these paths.
        If bau.form2_Betriebstemp = 3.0E+33F Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(2, 21)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub

        End If

        If bau.form2_Betriebsdruck = 3.0E+33F Then
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = MDIALOG(2, 23)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If

        Utility_ErrPos = "06:ButtonDampftafel_Click"
        UNITWert = bau.form2_Betriebstemp
        UNITGruppe = 2
        UNITEinheitNeu = 1
        UNITEinheit = bau.AusgabeUnit(2)
        ' Going by the UNIT variable names, this converts the temperature from the output unit
        ' bau.AusgabeUnit(2) into unit 1 of group 2. The pressure below is converted into unit 1
        ' of group 1 in the same way.
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        Tc = UNITErgebnis

        Utility_ErrPos = "07:ButtonDampftafel_Click"
        UNITWert = bau.form2_Betriebsdruck
        UNITGruppe = 1
        UNITEinheitNeu = 1
        UNITEinheit = bau.AusgabeUnit(1)
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        pc = UNITErgebnis

        Utility_ErrPos = "08:ButtonDampftafel_Click"
        ' rho_pT receives one more than the converted pressure, together with the converted
        ' temperature.
        rho = rho_pT(pc + 1, Tc)

        Utility_ErrPos = "09:ButtonDampftafel_Click"
        Dim ergeb As Single

        ' The Double result is stored as Single so it can be compared with the Single sentinel. In
        ' that case Text1_8 is emptied instead of showing a value.
        ergeb = rho
        If ergeb = 3.0E+33F Then
            Text1_8.Text = ""
            Exit Sub
        End If

        UNITWert = ergeb
        UNITGruppe = 14
        UNITEinheitNeu = bau.AusgabeUnit(14)
        UNITEinheit = 1
        ' This converts the other way, from unit 1 into the output unit of group 14, and then
        ' formats the number with Utility_sdecimal.
        UNITRcode = UnitUmrechnen(UNITWert, UNITEinheitNeu, UNITGruppe, UNITEinheit, UNITErgebnis)
        UNITRcode = UnitAufbereiten(UNITGruppe, UNITEinheitNeu, UNITErgebnis, Utility_sdecimal, UNITra, 0)
        Text1_8.Text = UNITra
    End Sub

End Class
