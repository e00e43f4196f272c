Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports CSHEETV01

''' <summary>
''' Das Deckblatt-Modul über seinen eigenen Code: Start bis START, Datensatz speichern und laden,
''' INI-Eintrag, Word-Dokument aus einer Deckblatt-Vorlage (Word-Stand-in: ein Dokument ist Text).
''' </summary>
Public Class CSHEETV01Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temp folder, and every module path the constructor sets
    ''' points into it, so files from one test never meet another's; Dispose deletes it.
    ''' </summary>
    Private ReadOnly Ordner As String
    ''' <summary>
    ''' Created with the fixture, so its timer is already answering message boxes and file dialogs
    ''' when a test opens them; tests assert on d.Meldungen, and Dispose stops the timer before the
    ''' folder is removed.
    ''' </summary>
    Private ReadOnly d As New Dialoge

    '-- die Schritte von Module1.Main bis vor die Lizenzregel; die Ordner des Moduls liegen im Testordner
    Public Sub New()
        ' "N" gives 32 hex digits without hyphens; the trailing "/" lets tests build paths by
        ' plain concatenation, e.g. Ordner & "KESSELHAUS.CSHEETV01".
        Ordner = Path.Combine(Path.GetTempPath(), "CSHEETV01.Tests." & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(Ordner)
        '-- eigene VBREG-Anwendung, damit die Tests die Einstellungen der Suite nicht ändern
        Utility_VBREGProgInit = "CSHEETV01_TESTS.INI"
        MyWait = New WAIT
        ' UTILITYVorbelegung runs before the overrides below so that its defaults cannot replace
        ' them; a nonzero result is taken as success.
        Assert.NotEqual(0, UTILITYVorbelegung())
        ' Templates, temp files, logs and the default data folder all point into the test folder,
        ' so nothing outside it is written.
        Utility_ProgPfadSystemVorlagen = Ordner
        Utility_Lokal_Babsy32TempDir = Ordner
        Utility_WordLogDatei = Ordner & "WORD_CSHEETV01.LOG"
        Utility_TEMPDateiAllInfo = Ordner & "ALLINFO_CSHEETV01.LOG"
        Utility_DefaultKomPfadDaten = Ordner
        ' With print language 1 and cover sheet 2, the Word test expects this pattern to offer
        ' "CSHEETV01_S01_A02" in Combo1.
        Utility_WordVorlage = "CSHEETV01_S?_A#.DOC"
        Utility_DruckSprache = 1
        Utility_MussModulGespeichertWerden = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        ' A failed delete is swallowed so that cleanup cannot fail a test that passed.
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    Private Shared Function Feld(ByVal f As Form, ByVal Name As String) As Control
        ' Find searches nested containers too; (0) throws if the name is missing, so a renamed
        ' control shows up as an index error.
        Return f.Controls.Find(Name, True)(0)
    End Function

    <Fact>
    Public Sub Start_LizenzregelLaesstCSHEETzuUndSTARTzeigtDenLeerenDatensatz()
        ' The license check for "CSHEET" must return -1 (allowed); BauBlank then empties the
        ' record that START shows.
        Assert.Equal(-1, UTILITYModulErlaubt(9999, 77, "CSHEET", "", ""))
        BauBlank("SOLO")

        Using f As New START
            f.Show()
            Assert.Equal(MDIALOG(1, 1), f.Text)
            Assert.Equal("Deckblatt 01", Feld(f, "Text0_0").Text)
            Assert.Equal(MDIALOG(1, 15), Feld(f, "Label1_4").Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Datensatz_UTILITYDatenSpeichernUndUTILITYDatenLadenGebenDieFelderZurueck()
        Dim Datei As String = Ordner & "KESSELHAUS." & Utility_DatenDateiEndung
        BauBlank("SOLO")
        Using f As New START
            f.Show()
            Feld(f, "Text1_4").Text = "Sicherheitsventile Kesselhaus"
            Feld(f, "Text1_12").Text = "Typ 12"
            ' Auslesen copies the form fields into the record, which is what the save writes;
            ' without it the file would hold the empty record.
            f.Auslesen("")
            ' The save dialog opened by UTILITYDatenSpeichern receives this name from the Dialoge
            ' timer.
            d.Dateiname = Datei
            UTILITYDatenSpeichern(f, New StatusBarPanel, New StatusBarPanel, "")
            Assert.Equal(Datei, Utility_AktuelleDatendatei)
            f.Close()
        End Using

        '-- ein neuer Start des Moduls mit leerem Datensatz lädt die Datei
        Utility_AktuelleDatendatei = ""
        BauBlank("SOLO")
        Using f As New START
            Assert.True(UTILITYDatenLaden(f, New StatusBarPanel, Datei, ""), String.Join(" / ", d.Meldungen))
            f.Show()
            Assert.Equal("Sicherheitsventile Kesselhaus", Feld(f, "Text1_4").Text)
            ' Text1_12 comes back as bau.form1_welvenortyp, so the loaded record, not only the
            ' form, carries the value.
            Assert.Equal("Typ 12", bau.form1_welvenortyp)
            Assert.Equal("CSHEETV01", bau.DatenDateiEndung)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub INI_WertWieMainIhnSchreibtWirdGelesenFehlenderGibtVorgabe()
        Dim Gelesen As String = ""
        Dim Datei As String = Utility_TEMPDateiAllInfo
        UTILITYSchreibeINIT(Datei, "DLL", "BerechnungsDLL", "Es wird keine benötigt")

        UTILITYLeseINIT(Datei, "DLL", "BerechnungsDLL", "", Gelesen)
        Assert.Equal("Es wird keine benötigt", Gelesen)
        UTILITYLeseINIT(Datei, "DLL", "Fehlt", "-/-", Gelesen)
        Assert.Equal("-/-", Gelesen)
    End Sub

    <Fact>
    Public Sub Schaltknoepfe8_SchreibtDasWordDokumentAusDerGewaehltenVorlage()
        ' Each #name# marker should be replaced by the matching record field; #kunde# has no value
        ' here and must still disappear (checked below).
        File.WriteAllText(Ordner & "CSHEETV01_S01_A02.DOC",
                          "#titel#" & vbLf & "#kunde#" & vbLf & "#t1#: #w1#" & vbLf & "#erstellt#" & vbLf & "{{dateiname_1}}#MKennung#{{/dateiname_1}}" & vbLf)
        Dim Daten As String = Ordner & "KESSELHAUS.CSHEETV01"
        BauBlank("SOLO")
        bau.form1_titel = "Sicherheitsventile Kesselhaus"
        bau.form1_t1 = "Nennweite"
        bau.form1_w1 = "DN 80"
        bau.form1_erstellt = "Mustermann"
        bau.form1_ideckblatt = 2
        bau.Berechnet = 2
        ' The record is written with FilePut, with no dialog involved; ideckblatt = 2 is what
        ' makes Combo1 select the A02 template.
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Daten, OpenMode.Binary)
        FilePut(fn, bau)
        FileClose(fn)

        Using f As New START
            Assert.True(UTILITYDatenLaden(f, New StatusBarPanel, Daten, ""))
            f.Show()
            Assert.Equal("CSHEETV01_S01_A02|0002", CType(Feld(f, "Combo1"), ComboBox).SelectedItem.ToString())
            ' Button 8 produces the document; its name comes from the data file,
            ' KESSELHAUS.CSHEETV01 becoming KESSELHAUS_CSHEETV01.DOC.
            f.Schaltknoepfe(8)
            f.Close()
        End Using

        Dim Dokument As String = Ordner & "KESSELHAUS_CSHEETV01.DOC"
        Assert.Equal(Dokument, Utility_AktuelleWORDDatendatei)
        Dim Text As String = File.ReadAllText(Dokument)
        Assert.Contains("Sicherheitsventile Kesselhaus", Text)
        Assert.Contains("Nennweite: DN 80", Text)
        Assert.Contains("Mustermann", Text)
        Assert.DoesNotContain("#kunde#", Text)
        Assert.Contains(UDIALOG(0, 44), d.Meldungen)
        ' The document must carry the same last-write time as the data file it came from.
        Assert.Equal(File.GetLastWriteTime(Daten), File.GetLastWriteTime(Dokument))
    End Sub
    '-- "..." neben dem Ergebnisfeld vergrößert es bis zur Ergebnisleiste und stellt es wieder zurück
    <Fact>
    Public Sub ButtonErgGross_vergroessertDasErgebnisfeldUndStelltEsZurueck()
        BauBlank("SOLO")
        Using f As New START
            f.Show()
            ' The normal bounds are saved first so that the second click can be checked against
            ' them.
            Dim Normal As Drawing.Rectangle = f.RTB1.Bounds
            f.ButtonErgGross.PerformClick()
            ' Enlarged means starting at Panel1's top-left corner, full client width, and reaching
            ' down to the top of GroupBoxErgebnis.
            Assert.Equal(New Drawing.Rectangle(0, 0, f.Panel1.ClientSize.Width, f.GroupBoxErgebnis.Top), f.RTB1.Bounds)
            f.ButtonErgGross.PerformClick()
            Assert.Equal(Normal, f.RTB1.Bounds)
            f.Close()
        End Using
    End Sub

    '-- die DocMan-Datenbankprüfung ohne Verbindung (Initialisierung nicht gelungen) meldet "nicht verbunden"
    <Fact>
    Public Sub DBXCheckDbOk_OhneVerbindungMeldetNichtVerbunden()
        Dim Meldung As String = ""
        ' A freshly constructed object was never connected, so the check returns False together
        ' with this message.
        Assert.False(DBXCheckDbOk(New DMXClass_DbAccess, Meldung))
        Assert.Equal("Database not connected", Meldung)
    End Sub

    '-- DocMan-Tabelle: Gelesenes, das niemand ändert, wird nicht zurückgeschrieben; ein NULL bleibt NULL
    <Fact>
    Public Sub DMXClass_DbAccess_GelesenesBleibtUnveraendertNULLBleibtNULL()
        Dim Db As New DMXClass_DbAccess
        Dim t As New DataTable("ZVLogfile")
        t.Columns.Add("Zeinr", GetType(String))
        t.Columns.Add("LogId", GetType(Integer))
        t.Columns.Add("LogText", GetType(String))
        t.Rows.Add("12345678", 1, "Freigabe")
        t.Rows.Add("12345679", 2, "Freigabe  ")
        t.Rows.Add("12345680", DBNull.Value, "Entwurf")
        t.AcceptChanges()   '-- so hinterlässt Fill die gelesenen Zeilen
        ' Decompression trims trailing blanks ("Freigabe  " becomes "Freigabe") and turns a NULL
        ' LogId into 0, while the untouched first row stays Unchanged.
        Db.DeCompressDataTable(t)
        Assert.Equal(DataRowState.Unchanged, t.Rows(0).RowState)
        Assert.Equal("Freigabe", t.Rows(1)("LogText"))
        Assert.Equal(0, CInt(t.Rows(2)("LogId")))
        t.Rows(2)("LogText") = "Freigabe"
        Db.CompressDataTable(t)   '-- wie UpdateDataTable vor dem Update
        ' Only the row edited just above may count as changed; the 0 in LogId has gone back to
        ' NULL.
        Assert.Equal(1, t.GetChanges().Rows.Count)
        Assert.True(t.Rows(2).IsNull("LogId"))
    End Sub

    '-- jede Form des Teils baut sich mit ihren Ressourcen (.resx) auf
    <Fact>
    Public Sub JedeFormLaesstSichBauen()
        For Each t As Type In GetType(CSHEETV01.START).Assembly.GetTypes()
            ' Only forms with a parameterless constructor are built, each disposed at once; a
            ' broken .resx makes the constructor throw and fail the test.
            If GetType(Form).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                CType(Activator.CreateInstance(t), Form).Dispose()
            End If
        Next
    End Sub
End Class
