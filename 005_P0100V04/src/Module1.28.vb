' Formats computed cross-section and valve results into WinForms labels and RichTextBoxes, and
' loads language-specific RTF help files into a RichTextBox. Values come from the shared module
' state in bau. A value equal to MDEF is skipped; other values are formatted through
' Einheiten.UnitAufbereiten or the Aufbereiten_* helpers. Localized templates from MDIALOG then
' have the "#" placeholder replaced by the value and "*" by the unit. Every RichTextBox write sets
' SelectionColor and SelectionFont first and then assigns SelectedText, so each piece is inserted
' at the caret in its own style. Utility_ErrPos is updated as a position marker that the error
' messages include.
Imports System.Windows.Forms
Imports System.Drawing.Text
Imports System.Drawing
Imports WinExec.ADLABELEX

Partial Public Module Module1


    ''' <summary>
    ''' Checks a Single for +Infinity, -Infinity or NaN. In any of those cases it overwrites the
    ''' caller's variable (ByRef) with 3E+33 and returns -1. Otherwise it returns 0 and leaves the
    ''' value untouched. For example, a value produced by 1/0 is +Infinity, so it becomes 3E+33 and
    ''' the result is -1. NaN needs its own IsNaN test because NaN never compares equal to anything,
    ''' itself included.
    ''' </summary>
    Function SingleErrorKontrolle(ByRef wert As Single) As Integer

        Dim rc As Integer = 0

        'keine gültige Konvertierung möglich da Inf	0x7f800000	+Infinity
        If (Single.IsPositiveInfinity(wert) = True) Then
            wert = 3E+33
            rc = -1
        Else

            'keine gültige Konvertierung möglich da Inf	0xff800000	-Infinity
            If (Single.IsNegativeInfinity(wert) = True) Then
                wert = 3E+33
                rc = -1
            Else

                'Keine gültige Konvertierung weil NaN	0xffc00000	-NaN
                'Keine gültige Konvertierung weil NaN	0x7fc00000	+NaN
                If (Single.IsNaN(wert) = True) Then
                    wert = 3E+33
                    rc = -1
                Else

                End If
            End If
        End If

        Return rc

    End Function
#Region "Ergebnisfuncs"


    ''' <summary>
    ''' Fills three value labels (…2_0 to …2_2) and their matching unit labels (…3_0 to …3_2) from
    ''' three bau fields. When a field equals MDEF, both labels for that row keep whatever text they
    ''' already had.
    ''' </summary>
    Sub ErgebnisBelegenQS(ByVal Woher As String, ByVal aktion As String, ByVal LabelQS2_0 As Label, ByVal LabelQS2_1 As Label, ByVal LabelQS2_2 As Label, ByVal LabelQS3_0 As Label, ByVal LabelQS3_1 As Label, ByVal LabelQS3_2 As Label)

        Dim w1 As Single


        ' Records the current position in the shared Utility_ErrPos marker. Later position markers
        ' overwrite it.
        Utility_ErrPos = "01:ErgebnisBelegenQS"

        Woher = Woher.ToUpper
        aktion = aktion.ToUpper


        '** eff. Gesamtquerschnitt   mm²
        Einheiten.UNITGruppe = 21
        Einheiten.UNITEinheitNeu = 2

        w1 = bau.form2_QS_a0eff_mm2
        If w1 = MDEF Then

        Else
            Einheiten.UNITErgebnis = w1
            ' The formatted text is read back from Einheiten.UNITra after this call. The return
            ' code is stored in UNITRcode, but nothing here checks it before the label is written.
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility_sdecimal, Einheiten.UNITra, 0)
            ' RTrim strips trailing padding from the formatted text before it is shown.
            LabelQS2_0.Text = RTrim(Einheiten.UNITra)
            LabelQS3_0.Text = "mm²"
        End If

        '** Mindestaktivierungsquerschnitt   mm²
        w1 = bau.form2_QS_a0erf_mm2
        If w1 = MDEF Then

        Else
            Einheiten.UNITErgebnis = w1
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility_sdecimal, Einheiten.UNITra, 0)
            LabelQS2_1.Text = RTrim(Einheiten.UNITra)
            LabelQS3_1.Text = "mm²"
        End If

        ' Durchmesser erforderlich   mm
        w1 = bau.form2_QS_d0erf_mm
        If w1 = MDEF Then

        Else
            Einheiten.UNITErgebnis = w1
            Einheiten.UNITRcode = Einheiten.UnitAufbereiten(Einheiten.UNITGruppe, Einheiten.UNITEinheitNeu, Einheiten.UNITErgebnis, Utility_sdecimal, Einheiten.UNITra, 0)
            LabelQS2_2.Text = RTrim(Einheiten.UNITra)
            LabelQS3_2.Text = "mm"
        End If


    End Sub

    ''' <summary>
    ''' Appends a results block to the RichTextBox. It starts with an underlined Arial heading,
    ''' followed by three Courier lines for the Aeff, Aoerf and Doerf values, and then the type and
    ''' manufacturer lines. Order matters, because each SelectedText assignment inserts at the
    ''' caret.
    ''' </summary>
    Sub ErgebnisBelegen_QSBezeichnung(ByVal RTB1 As RichTextBox)


        Dim w1 As String = ""
        Dim w2 As String = ""
        Dim w3 As String = ""


        w1 = MDIALOG(1, 150)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Arial", 12, FontStyle.Underline)
        RTB1.SelectedText = w1 & "" & Chr(13) & Chr(13)

        ' Aufbereiten_QS returns the value text in w1 and the unit text in w2. A value of "~"
        ' means there is nothing to show, so both are blanked and the placeholders in the template
        ' are replaced by empty text.
        Aufbereiten_QS("Aeff", w1, w2)
        If w1 = "~" Then
            w1 = ""
            w2 = ""
        End If
        w3 = MDIALOG(1, 151) ' "Wirksame Fläche: # * mm²"
        ' "#" receives the value and "*" the unit. For example, w1 "12.5" and w2 "x" turn "…: # *
        ' mm²" into "…: 12.5 x mm²".
        UTILITYStringReplace("#", w1, w3)
        UTILITYStringReplace("*", w2, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)

        Aufbereiten_QS("Aoerf", w1, w2)
        If w1 = "~" Then
            w1 = ""
            w2 = ""
        End If
        w3 = MDIALOG(1, 152) ' "Mindestaktivierungsquerschnitt : # * mm²"
        UTILITYStringReplace("#", w1, w3)
        UTILITYStringReplace("*", w2, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)

        Aufbereiten_QS("Doerf", w1, w2)
        If w1 = "~" Then
            w1 = ""
            w2 = ""
        End If
        w3 = MDIALOG(1, 153) ' "Mindestaktivierungsdurchmesser: # * mm"
        UTILITYStringReplace("#", w1, w3)
        UTILITYStringReplace("*", w2, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13) & Chr(13)

        ' Fills the plain string field from its Unicode counterpart so the text appended below is
        ' current.
        UTILITYUnicode_AufString(bau.form2_QSTypBezeichnungUnicode,
                                             bau.form2_QSTypBezeichnung)
        w3 = MDIALOG(1, 154) & bau.form2_QSTypBezeichnung ' "Typ: "
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)


        UTILITYUnicode_AufString(bau.form2_QSFabrikatUnicode,
                                             bau.form2_QSFabrikat)
        w3 = MDIALOG(1, 155) & bau.form2_QSFabrikat
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)

    End Sub
    ''' <summary>
    ''' Appends the valve summary. This covers the quantity and designation, an optional
    ''' special-mode designation, a status bitmap and message, and an optional material-code
    ''' warning. After that come the size, Cv and current lines, each built from a MDIALOG template
    ''' with "#" and "*" replaced.
    ''' </summary>
    Sub ErgebnisBelegen_VentilBezeichnung(ByVal RTB1 As RichTextBox)

        Dim w1 As String = ""
        Dim w2 As String = ""
        Dim w3 As String = ""
        Dim w4 As String = ""
        Dim w5 As String = ""
        Dim w6 As String = ""
        Dim sMeldung As String = ""

        sMeldung = ""
        'genug ventile ausgesucht
        If (bau.form1_VentilMenge > 1) Then
            sMeldung = bau.form1_VentilMenge & " " & MDIALOG(1, 98) & " " '"Stück"
        End If

        RTB1.SelectionColor = System.Drawing.Color.Black
        RTB1.SelectionFont = New System.Drawing.Font("Arial", 8)
        RTB1.SelectedText = sMeldung

        w1 = Trim(bau.form1_VentilBezEndauslegung)
        ' Shrinks runs of spaces in two passes, three-space runs first and then two-space runs,
        ' before the designation is shown in large bold type.
        UTILITYStringReplace("   ", " ", w1)
        UTILITYStringReplace("  ", " ", w1)
        RTB1.SelectionColor = System.Drawing.Color.Black
        RTB1.SelectionFont = New System.Drawing.Font("Courier New", 16, FontStyle.Bold)
        RTB1.SelectedText = w1 & ""

        w1 = MDIALOG(8, 18)
        RTB1.SelectionFont = New Font("Arial", 8)
        RTB1.SelectedText = w1 & Chr(13)


        ' Flags here use -1 for true. The special-mode designation is shown in red only when both
        ' the special range and the special-valve flag are -1.
        If bau.form2_BereichSpezial = -1 Then

            If bau.EndAus_SpezialVentilAktiviert = -1 Then  '"Funktion ": "Automatik": Ventil per Spezialmodus"

                UTILITYUnicode_AufString(bau.SP_VentilBezEndauslegung_Unicode, bau.SP_VentilBezEndauslegung)
                RTB1.SelectionColor = Color.Red
                w1 = Trim(bau.SP_VentilBezEndauslegung)
                RTB1.SelectionFont = New Font("Courier New", 10)
                RTB1.SelectedText = w1

                w1 = MDIALOG(8, 19)
                RTB1.SelectionFont = New Font("Arial", 8)
                RTB1.SelectedText = w1 & Chr(13)

            ElseIf bau.EndAus_SpezialVentilMatZube = -1 Then
                '"Funktion ": "Automatik": endauslegung ohne auslegungstabelle!!, wir haben ein nicht normales Material gewählt sondern z.b. Inconel
            End If
        End If

        ' Ends the designation line so the status block starts on a new line.
        RTB1.SelectedText = "" & Chr(13)

        'Warnungebitmap einfügen
        If bau.form1_VentilStatus = "WARNUNG" Then
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "WARN.BMP")

            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
            RTB1.SelectedText = MDIALOG(8, 57) & Chr(13) ' "Warnung-->Hinweis nicht zulässig"
            RTB1.SelectedText = "" & Chr(13)
        ElseIf bau.form1_VentilStatus = "OK1" Then
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "OK1.BMP")

            RTB1.SelectionColor = System.Drawing.Color.Black
            RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
            RTB1.SelectedText = MDIALOG(8, 61) & Chr(13) '"OK -->Hinweis   zulässig"
            RTB1.SelectedText = "" & Chr(13)
        ElseIf bau.form1_VentilStatus = "ERROR" Then
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "NO.BMP")

            RTB1.SelectionColor = System.Drawing.Color.Red
            RTB1.SelectionFont = New System.Drawing.Font("Arial", 10)
            RTB1.SelectedText = MDIALOG(8, 17) & Chr(13) '"nicht zulässig"
            RTB1.SelectedText = "" & Chr(13)
        End If

        If Mid(bau.form1_VentilSerieIntern, 1, 2) = "SM" Then
        End If

        If bau.form1_VentilSerieIntern = "SAPI" Then

        End If

        If bau.form1_VentilSerieIntern = "SDIN" Then

        End If

        ' For the VSE series, a set material-code flag adds a red warning line showing the trimmed
        ' material code.
        If bau.form1_VentilSerieIntern = "VSE" Then
            If bau.EndAus_MatcodeMeld = -1 Then
                RTB1.SelectionColor = Color.Red
                RTB1.SelectionFont = New Font("Arial", 10)
                RTB1.SelectedText = MDIALOG(39, 11) & Trim(bau.EndAus_MatCode) & vbCr ' "MatCode möglicherweise fehlerhaft: "
                RTB1.SelectedText = "" & Chr(13)
            End If
        End If

        ' The EQZ result replaces the EQ result unless EQZ's first output is "MM". In that case
        ' the EQ value and unit are kept.
        Aufbereiten_Querschnitt("EQ", w1, w2)
        Aufbereiten_Querschnitt("EQZ", w3, w4)  'prüfung auf AXX modell

        If w3 <> "MM" Then
            w1 = w3
            w2 = w4
        Else
            w1 = w1
            w2 = w2
        End If


        sMeldung = ""
        ' With several valves, the size value is multiplied by the count. For example, "40" with 3
        ' valves becomes "120", and the suffix from MDIALOG(1, 99) gets "#" replaced by "3". CSng
        ' parses w1 using the current culture.
        If w1 = "~" Then
            w1 = ""
            w2 = ""
        Else
            'genug ventile ausgesucht
            If bau.form1_VentilMenge > 1 Then
                Dim nw As Single
                nw = CSng(w1) * bau.form1_VentilMenge
                w1 = CStr(nw)
                sMeldung = MDIALOG(1, 99)
                UTILITYStringReplace("#", CStr(bau.form1_VentilMenge), sMeldung)
            End If
        End If


        w3 = MDIALOG(1, 100) ' "Baugröße Querschnitt     :  # "
        UTILITYStringReplace("#", w1, w3)
        UTILITYStringReplace("*", w2, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & sMeldung & Chr(13)

        ' w1 and w2 are reused as output buffers, so each Aufbereiten_* call fully replaces the
        ' previous value and unit.
        Aufbereiten_RStrom("ZAWX", w1, w2)
        w3 = MDIALOG(1, 102) ' "wirksamer Cv-Wert        :  # *"
        UTILITYStringReplace("#", w1, w3)
        UTILITYStringReplace("*", w2, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)

        ' The VQ/VQZ pair follows the same override rule as EQ/EQZ and is held in w5 and w6.
        Aufbereiten_Querschnitt("VQ", w5, w6)    'die auf seite 2 von TB3...

        Aufbereiten_Querschnitt("VQZ", w3, w4)  'prüfung auf AXX modell   TB3VA81E.EXE
        If w3 <> "MM" Then
            w5 = w3
            w6 = w4
        Else
            w5 = w5
            w6 = w6
        End If
        If w5 = "~" Then
            w5 = ""
            w6 = ""
        End If
        w3 = MDIALOG(1, 101) ' "A0-Ventilquerschnitt     :  # "
        UTILITYStringReplace("#", w5, w3)
        UTILITYStringReplace("*", w6, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)

        Aufbereiten_RStrom("RMS", w1, w2)
        w3 = MDIALOG(1, 103) ' "Regelstrom (V-FKT)      :  # *"
        UTILITYStringReplace("#", w1, w3)
        UTILITYStringReplace("*", w2, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)

        Aufbereiten_WStrom("WMS", w1, w2)
        w3 = MDIALOG(1, 104) ' "wirksamer Strom (V-FKT)  :  # *"
        UTILITYStringReplace("#", w1, w3)
        UTILITYStringReplace("*", w2, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)

        ' The two reduced-flow lines are added only when a volume flow was entered, meaning
        ' form2_volumenstrom is not MDEF.
        If bau.form2_volumenstrom <> MDEF Then
            Aufbereiten_RStrom("RVS", w1, w2)
            w3 = MDIALOG(1, 105) '"Regelstrom (V-REDUZ.)    :  # *"
            UTILITYStringReplace("#", w1, w3)
            UTILITYStringReplace("*", w2, w3)
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = w3 & "" & Chr(13)

            Aufbereiten_WStrom("WVS", w1, w2)
            w3 = MDIALOG(1, 106) '"wirksamer Strom (V-REDUZ.):  # *"
            UTILITYStringReplace("#", w1, w3)
            UTILITYStringReplace("*", w2, w3)
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = w3 & "" & Chr(13)

        End If

        Aufbereiten_WStrom("WAW", w1, w2)
        w3 = MDIALOG(1, 107) ' "wirksamer Strom (LA)     :  # *"
        UTILITYStringReplace("#", w1, w3)
        UTILITYStringReplace("*", w2, w3)
        RTB1.SelectionColor = Color.Black
        RTB1.SelectionFont = New Font("Courier New", 8)
        RTB1.SelectedText = w3 & "" & Chr(13)


    End Sub

#End Region


#Region "Infobox"

    ''' <summary>
    ''' Appends one styled line to an info box, optionally preceded by a bitmap from the temp
    ''' directory when bild is not blank. Farbe is matched case-insensitively against BLACK, RED and
    ''' BLUE. Any other name leaves Color1 at the default Color value. Underline and bold are turned
    ''' on by -1 flags.
    ''' </summary>
    Public Sub RTBInfoboxFuerEingabeHilfe_Beschreiben(ByVal RTB1 As RichTextBox, ByVal InfoText As String, bild As String, ZSatz As String, Size As Integer, Farbe As String, Unterstrich As Integer, Fett As Integer)


        Utility_ErrPos = "01:RTBInfoboxFuerEingabeHilfe_Beschreiben"

        Dim FS As FontStyle
        Dim Color1 As Color
        Dim w6 As String

        Farbe = Trim(UCase(Farbe))
        If Farbe = "BLACK" Then
            Color1 = Color.Black
        End If
        If Farbe = "RED" Then
            Color1 = Color.Red
        End If
        If Farbe = "BLUE" Then
            Color1 = Color.Blue
        End If

        FS = FontStyle.Regular
        If Unterstrich = -1 Then
            ' The style flags are OR-combined, so Unterstrich = -1 and Fett = -1 together give
            ' Underline Or Bold.
            FS = FS Or FontStyle.Underline
        End If

        If Fett = -1 Then
            FS = FS Or FontStyle.Bold
        End If

        w6 = InfoText

        If Trim(bild) <> "" Then
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & bild)
        End If

        RTB1.SelectionColor = Color1
        RTB1.SelectionFont = New Font(ZSatz, Size, FS)
        RTB1.SelectedText = w6 & vbCr

    End Sub

    ''' <summary>
    ''' Loads an RTF help file into the given RichTextBox, trying the current language first and
    ''' then the other one. It returns 0 when neither file exists. Otherwise it returns -1,
    ''' including when loading fails and an error box is shown.
    ''' </summary>
    Public Function NochMehrHilfe(ByVal RTB As RichTextBox, ByVal woher As String, ByVal hilfedatei As String) As Integer

        Dim w1 As String = ""
        Dim w2 As String = ""
        Dim w3 As String = ""
        Dim rc As Integer


        Utility_ErrPos = "01:NochMehrHilfe"

        rc = -1

        woher = woher.ToUpper
        hilfedatei = hilfedatei.ToUpper

        ' For a Utility_Sprache other than 1 or 2, w3 stays empty. The path then has no language
        ' code, and the fallback below does not switch languages.
        If Utility_Sprache = 1 Then
            w3 = "DE"
        End If

        If Utility_Sprache = 2 Then
            w3 = "EN"
        End If


        w1 = Utility_ProgPfadSystemHilfe
        ' The path is the help directory, the program name without extension, the language code,
        ' the uppercased help name and ".RTF". For example, program "ABC", language "DE" and help
        ' "x" give "…ABCDEX.RTF".
        w2 = w1 & Utility_ProgName_OhneEndung & w3 & hilfedatei & ".RTF"

        ' In "[SEP]" mode, the first "P0109V" in the path is overwritten in place by "P0100V"
        ' using the Mid statement.
        If Utility_Diverses = "[SEP]" Then
            Dim stelle As Integer
            stelle = InStr(w2, "P0109V", CompareMethod.Binary)
            Mid(w2, stelle, 6) = "P0100V"
        End If


        Utility_ErrPos = "02:NochMehrHilfe"

        ' If the file is missing, the path is rebuilt with the other language code, applying the
        ' same "[SEP]" substitution. rc drops to 0 only if that file is missing too.
        If UTILITYFindeDatei(w2, "") = False Then
            'datei nicht vorhanden, versuche jetzt die andere sprache zu nehmen
            If w3 = "EN" Then
                w3 = "DE"
            ElseIf w3 = "DE" Then
                w3 = "EN"
            End If
            w2 = w1 & Utility_ProgName_OhneEndung & w3 & hilfedatei & ".RTF"
            If Utility_Diverses = "[SEP]" Then
                Dim stelle As Integer
                stelle = InStr(w2, "P0109V", CompareMethod.Binary)
                Mid(w2, stelle, 6) = "P0100V"
            End If
            If UTILITYFindeDatei(w2, "") = False Then
                rc = 0
            End If
        End If

        If rc <> 0 Then

            ' The box is focused and scrolled to its caret before the file replaces its whole
            ' content.
            RTB.Focus()
            RTB.ScrollToCaret()

            Utility_ErrPos = "03:NochMehrHilfe"

            Try
                RTB.LoadFile(w2, RichTextBoxStreamType.RichText)
            Catch ex As Exception
                ' A load failure is reported in a critical message box built from the UDIALOG
                ' texts and the error number and text. rc stays -1.
                Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = UDIALOG(0, 9) & Utility_NL
                Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            End Try

        End If

        Utility_ErrPos = "99:NochMehrHilfe"

        Return rc
    End Function
#End Region

End Module
