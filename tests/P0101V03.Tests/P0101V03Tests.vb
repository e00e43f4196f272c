Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports Xunit
Imports P0101V03

''' <summary>
''' P0101 hinter der Lizenzregel: die Schritte von Sub Main nach UTILITYModulErlaubt (Einheiten,
''' BauBlank, Make_Datenbelegen, UTILITYBauteilRecordBelegen) und START; die Berechnung eines
''' Lastfalls einer 803-Musterklappe nach jeder Methode; Ausdehnung; ein Satz der Version 2.
''' </summary>
Public Class P0101V03Tests
    ''' <summary>
    ''' One temporary folder per test instance; xUnit builds a new instance for every test, so each
    ''' test gets its own folder for its files, logs and the program's temp directory.
    ''' </summary>
    Private ReadOnly Ordner As String

    Public Sub New()
        ' The Guid keeps parallel or repeated runs from sharing a folder, and the trailing
        ' separator lets every later path be built as Ordner & "NAME" without a separator.
        Ordner = Path.Combine(Path.GetTempPath(), "P0101V03.Tests." & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        ' The language is set first because UTILITYDialogBelegen receives it, and the dialog and
        ' message texts that later asserts compare (MDIALOG, UDIALOG) are filled in that language.
        Utility_Sprache = 1
        Utility_Lokal_Babsy32TempDir = Ordner
        Utility_KannModulBerechnetWerden = True                             '-- wie UTILITYVorbelegung
        Global_Form1_Berechnen = Ordner & "DEBUG_P0101_Form2_Berechnen.LOG"
        UTILITYDialogBelegen(Utility_Sprache)
        DiaText.Dialogbelegen()
        '-- Sub Main hinter UTILITYModulErlaubt
        Einheiten.UnitDatenBelegen()
        ' Same order as Sub Main after the licence check. The tests depend on the tables filled
        ' here, for example the three nominal sizes that START lists in LB1 and the
        ' Typ802bauformen0 rows read back in the Excel test.
        ModulUnitDatenBelegen()
        BauBlank("SOLO")
        Make_Datenbelegen()
        UTILITYBauteilRecordBelegen("MAIN")
    End Sub

    '-- START geladen, Lastfall A: 10 bar, 250 °C, 10 kg/s, Klappe 803-330 (S) DN 250 / d0 200
    Private Function Berechne(ByVal NachPetkovic As Integer, ByVal Methode As Integer) As Boolean
        ' Shows the form and pumps the message queue so its load handlers have filled LB1 before
        ' any field is set. It then enters load case A, reads the form into bau, forces the two
        ' method switches and returns f.Berechnen's result; the outcome is read back from the
        ' shared bau.
        Using f As New START
            f.Show()
            Application.DoEvents()
            ' The series tables loaded in the constructor give exactly three rows for the default
            ' series (DN 250, 400, 600).
            Assert.Equal(3, f.LB1.Items.Count)
            f.LB1.SelectedIndex = 0
            f.CB_A.Checked = True
            f.TextA_pb.Text = "10"
            f.TextA_tb.Text = "250"
            f.TextA_qm.Text = "10"
            ' Auslesen copies the form fields into bau. The two asserts after it confirm that row
            ' 0 of LB1 became connection "S" with DN 250 before the calculation runs.
            f.Auslesen("")
            Assert.Equal("S", bau.form1_GewaehlterAnschluss803neu)
            Assert.Equal(250.0F, bau.form1_dn)
            ' Both switches are written straight into bau after Auslesen, so f.Berechnen runs with
            ' the method that the caller chose.
            bau.form1_NachPetkovic = NachPetkovic
            bau.form1_Berechnungsmethode = Methode
            Berechne = f.Berechnen()
            ' The unsaved-changes flag is cleared before the Using block disposes the form, as
            ' every test here does after editing START.
            Utility_MussModulGespeichertWerden = False
        End Using
    End Function

    <Fact>
    Public Sub Start_HinterDerLizenz_STARTzeigtDieNennweitenDerSerie()
        Using f As New START
            f.Show()
            Application.DoEvents()
            ' Each LB1 entry holds DN, d0 and, after "|", the row index; "250           200  |0"
            ' is DN 250 with d0 200 from row 0.
            Assert.Equal(New Object() {"250           200  |0", "400           350  |1", "600           500  |2"}, f.LB1.Items.Cast(Of Object).ToArray())
            Assert.Equal(0, f.LB1.SelectedIndex)
            Assert.Equal("250", f.Text3_0.Text.Trim())                      '-- Abmessungen aus der Tabelle
        End Using
    End Sub

    ''' <summary>
    ''' Runs the same load case once for each of the two calculation methods, 0 and 1.
    ''' </summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub Berechnen_Lastfall803_nachMethode(ByVal Methode As Integer)
        Assert.True(Berechne(0, Methode))
        Assert.Equal(4, bau.form1_medium_art(1))                            '-- überhitzter Dampf
        ' At 10 bar and 250 °C the steam density is about 4.3 to 4.8 kg/m³, depending on whether
        ' the pressure is gauge or absolute; the range covers both.
        Assert.InRange(bau.form1_dichte(1), 4.0F, 5.5F)
        Assert.InRange(bau.form1_alpha(1), 3.0F, 60.0F)
        ' Worked example: the area for d0 200 mm is π·0.2²/4 ≈ 0.0314 m², so 10 kg/s / (4.5 kg/m³
        ' · 0.0314 m²) ≈ 71 m/s.
        Assert.InRange(bau.form1_v_d0(1), 65.0F, 80.0F)                      '-- 10 kg/s durch 200 mm
        ' The loss coefficient is moved from the d0 section to the DN section by the area ratio
        ' squared: (250/200)^4 = 2.441. The assert checks this to 3 decimal places.
        Assert.Equal(bau.form1_zeta_d0(1) * (250.0F / 200.0F) ^ 4, bau.form1_zeta_dn(1), 3)
        Assert.True(bau.form1_pv(1) > 0)
        ' A value of 2 marks a finished calculation; the other tests expect 1 when results were
        ' cleared or not computed.
        Assert.Equal(2, bau.Berechnet)
    End Sub

    <Fact>
    Public Sub Berechnen_MessdatenUndKennlinieGebenVerschiedeneWinkel()
        ' The return value is not checked here. Only the opening angle of method 0 (Kennlinie) is
        ' kept, to compare it with the angle that method 1 gives for the same load case.
        Berechne(0, 0)
        Dim Kennlinie As Single = bau.form1_alpha(1)
        Berechne(0, 1)
        Assert.NotEqual(Kennlinie, bau.form1_alpha(1))
    End Sub

    <Fact>
    Public Sub Berechnen_NachPetkovicMitDiagrammen()
        Assert.True(Berechne(1, 0))
        Assert.Equal(1, bau.form1_NachPetkovic)
        Assert.InRange(bau.form1_alpha(1), 3.0F, 60.0F)
        ' 3.0E+33 is the value the code leaves in result fields that have no value (see the DN 750
        ' tests), so the moment must be a real number below it.
        Assert.True(bau.form1_m10Grad(1) > 0 And bau.form1_m10Grad(1) < 3.0E+33)
        ' Traced: the moment at 10° divided by 10·√DYdia4(1,10) must equal 1 to five places.
        ' Column 10 of the diagram arrays belongs to 10°, as the next assert confirms through
        ' DXdia1(1,10) = 10.
        Assert.Equal(1.0, bau.form1_m10Grad(1) / (10 * Math.Sqrt(bau.form1_DYdia4(1, 10))), 5) '-- 10°: Cfm = 1 bei m10Grad
        Assert.Equal(10.0, bau.form1_DXdia1(1, 10))
        Assert.True(bau.form1_DYdia3(1, 30) > 0)                             '-- Tm bei 30°
    End Sub

    <Fact>
    Public Sub Ausdehnung_WaermedehnungUndFederkonstante()
        Dim dL, c As Single
        ' A return value of 0 marks success. Worked numbers from the trailing comments: dL = 12e-6
        ' · 300 · 250 = 0.9 and c = 210 · 20 / 300 = 14, each compared to 4 places.
        Assert.Equal(0, P0101_Berechnung.P0101BerechnenAusdehnung(1, 300, 350, 270, 20, dL, c))
        Assert.Equal(0.9F, dL, 4)                                           '-- 12e-6 * 300 * 250
        Assert.Equal(14.0F, c, 4)                                          '-- 210 * 20 / 300
        ' With 3.0E+33 for both lengths, the empty-value marker, the routine returns 1 instead of
        ' 0.
        Assert.Equal(1, P0101_Berechnung.P0101BerechnenAusdehnung(2, 3.0E+33, 3.0E+33, 270, 20, dL, c))
    End Sub

    <Fact>
    Public Sub VersionKonvert_liestSatzDerVersion2()
        ' The V2 record is built in memory and written with FilePut in binary mode, as a version 2
        ' program would store it.
        Dim alt As New GlobalBufferV2.gurkeV2
        ' Initialize sizes the record's fixed-length arrays; FilePut needs them allocated to write
        ' the record.
        alt.Initialize()
        alt.ProgName = "P0101V02.EXE"
        alt.form1_GewaehlteSerie = 4
        alt.form1_dn = 570 : alt.form1_d0 = 570
        alt.form1_Lastfall(2) = -1
        alt.form1_Lastfall_pb(2) = 12.5F
        alt.form1_typbez802 = "802-100"
        Dim Datei As String = Ordner & "KLAPPE.P0101V02"
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Datei, OpenMode.Binary)
        FilePut(fn, alt)
        FileClose(fn)
        ' The current data file extension makes BauteilbufferKonvert treat the V2 file as an older
        ' version and convert it into bau.
        Utility_DatenDateiEndung = "P0101V03"

        ' The asserts below check that each field set on the V2 record, including Lastfall and
        ' Lastfall_pb at index 2, arrives unchanged in the current bau.
        Assert.True(BauteilbufferKonvert("", Datei))
        Assert.Equal(4, bau.form1_GewaehlteSerie)
        Assert.Equal(570.0F, bau.form1_d0)
        Assert.Equal(-1, bau.form1_Lastfall(2))
        Assert.Equal(12.5F, bau.form1_Lastfall_pb(2))
        Assert.Equal("802-100", bau.form1_typbez802)
    End Sub

    <Fact>
    Public Sub MakeEXCELDatenbelegen_liestTabellenAusDerKlappenmappe()
        ' Row 1 of the table in memory is copied with its DN changed from 750 to 700, so a value
        ' read back as 700 can only come from the written file.
        Dim Zeile As String = Typ802bauformen0(1).Replace("750    ", "700    ")
        ' The file follows the section format that Make_EXCEL_Datenbelegen reads: a "[name]"
        ' header, the header row 0, the data row and "{EOB}" as end marker.
        File.WriteAllText(Ordner & "P0101KLAPPEN.XLS", "[Typ802bauformen0]" & vbLf & Typ802bauformen0(0) & vbLf & Zeile & vbLf & "{EOB}" & vbLf)
        Utility_ProgPfadSystemVorlagen = Ordner
        GlobalXLS = New Microsoft.Office.Interop.Excel.Application
        ' The status is set to -1 for the read and set back to 0 afterwards, because it is a
        ' shared global that later tests see.
        GlobalXLSstatus = -1

        Make_EXCEL_Datenbelegen(0)
        Assert.Equal(1, Typ802bauformen0_anz)
        Assert.Equal(700, Val(Mid(Typ802bauformen0(1), 1, 7)))
        ' The file has no section for Typ803bauformen0, so that table keeps the two rows it had
        ' before the read.
        Assert.Equal(2, Typ803bauformen0_anz)                               '-- ohne Blatt bleibt die Tabelle
        GlobalXLSstatus = 0
    End Sub

    <Fact>
    Public Sub WordDokumentErstellen_fuelltDasBlattMitDenErgebnissen()
        ' Word_Dokument_Erstellen needs a finished calculation, so the load case is computed
        ' first.
        Assert.True(Berechne(0, 0))
        Dim Dokument As String = Ordner & "KLAPPE_P0101V03.DOC"
        Dim Blatt1 As String = Ordner & "TEMP_SEITE1.DOC"
        File.WriteAllText(Dokument, "")
        ' A one-line sheet with #...# placeholders and a {{dateiname_1}} block; after the call the
        ' placeholders must be replaced in Dokument.
        File.WriteAllText(Blatt1, "Schweissende #schweissende# Lastfall #ABez# Winkel #A3# #info2# {{dateiname_1}}#MKennung#{{/dateiname_1}}")
        Utility_WordLogDatei = Ordner & "WORD.LOG"
        bau.form1_Schweissende = "DIN 2559"
        Using f As New START
            ' The START instance is never shown; it only provides the panel, progress bars and
            ' charts that the document routine takes as arguments.
            Assert.True(Word_Dokument_Erstellen(f, f.PanelWord, f.PBWord1, f.PBWord2, f.PBWord3, f.PBWord4, f.PBWord5,
                                                Dokument, Blatt1, "", "", "", "", f.Chart1, f.Chart2))
        End Using
        Dim Text As String = File.ReadAllText(Dokument)
        Assert.Contains("Schweissende DIN 2559", Text)
        Assert.DoesNotContain("#A3#", Text)
        Assert.DoesNotContain("#schweissende#", Text)
    End Sub

    <Fact>
    Public Sub VersionKonvert_liestSatzDerVersion1UeberVersion2()
        Dim alt As New GlobalBufferV1.gurkeV1
        ' ReDim gives every dynamic array of the V1 record a length before FilePut writes it. The
        ' two lines together cover each array of the record.
        ReDim alt.AusgabeUnit(51), alt.form1_unit(15), alt.form1_werte1(15), alt.form1_werte3(21), alt.form1_werte4(21), alt.form1_werte5(21), alt.form1_werte6(20)
        ReDim alt.SingleDummy(1000), alt.IntegerDummy(1000), alt.StringDummy(1000), alt.ModulBezeichnungUnicode(160), alt.ModulBezeichnungAlleUnicode(3200)
        alt.form1_GewaehlteSerie = 3
        ' The V1 layout has single fields where V2 and V3 use arrays, so this pressure must come
        ' out as Lastfall_pb(1).
        alt.form1_werte1(0) = 8.5F                                          '-- V1: Lastfall A in werte1(0..2)
        alt.form1_alpha = 42.0F                                             '-- V1: ein Winkel
        Dim Datei As String = Ordner & "ALT.P0101V01"
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Datei, OpenMode.Binary)
        FilePut(fn, alt)
        FileClose(fn)
        Utility_DatenDateiEndung = "P0101V03"
        Utility_ProgName = "P0101V03.EXE"

        ' The conversion passes through V2, the file name of the second test method states, and
        ' ends in the current bau.
        Assert.True(BauteilbufferKonvert("", Datei))
        Assert.Equal(3, bau.form1_GewaehlteSerie)
        Assert.Equal(8.5F, bau.form1_Lastfall_pb(1))
        Assert.Equal(42.0F, bau.form1_alpha(1))
        Assert.True(File.Exists(Datei))                                     '-- nur die Zwischendatei wird gelöscht
        Assert.Empty(Directory.GetFiles(Ordner, "BauteilBuffer_*"))
    End Sub
    '-- jede Form des Teils baut sich mit ihren Ressourcen (.resx) auf
    <Fact>
    Public Sub JedeFormLaesstSichBauen()
        ' Reflection over the program assembly builds every Form type that has a parameterless
        ' constructor and disposes it at once. A missing or broken resource throws during
        ' construction and fails the test.
        For Each t As Type In GetType(START).Assembly.GetTypes()
            If GetType(Form).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                CType(Activator.CreateInstance(t), Form).Dispose()
            End If
        Next
    End Sub
    '-- C: die Ereignisse von START, wie das Programm sie verbindet (PerformClick bzw. das Ereignis selbst)
    '-- löst ein Ereignis eines Steuerelements aus (OnClick, OnValidating, ...)
    Private Shared Sub Ausloesen(ByVal C As Control, ByVal Name As String, ByVal e As EventArgs)
        ' GetMethod on Control finds the protected On... method by name. Invoke dispatches to any
        ' override and raises the event as user input would. A name that is not such a method
        ' gives Nothing here and an exception on Invoke.
        GetType(Control).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, New Object() {e})
    End Sub

    ''' <summary>
    ''' Same input as Berechne (DN 250 row, load case A at 10 bar, 250 °C, 10 kg/s), but it
    ''' calculates nothing. The form is returned so that a Using statement can own and dispose it.
    ''' </summary>
    Private Shared Function Lastfall803(ByVal f As START) As START
        f.Show()
        Application.DoEvents()
        f.LB1.SelectedIndex = 0
        f.CB_A.Checked = True
        f.TextA_pb.Text = "10"
        f.TextA_tb.Text = "250"
        f.TextA_qm.Text = "10"
        Return f
    End Function

    <Fact>
    Public Sub ToolStripBERECHNEN_fuelltDieErgebnisse()
        ' d collects the messages shown while it exists; each test checks them after the actions
        ' it performs.
        Using d As New Dialoge, f As START = Lastfall803(New START)
            f.ToolStripBERECHNEN.PerformClick()
            Assert.Equal(2, bau.Berechnet)
            Assert.InRange(bau.form1_v_d0(1), 65.0F, 80.0F)
            ' MDIALOG(1,304) is a text that must appear in the result box after the toolbar
            ' calculation.
            Assert.Contains(MDIALOG(1, 304), f.RTB1.Text)
            Utility_MussModulGespeichertWerden = False
            Assert.Empty(d.Meldungen)
        End Using
    End Sub

    <Fact>
    Public Sub Eingabefeld_weistZeichenUndWertAusserhalbDesBereichsAb()
        Using d As New Dialoge, f As START = Lastfall803(New START)
            ' A letter in the pressure field must be refused; Handled = True means the key press
            ' is dropped.
            Dim k As New KeyPressEventArgs("x"c)
            Ausloesen(f.TextA_pb, "OnKeyPress", k)
            Assert.True(k.Handled)
            ' 500 is past the upper limit, so Validating must cancel and raise exactly one
            ' message.
            f.TextA_pb.Text = "500"                                         '-- efelder2(1): bis 349
            Dim v As New CancelEventArgs
            Ausloesen(f.TextA_pb, "OnValidating", v)
            Assert.True(v.Cancel)
            Assert.Single(d.Meldungen)
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    <Fact>
    Public Sub ToolStripSAVEundToolStripLOAD_gebenDenLastfallZurueck()
        ' The data and lock paths are moved into Ordner, so the save and load stay inside the test
        ' folder.
        Utility_DatenDateiEndung = "P0101V03"
        Utility_ProgName = "P0101V03.EXE"
        Utility_KomPfadDaten = Ordner
        Utility_DefaultKomPfadDaten = Ordner
        Utility_DatenbankUserImZugriff = Ordner & "IMZUGRIFF.DAT"
        Utility_AktuelleDatendatei = ""
        BauBlank("SOLO")                                                    '-- wie Main nach UTILITYVorbelegung
        Using d As New Dialoge, f As START = Lastfall803(New START)
            ' The name d hands back when the program asks for a file to save.
            d.Dateiname = Ordner & "KLAPPE.P0101V03"
            f.TextA_pb.Text = "12"
            f.ToolStripSAVE.PerformClick()
            ' After a successful save the current data file equals the chosen name; on failure the
            ' collected messages become the assert's text.
            Assert.True(d.Dateiname = Utility_AktuelleDatendatei, String.Join(" / ", d.Meldungen))

            ' The saved file is unlocked, bau is reset and the field emptied, so only
            ' ToolStripLOAD can bring 12 back.
            UTILITYDatenUndWORDDateiENTSperren("")
            BauBlank("SOLO")
            Utility_AktuelleDatendatei = ""
            f.TextA_pb.Text = ""
            f.ToolStripLOAD.PerformClick()
            Assert.Equal(12.0F, bau.form1_Lastfall_pb(1))
            ' The loaded value must appear both in bau and in the form field.
            Assert.Equal(12.0, Val(f.TextA_pb.Text))
            Assert.Empty(d.Meldungen)
            ' The lock and current file name are globals that the next test reads, so they are
            ' reset before leaving.
            UTILITYDatenUndWORDDateiENTSperren("")
            Utility_AktuelleDatendatei = ""
        End Using
    End Sub

    <Fact>
    Public Sub ButtonUnit2_1_setztDieEinheitDerLastfalldruecke()
        Dim Alt As Integer = bau.form1_unit(1)
        Dim Neu As Integer = Alt
        ' The click opens ModulEinheiten and does not return until that dialog closes. A WinForms
        ' timer still ticks inside the dialog's message loop, so its handler stands in for the
        ' user.
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each m As ModulEinheiten In Application.OpenForms.OfType(Of ModulEinheiten).ToList()
                                     ' Stopped first, so a later tick cannot act on the dialog a
                                     ' second time.
                                     Uhr.Stop()
                                     For i As Integer = 0 To m.LB1.Items.Count - 1
                                         ' UnitBestimmenIndex writes the unit index of each entry
                                         ' into Neu, and the loop selects the first entry whose
                                         ' unit differs from Alt. Example: if entry 0 is the
                                         ' current unit, entry 1 is chosen.
                                         UnitBestimmenIndex(m.LB1.Items(i).ToString(), Neu)
                                         If Neu <> Alt Then m.LB1.SelectedIndex = i : Exit For
                                     Next
                                     ' A double click on LV1 confirms the choice and closes the
                                     ' dialog.
                                     Ausloesen(m.LV1, "OnDoubleClick", EventArgs.Empty)
                                 Next
                             End Sub
        Using d As New Dialoge, f As START = Lastfall803(New START)
            Dim Label As String = f.LabelUnit2_1.Text
            Uhr.Start()
            Ausloesen(f.ButtonUnit2_1, "OnClick", EventArgs.Empty)          '-- die Karte des Knopfs ist nicht gewählt
            Uhr.Dispose()
            ' The new unit must land in form1_unit(1) and AusgabeUnit(51) and change the label.
            ' Results are cleared, so Berechnet drops to 1.
            Assert.NotEqual(Alt, Neu)
            Assert.Equal(Neu, bau.form1_unit(1))
            Assert.Equal(Neu, bau.AusgabeUnit(51))
            Assert.NotEqual(Label, f.LabelUnit2_1.Text)
            Assert.Equal(1, bau.Berechnet)                                  '-- Ergebnisse gelöscht
            Assert.Empty(d.Meldungen)
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    <Fact>
    Public Sub PBSkizze_zeigtDieSkizzeGroesser()
        Using f As START = Lastfall803(New START), Bild As New Bitmap(40, 30)
            ' The image is a new bitmap, so Assert.Same can prove that the large sketch shows this
            ' very instance.
            f.PBSkizze.Image = Bild
            Ausloesen(f.PBSkizze, "OnClick", EventArgs.Empty)
            Dim g As GrosseSkizze = Application.OpenForms.OfType(Of GrosseSkizze).Single()
            Assert.Same(Bild, g.PB1.Image)
            ' The sketch form is not owned by a Using block, so it is disposed here.
            g.Dispose()
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    <Fact>
    Public Sub ButtonErgGross_vergroessertDasErgebnisfeldUndStelltEsZurueck()
        Using f As START = Lastfall803(New START)
            ' The first click must fill the whole client area of the parent; the second must
            ' restore exactly the bounds stored before.
            Dim Normal As Rectangle = f.RTB1.Bounds
            Ausloesen(f.ButtonErgGross, "OnClick", EventArgs.Empty)
            Assert.Equal(New Rectangle(0, 0, f.RTB1.Parent.ClientSize.Width, f.RTB1.Parent.ClientSize.Height), f.RTB1.Bounds)
            Ausloesen(f.ButtonErgGross, "OnClick", EventArgs.Empty)
            Assert.Equal(Normal, f.RTB1.Bounds)
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    '-- der Haken bei B gibt die Felder des Lastfalls frei; A und B rechnen zu zwei Ergebnissen
    <Fact>
    Public Sub CB_B_gibtLastfallBFrei_zweiLastfaelleRechnen()
        Using d As New Dialoge, f As START = Lastfall803(New START)
            ' Load case B starts unchecked, which keeps its fields disabled until CB_B is set.
            Assert.False(f.TextB_pb.Enabled)
            f.CB_B.Checked = True
            Assert.True(f.TextB_bez.Enabled And f.TextB_pb.Enabled And f.TextB_tb.Enabled And f.TextB_qm.Enabled)
            f.TextB_pb.Text = "12"
            f.TextB_tb.Text = "300"
            f.TextB_qm.Text = "8"
            f.ToolStripBERECHNEN.PerformClick()
            Assert.Equal(2, bau.Berechnet)
            Assert.InRange(bau.form1_v_d0(1), 65.0F, 80.0F)
            ' Worked example: at 12 bar and 300 °C the density is about 5 kg/m³, so 8 kg/s / (5 ·
            ' 0.0314 m²) ≈ 51 m/s.
            Assert.InRange(bau.form1_v_d0(2), 40.0F, 65.0F)                   '-- 8 kg/s, dichter Dampf
            ' The result box must carry the heading of load case B, made from MDIALOG(1,297) and
            ' "B".
            Assert.Contains(MDIALOG(1, 297) & "B", f.RTB1.Text)
            Assert.Empty(d.Meldungen)
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    '-- DN 400 nach DN 250 in LB1: Baulänge und Gewicht der DN 400, die Ausdehnung aus ihrer Länge
    <Fact>
    Public Sub LB1_DN400nachDN250_AbmessungenUndAusdehnungFolgen()
        Using d As New Dialoge, f As START = Lastfall803(New START)
            ' Temperature 270 gives the expansion a value; the next assert's factor 250 equals 270
            ' − 20 in the Ausdehnung test.
            f.Text2_5.Text = "270"                                          '-- Auslegungstemperatur
            f.ToolStripBERECHNEN.PerformClick()
            ' 12e-6 · 275 · 250 = 0.825 for the length of DN 250.
            Assert.Equal(0.000012F * 275 * 250, bau.form1_werte6(15), 4)       '-- Baulänge DN 250: 275
            f.LB1.SelectedIndex = 1
            Assert.Equal("400", f.Text3_0.Text.Trim())
            ' Changing the LB1 row fills the dimension fields of DN 400 at once: length 440 and
            ' weight 240.
            Assert.Equal(440.0, Val(f.Text3_2.Text))
            Assert.Equal(240.0, Val(f.Text3_21.Text))                        '-- Gewicht
            f.ToolStripBERECHNEN.PerformClick()
            Assert.Equal(400.0F, bau.form1_dn)
            ' After a new calculation the expansion follows the new length: 12e-6 · 440 · 250 =
            ' 1.32.
            Assert.Equal(0.000012F * 440 * 250, bau.form1_werte6(15), 4)
            Assert.Empty(d.Meldungen)
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    '-- Typ 802, dann DN 750 (Musterzeile ohne Operatoren): die Meldung des Codes, keine Werte der vorigen Rechnung
    <Fact>
    Public Sub LB1_DNOhneOperatoren_MeldungStattDerVorigenWerte()
        Using d As New Dialoge, f As START = Lastfall803(New START)
            ' Tab index 2 with its first LV802 entry switches to series 802; LB1 then lists that
            ' series' sizes.
            f.TabControl2.SelectedIndex = 2
            f.LV802.Items(0).Selected = True
            f.ToolStripBERECHNEN.PerformClick()                             '-- LB1 zeigt die Nennweiten der 802
            Assert.InRange(bau.form1_alpha(1), 3.0F, 60.0F)
            ' Row 1 of series 802 is DN 750, whose table row has no operators.
            f.LB1.SelectedIndex = 1
            f.ToolStripBERECHNEN.PerformClick()
            Assert.Equal(750.0F, bau.form1_dn)
            ' The calculation must end in message MDIALOG(0,98), and the results must be the
            ' marker 3.0E+33 with an empty result box, not the DN 570 values.
            Assert.Equal(MDIALOG(0, 98), d.Meldungen.Single())
            Assert.Equal(3.0E+33F, bau.form1_alpha(1))
            Assert.Equal(3.0E+33F, bau.form1_zeta_dn(1))
            Assert.Equal(3.0E+33F, bau.form1_pv(1))
            Assert.Equal("", f.RTB1.Text)
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    '-- Serie 802 nach einer Rechnung der 803: LB1 zeigt gleich die Nennweiten der 802, die erste
    '-- Rechnung gehört zur gezeigten DN 570 / d0 570 und gibt dasselbe wie die zweite
    <Fact>
    Public Sub TabControl2_SerieGewechselt_ErsteRechnungZurGezeigtenDN()
        Using d As New Dialoge, f As START = Lastfall803(New START)
            f.ToolStripBERECHNEN.PerformClick()
            f.TabControl2.SelectedIndex = 2
            f.LV802.Items(0).Selected = True
            ' The switch must select the first 802 row (DN 570, d0 570) at once, before any new
            ' calculation.
            Assert.Equal("570           570  |0", f.LB1.SelectedItem)
            f.ToolStripBERECHNEN.PerformClick()
            Assert.Equal(570.0F, bau.form1_d0)
            Dim pv As Single = bau.form1_pv(1)
            f.ToolStripBERECHNEN.PerformClick()
            ' A second calculation with no input change must give the same pressure loss, which
            ' shows that the first one already used DN 570.
            Assert.Equal(pv, bau.form1_pv(1))
            Assert.Empty(d.Meldungen)
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    '-- 802 DN 750 nach DN 570: nach der Meldung des Codes zeigt die Ausdehnung nichts der DN 570
    <Fact>
    Public Sub LB1_DN750nachDN570_AusdehnungLeer()
        Using d As New Dialoge, f As START = Lastfall803(New START)
            f.Text2_5.Text = "270"                                          '-- Auslegungstemperatur
            f.TabControl2.SelectedIndex = 2
            f.LV802.Items(0).Selected = True
            f.ToolStripBERECHNEN.PerformClick()
            ' The DN 570 calculation fills the expansion field, so the empty check later is
            ' meaningful.
            Assert.NotEqual("", f.Text6_15.Text)
            f.LB1.SelectedIndex = 1
            f.ToolStripBERECHNEN.PerformClick()
            Assert.Equal(MDIALOG(0, 98), d.Meldungen.Single())
            ' After the failed DN 750 calculation the three expansion fields are blank and
            ' werte6(15) holds the marker.
            Assert.Equal("", f.Text6_15.Text & f.Text6_18.Text & f.Text6_19.Text)
            Assert.Equal(3.0E+33F, bau.form1_werte6(15))
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    '-- 249 bar / 380 °C liegt ausserhalb der Dampftafel: die Meldung des Codes, nicht berechnet
    <Fact>
    Public Sub Berechnen_AusserhalbDerDampftafel_MeldungNichtBerechnet()
        Using d As New Dialoge, f As START = Lastfall803(New START)
            ' 249 bar at 380 °C is outside the steam table, so the code must report MDIALOG(0,98).
            f.TextA_pb.Text = "249"
            f.TextA_tb.Text = "380"
            f.ToolStripBERECHNEN.PerformClick()
            Assert.Equal(MDIALOG(0, 98), d.Meldungen.Single())
            ' Berechnet stays 1, so no result counts as computed.
            Assert.Equal(1, bau.Berechnet)
            Utility_MussModulGespeichertWerden = False
        End Using
    End Sub

    '-- UTILITYVorbelegung wie beim Start, dann Name, Word-Vorlagen und Textmappe des Programms
    '-- (Programmordner ist der des Test-Runners)
    Private Shared Sub WordVorbelegung()
        ' A separate INI name keeps the program's settings file apart from the real one during the
        ' test.
        Utility_VBREGProgInit = "P0101V03_TESTS.INI"
        ' MyWait is created before UTILITYVorbelegung; a non-zero return is the success the assert
        ' expects.
        MyWait = New WAIT
        Assert.NotEqual(0, UTILITYVorbelegung())
        Utility_AktuelleDatendatei = ""
        Utility_ProgName = "P0101V03.EXE" : Utility_WordVorlage = "P0101V03_S?_A#.DOC" : Utility_TexteDatei = "P0101V03.XLS"
        ' Five levels up from the test runner's folder is the folder that holds
        ' bin/SYSTEM/VORLAGEN, where the shipped Word templates are.
        Utility_ProgPfadSystemVorlagen = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../bin/SYSTEM/VORLAGEN")) & Path.DirectorySeparatorChar
    End Sub

    '-- Word-Dokument über den Knopf, in den Ordnern, die UTILITYVorbelegung dem Programm gibt
    '-- (Programmordner ist der des Test-Runners): erst die Druckoptionen (nur Blatt 1), dann das Dokument
    '-- zum gespeicherten Datensatz aus den mitgelieferten Vorlagen, mit den Werten beider Lastfälle.
    '-- ungespeichert keine Druckoptionen (die Meldung des Codes); Nein legt kein Dokument an, Ja legt es an
    <Fact>
    Public Sub ToolStripWORDNEU_fragtDieDruckoptionen_NeinOhneDokument_JaMitBeidenLastfaellen()
        Dim d As New Dialoge
        WordVorbelegung()
        d.Meldungen.Clear()                                                 '-- Texte und Argument des Test-Runners
        ' A random file name under KOMDATEN keeps runs apart; the Word document name is derived
        ' from it as the program does, "_P0101V03.DOC" instead of ".P0101V03".
        Dim Datei As String = Utility_ProgPfad & "KOMDATEN/Klappe" & Guid.NewGuid().ToString("N") & ".P0101V03"
        Dim Dokument As String = Datei.Replace(".P0101V03", "_P0101V03.DOC")
        Dim Ja As Boolean = False
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each o As DruckOptionen In Application.OpenForms.OfType(Of DruckOptionen).ToList()
                                     Uhr.Stop()
                                     o.RadioButton7.Checked = True                  '-- Drucksprache Deutsch
                                     o.CBWordBlatt01Anlegen.Checked = True
                                     o.CBWordBlatt02Anlegen.Checked = False
                                     ' Ja decides which button closes the dialog, so one handler
                                     ' serves both the "no" run and the "yes" run.
                                     If Ja Then o.ToolStripEXIT_Ja.PerformClick() Else o.ToolStripEXIT_Nein.PerformClick()
                                 Next
                             End Sub
        Try
            Using f As START = Lastfall803(New START)
                f.CB_B.Checked = True
                f.TextB_bez.Text = "Teillast"
                f.TextB_pb.Text = "12"
                f.TextB_tb.Text = "300"
                f.TextB_qm.Text = "8"
                f.ToolStripBERECHNEN.PerformClick()
                Uhr.Start()
                f.ToolStripWORDNEU.PerformClick()
                ' The timer is still running, so the print options never opened: without a saved
                ' record the program shows UDIALOG(0,34) instead.
                Assert.True(Uhr.Enabled)                                    '-- ohne Datensatz keine Druckoptionen
                Assert.Equal(UDIALOG(0, 34), d.Meldungen.Last())
                d.Dateiname = Datei
                f.ToolStripSAVE.PerformClick()
                f.ToolStripWORDNEU.PerformClick()
                ' The save made the dialog open, and answering Nein must leave no document behind.
                Assert.False(Uhr.Enabled)                                   '-- Nein in den Druckoptionen
                Assert.False(File.Exists(Dokument), String.Join(" / ", d.Meldungen))
                Ja = True
                Uhr.Start()
                f.ToolStripWORDNEU.PerformClick()
                Assert.False(Uhr.Enabled)
                Assert.True(File.Exists(Dokument), String.Join(" / ", d.Meldungen))
                ' The document is unlocked before File.ReadAllText opens it.
                UTILITYDatenUndWORDDateiENTSperren("")
                Dim Text As String = File.ReadAllText(Dokument)
                Assert.Contains("Rückschlagklappe", Text)                   '-- Blatt 1, deutsch
                Assert.Contains("Teillast", Text)
                Assert.DoesNotContain("#A4#", Text)
                Assert.DoesNotContain("#B4#", Text)
                Assert.DoesNotContain("Zusatzangaben", Text)                '-- Blatt 2 abgewählt
                Assert.Equal(UDIALOG(0, 44), d.Meldungen.Last())            '-- "erfolgreich angelegt"
            End Using
        Finally
            Uhr.Dispose()
            d.Dispose()
            ' The current file names are shared globals, so they are reset and both files deleted
            ' even when an assert fails.
            Utility_AktuelleDatendatei = "" : Utility_AktuelleWORDDatendatei = ""
            File.Delete(Datei)
            File.Delete(Dokument)
        End Try
    End Sub

    '-- die Drucktexte der Textmappe P0101V03.XLS, die die Druckoptionen (Ja) mit der Drucksprache lesen:
    '-- ein Lastfall unter 10° Öffnungswinkel trägt im Word-Dokument den Hinweis hinter "#)", nicht "#)" allein,
    '-- die Klappe mit Antrieb dessen Fabrikat, auf jedem der beiden Blätter (jedes Blatt wird für sich gefüllt)
    <Fact>
    Public Sub ToolStripWORDNEU_WinkelUnter10_HinweisAusDerTextmappe()
        Dim d As New Dialoge
        WordVorbelegung()
        ' The save dialog gets this name, so the record, and with it the document, lands under
        ' KOMDATEN.
        d.Dateiname = Utility_ProgPfad & "KOMDATEN/Klappe" & Guid.NewGuid().ToString("N") & ".P0101V03"
        Dim Dokument As String = d.Dateiname.Replace(".P0101V03", "_P0101V03.DOC")
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each o As DruckOptionen In Application.OpenForms.OfType(Of DruckOptionen).ToList()
                                     Uhr.Stop()
                                     o.RadioButton7.Checked = True                  '-- Drucksprache Deutsch
                                     o.CBWordBlatt01Anlegen.Checked = True : o.CBWordBlatt02Anlegen.Checked = True
                                     o.ToolStripEXIT_Ja.PerformClick()
                                 Next
                             End Sub
        Try
            Using f As START = Lastfall803(New START)
                f.TextA_qm.Text = "1"
                ' Selecting the type with a drive and drive entry 1 gives the record an actuator
                ' whose make must appear on both sheets.
                f.LV803neu.FindItemWithText("803-332L").Selected = True      '-- mit Antrieb links
                f.ComboAntrieb803neu.SelectedIndex = 1
                f.ToolStripBERECHNEN.PerformClick()
                Assert.InRange(bau.form1_alpha(1), 0.0F, 9.9F)
                f.ToolStripSAVE.PerformClick()
                Uhr.Start()
                f.ToolStripWORDNEU.PerformClick()
                Assert.True(File.Exists(Dokument), String.Join(" / ", d.Meldungen))
                UTILITYDatenUndWORDDateiENTSperren("")
                Dim Text As String = File.ReadAllText(Dokument)
                Assert.Contains("#)Der Lastfall ergibt einen Öffnungswinkel der Rückschlagklappe von kleiner als 10°.", Text)
                ' Sheets are separated by a form feed, ChrW(12), so two parts mean exactly two
                ' sheets.
                Assert.Equal(2, Text.Split(ChrW(12)).Length)                '-- zwei Blätter, jedes mit dem Antriebsfabrikat
                Assert.All(Text.Split(ChrW(12)), Sub(Blatt) Assert.Contains("Antrieb: ELOmatic ", Blatt))
            End Using
        Finally
            Uhr.Dispose()
            d.Dispose()
            Utility_AktuelleDatendatei = "" : Utility_AktuelleWORDDatendatei = ""
            ' d.Dateiname still holds the saved record, so the record and its document are deleted
            ' together.
            File.Delete(d.Dateiname)
            File.Delete(Dokument)
        End Try
    End Sub
End Class
